''' <summary>
''' Serves as a configuration menu in which each button shows the shared default instance of another
''' settings form and then closes the menu. The server-path button instead closes the menu first,
''' then runs a new instance of its form as a modal dialog.
''' </summary>
Public Class FormConfi

    Private Sub FormConfi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' centrar
        Dim rec As Rectangle = My.Computer.Screen.Bounds
        ' Integer division halves the spare screen space, so a form larger than the screen gets a
        ' negative offset.
        Dim x As Integer = (rec.Width - Me.Width) \ 2
        Dim y As Integer = (rec.Height - Me.Height) \ 2
        Me.Location = New Point(x, y)

    End Sub

    Private Sub ButtonVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonVertical.Click

        ' Resetting the window state restores the form if it is already open but minimised, so
        ' raising and showing it actually puts it in front of the user.
        FormParametros.WindowState = FormWindowState.Normal
        FormParametros.BringToFront()
        FormParametros.Show()

        Me.Close()

    End Sub

    Private Sub ButtonUsuarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUsuarios.Click

        FormUsuarios.WindowState = FormWindowState.Normal
        FormUsuarios.BringToFront()
        FormUsuarios.Show()
        Me.Close()

    End Sub

    Private Sub ButtonPuestos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPuestos.Click

        FormPuestos.WindowState = FormWindowState.Normal
        FormPuestos.BringToFront()
        FormPuestos.Show()

        Me.Close()

    End Sub

    Private Sub ButtonPredefinidos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPredefinidos.Click

        FormPredefinidos.WindowState = FormWindowState.Normal
        FormPredefinidos.BringToFront()
        FormPredefinidos.Show()

        Me.Close()

    End Sub

    Private Sub ButtonRutaServidor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRutaServidor.Click

        Me.Close()
        Dim Form As New FormRutaServidor
        Form.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so the instance is disposed
        ' here once the dialog returns.
        Form.Dispose()

    End Sub
End Class
