<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMensajeriaUDP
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
    'Se puede modificar usando Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMensajeriaUDP))
        Me.PanDestinatarios = New System.Windows.Forms.Panel()
        Me.LabCaption = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnNiguno = New System.Windows.Forms.Button()
        Me.BtnTodos = New System.Windows.Forms.Button()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.BtnMinimizar = New System.Windows.Forms.Button()
        Me.BtnBorrar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtMensaje = New System.Windows.Forms.TextBox()
        Me.LabPuerto = New System.Windows.Forms.Label()
        Me.Timer500ms = New System.Windows.Forms.Timer(Me.components)
        Me.LabelLeyendaEmisor = New System.Windows.Forms.Label()
        Me.ComboBoxUsuarios = New System.Windows.Forms.ComboBox()
        Me.PanelAdmin = New System.Windows.Forms.Panel()
        Me.ButtonCerrarPanelAdmin = New System.Windows.Forms.Button()
        Me.CheckBoxEco = New System.Windows.Forms.CheckBox()
        Me.ButtonCerrar = New System.Windows.Forms.Button()
        Me.ButtonEnviar = New System.Windows.Forms.Button()
        Me.ButtonConfi = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ButtonAcerca = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabelEmisor = New System.Windows.Forms.Label()
        Me.PanelAdmin.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanDestinatarios
        '
        Me.PanDestinatarios.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanDestinatarios.AutoScroll = True
        Me.PanDestinatarios.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanDestinatarios.Location = New System.Drawing.Point(676, 92)
        Me.PanDestinatarios.Name = "PanDestinatarios"
        Me.PanDestinatarios.Size = New System.Drawing.Size(196, 425)
        Me.PanDestinatarios.TabIndex = 50
        '
        'LabCaption
        '
        Me.LabCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCaption.ForeColor = System.Drawing.Color.Blue
        Me.LabCaption.Location = New System.Drawing.Point(97, 29)
        Me.LabCaption.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabCaption.Name = "LabCaption"
        Me.LabCaption.Size = New System.Drawing.Size(537, 16)
        Me.LabCaption.TabIndex = 39
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 29)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 16)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "Destinos-s:"
        '
        'BtnNiguno
        '
        Me.BtnNiguno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnNiguno.BackColor = System.Drawing.SystemColors.Control
        Me.BtnNiguno.Location = New System.Drawing.Point(797, 58)
        Me.BtnNiguno.Name = "BtnNiguno"
        Me.BtnNiguno.Size = New System.Drawing.Size(75, 28)
        Me.BtnNiguno.TabIndex = 48
        Me.BtnNiguno.Text = "Ninguno"
        Me.BtnNiguno.UseVisualStyleBackColor = False
        '
        'BtnTodos
        '
        Me.BtnTodos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnTodos.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTodos.Location = New System.Drawing.Point(676, 58)
        Me.BtnTodos.Name = "BtnTodos"
        Me.BtnTodos.Size = New System.Drawing.Size(75, 28)
        Me.BtnTodos.TabIndex = 47
        Me.BtnTodos.Text = "Todos"
        Me.BtnTodos.UseVisualStyleBackColor = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(3, 140)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(635, 365)
        Me.RichTextBox1.TabIndex = 46
        Me.RichTextBox1.TabStop = False
        Me.RichTextBox1.Text = ""
        '
        'BtnMinimizar
        '
        Me.BtnMinimizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnMinimizar.BackColor = System.Drawing.SystemColors.Control
        Me.BtnMinimizar.Image = CType(resources.GetObject("BtnMinimizar.Image"), System.Drawing.Image)
        Me.BtnMinimizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnMinimizar.Location = New System.Drawing.Point(757, 524)
        Me.BtnMinimizar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnMinimizar.Name = "BtnMinimizar"
        Me.BtnMinimizar.Size = New System.Drawing.Size(115, 34)
        Me.BtnMinimizar.TabIndex = 44
        Me.BtnMinimizar.TabStop = False
        Me.BtnMinimizar.Text = "Minimizar (Esc)"
        Me.BtnMinimizar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnMinimizar.UseVisualStyleBackColor = False
        '
        'BtnBorrar
        '
        Me.BtnBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnBorrar.BackColor = System.Drawing.SystemColors.Control
        Me.BtnBorrar.Image = CType(resources.GetObject("BtnBorrar.Image"), System.Drawing.Image)
        Me.BtnBorrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnBorrar.Location = New System.Drawing.Point(634, 524)
        Me.BtnBorrar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBorrar.Name = "BtnBorrar"
        Me.BtnBorrar.Size = New System.Drawing.Size(115, 34)
        Me.BtnBorrar.TabIndex = 43
        Me.BtnBorrar.TabStop = False
        Me.BtnBorrar.Text = "Borrar contenido"
        Me.BtnBorrar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnBorrar.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(673, 39)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 16)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Seleccionar destino-s"
        '
        'TxtMensaje
        '
        Me.TxtMensaje.Location = New System.Drawing.Point(8, 116)
        Me.TxtMensaje.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtMensaje.Name = "TxtMensaje"
        Me.TxtMensaje.Size = New System.Drawing.Size(524, 20)
        Me.TxtMensaje.TabIndex = 36
        '
        'LabPuerto
        '
        Me.LabPuerto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabPuerto.AutoSize = True
        Me.LabPuerto.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LabPuerto.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPuerto.ForeColor = System.Drawing.Color.Teal
        Me.LabPuerto.Location = New System.Drawing.Point(10, 559)
        Me.LabPuerto.Name = "LabPuerto"
        Me.LabPuerto.Size = New System.Drawing.Size(30, 12)
        Me.LabPuerto.TabIndex = 45
        Me.LabPuerto.Text = "65000"
        '
        'Timer500ms
        '
        Me.Timer500ms.Interval = 500
        '
        'LabelLeyendaEmisor
        '
        Me.LabelLeyendaEmisor.AutoSize = True
        Me.LabelLeyendaEmisor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLeyendaEmisor.ForeColor = System.Drawing.Color.Black
        Me.LabelLeyendaEmisor.Location = New System.Drawing.Point(8, 8)
        Me.LabelLeyendaEmisor.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelLeyendaEmisor.Name = "LabelLeyendaEmisor"
        Me.LabelLeyendaEmisor.Size = New System.Drawing.Size(64, 16)
        Me.LabelLeyendaEmisor.TabIndex = 51
        Me.LabelLeyendaEmisor.Text = "Emisor :"
        '
        'ComboBoxUsuarios
        '
        Me.ComboBoxUsuarios.FormattingEnabled = True
        Me.ComboBoxUsuarios.Location = New System.Drawing.Point(500, 524)
        Me.ComboBoxUsuarios.Name = "ComboBoxUsuarios"
        Me.ComboBoxUsuarios.Size = New System.Drawing.Size(65, 21)
        Me.ComboBoxUsuarios.TabIndex = 52
        Me.ComboBoxUsuarios.Visible = False
        '
        'PanelAdmin
        '
        Me.PanelAdmin.Controls.Add(Me.ButtonCerrarPanelAdmin)
        Me.PanelAdmin.Controls.Add(Me.CheckBoxEco)
        Me.PanelAdmin.Location = New System.Drawing.Point(288, 524)
        Me.PanelAdmin.Name = "PanelAdmin"
        Me.PanelAdmin.Size = New System.Drawing.Size(193, 34)
        Me.PanelAdmin.TabIndex = 56
        Me.PanelAdmin.Visible = False
        '
        'ButtonCerrarPanelAdmin
        '
        Me.ButtonCerrarPanelAdmin.Location = New System.Drawing.Point(101, 5)
        Me.ButtonCerrarPanelAdmin.Name = "ButtonCerrarPanelAdmin"
        Me.ButtonCerrarPanelAdmin.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCerrarPanelAdmin.TabIndex = 1
        Me.ButtonCerrarPanelAdmin.Text = "Cerrar"
        Me.ButtonCerrarPanelAdmin.UseVisualStyleBackColor = True
        '
        'CheckBoxEco
        '
        Me.CheckBoxEco.AutoSize = True
        Me.CheckBoxEco.Location = New System.Drawing.Point(17, 7)
        Me.CheckBoxEco.Name = "CheckBoxEco"
        Me.CheckBoxEco.Size = New System.Drawing.Size(48, 17)
        Me.CheckBoxEco.TabIndex = 0
        Me.CheckBoxEco.Text = "ECO"
        Me.CheckBoxEco.UseVisualStyleBackColor = True
        '
        'ButtonCerrar
        '
        Me.ButtonCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCerrar.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonCerrar.Image = CType(resources.GetObject("ButtonCerrar.Image"), System.Drawing.Image)
        Me.ButtonCerrar.Location = New System.Drawing.Point(3, 508)
        Me.ButtonCerrar.Name = "ButtonCerrar"
        Me.ButtonCerrar.Size = New System.Drawing.Size(50, 50)
        Me.ButtonCerrar.TabIndex = 58
        Me.ButtonCerrar.UseVisualStyleBackColor = False
        '
        'ButtonEnviar
        '
        Me.ButtonEnviar.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonEnviar.Location = New System.Drawing.Point(539, 114)
        Me.ButtonEnviar.Name = "ButtonEnviar"
        Me.ButtonEnviar.Size = New System.Drawing.Size(99, 23)
        Me.ButtonEnviar.TabIndex = 59
        Me.ButtonEnviar.Text = "Enviar (Enter)"
        Me.ButtonEnviar.UseVisualStyleBackColor = False
        '
        'ButtonConfi
        '
        Me.ButtonConfi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonConfi.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonConfi.Location = New System.Drawing.Point(149, 535)
        Me.ButtonConfi.Name = "ButtonConfi"
        Me.ButtonConfi.Size = New System.Drawing.Size(133, 23)
        Me.ButtonConfi.TabIndex = 60
        Me.ButtonConfi.Text = "CONFIGURACIÓN"
        Me.ButtonConfi.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Location = New System.Drawing.Point(513, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(370, 25)
        Me.Label3.TabIndex = 61
        Me.Label3.Text = "Lanletec (www.lanletec.com)"
        '
        'ButtonAcerca
        '
        Me.ButtonAcerca.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAcerca.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonAcerca.Location = New System.Drawing.Point(59, 535)
        Me.ButtonAcerca.Name = "ButtonAcerca"
        Me.ButtonAcerca.Size = New System.Drawing.Size(84, 23)
        Me.ButtonAcerca.TabIndex = 62
        Me.ButtonAcerca.Text = "Acerca de..."
        Me.ButtonAcerca.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(8, 95)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(127, 16)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = "Mensaje a enviar"
        '
        'LabelEmisor
        '
        Me.LabelEmisor.AutoSize = True
        Me.LabelEmisor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEmisor.ForeColor = System.Drawing.Color.Blue
        Me.LabelEmisor.Location = New System.Drawing.Point(79, 8)
        Me.LabelEmisor.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelEmisor.Name = "LabelEmisor"
        Me.LabelEmisor.Size = New System.Drawing.Size(95, 16)
        Me.LabelEmisor.TabIndex = 64
        Me.LabelEmisor.Text = "LabelEmisor"
        '
        'FrmMensajeriaUDP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(884, 561)
        Me.Controls.Add(Me.LabelEmisor)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ButtonAcerca)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ButtonConfi)
        Me.Controls.Add(Me.ButtonEnviar)
        Me.Controls.Add(Me.ButtonCerrar)
        Me.Controls.Add(Me.PanelAdmin)
        Me.Controls.Add(Me.ComboBoxUsuarios)
        Me.Controls.Add(Me.LabelLeyendaEmisor)
        Me.Controls.Add(Me.PanDestinatarios)
        Me.Controls.Add(Me.LabCaption)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnNiguno)
        Me.Controls.Add(Me.BtnTodos)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.BtnMinimizar)
        Me.Controls.Add(Me.BtnBorrar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtMensaje)
        Me.Controls.Add(Me.LabPuerto)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmMensajeriaUDP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MensajeríaUDP"
        Me.PanelAdmin.ResumeLayout(False)
        Me.PanelAdmin.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanDestinatarios As System.Windows.Forms.Panel
    Friend WithEvents LabCaption As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnNiguno As System.Windows.Forms.Button
    Friend WithEvents BtnTodos As System.Windows.Forms.Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents BtnMinimizar As System.Windows.Forms.Button
    Friend WithEvents BtnBorrar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtMensaje As System.Windows.Forms.TextBox
    Friend WithEvents LabPuerto As System.Windows.Forms.Label
    Friend WithEvents Timer500ms As System.Windows.Forms.Timer
    Friend WithEvents LabelLeyendaEmisor As System.Windows.Forms.Label
    Friend WithEvents ComboBoxUsuarios As System.Windows.Forms.ComboBox
    Friend WithEvents PanelAdmin As System.Windows.Forms.Panel
    Friend WithEvents ButtonCerrarPanelAdmin As System.Windows.Forms.Button
    Friend WithEvents CheckBoxEco As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonCerrar As System.Windows.Forms.Button
    Friend WithEvents ButtonEnviar As System.Windows.Forms.Button
    Friend WithEvents ButtonConfi As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ButtonAcerca As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabelEmisor As System.Windows.Forms.Label

End Class
