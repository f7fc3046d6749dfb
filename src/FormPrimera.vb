''' <summary>
''' Runs the first-time setup, in which the user makes this computer either a server or a client.
''' The accept handler validates the input and saves the setup file. For a server it also registers
''' this computer and a first administrator in the database and stores network settings. Messages
''' appear in a label that hides itself when its timer ticks or when the label is clicked. The
''' computer name and IP read at load are reused by the accept handler.
''' </summary>
Public Class FormPrimera
    ''' <summary>
    ''' Becomes True only when ButtonAceptar_Click reaches its end. The client path closes the form
    ''' before that point, so callers also see False after a successful client setup.
    ''' </summary>
    Public resultadoOK As Boolean = False
    Public Sub Mensajin(ByVal Mensaje As String, Optional ByVal Color As Boolean = True)
        ' Color: True-> Rojo, False-> Verde
        TimerMensajin.Enabled = False
        LabelMensajin.Text = Mensaje
        If Color Then
            LabelMensajin.ForeColor = Drawing.Color.Red
        Else
            LabelMensajin.ForeColor = Drawing.Color.GreenYellow
        End If
        LabelMensajin.Visible = True
        TimerMensajin.Enabled = True
    End Sub

    Private Sub PararMensajin()
        ' Stopping the timer here keeps it from ticking again over a label that is already hidden.
        TimerMensajin.Enabled = False
        LabelMensajin.Text = ""
        LabelMensajin.Visible = False
    End Sub

    Private Sub TimerMensajin_Tick(sender As System.Object, e As System.EventArgs) Handles TimerMensajin.Tick
        PararMensajin()
    End Sub

    Private Sub LabelMensajin_Click(sender As System.Object, e As System.EventArgs) Handles LabelMensajin.Click
        PararMensajin()
    End Sub

    Private puestoNombre As String = ""
    Private puestoIp As String = ""

    Private Sub FormPrimera_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        puestoNombre = System.Windows.Forms.SystemInformation.ComputerName
        ' The IP text is later split on dots to build the broadcast address, so it is used as
        ' dotted IPv4 text.
        puestoIp = ObtenerIP(puestoNombre)

        LabelNombrePC.Text = puestoNombre
        LabelIP.Text = puestoIp
        TextBoxRutaServidor.Text = ""

    End Sub

    ''' <summary>
    ''' The panels flip on each CheckedChanged, whether the button was checked or unchecked, based
    ''' on the path box's current visibility.
    ''' </summary>
    Private Sub RbCliente_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RbCliente.CheckedChanged
        ' Si mostramos ElegirRutaServidor, Administrador queda oculto y viceversa
        If GbSeleccionarRuta.Visible Then
            ' Vuelve a la configuración de primera vez
            GbSeleccionarRuta.Visible = False
            ' Clearing the path means a folder picked earlier is not kept after switching back.
            TextBoxRutaServidor.Text = ""
            GroupBoxRed.Visible = True
            GroupBoxAdmin.Visible = True
        Else
            ' Configura como cliente
            GbSeleccionarRuta.Visible = True
            GroupBoxRed.Visible = False
            GroupBoxAdmin.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order: machine type, then the fields for that mode, then the setup file, then
    ''' the database. Each failure shows a message and returns, leaving the form open.
    ''' </summary>
    Private Sub ButtonAceptar_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAceptar.Click
        Dim primerUsuario As Integer = 0
        Dim primerPuesto As Integer = 0

        If (Not RbServidor.Checked) And (Not RbCliente.Checked) Then
            Mensajin("NO HA SELECCIONADO TIPO DE ORDENADOR")
            Exit Sub
        End If

        If RbCliente.Checked Then
            If String.IsNullOrEmpty(TextBoxRutaServidor.Text) Then
                Mensajin("NO HA PROPORCIONADO LA RUTA AL SERVIDOR")
                Exit Sub
            End If
            ' Carga la variable general
            PRutaBD = TextBoxRutaServidor.Text
        Else    ' Actuar como servidor
            If TextBoxUsuario.Text.Trim.Length = 0 Then
                Mensajin("NO HA PROPORCIONADO EL NOMBRE DEL ADMINISTRADOR")
                Exit Sub
            End If
            If TextBoxClave.Text.Trim.Length = 0 Then
                Mensajin("NO HA PROPORCIONADO LA CONTRASEÑA")
                Exit Sub
            End If
            ' This comparison is exact and untrimmed, while the emptiness checks above use trimmed
            ' text.
            If TextBoxClave.Text <> TextBoxClaveRepe.Text Then
                Mensajin("LAS CONTRASEÑAS NO COINCIDEN")
                Exit Sub
            End If
        End If

        ' Salva cambios de etiquetas del SETUP.XML
        Me.Cursor = Cursors.WaitCursor
        ' If saving fails, the form stays open and no database work is done.
        If Not SalvarSetupXml() Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' A client stops after saving the file, and resultadoOK stays False, so the program must
        ' be restarted.
        If RbCliente.Checked Then
            Me.Cursor = Cursors.Default
            MessageBox.Show("El archivo de configuración se ha actualizado. A continuación el programa finalizará. Ejecute de nuevo para aplicar los cambios.", "Actualización fichero de configuración", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
            Exit Sub
        End If

        ' Realiza operaciones en la BD
        primerPuesto = PConfiguracion.ExistePuesto(puestoNombre, 0)
        ' ExistePuesto results: -1 closes the form silently, 0 triggers an insert, and any other
        ' value is treated as an existing record.
        If primerPuesto = -1 Then
            Me.Cursor = Cursors.Default
            Me.Close()
            Exit Sub
        ElseIf primerPuesto = 0 Then
            Dim ent As New ClassEntidadPuesto
            ent.NombrePC = Me.LabelNombrePC.Text
            ent.IP = Me.LabelIP.Text
            ent.Activo = True
            ent.Color = "-16777216"
            ent.Emergente = True
            primerPuesto = PConfiguracion.InsertarPuesto(ent)
            If primerPuesto > 0 Then
                ' Añade el servidor a la clave . . .
                If RbServidor.Checked Then
                    PConfiguracion.SetVertical("ID SERVIDOR", primerPuesto.ToString)
                End If
            Else
                Me.Cursor = Cursors.Default
                MsgBox("El ordenador no se ha podido añadir a la base de datos. El programa finalizará.", MsgBoxStyle.Critical)
                Me.Close()
                Exit Sub
            End If
        Else
            ' After this notice, execution continues and the server parameters are still saved.
            Me.Cursor = Cursors.Default
            MsgBox("Este ordenador ya existe en la base de datos.", MsgBoxStyle.Information)
        End If

        ' Salva el resto de parámetros
        If RbServidor.Checked Then

            PConfiguracion.SetVertical("DIRECCIONAMIENTO DINAMICO", "1")

            If CheckBoxUsarCredenciales.Checked Then
                PConfiguracion.SetVertical("USAR CREDENCIALES", "1")
            Else
                PConfiguracion.SetVertical("USAR CREDENCIALES", "0")
            End If

            ' Ajusta el broadcast a nuestra red local
            Dim ipArray As String() = LabelIP.Text.Split(".")
            Dim valorBroadcast As String = String.Format("{0}.{1}.{2}.255", ipArray(0), ipArray(1), ipArray(2))
            PConfiguracion.SetVertical("IP TODOS", valorBroadcast)

            ' Primer usuario
            primerUsuario = PConfiguracion.ExisteUsuario(TextBoxUsuario.Text, 0)
            ' Uses the same -1, 0 and existing convention as the computer check above.
            If primerUsuario = -1 Then
                Me.Cursor = Cursors.Default
                Me.Close()
                Exit Sub
            ElseIf primerUsuario = 0 Then
                Dim ent As New ClassEntidadUsuario
                ent.NombreUsuario = Me.TextBoxUsuario.Text
                ent.Clave = Me.TextBoxClave.Text
                ent.Activo = True
                ' Mid takes up to the first two characters, so "Admin" gives "Ad" and a one-letter
                ' name gives that letter alone.
                ent.Iniciales = Mid(Me.TextBoxUsuario.Text, 1, 2)
                primerUsuario = PConfiguracion.InsertarUsuario(ent)
                If primerUsuario > 0 Then
                    ' Añade el admin por defecto a la clave . . . 
                    PConfiguracion.SetVertical("ID ADMINISTRADOR", primerUsuario.ToString)
                Else
                    ' A failed user insert closes the form without a message, leaving resultadoOK
                    ' False.
                    Me.Cursor = Cursors.Default
                    Me.Close()
                    Exit Sub
                End If
            Else
                MsgBox("El usuario ya existe.", MsgBoxStyle.Information)
            End If
        End If

        ' This point is reached only on the server path, including when the computer or user
        ' already existed.
        primeraVez = False
        resultadoOK = True
        Me.Cursor = Cursors.Default
        Me.Close()

    End Sub

    Private Sub ButtonSeleccionarRuta_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSeleccionarRuta.Click
        Dim res As DialogResult = FolderBrowserDialog1.ShowDialog
        ' Cancelling the dialog leaves any previously chosen path unchanged.
        If res = Windows.Forms.DialogResult.OK Then
            TextBoxRutaServidor.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

End Class
