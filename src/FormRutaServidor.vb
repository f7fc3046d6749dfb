''' <summary>
''' Lets the user pick the folder that holds the database and saves that path to the setup file. On
''' load the box shows the current PRutaBD. The browse button only fills the box. Aceptar copies the
''' box into PRutaBD before SalvarSetupXml runs, so if the save fails the form stays open with
''' PRutaBD already changed. Mensajin shows a red or green notice, which its timer or a click on the
''' label hides through PararMensajin. The new path takes effect only when the program is started
''' again.
''' </summary>
Public Class FormRutaServidor

    Public Sub Mensajin(ByVal Mensaje As String, Optional ByVal Color As Boolean = True)
        ' Color: True-> Rojo, False-> Verde
        TimerMensajin.Enabled = False
        LabelMensajin.Text = Mensaje
        If Color Then
            LabelMensajin.ForeColor = Drawing.Color.Red
        Else
            LabelMensajin.ForeColor = Drawing.Color.GreenYellow
        End If
        LabelMensajin.Visible = True
        TimerMensajin.Enabled = True
    End Sub

    Private Sub PararMensajin()
        TimerMensajin.Enabled = False
        LabelMensajin.Text = ""
        LabelMensajin.Visible = False
    End Sub

    Private Sub TimerMensajin_Tick(sender As System.Object, e As System.EventArgs) Handles TimerMensajin.Tick
        PararMensajin()
    End Sub

    Private Sub LabelMensajin_Click(sender As System.Object, e As System.EventArgs) Handles LabelMensajin.Click
        PararMensajin()
    End Sub

    Private Sub FormRutaServidor_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Ruta actual de la base de datos
        TextBoxRutaServidor.Text = PRutaBD
    End Sub

    Private Sub ButtonSeleccionarRuta_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSeleccionarRuta.Click
        Dim res As DialogResult = FolderBrowserDialog1.ShowDialog
        If res = Windows.Forms.DialogResult.OK Then
            TextBoxRutaServidor.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub ButtonAceptar_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAceptar.Click
        If String.IsNullOrEmpty(TextBoxRutaServidor.Text) Then
            Mensajin("NO HA PROPORCIONADO LA RUTA AL SERVIDOR")
            Exit Sub
        End If
        PRutaBD = TextBoxRutaServidor.Text
        ' Salva la ruta en el SETUP.XML
        If Not SalvarSetupXml() Then Exit Sub
        MessageBox.Show("El archivo de configuración se ha actualizado. Ejecute de nuevo el programa para aplicar los cambios.", "Actualización fichero de configuración", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub

    Private Sub ButtonCancelar_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCancelar.Click
        Me.Close()
    End Sub

End Class
