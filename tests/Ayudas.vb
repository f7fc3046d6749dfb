Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Una carpeta de datos nueva por prueba, con la base de datos hecha desde src/Datos.
''' </summary>
Public Module Ayudas

    Public ReadOnly Property Origen As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Datos")
    Public ReadOnly Property EstePC As String = SystemInformation.ComputerName
    Public Raiz As String = ""
    Public Carpeta As String = ""

    Public Function BaseDeDatos() As String
        Return IO.Path.Combine(Carpeta, "MensajeriaUDP.accdb")
    End Function

    ''' <summary>Prepara la carpeta y deja ModuleMain como la deja CargarSetUpPuestoXml.</summary>
    Public Sub PrepararDatos(ParamArray sqlPrevio() As String)
        ' Como {SystemDrive}\Lanletec\MensajeriaUDP\, con Raiz de SystemDrive
        Raiz = IO.Path.Combine(IO.Path.GetTempPath(), "MensajeriaUDP-" & Guid.NewGuid().ToString("N"))
        Carpeta = IO.Path.Combine(Raiz, "Lanletec", "MensajeriaUDP")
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
        ipTodos = "127.0.0.1"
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

    Public Function Abierto(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function

    Public Function ErroresApuntados() As String
        Dim f As String = IO.Path.Combine(Carpeta, "ErroresMensajeriaUDP.txt")
        Return If(IO.File.Exists(f), IO.File.ReadAllText(f), "")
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

''' <summary>
''' La ventana principal tal como la abre Main, con IP TODOS en 127.0.0.1. Al terminar para el hilo
''' de recepción y suelta los puertos 59900 y 59899 para la prueba siguiente.
''' </summary>
Public Class Ventana
    Implements IDisposable

    Public ReadOnly Frm As New FrmMensajeriaUDP

    Public Sub New()
        Assert.Equal("127.0.0.1", ipTodos)
        Frm.Show()
        Esperar(Function() Frm.Visible, 5)
    End Sub

    Public ReadOnly Property Consola As String
        Get
            Return Frm.RichTextBox1.Text
        End Get
    End Property

    Public Function Destino(ByVal nombrePC As String) As CheckBox
        Return Frm.PanDestinatarios.Controls.OfType(Of CheckBox)().First(Function(c) c.Text = nombrePC)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Frm.ParaHiloMensajeria()
        For Each campo As String In {"receptor", "emisor"}
            Dim udp = CType(GetType(FrmMensajeriaUDP).GetField(campo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Frm), Net.Sockets.UdpClient)
            If udp IsNot Nothing Then udp.Close()
        Next
        Frm.OrdenCierreMDI = True
        Frm.Close()
        Frm.Dispose()
    End Sub
End Class

Public Module Puestos
    ''' <summary>Este PC (Id 1, no emergente), OTROPC (Id 2, rojo) activo y preferido, y APAGADO inactivo.</summary>
    Public Sub PrepararPuestos(ParamArray sqlPrevio() As String)
        PrepararDatos({"INSERT INTO Puestos (NombrePC,IP,Activo,Color,Emergente) VALUES ('" & EstePC & "','127.0.0.1',1,'-16777216',0)",
                       "INSERT INTO Puestos (NombrePC,IP,Activo,Color,Emergente) VALUES ('OTROPC','127.0.0.1',1,'-65536',1)",
                       "INSERT INTO Puestos (NombrePC,IP,Activo,Color,Emergente) VALUES ('APAGADO','',0,'-16777216',1)",
                       "INSERT INTO DestinatariosPreferidos (PuestoId,DestinatarioId) VALUES (1,2)"}.Concat(sqlPrevio).ToArray())
        PConfiguracion = New ClassConfiguracion
    End Sub
End Module
