<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRutaServidor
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
        Me.GbSeleccionarRuta = New System.Windows.Forms.GroupBox()
        Me.TextBoxRutaServidor = New System.Windows.Forms.TextBox()
        Me.ButtonSeleccionarRuta = New System.Windows.Forms.Button()
        Me.ButtonAceptar = New System.Windows.Forms.Button()
        Me.ButtonCancelar = New System.Windows.Forms.Button()
        Me.TimerMensajin = New System.Windows.Forms.Timer(Me.components)
        Me.LabelMensajin = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.GbSeleccionarRuta.SuspendLayout()
        Me.SuspendLayout()
        '
        'GbSeleccionarRuta
        '
        Me.GbSeleccionarRuta.Controls.Add(Me.TextBoxRutaServidor)
        Me.GbSeleccionarRuta.Controls.Add(Me.ButtonSeleccionarRuta)
        Me.GbSeleccionarRuta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GbSeleccionarRuta.Location = New System.Drawing.Point(12, 12)
        Me.GbSeleccionarRuta.Name = "GbSeleccionarRuta"
        Me.GbSeleccionarRuta.Size = New System.Drawing.Size(578, 70)
        Me.GbSeleccionarRuta.TabIndex = 0
        Me.GbSeleccionarRuta.TabStop = False
        Me.GbSeleccionarRuta.Text = "Seleccione/Escriba la ruta al servidor"
        '
        'TextBoxRutaServidor
        '
        Me.TextBoxRutaServidor.Location = New System.Drawing.Point(8, 25)
        Me.TextBoxRutaServidor.Name = "TextBoxRutaServidor"
        Me.TextBoxRutaServidor.Size = New System.Drawing.Size(425, 26)
        Me.TextBoxRutaServidor.TabIndex = 1
        '
        'ButtonSeleccionarRuta
        '
        Me.ButtonSeleccionarRuta.Location = New System.Drawing.Point(439, 25)
        Me.ButtonSeleccionarRuta.Name = "ButtonSeleccionarRuta"
        Me.ButtonSeleccionarRuta.Size = New System.Drawing.Size(133, 32)
        Me.ButtonSeleccionarRuta.TabIndex = 2
        Me.ButtonSeleccionarRuta.Text = "Seleccionar"
        Me.ButtonSeleccionarRuta.UseVisualStyleBackColor = True
        '
        'ButtonAceptar
        '
        Me.ButtonAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAceptar.Location = New System.Drawing.Point(457, 92)
        Me.ButtonAceptar.Name = "ButtonAceptar"
        Me.ButtonAceptar.Size = New System.Drawing.Size(133, 32)
        Me.ButtonAceptar.TabIndex = 3
        Me.ButtonAceptar.Text = "Aceptar"
        Me.ButtonAceptar.UseVisualStyleBackColor = True
        '
        'ButtonCancelar
        '
        Me.ButtonCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancelar.Location = New System.Drawing.Point(318, 92)
        Me.ButtonCancelar.Name = "ButtonCancelar"
        Me.ButtonCancelar.Size = New System.Drawing.Size(133, 32)
        Me.ButtonCancelar.TabIndex = 4
        Me.ButtonCancelar.Text = "Cancelar"
        Me.ButtonCancelar.UseVisualStyleBackColor = True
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
        Me.LabelMensajin.Location = New System.Drawing.Point(0, 136)
        Me.LabelMensajin.Name = "LabelMensajin"
        Me.LabelMensajin.Size = New System.Drawing.Size(602, 26)
        Me.LabelMensajin.TabIndex = 5
        Me.LabelMensajin.Text = "LabelMensajin"
        Me.LabelMensajin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelMensajin.Visible = False
        '
        'FormRutaServidor
        '
        Me.AcceptButton = Me.ButtonAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CancelButton = Me.ButtonCancelar
        Me.ClientSize = New System.Drawing.Size(602, 162)
        Me.Controls.Add(Me.LabelMensajin)
        Me.Controls.Add(Me.ButtonCancelar)
        Me.Controls.Add(Me.ButtonAceptar)
        Me.Controls.Add(Me.GbSeleccionarRuta)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormRutaServidor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MensajeriaUDP. Ruta servidor"
        Me.GbSeleccionarRuta.ResumeLayout(False)
        Me.GbSeleccionarRuta.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GbSeleccionarRuta As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxRutaServidor As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSeleccionarRuta As System.Windows.Forms.Button
    Friend WithEvents ButtonAceptar As System.Windows.Forms.Button
    Friend WithEvents ButtonCancelar As System.Windows.Forms.Button
    Friend WithEvents TimerMensajin As System.Windows.Forms.Timer
    Friend WithEvents LabelMensajin As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
