<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPredefinidos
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBoxMensaje1 = New System.Windows.Forms.TextBox()
        Me.TextBoxLeyenda1 = New System.Windows.Forms.TextBox()
        Me.ButtonSalvar1 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBoxMensaje2 = New System.Windows.Forms.TextBox()
        Me.TextBoxLeyenda2 = New System.Windows.Forms.TextBox()
        Me.ButtonSalvar2 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TextBoxMensaje3 = New System.Windows.Forms.TextBox()
        Me.TextBoxLeyenda3 = New System.Windows.Forms.TextBox()
        Me.ButtonSalvar3 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBoxMensaje4 = New System.Windows.Forms.TextBox()
        Me.TextBoxLeyenda4 = New System.Windows.Forms.TextBox()
        Me.ButtonSalvar4 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TextBoxMensaje5 = New System.Windows.Forms.TextBox()
        Me.TextBoxLeyenda5 = New System.Windows.Forms.TextBox()
        Me.ButtonSalvar5 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TimerGrabar = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Leyenda botón"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(37, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Mensaje"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.TextBoxMensaje1)
        Me.GroupBox1.Controls.Add(Me.TextBoxLeyenda1)
        Me.GroupBox1.Controls.Add(Me.ButtonSalvar1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(599, 75)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Predefinido 1"
        '
        'TextBoxMensaje1
        '
        Me.TextBoxMensaje1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxMensaje1.Location = New System.Drawing.Point(90, 42)
        Me.TextBoxMensaje1.MaxLength = 250
        Me.TextBoxMensaje1.Name = "TextBoxMensaje1"
        Me.TextBoxMensaje1.Size = New System.Drawing.Size(410, 20)
        Me.TextBoxMensaje1.TabIndex = 5
        '
        'TextBoxLeyenda1
        '
        Me.TextBoxLeyenda1.Location = New System.Drawing.Point(90, 16)
        Me.TextBoxLeyenda1.MaxLength = 9
        Me.TextBoxLeyenda1.Name = "TextBoxLeyenda1"
        Me.TextBoxLeyenda1.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxLeyenda1.TabIndex = 4
        '
        'ButtonSalvar1
        '
        Me.ButtonSalvar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSalvar1.BackColor = System.Drawing.Color.LightGray
        Me.ButtonSalvar1.Location = New System.Drawing.Point(510, 23)
        Me.ButtonSalvar1.Name = "ButtonSalvar1"
        Me.ButtonSalvar1.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSalvar1.TabIndex = 3
        Me.ButtonSalvar1.Tag = "1"
        Me.ButtonSalvar1.Text = "Grabar"
        Me.ButtonSalvar1.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.TextBoxMensaje2)
        Me.GroupBox2.Controls.Add(Me.TextBoxLeyenda2)
        Me.GroupBox2.Controls.Add(Me.ButtonSalvar2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 93)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(599, 75)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Predefinido 2"
        '
        'TextBoxMensaje2
        '
        Me.TextBoxMensaje2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxMensaje2.Location = New System.Drawing.Point(90, 42)
        Me.TextBoxMensaje2.MaxLength = 250
        Me.TextBoxMensaje2.Name = "TextBoxMensaje2"
        Me.TextBoxMensaje2.Size = New System.Drawing.Size(410, 20)
        Me.TextBoxMensaje2.TabIndex = 5
        '
        'TextBoxLeyenda2
        '
        Me.TextBoxLeyenda2.Location = New System.Drawing.Point(90, 16)
        Me.TextBoxLeyenda2.MaxLength = 9
        Me.TextBoxLeyenda2.Name = "TextBoxLeyenda2"
        Me.TextBoxLeyenda2.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxLeyenda2.TabIndex = 4
        '
        'ButtonSalvar2
        '
        Me.ButtonSalvar2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSalvar2.BackColor = System.Drawing.Color.LightGray
        Me.ButtonSalvar2.Location = New System.Drawing.Point(510, 23)
        Me.ButtonSalvar2.Name = "ButtonSalvar2"
        Me.ButtonSalvar2.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSalvar2.TabIndex = 3
        Me.ButtonSalvar2.Tag = "2"
        Me.ButtonSalvar2.Text = "Grabar"
        Me.ButtonSalvar2.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Leyenda botón"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(37, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Mensaje"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.TextBoxMensaje3)
        Me.GroupBox3.Controls.Add(Me.TextBoxLeyenda3)
        Me.GroupBox3.Controls.Add(Me.ButtonSalvar3)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 174)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(599, 75)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Predefinido 3"
        '
        'TextBoxMensaje3
        '
        Me.TextBoxMensaje3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxMensaje3.Location = New System.Drawing.Point(90, 42)
        Me.TextBoxMensaje3.MaxLength = 250
        Me.TextBoxMensaje3.Name = "TextBoxMensaje3"
        Me.TextBoxMensaje3.Size = New System.Drawing.Size(410, 20)
        Me.TextBoxMensaje3.TabIndex = 5
        '
        'TextBoxLeyenda3
        '
        Me.TextBoxLeyenda3.Location = New System.Drawing.Point(90, 16)
        Me.TextBoxLeyenda3.MaxLength = 9
        Me.TextBoxLeyenda3.Name = "TextBoxLeyenda3"
        Me.TextBoxLeyenda3.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxLeyenda3.TabIndex = 4
        '
        'ButtonSalvar3
        '
        Me.ButtonSalvar3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSalvar3.BackColor = System.Drawing.Color.LightGray
        Me.ButtonSalvar3.Location = New System.Drawing.Point(510, 23)
        Me.ButtonSalvar3.Name = "ButtonSalvar3"
        Me.ButtonSalvar3.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSalvar3.TabIndex = 3
        Me.ButtonSalvar3.Tag = "3"
        Me.ButtonSalvar3.Text = "Grabar"
        Me.ButtonSalvar3.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Leyenda botón"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(37, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Mensaje"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.TextBoxMensaje4)
        Me.GroupBox4.Controls.Add(Me.TextBoxLeyenda4)
        Me.GroupBox4.Controls.Add(Me.ButtonSalvar4)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 255)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(599, 75)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Predefinido 4"
        '
        'TextBoxMensaje4
        '
        Me.TextBoxMensaje4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxMensaje4.Location = New System.Drawing.Point(90, 42)
        Me.TextBoxMensaje4.MaxLength = 250
        Me.TextBoxMensaje4.Name = "TextBoxMensaje4"
        Me.TextBoxMensaje4.Size = New System.Drawing.Size(410, 20)
        Me.TextBoxMensaje4.TabIndex = 5
        '
        'TextBoxLeyenda4
        '
        Me.TextBoxLeyenda4.Location = New System.Drawing.Point(90, 16)
        Me.TextBoxLeyenda4.MaxLength = 9
        Me.TextBoxLeyenda4.Name = "TextBoxLeyenda4"
        Me.TextBoxLeyenda4.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxLeyenda4.TabIndex = 4
        '
        'ButtonSalvar4
        '
        Me.ButtonSalvar4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSalvar4.BackColor = System.Drawing.Color.LightGray
        Me.ButtonSalvar4.Location = New System.Drawing.Point(510, 23)
        Me.ButtonSalvar4.Name = "ButtonSalvar4"
        Me.ButtonSalvar4.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSalvar4.TabIndex = 3
        Me.ButtonSalvar4.Tag = "4"
        Me.ButtonSalvar4.Text = "Grabar"
        Me.ButtonSalvar4.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Leyenda botón"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(37, 49)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Mensaje"
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.TextBoxMensaje5)
        Me.GroupBox5.Controls.Add(Me.TextBoxLeyenda5)
        Me.GroupBox5.Controls.Add(Me.ButtonSalvar5)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 336)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(599, 75)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Predefinido 5"
        '
        'TextBoxMensaje5
        '
        Me.TextBoxMensaje5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxMensaje5.Location = New System.Drawing.Point(90, 42)
        Me.TextBoxMensaje5.MaxLength = 250
        Me.TextBoxMensaje5.Name = "TextBoxMensaje5"
        Me.TextBoxMensaje5.Size = New System.Drawing.Size(410, 20)
        Me.TextBoxMensaje5.TabIndex = 5
        '
        'TextBoxLeyenda5
        '
        Me.TextBoxLeyenda5.Location = New System.Drawing.Point(90, 16)
        Me.TextBoxLeyenda5.MaxLength = 9
        Me.TextBoxLeyenda5.Name = "TextBoxLeyenda5"
        Me.TextBoxLeyenda5.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxLeyenda5.TabIndex = 4
        '
        'ButtonSalvar5
        '
        Me.ButtonSalvar5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSalvar5.BackColor = System.Drawing.Color.LightGray
        Me.ButtonSalvar5.Location = New System.Drawing.Point(510, 23)
        Me.ButtonSalvar5.Name = "ButtonSalvar5"
        Me.ButtonSalvar5.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSalvar5.TabIndex = 3
        Me.ButtonSalvar5.Tag = "5"
        Me.ButtonSalvar5.Text = "Grabar"
        Me.ButtonSalvar5.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Leyenda botón"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(37, 49)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Mensaje"
        '
        'TimerGrabar
        '
        Me.TimerGrabar.Interval = 500
        '
        'FormPredefinidos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(631, 421)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "FormPredefinidos"
        Me.Text = "MensajeriaUDP. Mensajes predefinidos"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxMensaje1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLeyenda1 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSalvar1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxMensaje2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLeyenda2 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSalvar2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxMensaje3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLeyenda3 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSalvar3 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxMensaje4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLeyenda4 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSalvar4 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxMensaje5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLeyenda5 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSalvar5 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TimerGrabar As System.Windows.Forms.Timer
End Class
