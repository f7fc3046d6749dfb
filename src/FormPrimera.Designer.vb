<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPrimera
    Inherits System.Windows.Forms.Form

    'Form invalida a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPrimera))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RbServidor = New System.Windows.Forms.RadioButton()
        Me.RbCliente = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelNombrePC = New System.Windows.Forms.Label()
        Me.GbSeleccionarRuta = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBoxRutaServidor = New System.Windows.Forms.TextBox()
        Me.ButtonSeleccionarRuta = New System.Windows.Forms.Button()
        Me.ButtonAceptar = New System.Windows.Forms.Button()
        Me.TimerMensajin = New System.Windows.Forms.Timer(Me.components)
        Me.LabelMensajin = New System.Windows.Forms.Label()
        Me.GroupBoxAdmin = New System.Windows.Forms.GroupBox()
        Me.CheckBoxUsarCredenciales = New System.Windows.Forms.CheckBox()
        Me.TextBoxClaveRepe = New System.Windows.Forms.TextBox()
        Me.TextBoxClave = New System.Windows.Forms.TextBox()
        Me.TextBoxUsuario = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.RIpDinamica = New System.Windows.Forms.RadioButton()
        Me.RbIpFija = New System.Windows.Forms.RadioButton()
        Me.GroupBoxRed = New System.Windows.Forms.GroupBox()
        Me.LabelIP = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GbSeleccionarRuta.SuspendLayout()
        Me.GroupBoxAdmin.SuspendLayout()
        Me.GroupBoxRed.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(450, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(175, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "MensajeriaUDP"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(386, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(239, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Solicitud de parámetros iniciales:"
        '
        'RbServidor
        '
        Me.RbServidor.AutoSize = True
        Me.RbServidor.Checked = True
        Me.RbServidor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbServidor.Location = New System.Drawing.Point(36, 84)
        Me.RbServidor.Name = "RbServidor"
        Me.RbServidor.Size = New System.Drawing.Size(264, 24)
        Me.RbServidor.TabIndex = 2
        Me.RbServidor.TabStop = True
        Me.RbServidor.Text = "Este ordenador es el SERVIDOR"
        Me.RbServidor.UseVisualStyleBackColor = True
        '
        'RbCliente
        '
        Me.RbCliente.AutoSize = True
        Me.RbCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbCliente.Location = New System.Drawing.Point(306, 84)
        Me.RbCliente.Name = "RbCliente"
        Me.RbCliente.Size = New System.Drawing.Size(251, 24)
        Me.RbCliente.TabIndex = 3
        Me.RbCliente.Text = "Este ordenador es un CLIENTE"
        Me.RbCliente.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(167, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Nombre del ordenador"
        '
        'LabelNombrePC
        '
        Me.LabelNombrePC.AutoSize = True
        Me.LabelNombrePC.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelNombrePC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelNombrePC.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNombrePC.Location = New System.Drawing.Point(185, 13)
        Me.LabelNombrePC.Name = "LabelNombrePC"
        Me.LabelNombrePC.Size = New System.Drawing.Size(127, 22)
        Me.LabelNombrePC.TabIndex = 5
        Me.LabelNombrePC.Text = "LabelNombrePC"
        '
        'GbSeleccionarRuta
        '
        Me.GbSeleccionarRuta.Controls.Add(Me.Label8)
        Me.GbSeleccionarRuta.Controls.Add(Me.TextBoxRutaServidor)
        Me.GbSeleccionarRuta.Controls.Add(Me.ButtonSeleccionarRuta)
        Me.GbSeleccionarRuta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GbSeleccionarRuta.Location = New System.Drawing.Point(28, 114)
        Me.GbSeleccionarRuta.Name = "GbSeleccionarRuta"
        Me.GbSeleccionarRuta.Size = New System.Drawing.Size(578, 113)
        Me.GbSeleccionarRuta.TabIndex = 6
        Me.GbSeleccionarRuta.TabStop = False
        Me.GbSeleccionarRuta.Text = "Seleccione/Escriba la ruta al servidor"
        Me.GbSeleccionarRuta.Visible = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(556, 50)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = resources.GetString("Label8.Text")
        '
        'TextBoxRutaServidor
        '
        Me.TextBoxRutaServidor.Location = New System.Drawing.Point(8, 25)
        Me.TextBoxRutaServidor.Name = "TextBoxRutaServidor"
        Me.TextBoxRutaServidor.Size = New System.Drawing.Size(425, 26)
        Me.TextBoxRutaServidor.TabIndex = 12
        '
        'ButtonSeleccionarRuta
        '
        Me.ButtonSeleccionarRuta.Location = New System.Drawing.Point(439, 25)
        Me.ButtonSeleccionarRuta.Name = "ButtonSeleccionarRuta"
        Me.ButtonSeleccionarRuta.Size = New System.Drawing.Size(133, 32)
        Me.ButtonSeleccionarRuta.TabIndex = 8
        Me.ButtonSeleccionarRuta.Text = "Seleccionar"
        Me.ButtonSeleccionarRuta.UseVisualStyleBackColor = True
        '
        'ButtonAceptar
        '
        Me.ButtonAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAceptar.Location = New System.Drawing.Point(473, 510)
        Me.ButtonAceptar.Name = "ButtonAceptar"
        Me.ButtonAceptar.Size = New System.Drawing.Size(133, 32)
        Me.ButtonAceptar.TabIndex = 9
        Me.ButtonAceptar.Text = "Aceptar"
        Me.ButtonAceptar.UseVisualStyleBackColor = True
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
        Me.LabelMensajin.Location = New System.Drawing.Point(0, 558)
        Me.LabelMensajin.Name = "LabelMensajin"
        Me.LabelMensajin.Size = New System.Drawing.Size(637, 26)
        Me.LabelMensajin.TabIndex = 10
        Me.LabelMensajin.Text = "LabelMensajin"
        Me.LabelMensajin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelMensajin.Visible = False
        '
        'GroupBoxAdmin
        '
        Me.GroupBoxAdmin.Controls.Add(Me.CheckBoxUsarCredenciales)
        Me.GroupBoxAdmin.Controls.Add(Me.TextBoxClaveRepe)
        Me.GroupBoxAdmin.Controls.Add(Me.TextBoxClave)
        Me.GroupBoxAdmin.Controls.Add(Me.TextBoxUsuario)
        Me.GroupBoxAdmin.Controls.Add(Me.Label6)
        Me.GroupBoxAdmin.Controls.Add(Me.Label5)
        Me.GroupBoxAdmin.Controls.Add(Me.Label4)
        Me.GroupBoxAdmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxAdmin.Location = New System.Drawing.Point(28, 339)
        Me.GroupBoxAdmin.Name = "GroupBoxAdmin"
        Me.GroupBoxAdmin.Size = New System.Drawing.Size(578, 165)
        Me.GroupBoxAdmin.TabIndex = 11
        Me.GroupBoxAdmin.TabStop = False
        Me.GroupBoxAdmin.Text = "Administrador"
        '
        'CheckBoxUsarCredenciales
        '
        Me.CheckBoxUsarCredenciales.AutoSize = True
        Me.CheckBoxUsarCredenciales.Checked = True
        Me.CheckBoxUsarCredenciales.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxUsarCredenciales.Location = New System.Drawing.Point(18, 128)
        Me.CheckBoxUsarCredenciales.Name = "CheckBoxUsarCredenciales"
        Me.CheckBoxUsarCredenciales.Size = New System.Drawing.Size(402, 24)
        Me.CheckBoxUsarCredenciales.TabIndex = 11
        Me.CheckBoxUsarCredenciales.Text = "Obliga al uso de credenciales para iniciar el programa"
        Me.CheckBoxUsarCredenciales.UseVisualStyleBackColor = True
        '
        'TextBoxClaveRepe
        '
        Me.TextBoxClaveRepe.Location = New System.Drawing.Point(118, 89)
        Me.TextBoxClaveRepe.MaxLength = 4
        Me.TextBoxClaveRepe.Name = "TextBoxClaveRepe"
        Me.TextBoxClaveRepe.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxClaveRepe.Size = New System.Drawing.Size(90, 26)
        Me.TextBoxClaveRepe.TabIndex = 10
        '
        'TextBoxClave
        '
        Me.TextBoxClave.Location = New System.Drawing.Point(18, 89)
        Me.TextBoxClave.MaxLength = 4
        Me.TextBoxClave.Name = "TextBoxClave"
        Me.TextBoxClave.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxClave.Size = New System.Drawing.Size(90, 26)
        Me.TextBoxClave.TabIndex = 9
        '
        'TextBoxUsuario
        '
        Me.TextBoxUsuario.Location = New System.Drawing.Point(87, 27)
        Me.TextBoxUsuario.MaxLength = 15
        Me.TextBoxUsuario.Name = "TextBoxUsuario"
        Me.TextBoxUsuario.Size = New System.Drawing.Size(215, 26)
        Me.TextBoxUsuario.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(114, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 20)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Repita contraseña"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 20)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Contraseña"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 20)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Nombre"
        '
        'RIpDinamica
        '
        Me.RIpDinamica.AutoSize = True
        Me.RIpDinamica.Checked = True
        Me.RIpDinamica.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RIpDinamica.Location = New System.Drawing.Point(20, 55)
        Me.RIpDinamica.Name = "RIpDinamica"
        Me.RIpDinamica.Size = New System.Drawing.Size(469, 24)
        Me.RIpDinamica.TabIndex = 12
        Me.RIpDinamica.TabStop = True
        Me.RIpDinamica.Text = "Los equipos de mi red usan IP local dinámica / No se qué elegir"
        Me.RIpDinamica.UseVisualStyleBackColor = True
        '
        'RbIpFija
        '
        Me.RbIpFija.AutoSize = True
        Me.RbIpFija.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbIpFija.Location = New System.Drawing.Point(20, 25)
        Me.RbIpFija.Name = "RbIpFija"
        Me.RbIpFija.Size = New System.Drawing.Size(300, 24)
        Me.RbIpFija.TabIndex = 11
        Me.RbIpFija.Text = "Los equipos de mi red usan IP local fija"
        Me.RbIpFija.UseVisualStyleBackColor = True
        '
        'GroupBoxRed
        '
        Me.GroupBoxRed.Controls.Add(Me.RbIpFija)
        Me.GroupBoxRed.Controls.Add(Me.RIpDinamica)
        Me.GroupBoxRed.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxRed.Location = New System.Drawing.Point(28, 233)
        Me.GroupBoxRed.Name = "GroupBoxRed"
        Me.GroupBoxRed.Size = New System.Drawing.Size(578, 100)
        Me.GroupBoxRed.TabIndex = 9
        Me.GroupBoxRed.TabStop = False
        Me.GroupBoxRed.Text = "Configuración red"
        Me.GroupBoxRed.Visible = False
        '
        'LabelIP
        '
        Me.LabelIP.AutoSize = True
        Me.LabelIP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelIP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIP.Location = New System.Drawing.Point(185, 40)
        Me.LabelIP.Name = "LabelIP"
        Me.LabelIP.Size = New System.Drawing.Size(65, 22)
        Me.LabelIP.TabIndex = 13
        Me.LabelIP.Text = "LabelIP"
        Me.LabelIP.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 20)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Dirección IP"
        Me.Label7.Visible = False
        '
        'FormPrimera
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(637, 584)
        Me.Controls.Add(Me.LabelIP)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.GroupBoxAdmin)
        Me.Controls.Add(Me.GroupBoxRed)
        Me.Controls.Add(Me.LabelMensajin)
        Me.Controls.Add(Me.ButtonAceptar)
        Me.Controls.Add(Me.GbSeleccionarRuta)
        Me.Controls.Add(Me.LabelNombrePC)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.RbCliente)
        Me.Controls.Add(Me.RbServidor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPrimera"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MensajeriaUDP"
        Me.GbSeleccionarRuta.ResumeLayout(False)
        Me.GbSeleccionarRuta.PerformLayout()
        Me.GroupBoxAdmin.ResumeLayout(False)
        Me.GroupBoxAdmin.PerformLayout()
        Me.GroupBoxRed.ResumeLayout(False)
        Me.GroupBoxRed.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RbServidor As System.Windows.Forms.RadioButton
    Friend WithEvents RbCliente As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelNombrePC As System.Windows.Forms.Label
    Friend WithEvents GbSeleccionarRuta As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonSeleccionarRuta As System.Windows.Forms.Button
    Friend WithEvents ButtonAceptar As System.Windows.Forms.Button
    Friend WithEvents TimerMensajin As System.Windows.Forms.Timer
    Friend WithEvents LabelMensajin As System.Windows.Forms.Label
    Friend WithEvents GroupBoxAdmin As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxUsarCredenciales As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxClaveRepe As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxClave As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUsuario As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TextBoxRutaServidor As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents RIpDinamica As System.Windows.Forms.RadioButton
    Friend WithEvents RbIpFija As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxRed As System.Windows.Forms.GroupBox
    Friend WithEvents LabelIP As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
