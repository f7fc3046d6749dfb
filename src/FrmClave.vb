''' <summary>
''' Login dialog that checks a user name and password, first against a master user held in
''' application settings and then against the rows of the Usuarios table in DsComun. A successful
''' check fills the shared UsuarioApp, may set esAdministrador, and closes the form. Failures appear
''' through Mensajin, a coloured label that is hidden on the next TimerMensajin tick or at once when
''' clicked. Enter in the password box clicks Aceptar, and Timer1 keeps the date and time label
''' current.
''' </summary>
Public Class FrmClave
    Public Sub Mensajin(ByVal Mensaje As String, Optional ByVal Color As Boolean = True)
        ' Turning the timer off and back on restarts its countdown, so a new message gets a full
        ' interval even if an earlier one was still showing.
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
    ''' <summary>
    ''' Both the timer tick and a click on the label end up here, which stops the timer so it does
    ''' not fire again for a message already cleared.
    ''' </summary>
    Private Sub PararMensajin()
        TimerMensajin.Enabled = False
        LabelMensajin.Text = ""
        LabelMensajin.Visible = False
    End Sub
    Private Sub TimerMensajin_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMensajin.Tick
        PararMensajin()
    End Sub

    Private Sub LabelMensajin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelMensajin.Click
        PararMensajin()
    End Sub

    Private Sub Texclave_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Texclave.KeyDown
        If e.KeyCode = Keys.Enter Then BtnAceptar.PerformClick()
    End Sub

    Private Sub FrmClave_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelFechaHora.Text = Now.ToShortDateString & " " & Now.ToShortTimeString
        Dim resolucion As Rectangle = My.Computer.Screen.Bounds
        ' Integer division centres the form on the primary screen; for example, a screen 1920 wide
        ' and a form 400 wide give x = (1920 - 400) \ 2 = 760.
        Dim posicion_x As Integer = (resolucion.Width - Me.Width) \ 2
        Dim posicion_y As Integer = (resolucion.Height - Me.Height) \ 2
        Me.Location = New System.Drawing.Point(posicion_x, posicion_y)
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        ' The master login needs a non-empty configured name. When it matches, a user with Id 1 is
        ' built without reading the Usuarios table and is always flagged as administrator.
        If My.Settings.UsuarioMaestro <> "" And TexUsuario.Text = My.Settings.UsuarioMaestro And Texclave.Text = My.Settings.ClaveMaestra Then
            UsuarioApp = New ClassEntidadUsuario With {.Id = 1, .NombreUsuario = TexUsuario.Text, .Activo = True}
            esAdministrador = True
            Me.Close()
            Exit Sub
        End If
        ' Because of Trim, a name made only of spaces counts as empty, yet the untrimmed text is
        ' what gets compared afterwards.
        If TexUsuario.Text.Trim.Length = 0 Then
            Mensajin("INTRODUZCA SU NOMBRE DE USUARIO", True)
            Exit Sub
        End If
        If Texclave.Text.Trim.Length = 0 Then
            Mensajin("INTRODUZCA SU CONTRASEÑA", True)
            Exit Sub
        End If
        'Comprobar que el usuario y su contraseña son válidos
        Dim Condicion As String = String.Format("NombreUsuario='{0}' AND Clave='{1}'", TexUsuario.Text.Replace("'", "''"), Texclave.Text.Replace("'", "''"))
        Dim Filas() As DataRow = Nothing
        ' Single quotes were doubled so an apostrophe still yields a valid Select filter. A parse
        ' error, or a missing table, is logged through SalvarError and leaves nobody logged in.
        Try
            Filas = DsComun.Tables("Usuarios").Select(Condicion)
        Catch ex As Exception
            MsgBox("Error al comprobar las credenciales", MsgBoxStyle.Critical)
            SalvarError("FrmClave->BtnAceptar.Click" & vbCrLf & ex.Message)
            Exit Sub
        End Try
        If Filas Is Nothing Then
            Mensajin("USUARIO O CONTRASEÑA NO VÁLIDO", True)
            Exit Sub
        End If
        ' Only exactly one matching row logs in; zero or several rows reach the
        ' invalid-credentials message at the end.
        If Filas.Count = 1 Then
            UsuarioApp = New ClassEntidadUsuario
            With UsuarioApp
                .Id = Filas(0).Item("Id")
                .NombreUsuario = Filas(0).Item("NombreUsuario")
                .Clave = Filas(0).Item("Clave")
                .Activo = Filas(0).Item("Activo")
                .Iniciales = Filas(0).Item("Iniciales")
            End With
            ' This method only ever sets esAdministrador to True, never back to False.
            If idAdministrador = UsuarioApp.Id Then
                esAdministrador = True
            End If
            If UsuarioApp.Activo Then
                Me.Close()
            Else
                UsuarioApp = Nothing
                Mensajin("USUARIO INHABILITADO. CONSULTE CON ADMINISTRADOR", True)
            End If
            Exit Sub
        End If
        Mensajin("USUARIO O CONTRASEÑA NO VÁLIDO", True)
    End Sub

    Private Sub FrmClave_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        TexUsuario.Focus()
    End Sub

    Private Sub CajaPierdeFoco(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexUsuario.LostFocus, Texclave.LostFocus
        CType(sender, TextBox).BackColor = Drawing.Color.White
    End Sub
    Private Sub CajaObtieneFoco(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexUsuario.GotFocus, Texclave.GotFocus
        ' Yellow marks whichever of the two boxes has focus, and LostFocus restores white.
        CType(sender, TextBox).BackColor = Drawing.Color.Yellow
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        LabelFechaHora.Text = Now.ToShortDateString & " " & Now.ToShortTimeString
    End Sub

    Private Sub TexUsuario_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexUsuario.DoubleClick
        ' A double-click fills in the configured master user name and moves focus on to the
        ' password.
        TexUsuario.Text = My.Settings.UsuarioMaestro
        Texclave.Focus()
    End Sub
End Class
