''' <summary>
''' Shows an about box that centres itself on the primary screen and builds its version label from
''' the executable's last-modified time. Its two links open web pages with the system's default
''' handler and then mark themselves visited, and the accept button closes the form.
''' </summary>
Public Class FormAcercaDe
    Private Sub FrmAcercaDe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' centrar
        Dim rec As Rectangle = My.Computer.Screen.Bounds
        Dim x As Integer = (rec.Width - Me.Width) \ 2
        Dim y As Integer = (rec.Height - Me.Height) \ 2
        Me.Location = New Point(x, y)

        LinkLabel1.Text = "www.lanletec.com"

        Dim Informacion As New System.IO.FileInfo(Application.ExecutablePath)
        ' The version is the two-digit year, then the month and day without zero padding, so month
        ' 7 and day 5 end in ".7.5"; Substring(2, 2) assumes a four-digit year.
        LabVer.Text = "Ver.: " + Informacion.LastWriteTime.Year.ToString.Substring(2, 2) + "." & Informacion.LastWriteTime.Month & "." & Informacion.LastWriteTime.Day

    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click

        Me.Close()

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        System.Diagnostics.Process.Start("https://www.lanletec.com")
        LinkLabel1.LinkVisited = True

    End Sub

    Private Sub LinManual_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinManual.LinkClicked

        System.Diagnostics.Process.Start("https://www.lanletec.com/manuales/Manual%20usuario%20MensajeriaUDP.pdf")

        LinManual.LinkVisited = True

    End Sub


End Class
