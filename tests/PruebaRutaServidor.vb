''' <summary>
''' Checks FormRutaServidor: it opens showing PRutaBD and refuses an empty route without touching
''' SetupMensajeriaUDP.xml. Given a route, it writes the route and primeravez 0 to that file, shows
''' one notice and closes.
''' </summary>
Public Class PruebaRutaServidor

    <Fact>
    Public Sub RutaVaciaNoEscribeYConRutaLaGuardaConPrimeravezCero()
        PrepararDatos()
        Dim setup As String = IO.Path.Combine(Carpeta, "SetupMensajeriaUDP.xml")
        Dim antes As String = IO.File.ReadAllText(setup)
        Using cajas As New CerrarCajas(DialogResult.OK)
            Using frm As New FormRutaServidor
                frm.Show()
                Assert.Equal(PRutaBD, frm.TextBoxRutaServidor.Text)
                frm.TextBoxRutaServidor.Text = ""
                frm.ButtonAceptar.PerformClick()
                Assert.Equal("NO HA PROPORCIONADO LA RUTA AL SERVIDOR", frm.LabelMensajin.Text)
                ' Comparing the whole file text with the copy read before opening the form shows
                ' the rejected attempt wrote nothing.
                Assert.Equal(antes, IO.File.ReadAllText(setup))

                frm.TextBoxRutaServidor.Text = "/srv/servidor/MensajeriaUDP"
                frm.ButtonAceptar.PerformClick()
                ' The only box seen is the one asking to run the program again; the empty attempt
                ' used just the label.
                Assert.Single(cajas.Cajas)
                Assert.Contains("Ejecute de nuevo", cajas.Cajas(0))
                Assert.False(frm.Visible)
            End Using
        End Using
        ' The file is reloaded after the form is disposed, so these values come from disk.
        Dim xml As New Xml.XmlDocument
        xml.Load(setup)
        Assert.Equal("/srv/servidor/MensajeriaUDP", xml.SelectSingleNode("/configuracion/ruta").InnerText)
        Assert.Equal("0", xml.SelectSingleNode("/configuracion/primeravez").InnerText)
    End Sub

End Class
