''' <summary>
''' Drives the FrmClave login form through its text boxes and Aceptar button, and reads the outcome
''' from the form's visibility, its message label and the globals UsuarioApp and esAdministrador.
''' Login prepares posts with credentials on and administrator Id 1, plus an active ANA and an
''' inactive LUIS, all with the same password. It then shows the form, which each test disposes with
''' Using.
''' </summary>
Public Class PruebaClave

    Private Shared Function Login() As FrmClave
        PrepararPuestos("UPDATE ConfiVertical SET Valor1='1' WHERE Clave='USAR CREDENCIALES'",
                        "UPDATE ConfiVertical SET Valor1='1' WHERE Clave='ID ADMINISTRADOR'",
                        "INSERT INTO Usuarios (NombreUsuario,Clave,Activo,Iniciales) VALUES ('ANA','clave',1,'AN'),('LUIS','clave',0,'LU')")
        Dim frm As New FrmClave
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub UnUsuarioActivoEntraComoAdministrador()
        ' ANA is inserted first and so gets Id 1, which the setup also names as administrator;
        ' that is why this user comes out with esAdministrador True.
        Using frm As FrmClave = Login()
            frm.TexUsuario.Text = "ANA"
            frm.Texclave.Text = "clave"
            frm.BtnAceptar.PerformClick()
            Assert.False(frm.Visible)
        End Using
        Assert.Equal(1, UsuarioApp.Id)
        Assert.Equal("ANA", UsuarioApp.NombreUsuario)
        Assert.True(esAdministrador)
    End Sub

    <Fact>
    Public Sub ComprobacionesDelAcceso()
        Using frm As FrmClave = Login()
            ' The checks fire in a fixed order: empty user, empty password, wrong pair, then
            ' inactive user. Each leaves its own message in the label and keeps the form open.
            frm.BtnAceptar.PerformClick()
            Assert.Equal("INTRODUZCA SU NOMBRE DE USUARIO", frm.LabelMensajin.Text)
            frm.TexUsuario.Text = "ANA"
            frm.BtnAceptar.PerformClick()
            Assert.Equal("INTRODUZCA SU CONTRASEÑA", frm.LabelMensajin.Text)
            frm.Texclave.Text = "otra"
            frm.BtnAceptar.PerformClick()
            Assert.Equal("USUARIO O CONTRASEÑA NO VÁLIDO", frm.LabelMensajin.Text)
            frm.TexUsuario.Text = "LUIS"
            frm.Texclave.Text = "clave"
            frm.BtnAceptar.PerformClick()
            Assert.Equal("USUARIO INHABILITADO. CONSULTE CON ADMINISTRADOR", frm.LabelMensajin.Text)
            ' A rejected inactive user never becomes UsuarioApp, so the global stays Nothing.
            Assert.Null(UsuarioApp)
            Assert.True(frm.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub SuperAdminLlegaALaVentanaPrincipalComoAdministrador()
        Using frm As FrmClave = Login()
            ' This name is not in Usuarios, yet the form accepts it and maps it to Id 1, the
            ' configured administrator.
            frm.TexUsuario.Text = "SuperAdmin"
            frm.Texclave.Text = "apiapi"
            frm.BtnAceptar.PerformClick()
            Assert.False(frm.Visible)
        End Using
        Assert.Equal(1, UsuarioApp.Id)
        Assert.True(esAdministrador)
        usarCredenciales = True
        ' The main window opened afterwards must show this name as sender, select user 1 in the
        ' combo, and raise no message box or logged error.
        Using cajas As New CerrarCajas(DialogResult.OK), v As New Ventana
            Assert.Equal("SuperAdmin", v.Frm.LabelEmisor.Text)
            Assert.Equal(1, CInt(v.Frm.ComboBoxUsuarios.SelectedValue))
            Assert.Empty(cajas.Cajas)
        End Using
        Assert.Equal("", ErroresApuntados())
    End Sub

End Class
