''' <summary>
''' Las ventanas del menú de configuración: parámetros, usuarios, puestos, preferidos y predefinidos.
''' </summary>
Public Class PruebaAjustes

    ''' <summary>
    ''' Returns the first row whose cell in the named column, read as text, equals valor; First
    ''' throws when nothing matches, so a missing row fails the test at the lookup itself.
    ''' </summary>
    Private Shared Function Fila(ByVal dgv As DataGridView, ByVal columna As String, ByVal valor As String) As DataGridViewRow
        Return dgv.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(columna).Value) = valor)
    End Function

    <Fact>
    Public Sub ElMenuAbreCadaVentanaYSeCierra()
        PrepararPuestos()
        ' Every modal box or dialog is answered with Cancel, so the server-path window opened at
        ' the end closes without saving a path.
        Using cajas As New CerrarCajas(DialogResult.Cancel)
            Dim botones = {"ButtonVertical", "ButtonUsuarios", "ButtonPuestos", "ButtonPredefinidos"}
            Dim ventanas = {GetType(FormParametros), GetType(FormUsuarios), GetType(FormPuestos), GetType(FormPredefinidos)}
            ' Each pass needs a fresh menu because the click hides the menu, as the next assertion
            ' checks; the window the button opened is found by its exact type, Single failing if
            ' none or two are open, and it is closed before the next pass.
            For i As Integer = 0 To botones.Length - 1
                Dim menu As New FormConfi
                menu.Show()
                CType(menu.Controls(botones(i)), Button).PerformClick()
                Assert.False(menu.Visible)
                Dim tipo As Type = ventanas(i)
                Dim abierta As Form = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.GetType() Is tipo)
                abierta.Close()
            Next
            Dim ultimo As New FormConfi
            ultimo.Show()
            ' The server-path window is opened modally, so only CerrarCajas sees it; it lands in
            ' Formularios rather than Cajas because it is not a message box.
            ultimo.ButtonRutaServidor.PerformClick()
            Assert.IsType(Of FormRutaServidor)(cajas.Formularios.Single())
        End Using
    End Sub

    <Fact>
    Public Sub ParametrosOcultaElGrupoOcultoYGuardaAlCerrar()
        PrepararPuestos()
        ' OK answers the restart notice that closing the window shows, which is then read from
        ' cajas.Cajas.
        Using cajas As New CerrarCajas(DialogResult.OK), frm As New FormParametros
            frm.Show()
            Dim claves = frm.Dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("Clave").Value)).ToList()
            ' The grid shows four keys, and DIRECCIONAMIENTO DINAMICO is not among them.
            Assert.Equal(4, claves.Count)
            Assert.DoesNotContain("DIRECCIONAMIENTO DINAMICO", claves)
            ' Writing through the bound DataRowView changes the underlying row directly, without
            ' the grid's cell editor, so this first half only checks that a committed change is
            ' saved on close.
            CType(Fila(frm.Dgv, "Clave", "ID SERVIDOR").DataBoundItem, DataRowView)("Valor1") = "7"
            frm.Close()
            Assert.Contains("Reinicie la aplicación", cajas.Cajas.Single())
        End Using
        ' The value is read back through SQLite after the window is gone, so it must have reached
        ' the database file, not only the table in memory.
        Assert.Equal("7", Sql("SELECT Valor1 FROM ConfiVertical WHERE Clave='ID SERVIDOR'"))
        ' Lo escrito en la celda se guarda aunque se cierre sin cambiar de fila
        Using cajas As New CerrarCajas(DialogResult.OK), frm As New FormParametros
            frm.Show()
            ' This time the 8 exists only in the open cell editor when the window closes; reading
            ' 8 back shows that closing commits the pending edit before saving.
            frm.Dgv.CurrentCell = Fila(frm.Dgv, "Clave", "ID SERVIDOR").Cells("Valor1")
            frm.Dgv.BeginEdit(True)
            frm.Dgv.EditingControl.Text = "8"
            frm.Close()
        End Using
        Assert.Equal("8", Sql("SELECT Valor1 FROM ConfiVertical WHERE Clave='ID SERVIDOR'"))
    End Sub

    <Fact>
    Public Sub ParametrosCompruebaBooleanoNumeroYLongitud()
        PrepararPuestos()
        Using frm As New FormParametros
            frm.Show()
            ' Each probe clears the notice first, types into the key's Valor1 cell, ends the edit
            ' so validation runs, then cancels so a rejected value is not left behind for the next
            ' probe; an empty result means the value passed.
            Dim probar = Function(clave As String, valor As String) As String
                             frm.LabelMensajin.Text = ""
                             frm.Dgv.CurrentCell = Fila(frm.Dgv, "Clave", clave).Cells("Valor1")
                             frm.Dgv.BeginEdit(True)
                             frm.Dgv.EditingControl.Text = valor
                             frm.Dgv.EndEdit()
                             frm.Dgv.CancelEdit()
                             Return frm.LabelMensajin.Text
                         End Function
            Assert.Equal("SE ESPERA UN VALOR 0 (Desactivado) ó 1 (Activado)", probar("USAR CREDENCIALES", "si"))
            Assert.Equal("", probar("USAR CREDENCIALES", "1"))
            Assert.Equal("SE ESPERA UN NÚMERO", probar("ID SERVIDOR", "uno"))
            ' 251 characters is one more than the 250 the message gives as the limit for Valor1.
            Assert.Equal("SUPERADA MÁXIMA CAPACIDAD Valor1 (250 CARACTERES)", probar("IP TODOS", New String("x"c, 251)))
        End Using
    End Sub

    <Fact>
    Public Sub UsuariosDaDeAltaYCambiaLaContrasena()
        PrepararPuestos()
        Using frm As New FormUsuarios
            frm.Show()
            ' The typed pepe and pp are stored as PEPE and PP, as the count query requires; Activo
            ' alone works as a condition in SQLite because it is stored as a nonzero number.
            frm.ButtonNuevo.PerformClick()
            frm.TextBoxNombre.Text = "pepe"
            frm.TextBoxClave.Text = "1"
            frm.TextBoxRepita.Text = "1"
            frm.TextBoxIniciales.Text = "pp"
            frm.ButtonAceptar.PerformClick()
            Assert.Equal("GRABACIÓN SATISFACTORIA", frm.LabelMensajin.Text)
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM Usuarios WHERE NombreUsuario='PEPE' AND Clave='1' AND Iniciales='PP' AND Activo"))

            ' The row must be current before Editar, which loads that row into the boxes, as the
            ' next assertion on TextBoxNombre checks.
            frm.Dgv.CurrentCell = Fila(frm.Dgv, "NombreUsuario", "PEPE").Cells("NombreUsuario")
            frm.ButtonEditar.PerformClick()
            Assert.Equal("PEPE", frm.TextBoxNombre.Text)
            ' With CheckBoxNuevaClave ticked, the matching pair 2 and 2 becomes the stored
            ' password, and unticking Activo stores the user as inactive.
            frm.CheckBoxNuevaClave.Checked = True
            frm.TextBoxClave.Text = "2"
            frm.TextBoxRepita.Text = "2"
            frm.CheckBoxActivo.Checked = False
            frm.ButtonAceptar.PerformClick()
            Assert.Equal("ACTUALIZACIÓN SATISFACTORIA", frm.LabelMensajin.Text)
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM Usuarios WHERE NombreUsuario='PEPE' AND Clave='2' AND NOT Activo"))
            ' La edición siguiente empieza sin pedir contraseña nueva
            frm.ButtonEditar.PerformClick()
            frm.ButtonAceptar.PerformClick()
            Assert.Equal("ACTUALIZACIÓN SATISFACTORIA", frm.LabelMensajin.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ComprobacionesDeUsuarios()
        ' ANA exists before the window opens, so the last probe meets a duplicate name.
        PrepararPuestos("INSERT INTO Usuarios (NombreUsuario,Clave,Activo,Iniciales) VALUES ('ANA','x',1,'AN')")
        Using frm As New FormUsuarios
            frm.Show()
            frm.ButtonNuevo.PerformClick()
            Dim probar = Function(nombre As String, clave As String, repita As String, iniciales As String) As String
                             frm.TextBoxNombre.Text = nombre
                             frm.TextBoxClave.Text = clave
                             frm.TextBoxRepita.Text = repita
                             frm.TextBoxIniciales.Text = iniciales
                             frm.ButtonAceptar.PerformClick()
                             Return frm.LabelMensajin.Text
                         End Function
            ' Probes run in order on the same new-user form; a single space counts as no name, and
            ' a single-space pair counts as no password.
            Assert.Equal("NO HA PROPORCIONADO EL NOMBRE DEL USUARIO", probar(" ", "1", "1", "AB"))
            Assert.Equal("NO HA PROPORCIONADO LA CONTRASEÑA", probar("LUIS", " ", " ", "LU"))
            Assert.Equal("LAS CONTRASEÑAS NO COINCIDEN", probar("LUIS", "1", "2", "LU"))
            Assert.Equal("NO HA PROPORCIONADO INICIALES DEL USUARIO", probar("LUIS", "1", "1", ""))
            ' Lower-case ana still matches the stored ANA, so the duplicate check does not depend
            ' on case.
            Assert.Equal("EL USUARIO YA EXISTE", probar("ana", "1", "1", "AN"))
        End Using
        ' Only ANA is left, so none of the rejected probes wrote a row.
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM Usuarios"))
    End Sub

    <Fact>
    Public Sub PuestosDaDeAltaEditaConColorYRechazaNombresRepetidosOVacios()
        PrepararPuestos()
        Using frm As New FormPuestos
            frm.Show()
            ' The three rows are the puestos inserted by PrepararPuestos, the inactive APAGADO
            ' included.
            Assert.Equal(3, frm.Dgv.Rows.Count)
            frm.ButtonNuevo.PerformClick()
            frm.TextBoxNombre.Text = "NUEVO"
            frm.ButtonAceptar.PerformClick()
            Assert.Equal("GRABACIÓN SATISFACTORIA", frm.LabelMensajin.Text)
            ' A puesto given only a name is saved with the color value -16777216, active and
            ' emergente, as the count query requires.
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM Puestos WHERE NombrePC='NUEVO' AND Color='-16777216' AND Activo AND Emergente"))

            frm.ButtonNuevo.PerformClick()
            ' otropc is refused as a copy of OTROPC, so puesto names are compared without regard
            ' to case.
            frm.TextBoxNombre.Text = "otropc"
            frm.ButtonAceptar.PerformClick()
            Assert.Equal("EL PUESTO YA EXISTE", frm.LabelMensajin.Text)
            ' Nuevo leaves the name box empty, so accepting straight away hits the missing-name
            ' check.
            frm.ButtonNuevo.PerformClick()
            frm.ButtonAceptar.PerformClick()
            Assert.Equal("NO HA PROPORCIONADO EL NOMBRE DEL PUESTO", frm.LabelMensajin.Text)
            frm.ButtonCancelar.PerformClick()

            frm.Dgv.CurrentCell = Fila(frm.Dgv, "NombrePC", "OTROPC").Cells("NombrePC")
            frm.ButtonEditar.PerformClick()
            ' LabelColorTxt holds the color as the integer text stored in the Color column, -65536
            ' for OTROPC.
            Assert.Equal("-65536", frm.LabelColorTxt.Text)
            ' Renaming a puesto to another puesto's name is refused just as it is on insert.
            frm.TextBoxNombre.Text = EstePC
            frm.ButtonAceptar.PerformClick()
            Assert.Equal("EL PUESTO YA EXISTE", frm.LabelMensajin.Text)
            ' Editar is pressed again to reload OTROPC into the boxes; the new color goes in as
            ' ARGB text through LabelColorTxt, which is what the saved Color column reflects
            ' afterwards.
            frm.Dgv.CurrentCell = Fila(frm.Dgv, "NombrePC", "OTROPC").Cells("NombrePC")
            frm.ButtonEditar.PerformClick()
            frm.LabelColorTxt.Text = CStr(Color.Blue.ToArgb())
            frm.CheckBoxActivo.Checked = False
            frm.ButtonAceptar.PerformClick()
            Assert.Equal("ACTUALIZACIÓN SATISFACTORIA", frm.LabelMensajin.Text)
        End Using
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM Puestos WHERE NombrePC='OTROPC' AND IP='127.0.0.1' AND Color='" & Color.Blue.ToArgb() & "' AND NOT Activo"))
        Assert.Equal(4L, Sql("SELECT COUNT(*) FROM Puestos"))
    End Sub

    <Fact>
    Public Sub LosPreferidosSeGuardanYVuelvenMarcados()
        PrepararPuestos()
        ' Collects the names of rows whose Marcado cell is true, treating an empty cell as false.
        Dim marcados = Function(frm As FormPreferidos) frm.Dgv.Rows.Cast(Of DataGridViewRow)().Where(Function(r) CBool(If(r.Cells("Marcado").Value, False))).Select(Function(r) CStr(r.Cells("NombrePC").Value)).ToArray()
        ' pcId 1 is this PC, whose single preferred destination, OTROPC, was inserted by
        ' PrepararPuestos.
        Using frm As New FormPreferidos With {.pcId = 1, .pcNombre = EstePC}
            frm.Show()
            Assert.Equal({"OTROPC"}, marcados(frm))
            Fila(frm.Dgv, "NombrePC", "OTROPC").Cells("Marcado").Value = False
            Fila(frm.Dgv, "NombrePC", "APAGADO").Cells("Marcado").Value = True
            frm.ButtonGrabar.PerformClick()
            ' A GreenYellow button background is the sign that the save went through.
            Assert.Equal(Color.GreenYellow, frm.ButtonGrabar.BackColor)
        End Using
        Using frm As New FormPreferidos With {.pcId = 1, .pcNombre = EstePC}
            frm.Show()
            ' Reopening shows only APAGADO, and the table holds one row, so saving replaced the
            ' earlier preference instead of adding to it.
            Assert.Equal({"APAGADO"}, marcados(frm))
        End Using
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM DestinatariosPreferidos"))
    End Sub

    <Fact>
    Public Sub PredefinidosGuardaCadaTextoConSuBoton()
        ' Id 1 is deleted and Id 3 renamed so that a window filling its boxes by position instead
        ' of by Id would show the wrong text.
        PrepararPuestos("DELETE FROM Predefinidos WHERE Id=1", "UPDATE Predefinidos SET Leyenda='Tres' WHERE Id=3")
        Using frm As New FormPredefinidos
            frm.Show()
            ' Cada caja muestra la fila de su Id, aunque falte otra
            Assert.Equal("Tres", frm.TextBoxLeyenda3.Text)
            Assert.Equal("LIBRE", frm.TextBoxLeyenda2.Text)
            frm.TextBoxLeyenda2.Text = "Saludo"
            frm.TextBoxMensaje2.Text = "Buenos días"
            frm.ButtonSalvar2.PerformClick()
            Assert.Equal(Color.GreenYellow, frm.ButtonSalvar2.BackColor)
        End Using
        ' SQLite's || joins Leyenda and Mensaje, so one scalar checks both columns of row 2.
        Assert.Equal("Saludo|Buenos días", Sql("SELECT Leyenda || '|' || Mensaje FROM Predefinidos WHERE Id=2"))
        ' The count of LIBRE rows shows that saving box 2 changed no row other than Id 2.
        Assert.Equal(2L, Sql("SELECT COUNT(*) FROM Predefinidos WHERE Leyenda='LIBRE'"))
    End Sub

End Class
