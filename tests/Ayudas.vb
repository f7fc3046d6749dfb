Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Una carpeta de datos nueva por prueba, con la base de datos hecha desde src/Datos.
''' </summary>
Public Module Ayudas

    Public ReadOnly Property Origen As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Datos")
    Public Carpeta As String = ""

    Public Function BaseDeDatos() As String
        Return IO.Path.Combine(Carpeta, "MensajeriaUDP.accdb")
    End Function

    ''' <summary>Prepara la carpeta y deja ModuleMain como la deja CargarSetUpPuestoXml.</summary>
    Public Sub PrepararDatos(ParamArray sqlPrevio() As String)
        Carpeta = IO.Path.Combine(IO.Path.GetTempPath(), "MensajeriaUDP-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(Carpeta)
        For Each f As String In {"SetupMensajeriaUDP.xml", "ringout.wav"}
            IO.File.Copy(IO.Path.Combine(Origen, f), IO.Path.Combine(Carpeta, f))
        Next
        Using cn As New SqliteConnection("Data Source=" & BaseDeDatos())
            cn.Open()
            Using cmd As New SqliteCommand(IO.File.ReadAllText(IO.Path.Combine(Origen, "MensajeriaUDP.sql")), cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Sql("UPDATE ConfiVertical SET Valor1='127.0.0.1' WHERE Clave='IP TODOS'")
        For Each s As String In sqlPrevio
            Sql(s)
        Next
        carpetaDatos = Carpeta & "/"
        carpetaLocal = Carpeta & "/"
        PRutaBD = carpetaDatos
        PCadenaConexion = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & BaseDeDatos() & ";Persist Security Info=False;" & PCredenciales
        DsComun = New DataSet
        UsuarioApp = Nothing
        PuestoApp = Nothing
        listaPredefinidos = Nothing
        usarCredenciales = False
        esAdministrador = False
        primeraVez = False
        idAdministrador = 0
        idServidor = 0
    End Sub

    ''' <summary>Ejecuta SQL en la base de la prueba y devuelve el primer valor.</summary>
    Public Function Sql(ByVal instruccion As String) As Object
        Using cn As New SqliteConnection("Data Source=" & BaseDeDatos())
            cn.Open()
            Using cmd As New SqliteCommand(instruccion, cn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>Deja que la cola de mensajes trabaje hasta que se cumpla la condición.</summary>
    Public Function Esperar(ByVal condicion As Func(Of Boolean), Optional ByVal segundos As Integer = 10) As Boolean
        Dim fin As Date = Now.AddSeconds(segundos)
        While Now < fin
            Application.DoEvents()
            If condicion() Then Return True
            Threading.Thread.Sleep(20)
        End While
        Return condicion()
    End Function

End Module

''' <summary>
''' Cierra desde la prueba las cajas modales (MsgBox, MessageBox.Show y los formularios abiertos
''' con ShowDialog) que se abran mientras vive, y apunta su texto.
''' </summary>
Public Class CerrarCajas
    Implements IDisposable

    Public ReadOnly Cajas As New List(Of String)
    Public ReadOnly Formularios As New List(Of Form)
    Private ReadOnly respuesta As DialogResult
    Private ReadOnly abiertos As New HashSet(Of Form)
    Private WithEvents Reloj As New Timer With {.Interval = 100}

    Public Sub New(Optional ByVal respuesta As DialogResult = DialogResult.Yes)
        Me.respuesta = respuesta
        For Each f As Form In Application.OpenForms
            abiertos.Add(f)
        Next
        Reloj.Start()
    End Sub

    Private Sub Reloj_Tick(sender As Object, e As EventArgs) Handles Reloj.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Modal AndAlso Not abiertos.Contains(f) Then
                Dim texto = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                If texto IsNot Nothing Then
                    Cajas.Add(CStr(texto.GetValue(f)))
                Else
                    Formularios.Add(f)
                End If
                abiertos.Add(f)
                f.DialogResult = respuesta
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Reloj.Dispose()
    End Sub
End Class
