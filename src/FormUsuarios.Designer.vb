<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormUsuarios
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TimerMensajin = New System.Windows.Forms.Timer(Me.components)
        Me.LabelMensajin = New System.Windows.Forms.Label()
        Me.PanelUp = New System.Windows.Forms.Panel()
        Me.ButtonEditar = New System.Windows.Forms.Button()
        Me.ButtonNuevo = New System.Windows.Forms.Button()
        Me.Dgv = New System.Windows.Forms.DataGridView()
        Me.PanelDetalle = New System.Windows.Forms.Panel()
        Me.ButtonAceptar = New System.Windows.Forms.Button()
        Me.TextBoxIniciales = New System.Windows.Forms.TextBox()
        Me.TextBoxRepita = New System.Windows.Forms.TextBox()
        Me.TextBoxClave = New System.Windows.Forms.TextBox()
        Me.TextBoxNombre = New System.Windows.Forms.TextBox()
        Me.CheckBoxActivo = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabelLeyendaRepita = New System.Windows.Forms.Label()
        Me.LabelLeyendaClave = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBoxNuevaClave = New System.Windows.Forms.CheckBox()
        Me.ButtonCancelar = New System.Windows.Forms.Button()
        Me.PanelUp.SuspendLayout()
        CType(Me.Dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDetalle.SuspendLayout()
        Me.SuspendLayout()
        '
        'TimerMensajin
        '
        Me.TimerMensajin.Interval = 10000
        '
        'LabelMensajin
        '
        Me.LabelMensajin.BackColor = System.Drawing.Color.Black
        Me.LabelMensajin.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelMensajin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMensajin.ForeColor = System.Drawing.Color.White
        Me.LabelMensajin.Location = New System.Drawing.Point(0, 421)
        Me.LabelMensajin.Name = "LabelMensajin"
        Me.LabelMensajin.Size = New System.Drawing.Size(800, 29)
        Me.LabelMensajin.TabIndex = 12
        Me.LabelMensajin.Text = "LabelMensajin"
        Me.LabelMensajin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelMensajin.Visible = False
        '
        'PanelUp
        '
        Me.PanelUp.Controls.Add(Me.ButtonEditar)
        Me.PanelUp.Controls.Add(Me.ButtonNuevo)
        Me.PanelUp.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelUp.Location = New System.Drawing.Point(0, 0)
        Me.PanelUp.Name = "PanelUp"
        Me.PanelUp.Size = New System.Drawing.Size(800, 46)
        Me.PanelUp.TabIndex = 13
        '
        'ButtonEditar
        '
        Me.ButtonEditar.Location = New System.Drawing.Point(93, 12)
        Me.ButtonEditar.Name = "ButtonEditar"
        Me.ButtonEditar.Size = New System.Drawing.Size(75, 23)
        Me.ButtonEditar.TabIndex = 1
        Me.ButtonEditar.Text = "Editar"
        Me.ButtonEditar.UseVisualStyleBackColor = True
        '
        'ButtonNuevo
        '
        Me.ButtonNuevo.Location = New System.Drawing.Point(12, 12)
        Me.ButtonNuevo.Name = "ButtonNuevo"
        Me.ButtonNuevo.Size = New System.Drawing.Size(75, 23)
        Me.ButtonNuevo.TabIndex = 0
        Me.ButtonNuevo.Text = "Nuevo"
        Me.ButtonNuevo.UseVisualStyleBackColor = True
        '
        'Dgv
        '
        Me.Dgv.AllowUserToAddRows = False
        Me.Dgv.AllowUserToDeleteRows = False
        Me.Dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv.Location = New System.Drawing.Point(12, 52)
        Me.Dgv.Name = "Dgv"
        Me.Dgv.ReadOnly = True
        Me.Dgv.RowHeadersVisible = False
        Me.Dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv.Size = New System.Drawing.Size(776, 203)
        Me.Dgv.TabIndex = 14
        '
        'PanelDetalle
        '
        Me.PanelDetalle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelDetalle.Controls.Add(Me.ButtonCancelar)
        Me.PanelDetalle.Controls.Add(Me.CheckBoxNuevaClave)
        Me.PanelDetalle.Controls.Add(Me.ButtonAceptar)
        Me.PanelDetalle.Controls.Add(Me.TextBoxIniciales)
        Me.PanelDetalle.Controls.Add(Me.TextBoxRepita)
        Me.PanelDetalle.Controls.Add(Me.TextBoxClave)
        Me.PanelDetalle.Controls.Add(Me.TextBoxNombre)
        Me.PanelDetalle.Controls.Add(Me.CheckBoxActivo)
        Me.PanelDetalle.Controls.Add(Me.Label4)
        Me.PanelDetalle.Controls.Add(Me.LabelLeyendaRepita)
        Me.PanelDetalle.Controls.Add(Me.LabelLeyendaClave)
        Me.PanelDetalle.Controls.Add(Me.Label1)
        Me.PanelDetalle.Location = New System.Drawing.Point(12, 261)
        Me.PanelDetalle.Name = "PanelDetalle"
        Me.PanelDetalle.Size = New System.Drawing.Size(776, 147)
        Me.PanelDetalle.TabIndex = 15
        Me.PanelDetalle.Visible = False
        '
        'ButtonAceptar
        '
        Me.ButtonAceptar.Location = New System.Drawing.Point(15, 104)
        Me.ButtonAceptar.Name = "ButtonAceptar"
        Me.ButtonAceptar.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAceptar.TabIndex = 9
        Me.ButtonAceptar.Text = "Aceptar"
        Me.ButtonAceptar.UseVisualStyleBackColor = True
        '
        'TextBoxIniciales
        '
        Me.TextBoxIniciales.Location = New System.Drawing.Point(62, 35)
        Me.TextBoxIniciales.MaxLength = 2
        Me.TextBoxIniciales.Name = "TextBoxIniciales"
        Me.TextBoxIniciales.Size = New System.Drawing.Size(61, 20)
        Me.TextBoxIniciales.TabIndex = 8
        '
        'TextBoxRepita
        '
        Me.TextBoxRepita.Location = New System.Drawing.Point(200, 64)
        Me.TextBoxRepita.MaxLength = 4
        Me.TextBoxRepita.Name = "TextBoxRepita"
        Me.TextBoxRepita.Size = New System.Drawing.Size(59, 20)
        Me.TextBoxRepita.TabIndex = 7
        '
        'TextBoxClave
        '
        Me.TextBoxClave.Location = New System.Drawing.Point(62, 64)
        Me.TextBoxClave.MaxLength = 4
        Me.TextBoxClave.Name = "TextBoxClave"
        Me.TextBoxClave.Size = New System.Drawing.Size(59, 20)
        Me.TextBoxClave.TabIndex = 6
        '
        'TextBoxNombre
        '
        Me.TextBoxNombre.Location = New System.Drawing.Point(62, 6)
        Me.TextBoxNombre.MaxLength = 15
        Me.TextBoxNombre.Name = "TextBoxNombre"
        Me.TextBoxNombre.Size = New System.Drawing.Size(110, 20)
        Me.TextBoxNombre.TabIndex = 5
        '
        'CheckBoxActivo
        '
        Me.CheckBoxActivo.AutoSize = True
        Me.CheckBoxActivo.Location = New System.Drawing.Point(138, 37)
        Me.CheckBoxActivo.Name = "CheckBoxActivo"
        Me.CheckBoxActivo.Size = New System.Drawing.Size(56, 17)
        Me.CheckBoxActivo.TabIndex = 4
        Me.CheckBoxActivo.Text = "Activo"
        Me.CheckBoxActivo.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Iniciales"
        '
        'LabelLeyendaRepita
        '
        Me.LabelLeyendaRepita.AutoSize = True
        Me.LabelLeyendaRepita.Location = New System.Drawing.Point(127, 67)
        Me.LabelLeyendaRepita.Name = "LabelLeyendaRepita"
        Me.LabelLeyendaRepita.Size = New System.Drawing.Size(67, 13)
        Me.LabelLeyendaRepita.TabIndex = 2
        Me.LabelLeyendaRepita.Text = "Repita clave"
        '
        'LabelLeyendaClave
        '
        Me.LabelLeyendaClave.AutoSize = True
        Me.LabelLeyendaClave.Location = New System.Drawing.Point(12, 64)
        Me.LabelLeyendaClave.Name = "LabelLeyendaClave"
        Me.LabelLeyendaClave.Size = New System.Drawing.Size(34, 13)
        Me.LabelLeyendaClave.TabIndex = 1
        Me.LabelLeyendaClave.Text = "Clave"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nombre"
        '
        'CheckBoxNuevaClave
        '
        Me.CheckBoxNuevaClave.AutoSize = True
        Me.CheckBoxNuevaClave.Location = New System.Drawing.Point(177, 108)
        Me.CheckBoxNuevaClave.Name = "CheckBoxNuevaClave"
        Me.CheckBoxNuevaClave.Size = New System.Drawing.Size(87, 17)
        Me.CheckBoxNuevaClave.TabIndex = 10
        Me.CheckBoxNuevaClave.Text = "Nueva clave"
        Me.CheckBoxNuevaClave.UseVisualStyleBackColor = True
        '
        'ButtonCancelar
        '
        Me.ButtonCancelar.Location = New System.Drawing.Point(96, 104)
        Me.ButtonCancelar.Name = "ButtonCancelar"
        Me.ButtonCancelar.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancelar.TabIndex = 11
        Me.ButtonCancelar.Text = "Cancelar"
        Me.ButtonCancelar.UseVisualStyleBackColor = True
        '
        'FormUsuarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.PanelDetalle)
        Me.Controls.Add(Me.Dgv)
        Me.Controls.Add(Me.PanelUp)
        Me.Controls.Add(Me.LabelMensajin)
        Me.Name = "FormUsuarios"
        Me.Text = "MensajeriaUDP. Usuarios"
        Me.PanelUp.ResumeLayout(False)
        CType(Me.Dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDetalle.ResumeLayout(False)
        Me.PanelDetalle.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TimerMensajin As System.Windows.Forms.Timer
    Friend WithEvents LabelMensajin As System.Windows.Forms.Label
    Friend WithEvents PanelUp As System.Windows.Forms.Panel
    Friend WithEvents Dgv As System.Windows.Forms.DataGridView
    Friend WithEvents PanelDetalle As System.Windows.Forms.Panel
    Friend WithEvents ButtonEditar As System.Windows.Forms.Button
    Friend WithEvents ButtonNuevo As System.Windows.Forms.Button
    Friend WithEvents ButtonAceptar As System.Windows.Forms.Button
    Friend WithEvents TextBoxIniciales As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxRepita As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxClave As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxNombre As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxActivo As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabelLeyendaRepita As System.Windows.Forms.Label
    Friend WithEvents LabelLeyendaClave As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxNuevaClave As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonCancelar As System.Windows.Forms.Button
End Class
