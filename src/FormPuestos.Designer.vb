<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPuestos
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
        Me.ButtonCancelar = New System.Windows.Forms.Button()
        Me.ButtonAceptar = New System.Windows.Forms.Button()
        Me.TextBoxIP = New System.Windows.Forms.TextBox()
        Me.Dgv = New System.Windows.Forms.DataGridView()
        Me.ButtonEditar = New System.Windows.Forms.Button()
        Me.PanelUp = New System.Windows.Forms.Panel()
        Me.ButtonNuevo = New System.Windows.Forms.Button()
        Me.LabelMensajin = New System.Windows.Forms.Label()
        Me.TimerMensajin = New System.Windows.Forms.Timer(Me.components)
        Me.TextBoxNombre = New System.Windows.Forms.TextBox()
        Me.CheckBoxActivo = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelDetalle = New System.Windows.Forms.Panel()
        Me.ButtonPreferidos = New System.Windows.Forms.Button()
        Me.LabelServidor = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelColorTxt = New System.Windows.Forms.Label()
        Me.CheckBoxEmergente = New System.Windows.Forms.CheckBox()
        Me.LabelColor = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        CType(Me.Dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelUp.SuspendLayout()
        Me.PanelDetalle.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonCancelar
        '
        Me.ButtonCancelar.Location = New System.Drawing.Point(96, 117)
        Me.ButtonCancelar.Name = "ButtonCancelar"
        Me.ButtonCancelar.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancelar.TabIndex = 11
        Me.ButtonCancelar.Text = "Cancelar"
        Me.ButtonCancelar.UseVisualStyleBackColor = True
        '
        'ButtonAceptar
        '
        Me.ButtonAceptar.Location = New System.Drawing.Point(15, 117)
        Me.ButtonAceptar.Name = "ButtonAceptar"
        Me.ButtonAceptar.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAceptar.TabIndex = 9
        Me.ButtonAceptar.Text = "Aceptar"
        Me.ButtonAceptar.UseVisualStyleBackColor = True
        '
        'TextBoxIP
        '
        Me.TextBoxIP.Location = New System.Drawing.Point(411, 81)
        Me.TextBoxIP.MaxLength = 15
        Me.TextBoxIP.Name = "TextBoxIP"
        Me.TextBoxIP.Size = New System.Drawing.Size(109, 20)
        Me.TextBoxIP.TabIndex = 8
        Me.TextBoxIP.Visible = False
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
        Me.Dgv.TabIndex = 18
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
        'PanelUp
        '
        Me.PanelUp.Controls.Add(Me.ButtonEditar)
        Me.PanelUp.Controls.Add(Me.ButtonNuevo)
        Me.PanelUp.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelUp.Location = New System.Drawing.Point(0, 0)
        Me.PanelUp.Name = "PanelUp"
        Me.PanelUp.Size = New System.Drawing.Size(800, 46)
        Me.PanelUp.TabIndex = 17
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
        'LabelMensajin
        '
        Me.LabelMensajin.BackColor = System.Drawing.Color.Black
        Me.LabelMensajin.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelMensajin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMensajin.ForeColor = System.Drawing.Color.White
        Me.LabelMensajin.Location = New System.Drawing.Point(0, 421)
        Me.LabelMensajin.Name = "LabelMensajin"
        Me.LabelMensajin.Size = New System.Drawing.Size(800, 29)
        Me.LabelMensajin.TabIndex = 16
        Me.LabelMensajin.Text = "LabelMensajin"
        Me.LabelMensajin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelMensajin.Visible = False
        '
        'TimerMensajin
        '
        Me.TimerMensajin.Interval = 10000
        '
        'TextBoxNombre
        '
        Me.TextBoxNombre.Location = New System.Drawing.Point(62, 6)
        Me.TextBoxNombre.MaxLength = 30
        Me.TextBoxNombre.Name = "TextBoxNombre"
        Me.TextBoxNombre.Size = New System.Drawing.Size(110, 20)
        Me.TextBoxNombre.TabIndex = 5
        '
        'CheckBoxActivo
        '
        Me.CheckBoxActivo.AutoSize = True
        Me.CheckBoxActivo.Location = New System.Drawing.Point(15, 35)
        Me.CheckBoxActivo.Name = "CheckBoxActivo"
        Me.CheckBoxActivo.Size = New System.Drawing.Size(56, 17)
        Me.CheckBoxActivo.TabIndex = 4
        Me.CheckBoxActivo.Text = "Activo"
        Me.CheckBoxActivo.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(361, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "IP"
        Me.Label4.Visible = False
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
        'PanelDetalle
        '
        Me.PanelDetalle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelDetalle.Controls.Add(Me.ButtonPreferidos)
        Me.PanelDetalle.Controls.Add(Me.LabelServidor)
        Me.PanelDetalle.Controls.Add(Me.Label3)
        Me.PanelDetalle.Controls.Add(Me.LabelColorTxt)
        Me.PanelDetalle.Controls.Add(Me.CheckBoxEmergente)
        Me.PanelDetalle.Controls.Add(Me.LabelColor)
        Me.PanelDetalle.Controls.Add(Me.Label2)
        Me.PanelDetalle.Controls.Add(Me.ButtonCancelar)
        Me.PanelDetalle.Controls.Add(Me.ButtonAceptar)
        Me.PanelDetalle.Controls.Add(Me.TextBoxIP)
        Me.PanelDetalle.Controls.Add(Me.TextBoxNombre)
        Me.PanelDetalle.Controls.Add(Me.CheckBoxActivo)
        Me.PanelDetalle.Controls.Add(Me.Label4)
        Me.PanelDetalle.Controls.Add(Me.Label1)
        Me.PanelDetalle.Location = New System.Drawing.Point(12, 261)
        Me.PanelDetalle.Name = "PanelDetalle"
        Me.PanelDetalle.Size = New System.Drawing.Size(776, 147)
        Me.PanelDetalle.TabIndex = 19
        Me.PanelDetalle.Visible = False
        '
        'ButtonPreferidos
        '
        Me.ButtonPreferidos.Location = New System.Drawing.Point(258, 29)
        Me.ButtonPreferidos.Name = "ButtonPreferidos"
        Me.ButtonPreferidos.Size = New System.Drawing.Size(186, 23)
        Me.ButtonPreferidos.TabIndex = 18
        Me.ButtonPreferidos.Text = "Asignar destinatarios preferidos"
        Me.ButtonPreferidos.UseVisualStyleBackColor = True
        '
        'LabelServidor
        '
        Me.LabelServidor.AutoSize = True
        Me.LabelServidor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelServidor.ForeColor = System.Drawing.Color.Red
        Me.LabelServidor.Location = New System.Drawing.Point(176, 6)
        Me.LabelServidor.Name = "LabelServidor"
        Me.LabelServidor.Size = New System.Drawing.Size(438, 20)
        Me.LabelServidor.TabIndex = 17
        Me.LabelServidor.Text = "ESTE ORDENADOR ESTÁ ASIGNADO COMO SERVIDOR"
        Me.LabelServidor.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(177, 122)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(552, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Recuerde que el puesto se crea, si no existe, la primera vez que se ejecuta la ap" & _
            "licación en el respectivo ordenador"
        '
        'LabelColorTxt
        '
        Me.LabelColorTxt.AutoSize = True
        Me.LabelColorTxt.Location = New System.Drawing.Point(108, 73)
        Me.LabelColorTxt.Name = "LabelColorTxt"
        Me.LabelColorTxt.Size = New System.Drawing.Size(72, 13)
        Me.LabelColorTxt.TabIndex = 15
        Me.LabelColorTxt.Text = "LabelColorTxt"
        Me.LabelColorTxt.Visible = False
        '
        'CheckBoxEmergente
        '
        Me.CheckBoxEmergente.AutoSize = True
        Me.CheckBoxEmergente.Location = New System.Drawing.Point(86, 35)
        Me.CheckBoxEmergente.Name = "CheckBoxEmergente"
        Me.CheckBoxEmergente.Size = New System.Drawing.Size(166, 17)
        Me.CheckBoxEmergente.TabIndex = 14
        Me.CheckBoxEmergente.Text = "Emergente al recibir mensajes"
        Me.CheckBoxEmergente.UseVisualStyleBackColor = True
        '
        'LabelColor
        '
        Me.LabelColor.BackColor = System.Drawing.Color.Black
        Me.LabelColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelColor.Location = New System.Drawing.Point(62, 61)
        Me.LabelColor.Name = "LabelColor"
        Me.LabelColor.Size = New System.Drawing.Size(40, 40)
        Me.LabelColor.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Color"
        '
        'FormPuestos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.Dgv)
        Me.Controls.Add(Me.PanelUp)
        Me.Controls.Add(Me.LabelMensajin)
        Me.Controls.Add(Me.PanelDetalle)
        Me.Name = "FormPuestos"
        Me.Text = "MensajeriaUDP. Puestos"
        CType(Me.Dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelUp.ResumeLayout(False)
        Me.PanelDetalle.ResumeLayout(False)
        Me.PanelDetalle.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonCancelar As System.Windows.Forms.Button
    Friend WithEvents ButtonAceptar As System.Windows.Forms.Button
    Friend WithEvents TextBoxIP As System.Windows.Forms.TextBox
    Friend WithEvents Dgv As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonEditar As System.Windows.Forms.Button
    Friend WithEvents PanelUp As System.Windows.Forms.Panel
    Friend WithEvents ButtonNuevo As System.Windows.Forms.Button
    Friend WithEvents LabelMensajin As System.Windows.Forms.Label
    Friend WithEvents TimerMensajin As System.Windows.Forms.Timer
    Friend WithEvents TextBoxNombre As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxActivo As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PanelDetalle As System.Windows.Forms.Panel
    Friend WithEvents CheckBoxEmergente As System.Windows.Forms.CheckBox
    Friend WithEvents LabelColor As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents LabelColorTxt As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelServidor As System.Windows.Forms.Label
    Friend WithEvents ButtonPreferidos As System.Windows.Forms.Button
End Class
