''' <summary>
''' Tests the first-run assistant FormPrimera for server and client machines, along with its input
''' checks. Asistente resets the data, sets primeraVez and builds a ClassConfiguracion before
''' showing the form. Vertical reads one ConfiVertical value, and Setup reloads
''' SetupMensajeriaUDP.xml from disk, so every assertion sees what the form actually wrote.
''' </summary>
Public Class PruebaPrimera

    Private Shared Function Asistente() As FormPrimera
        PrepararDatos()
        ' The assistant is opened in first-run mode; the server test shows that a successful save
        ' clears this flag.
        primeraVez = True
        PConfiguracion = New ClassConfiguracion
        Dim frm As New FormPrimera
        frm.Show()
        Return frm
    End Function

    Private Shared Function Vertical(ByVal clave As String) As String
        ' The key goes straight into the SQL text, and callers pass only fixed key names.
        Return CStr(Sql("SELECT Valor1 FROM ConfiVertical WHERE Clave='" & clave & "'"))
    End Function

    Private Shared Function Setup() As Xml.XmlDocument
        Dim xml As New Xml.XmlDocument
        xml.Load(IO.Path.Combine(Carpeta, "SetupMensajeriaUDP.xml"))
        Return xml
    End Function

    <Fact>
    Public Sub ComoServidorGuardaPuestoParametrosYAdministrador()
        Using frm As FormPrimera = Asistente()
            frm.TextBoxUsuario.Text = "Ana"
            frm.TextBoxClave.Text = "1234"
            frm.TextBoxClaveRepe.Text = "1234"
            frm.CheckBoxUsarCredenciales.Checked = True
            ' In server mode one click stores everything at once. It saves an active, emergent
            ' post for this PC whose Id becomes ID SERVIDOR, dynamic addressing, credentials, a
            ' broadcast address ending in .255, and the administrator user.
            frm.ButtonAceptar.PerformClick()
            Assert.True(frm.resultadoOK)
            Assert.False(primeraVez)
        End Using
        Dim idPuesto As Object = Sql("SELECT Id FROM Puestos WHERE NombrePC='" & EstePC & "' AND Activo AND Emergente")
        Assert.Equal(CStr(idPuesto), Vertical("ID SERVIDOR"))
        Assert.Equal("1", Vertical("DIRECCIONAMIENTO DINAMICO"))
        Assert.Equal("1", Vertical("USAR CREDENCIALES"))
        Assert.EndsWith(".255", Vertical("IP TODOS"))
        ' The name is saved upper-cased with its first two letters as initials, so Ana becomes ANA
        ' with AN, and her Id is stored as ID ADMINISTRADOR.
        Dim idUsuario As Object = Sql("SELECT Id FROM Usuarios WHERE NombreUsuario='ANA' AND Clave='1234' AND Iniciales='AN' AND Activo")
        Assert.Equal(CStr(idUsuario), Vertical("ID ADMINISTRADOR"))
        Assert.Equal("0", Setup().SelectSingleNode("/configuracion/primeravez").InnerText)
    End Sub

    <Fact>
    Public Sub ComoClienteGuardaLaRutaYTermina()
        Using cajas As New CerrarCajas(DialogResult.OK), frm As FormPrimera = Asistente()
            ' Choosing client reveals the group box for the server route.
            frm.RbCliente.Checked = True
            Assert.True(frm.GbSeleccionarRuta.Visible)
            frm.TextBoxRutaServidor.Text = "/srv/servidor/MensajeriaUDP"
            ' A client only saves the server route to the setup file, shows one box asking to run
            ' the program again, and closes with resultadoOK False; no post is registered.
            frm.ButtonAceptar.PerformClick()
            Assert.Contains("Ejecute de nuevo", cajas.Cajas.Single())
            Assert.False(frm.resultadoOK)
            Assert.False(frm.Visible)
        End Using
        Assert.Equal("/srv/servidor/MensajeriaUDP", Setup().SelectSingleNode("/configuracion/ruta").InnerText)
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM Puestos"))
    End Sub

    <Fact>
    Public Sub ComprobacionesDelAsistente()
        Using frm As FormPrimera = Asistente()
            ' Unchecking the server option leaves no machine type chosen, which is the first thing
            ' checked.
            frm.RbServidor.Checked = False
            frm.ButtonAceptar.PerformClick()
            Assert.Equal("NO HA SELECCIONADO TIPO DE ORDENADOR", frm.LabelMensajin.Text)

            frm.RbCliente.Checked = True
            frm.ButtonAceptar.PerformClick()
            Assert.Equal("NO HA PROPORCIONADO LA RUTA AL SERVIDOR", frm.LabelMensajin.Text)

            ' Back in server mode the checks go name, password, then repeated password. A password
            ' made only of spaces counts as missing.
            frm.RbServidor.Checked = True
            frm.ButtonAceptar.PerformClick()
            Assert.Equal("NO HA PROPORCIONADO EL NOMBRE DEL ADMINISTRADOR", frm.LabelMensajin.Text)
            frm.TextBoxUsuario.Text = "Ana"
            frm.TextBoxClave.Text = "  "
            frm.ButtonAceptar.PerformClick()
            Assert.Equal("NO HA PROPORCIONADO LA CONTRASEÑA", frm.LabelMensajin.Text)
            frm.TextBoxClave.Text = "1234"
            frm.TextBoxClaveRepe.Text = "4321"
            frm.ButtonAceptar.PerformClick()
            Assert.Equal("LAS CONTRASEÑAS NO COINCIDEN", frm.LabelMensajin.Text)
            Assert.True(frm.Visible)
        End Using
        ' None of the rejected attempts writes a user or clears the first-run mark in the setup
        ' file.
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM Usuarios"))
        Assert.Equal("1", Setup().SelectSingleNode("/configuracion/primeravez").InnerText)
    End Sub

End Class
