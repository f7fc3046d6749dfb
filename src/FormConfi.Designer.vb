<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormConfi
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
        Me.ButtonVertical = New System.Windows.Forms.Button()
        Me.ButtonUsuarios = New System.Windows.Forms.Button()
        Me.ButtonPuestos = New System.Windows.Forms.Button()
        Me.ButtonPredefinidos = New System.Windows.Forms.Button()
        Me.ButtonRutaServidor = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ButtonVertical
        '
        Me.ButtonVertical.Location = New System.Drawing.Point(66, 12)
        Me.ButtonVertical.Name = "ButtonVertical"
        Me.ButtonVertical.Size = New System.Drawing.Size(178, 23)
        Me.ButtonVertical.TabIndex = 0
        Me.ButtonVertical.Text = "Parámetros"
        Me.ButtonVertical.UseVisualStyleBackColor = True
        '
        'ButtonUsuarios
        '
        Me.ButtonUsuarios.Location = New System.Drawing.Point(66, 41)
        Me.ButtonUsuarios.Name = "ButtonUsuarios"
        Me.ButtonUsuarios.Size = New System.Drawing.Size(178, 23)
        Me.ButtonUsuarios.TabIndex = 1
        Me.ButtonUsuarios.Text = "Usuarios"
        Me.ButtonUsuarios.UseVisualStyleBackColor = True
        '
        'ButtonPuestos
        '
        Me.ButtonPuestos.Location = New System.Drawing.Point(66, 70)
        Me.ButtonPuestos.Name = "ButtonPuestos"
        Me.ButtonPuestos.Size = New System.Drawing.Size(178, 23)
        Me.ButtonPuestos.TabIndex = 2
        Me.ButtonPuestos.Text = "Puestos"
        Me.ButtonPuestos.UseVisualStyleBackColor = True
        '
        'ButtonPredefinidos
        '
        Me.ButtonPredefinidos.Location = New System.Drawing.Point(66, 99)
        Me.ButtonPredefinidos.Name = "ButtonPredefinidos"
        Me.ButtonPredefinidos.Size = New System.Drawing.Size(178, 23)
        Me.ButtonPredefinidos.TabIndex = 3
        Me.ButtonPredefinidos.Text = "Mensajes Predefinidos"
        Me.ButtonPredefinidos.UseVisualStyleBackColor = True
        '
        'ButtonRutaServidor
        '
        Me.ButtonRutaServidor.Location = New System.Drawing.Point(66, 128)
        Me.ButtonRutaServidor.Name = "ButtonRutaServidor"
        Me.ButtonRutaServidor.Size = New System.Drawing.Size(178, 23)
        Me.ButtonRutaServidor.TabIndex = 4
        Me.ButtonRutaServidor.Text = "Ruta servidor"
        Me.ButtonRutaServidor.UseVisualStyleBackColor = True
        '
        'FormConfi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(318, 175)
        Me.Controls.Add(Me.ButtonRutaServidor)
        Me.Controls.Add(Me.ButtonPredefinidos)
        Me.Controls.Add(Me.ButtonPuestos)
        Me.Controls.Add(Me.ButtonUsuarios)
        Me.Controls.Add(Me.ButtonVertical)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormConfi"
        Me.Text = "MensajeriaUDP. Configuración"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonVertical As System.Windows.Forms.Button
    Friend WithEvents ButtonUsuarios As System.Windows.Forms.Button
    Friend WithEvents ButtonPuestos As System.Windows.Forms.Button
    Friend WithEvents ButtonPredefinidos As System.Windows.Forms.Button
    Friend WithEvents ButtonRutaServidor As System.Windows.Forms.Button
End Class
