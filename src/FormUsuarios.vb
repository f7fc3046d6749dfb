''' <summary>
''' Window for listing and maintaining user accounts: it loads the Usuarios table into the grid, and
''' an editing panel either creates a new user or changes the selected one. The id field carries the
''' mode between handlers: 0 means a new record, and any other value is the grid row being edited.
''' It is set by the New or Edit button and read when Accept runs the checks and then the insert or
''' update through PConfiguracion. While the panel is open the New and Edit buttons and the grid are
''' disabled. Messages appear in a label that the timer or a click hides again.
''' </summary>
Public Class FormUsuarios
    Private ReadOnly claseBD As New ClassBD
    ''' <summary>
    ''' Set by FormatearGrid so that formatting runs only on the first load, not on each reload
    ''' after a save.
    ''' </summary>
    Private gridFormateada As Boolean = False
    ''' <summary>
    ''' 0 selects insert mode in ButtonAceptar_Click and makes the password required in
    ''' Comprobaciones; a nonzero value is the Id of the row being edited.
    ''' </summary>
    Private id As Integer = 0

    ''' <summary>
    ''' Color True shows the text in red for errors; False shows it in green for success. The timer
    ''' is switched off before being switched on again, so each new message gets a full display
    ''' period before the tick hides it.
    ''' </summary>
    Sub Mensajin(ByVal Mensaje As String, Optional Color As Boolean = True)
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
        TimerMensajin.Enabled = False
        LabelMensajin.Text = ""
        LabelMensajin.Visible = False
    End Sub

    Private Sub TimerMensajin_Tick(sender As Object, e As EventArgs) Handles TimerMensajin.Tick
        PararMensajin()
    End Sub

    Private Sub LabelMensajin_Click(sender As Object, e As EventArgs) Handles LabelMensajin.Click
        PararMensajin()
    End Sub

    Private Sub HabilitarInterfaz(ByVal op As Boolean)
        If op Then
            ButtonNuevo.Enabled = True
            ButtonEditar.Enabled = True
            Dgv.Enabled = True
        Else
            ButtonNuevo.Enabled = False
            ButtonEditar.Enabled = False
            Dgv.Enabled = False
        End If
    End Sub

    Private Sub ButtonNuevo_Click(sender As Object, e As EventArgs) Handles ButtonNuevo.Click
        ' The grid is locked here so the selection can't change while the panel is filled in.
        HabilitarInterfaz(False)
        id = 0
        LabelLeyendaClave.Visible = True
        LabelLeyendaRepita.Visible = True
        TextBoxClave.Visible = True
        TextBoxRepita.Visible = True
        TextBoxNombre.Text = ""
        TextBoxClave.Text = ""
        TextBoxRepita.Text = ""
        TextBoxIniciales.Text = ""
        CheckBoxActivo.Checked = True
        ' New users always need a password, so the optional new-password switch is hidden instead
        ' of being offered.
        CheckBoxNuevaClave.Visible = False
        PanelDetalle.Visible = True
        TextBoxNombre.Focus()
    End Sub

    Private Sub FormUsuarios_Load(sender As Object, e As EventArgs) Handles Me.Load
        Left = 0
        Top = 0
        CargarDatos()
    End Sub

    Private Sub CargarDatos()
        ' The grid columns come straight from this query, so EditarRegistro depends on the table
        ' having Id, NombreUsuario, Iniciales and Activo columns.
        claseBD.comandoSql = "SELECT * FROM Usuarios"
        ' On Nothing the grid keeps whatever it showed before.
        claseBD.tResp = claseBD.EjecutarConsulta(Nothing, claseBD.comandoSql, Nothing, Nothing, False, False)
        If claseBD.tResp IsNot Nothing Then
            PresentarDatos()
        End If
    End Sub

    Private Sub PresentarDatos()
        Dgv.DataSource = claseBD.tResp
        If gridFormateada = False Then
            FormatearGrid()
        End If
    End Sub

    Private Sub FormatearGrid()
        gridFormateada = True
    End Sub

    Private Sub ButtonEditar_Click(sender As Object, e As EventArgs) Handles ButtonEditar.Click
        EditarRegistro()
    End Sub

    Private Sub EditarRegistro()
        If Dgv.CurrentRow Is Nothing Then
            Mensajin("SELECCIONE EL REGISTRO A EDITAR")
            Return
        End If
        ' Cell values are Objects, so they are converted implicitly when assigned to the Integer
        ' field, the text boxes and the checkbox.
        id = Dgv.CurrentRow.Cells("Id").Value
        LabelLeyendaClave.Visible = False
        LabelLeyendaRepita.Visible = False
        TextBoxClave.Visible = False
        TextBoxRepita.Visible = False
        TextBoxClave.Text = ""
        TextBoxRepita.Text = ""
        ' The checkbox is unchecked before being shown, so the password fields stay hidden and a
        ' stored password is not replaced unless the user asks for it.
        CheckBoxNuevaClave.Checked = False
        CheckBoxNuevaClave.Visible = True
        TextBoxNombre.Text = Dgv.CurrentRow.Cells("NombreUsuario").Value
        TextBoxIniciales.Text = Dgv.CurrentRow.Cells("Iniciales").Value
        CheckBoxActivo.Checked = Dgv.CurrentRow.Cells("Activo").Value
        PanelDetalle.Visible = True
    End Sub

    Private Sub CheckBoxNuevaClave_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxNuevaClave.CheckedChanged
        If CheckBoxNuevaClave.Checked Then
            LabelLeyendaClave.Visible = True
            LabelLeyendaRepita.Visible = True
            TextBoxClave.Visible = True
            TextBoxRepita.Visible = True
            ' The boxes are cleared on each check so earlier typing is not saved by accident.
            TextBoxClave.Text = ""
            TextBoxRepita.Text = ""
        Else
            LabelLeyendaClave.Visible = False
            LabelLeyendaRepita.Visible = False
            TextBoxClave.Visible = False
            TextBoxRepita.Visible = False
        End If
    End Sub

    Private Sub ButtonCancelar_Click(sender As Object, e As EventArgs) Handles ButtonCancelar.Click
        HabilitarInterfaz(True)
        PanelDetalle.Visible = False
    End Sub

    Private Sub ButtonAceptar_Click(sender As Object, e As EventArgs) Handles ButtonAceptar.Click
        'Comprobar campos
        If Comprobaciones() Then
            Cursor = Cursors.WaitCursor
            Dim resp As Integer = 0
            Dim eUsuario As New ClassEntidadUsuario
            If id = 0 Then  'Nuevo
                'Comprobar que no exista el Usuario
                resp = PConfiguracion.ExisteUsuario(TextBoxNombre.Text, 0)
                ' A result of -1 leaves the panel open and the controls disabled, so the user can
                ' try again without retyping; any other result falls through and closes the panel.
                If resp = -1 Then
                    Cursor = Cursors.Default
                    Return
                ElseIf resp = 0 Then
                    'Grabar
                    eUsuario.NombreUsuario = TextBoxNombre.Text
                    eUsuario.Clave = TextBoxClave.Text
                    eUsuario.Iniciales = TextBoxIniciales.Text
                    eUsuario.Activo = CheckBoxActivo.Checked
                    If PConfiguracion.InsertarUsuario(eUsuario) > 0 Then
                        Mensajin("GRABACIÓN SATISFACTORIA", False)
                        CargarDatos()
                    Else
                        Mensajin("ERROR AL GRABAR")
                    End If
                Else
                    Mensajin("EL USUARIO YA EXISTE")
                End If
            Else
                'Comprobar si el Usuario existe
                resp = PConfiguracion.ExisteUsuario(TextBoxNombre.Text, id)
                If resp = -1 Then
                    Cursor = Cursors.Default
                    Return
                ElseIf resp = 0 Then
                    'Grabar/editar
                    With eUsuario
                        .Id = id
                        .NombreUsuario = TextBoxNombre.Text
                        If CheckBoxNuevaClave.Checked Then
                            .Clave = TextBoxClave.Text
                        Else
                            ' An empty Clave is sent when no new password was requested, so
                            ' ActualizarUsuario receives no new password.
                            .Clave = String.Empty
                        End If
                        .Iniciales = TextBoxIniciales.Text
                        .Activo = CheckBoxActivo.Checked
                    End With
                    If PConfiguracion.ActualizarUsuario(eUsuario) > 0 Then
                        Mensajin("ACTUALIZACIÓN SATISFACTORIA", False)
                        CargarDatos()
                    Else
                        Mensajin("ERROR AL ACTUALIZAR")
                    End If
                Else
                    Mensajin("EL USUARIO YA EXISTE")
                End If
            End If
            ' This runs after a success, a failed write or a duplicate name, so in every case the
            ' panel closes and the grid is usable again.
            HabilitarInterfaz(True)
            PanelDetalle.Visible = False
            Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Checks the fields in order and stops at the first problem, showing one red message and
    ''' returning False. The password is required only for a new user or when a new password was
    ''' asked for.
    ''' </summary>
    Private Function Comprobaciones() As Boolean
        If TextBoxNombre.Text.Trim.Length = 0 Then
            Mensajin("NO HA PROPORCIONADO EL NOMBRE DEL USUARIO")
            Return False
        End If
        If id = 0 Or CheckBoxNuevaClave.Checked Then
            If TextBoxClave.Text.Trim.Length = 0 Then
                Mensajin("NO HA PROPORCIONADO LA CONTRASEÑA")
                Return False
            End If
            ' The match test compares the raw text while the empty test above trims it, so "abc "
            ' and "abc" are rejected as different.
            If TextBoxClave.Text <> TextBoxRepita.Text Then
                Mensajin("LAS CONTRASEÑAS NO COINCIDEN")
                Return False
            End If
        End If
        If TextBoxIniciales.Text.Trim.Length = 0 Then
            Mensajin("NO HA PROPORCIONADO INICIALES DEL USUARIO")
            Return False
        End If
        Return True
    End Function
End Class
