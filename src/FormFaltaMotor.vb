' Shows a centred window explaining that the program cannot continue without a database engine
' component, with the download address in a text box so it can be copied. The first button tries
' to open that address in the default browser and then closes the window. The second button only
' closes it. Both paths end in Salir, so any later closing logic belongs there.
Imports System.Runtime.InteropServices

Public Class FormFaltaMotor

    Private Sub FormFaltaMotor_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Centrar el formularios
        Dim Anchura As Integer = My.Computer.Screen.Bounds.Width
        Dim Altura As Integer = My.Computer.Screen.Bounds.Height
        ' Integer division keeps the position whole, e.g. a 1920×1080 screen and an 800×600 form
        ' give (1920-800)\2 = 560 and (1080-600)\2 = 240.
        Dim PosX As Integer = (Anchura - Me.Width) \ 2
        Dim PosY As Integer = (Altura - Me.Height) \ 2
        Me.Location = New Point(PosX, PosY)

        Label1.Text = "MensajeriaUDP no puede continuar su ejecución." + vbCrLf _
              + "Su sistema necesita el motor de bases de datos Access de Microsoft." + vbCrLf _
              + "Debe descargar e instalar este componente." + vbCrLf + vbCrLf _
              + "IMPORTANTE: En la página de descarga se le ofrece versiones para 32 y 64 Bits como puede ver en la siguiente imagen." + vbCrLf _
              + "DEBE SELECCIONAR LA VERSIÓN ACORDE CON LA VERSIÓN DE SU SISTEMA OPERATIVO WINDOWS." + vbCrLf _
              + "Una vez instalado este componente ejecute de nuevo MensajeriaUDP"

        ' This address must match the one passed to Process.Start in Button1_Click, because the
        ' text box is only a copyable copy of what the button opens.
        TextBox1.Text = "https://www.microsoft.com/es-ES/download/details.aspx?id=13255"

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' abrir el enlace en el navegador predeterminado del usuario:
        Try
            ' A failure to launch is only reported in a critical message box, and execution still
            ' reaches Salir, so the window closes either way.
            System.Diagnostics.Process.Start("https://www.microsoft.com/es-ES/download/details.aspx?id=13255")
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
        End Try

        Salir()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Salir()
    End Sub

    Private Sub Salir()
        Me.Close()
    End Sub
End Class
