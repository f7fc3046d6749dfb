''' <summary>
''' Lets the user browse, add and edit workstation records from the Puestos table, using a grid and
''' a detail panel. On load, the grid is filled through ClassBD. Nuevo clears the panel and sets id
''' to 0, while Editar copies the current row into the panel and keeps its Id. Aceptar uses id to
''' choose between insert and update through PConfiguracion, after checking that the name is not
''' blank or already taken, and reloads the grid on success. Status messages appear in a label that
''' a timer tick or a click hides again.
''' </summary>
Public Class FormPuestos
    Private ReadOnly claseBD As New ClassBD
    ''' <summary>
    ''' Makes FormatearGrid run only on the first successful bind, so later reloads skip it.
    ''' </summary>
    Private gridFormateada As Boolean = False
    ''' <summary>
    ''' Zero means the panel holds a new record; any other value is the Id of the row being edited,
    ''' and it decides insert versus update in ButtonAceptar_Click.
    ''' </summary>
    Private id As Integer = 0


    'Mensajin
    Public Sub Mensajin(Mensaje As String, Optional Color As Boolean = True)
        ' The timer is stopped before being re-enabled, so each new message gets a full interval
        ' instead of being hidden by a countdown already under way.
        TimerMensajin.Enabled = False
        LabelMensajin.Text = Mensaje
        ' The default True shows red for errors; passing False shows green for success.
        If Color Then
            LabelMensajin.ForeColor = System.Drawing.Color.Red
        Else
            LabelMensajin.ForeColor = System.Drawing.Color.GreenYellow
        End If
        LabelMensajin.Visible = True
        TimerMensajin.Enabled = True
    End Sub
    ''' <summary>
    ''' Shared by the timer tick and the label click, so either one dismisses the message and stops
    ''' the timer.
    ''' </summary>
    Private Sub PararMensajin()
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
    Private Sub FormPuestos_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Left = 0 'poner a la izqda
        Me.Top = 0
        CargarDatos()
    End Sub
    'Datagrid view
    Private Sub CargarDatos()
        claseBD.comandoSql = "SELECT * FROM Puestos"
        ' The result is kept in claseBD.tResp for PresentarDatos to bind; a Nothing result leaves
        ' the grid showing whatever it had before.
        claseBD.tResp = claseBD.EjecutarConsulta(Nothing, claseBD.comandoSql, Nothing, Nothing, False, False)
        If Not claseBD.tResp Is Nothing Then
            PresentarDatos()
        End If
    End Sub
    Private Sub PresentarDatos()
        Dgv.DataSource = claseBD.tResp
        If Not gridFormateada Then
            FormatearGrid()
        End If
    End Sub
    Private Sub FormatearGrid()
        ' IP is hidden only in the view; EditarRegistro still reads it from the row.
        Dgv.Columns("IP").Visible = False
        gridFormateada = True
    End Sub
    Private Sub ButtonEditar_Click(sender As System.Object, e As System.EventArgs) Handles ButtonEditar.Click
        EditarRegistro()
    End Sub
    'Panel
    Private Sub EditarRegistro()
        ' CurrentRow is Nothing when the grid has no rows or none is selected.
        If Dgv.CurrentRow Is Nothing Then
            Mensajin("SELECCIONE EL REGISTRO A EDITAR")
            Exit Sub
        End If
        'Cargamos los datos en el panel
        id = CType(Dgv.CurrentRow.Cells("Id").Value, Integer)
        TextBoxNombre.Text = CType(Dgv.CurrentRow.Cells("NombrePC").Value, String)
        TextBoxIP.Text = Dgv.CurrentRow.Cells("IP").Value.ToString
        CheckBoxActivo.Checked = CType(Dgv.CurrentRow.Cells("Activo").Value, Boolean)
        CheckBoxEmergente.Checked = CType(Dgv.CurrentRow.Cells("Emergente").Value, Boolean)
        ' A null Color shows black, as for a new record.
        If Not IsDBNull(Dgv.CurrentRow.Cells("Color").Value) Then
            ' The stored value is parsed as an ARGB Integer for the swatch and kept as text in
            ' LabelColorTxt, which is what gets saved.
            LabelColor.BackColor = System.Drawing.Color.FromArgb(CType(Dgv.CurrentRow.Cells("Color").Value, Integer))
            LabelColorTxt.Text = CType(Dgv.CurrentRow.Cells("Color").Value, String)
        Else
            LabelColor.BackColor = System.Drawing.Color.Black
            LabelColorTxt.Text = CStr(LabelColor.BackColor.ToArgb())
        End If
        ' LabelServidor flags the record whose Id matches idServidor.
        If idServidor = id Then
            LabelServidor.Visible = True
        Else
            LabelServidor.Visible = False
        End If
        ' Preferidos is offered only here, because it works on an existing Id; ButtonNuevo hides
        ' it.
        ButtonPreferidos.Visible = True
        PanelDetalle.Visible = True
    End Sub
    Private Sub ButtonCancelar_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCancelar.Click
        HabilitaInterfaz(True)
        PanelDetalle.Visible = False
    End Sub
    Private Sub ButtonAceptar_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAceptar.Click
        'Siempre comprobamos si el puesto ya existe
        'Excepto que sea una edición, sin haber cambiado el nombre
        If Not Comprobaciones() Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim resp As Integer = 0
        Dim pc As New ClassEntidadPuesto
        If id = 0 Then  'nuevo
            ' A result of -1 means the check failed, 0 means the name is free, and any other value
            ' means the name is taken.
            resp = PConfiguracion.ExistePuesto(TextBoxNombre.Text, 0)
            If resp = -1 Then
                'hubo un error
                Me.Cursor = Cursors.Default
                ' The cursor is reset before leaving, and the panel stays open so the user can
                ' retry.
                Exit Sub
            End If
            If resp = 0 Then  'ok seguimos
                pc.NombrePC = TextBoxNombre.Text
                pc.IP = TextBoxIP.Text
                pc.Activo = CheckBoxActivo.Checked
                ' The colour is saved as the ARGB text, for example -16777216 for black.
                pc.Color = LabelColorTxt.Text
                pc.Emergente = CheckBoxEmergente.Checked
                If PConfiguracion.InsertarPuesto(pc) > 0 Then
                    Mensajin("GRABACIÓN SATISFACTORIA", False)
                    CargarDatos()
                Else
                    Mensajin("ERROR AL GRABAR")
                End If
            Else
                Mensajin("EL PUESTO YA EXISTE")
            End If
        Else    'actualizamos
            ' Passing the current id lets the lookup tell the row being edited apart from other
            ' rows with the same name.
            resp = PConfiguracion.ExistePuesto(TextBoxNombre.Text, id)
            If resp = -1 Then
                'hubo un error
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If resp = 0 Then ' OK
                pc.Id = id
                pc.NombrePC = TextBoxNombre.Text
                pc.IP = TextBoxIP.Text
                pc.Activo = CheckBoxActivo.Checked
                pc.Color = LabelColorTxt.Text
                pc.Emergente = CheckBoxEmergente.Checked
                If PConfiguracion.ActualizarPuesto(pc) > 0 Then
                    Mensajin("ACTUALIZACIÓN SATISFACTORIA", False)
                    CargarDatos()
                Else
                    Mensajin("ERROR AL ACTUALIZAR")
                End If
            Else
                Mensajin("EL PUESTO YA EXISTE")
            End If
        End If
        ' Reached after a save, a failed save or a duplicate name; only the -1 paths skip it.
        HabilitaInterfaz(True)
        PanelDetalle.Visible = False
        Me.Cursor = Cursors.Default
    End Sub
    Private Function Comprobaciones() As Boolean
        'nombre
        If TextBoxNombre.Text.Trim.Length = 0 Then
            Mensajin("NO HA PROPORCIONADO EL NOMBRE DEL PUESTO")
            Return False
        End If
        Return True
    End Function
    Private Sub LabelColor_Click(sender As System.Object, e As System.EventArgs) Handles LabelColor.Click
        ' Any result other than Cancel applies the picked colour.
        If ColorDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            LabelColor.BackColor = ColorDialog1.Color
            LabelColorTxt.Text = CStr(ColorDialog1.Color.ToArgb())
        End If
    End Sub
    Private Sub ButtonNuevo_Click(sender As System.Object, e As System.EventArgs) Handles ButtonNuevo.Click
        ' Locks the grid and buttons so the selection and id cannot change while a new record is
        ' entered; Cancelar and Aceptar unlock them.
        HabilitaInterfaz(False)
        'Limpiamos los datos del panel
        id = 0
        TextBoxNombre.Text = ""
        TextBoxIP.Text = ""
        CheckBoxActivo.Checked = True
        CheckBoxEmergente.Checked = True
        LabelColor.BackColor = System.Drawing.Color.Black
        ' Keeps the text in step with the black swatch, so an untouched new record saves black.
        LabelColorTxt.Text = CStr(LabelColor.BackColor.ToArgb())
        ButtonPreferidos.Visible = False
        LabelServidor.Visible = False
        PanelDetalle.Visible = True
        TextBoxNombre.Focus()
    End Sub
    Private Sub HabilitaInterfaz(op As Boolean)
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

    Private Sub ButtonPreferidos_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPreferidos.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmDestinatarios As New FormPreferidos
        ' FormPreferidos receives the Id and name of the record being edited.
        frmDestinatarios.pcId = id
        frmDestinatarios.pcNombre = TextBoxNombre.Text
        frmDestinatarios.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        frmDestinatarios.Dispose()
        Me.Cursor = Cursors.Default
    End Sub
End Class
