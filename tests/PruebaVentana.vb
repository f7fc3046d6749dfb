''' <summary>
''' Tests the main messaging window through the Ventana helper, which exposes the form, its console
''' text and destination check boxes by name. The cases cover the post list and presets, and sending
''' over UDP with the window receiving its own messages. They also cover filtering datagrams sent to
''' port 59900, clearing, minimising and closing, and which configuration form opens. Several cases
''' change globals such as PuestoApp, usarCredenciales, esAdministrador and idServidor while the
''' window is open, so the order of steps inside a case matters.
''' </summary>
Public Class PruebaVentana

    Private Shared Function Veces(ByVal texto As String, ByVal trozo As String) As Integer
        ' Splitting on the fragment gives one more piece than there are occurrences; for example,
        ' "a x b x" split on "x" gives three pieces, so the count is 2.
        Return Split(texto, trozo).Length - 1
    End Function

    <Fact>
    Public Sub MuestraLosPuestosActivosConLosPreferidosMarcadosYLosPredefinidos()
        PrepararPuestos("UPDATE Predefinidos SET Leyenda='Saludo', Mensaje='Buenos días' WHERE Id=1")
        Using v As New Ventana
            Dim nombres = v.Frm.PanDestinatarios.Controls.OfType(Of CheckBox)().Select(Function(c) c.Text).OrderBy(Function(n) n).ToArray()
            ' Both active posts appear as check boxes, and sorting both sides makes the comparison
            ' independent of panel order.
            Assert.Equal({EstePC, "OTROPC"}.OrderBy(Function(n) n).ToArray(), nombres)
            Assert.True(v.Destino("OTROPC").Checked)
            Assert.False(v.Destino(EstePC).Checked)
            Assert.Equal("OTROPC", v.Frm.LabCaption.Text)

            v.Frm.BtnTodos.PerformClick()
            Assert.Equal("TODOS", v.Frm.LabCaption.Text)
            Assert.True(v.Destino(EstePC).Checked)
            v.Frm.BtnNiguno.PerformClick()
            Assert.Equal("", v.Frm.LabCaption.Text)
            Assert.False(v.Destino("OTROPC").Checked)

            ' Preset buttons are found by their Predefinido name prefix, and only the preset given
            ' a Leyenda produces one.
            Dim predefinidos = v.Frm.Controls.OfType(Of Button)().Where(Function(b) b.Name.StartsWith("Predefinido")).ToList()
            Assert.Equal("Saludo", predefinidos.Single().Text)
        End Using
    End Sub

    <Fact>
    Public Sub EnviaPorUdpALosMarcadosYATodosTambienConUnPredefinido()
        PrepararPuestos("UPDATE Predefinidos SET Leyenda='Saludo', Mensaje='Buenos días' WHERE Id=1")
        Using v As New Ventana
            ' Este PC firma como OTROPC: así su propio receptor acepta lo que envía
            PuestoApp.NombrePC = "OTROPC"
            v.Frm.BtnNiguno.PerformClick()
            v.Destino(EstePC).Checked = True
            v.Frm.TxtMensaje.Text = "Mensaje uno"
            v.Frm.ButtonEnviar.PerformClick()
            ' The sender's line is written at once and the text box cleared. The second occurrence
            ' appears only when the datagram comes back through this PC's receiver, so the test
            ' waits for a count of 2.
            Assert.Contains("YO >> Mensaje uno", v.Consola)
            Assert.Equal("", v.Frm.TxtMensaje.Text)
            Assert.True(Esperar(Function() Veces(v.Consola, "Mensaje uno") = 2))
            ' The received line carries the sender name after a dash, here the OTROPC name set
            ' above.
            Assert.Contains(" - OTROPC", v.Consola)

            v.Frm.BtnTodos.PerformClick()
            ' Clicking the preset sends its Mensaje to the ticked posts without typing, with the
            ' same local echo and reception.
            v.Frm.Controls.OfType(Of Button)().Single(Function(b) b.Name = "Predefinido1").PerformClick()
            Assert.Contains("YO >> Buenos días", v.Consola)
            Assert.True(Esperar(Function() Veces(v.Consola, "Buenos días") = 2))
        End Using
    End Sub

    <Fact>
    Public Sub SinDestinoOSinTextoNoEnvia()
        PrepararPuestos()
        Using v As New Ventana
            v.Frm.BtnNiguno.PerformClick()
            v.Frm.TxtMensaje.Text = "Hola"
            v.Frm.ButtonEnviar.PerformClick()
            ' With nothing ticked the text stays in the box. With posts ticked but no text, a
            ' notice is shown and no blank YO line is written.
            Assert.Contains("YO >> NO HA SELECCIONADO DESTINO ALGUNO", v.Consola)
            Assert.Equal("Hola", v.Frm.TxtMensaje.Text)

            v.Frm.BtnTodos.PerformClick()
            v.Frm.TxtMensaje.Text = ""
            v.Frm.ButtonEnviar.PerformClick()
            Assert.Contains("YO >> NADA QUE ENVIAR", v.Consola)
            Assert.DoesNotContain("YO >> " & vbCrLf, v.Consola)
        End Using
    End Sub

    <Fact>
    Public Sub RecibeSoloLoQueEsParaEstePCOParaTodosDeOtroPC()
        PrepararPuestos()
        Using v As New Ventana, udp As New Net.Sockets.UdpClient
            Dim enviar = Sub(m As String)
                             Dim b = Text.Encoding.UTF8.GetBytes(m)
                             ' Messages travel as text|sender|destination in UTF-8 to the port the
                             ' window listens on.
                             udp.Send(b, b.Length, "127.0.0.1", 59900)
                         End Sub
            ' The first datagram is for another post, the second comes from this PC itself, and
            ' only the third, addressed here, should appear. Waiting for it gives the other two
            ' time to be dropped before the checks that follow.
            enviar("para otro|OTROPC|TERCERO")
            enviar("desde aqui|" & EstePC & "|TODOS")
            enviar("Recibido|OTROPC|" & EstePC)
            Assert.True(Esperar(Function() v.Consola.Contains("Recibido")))
            enviar("a todos|OTROPC|TODOS")
            Assert.True(Esperar(Function() v.Consola.Contains("a todos")))
            ' El separador dentro del texto no mueve el emisor ni el destino
            enviar("uno|dos|OTROPC|" & EstePC)
            ' The last two pieces are taken as sender and destination, so the console shows OTROPC
            ' followed by the whole text uno|dos.
            Assert.True(Esperar(Function() v.Consola.Contains("OTROPC" & vbCrLf & "uno|dos")))
            Assert.DoesNotContain("para otro", v.Consola)
            Assert.DoesNotContain("desde aqui", v.Consola)
            ' En el color de OTROPC y, como este PC no es emergente, con el icono parpadeando
            v.Frm.RichTextBox1.Find("Recibido")
            ' Find selects the word, so SelectionColor reports the colour used for that sender's
            ' line.
            Assert.Equal(Color.FromArgb(-65536).ToArgb(), v.Frm.RichTextBox1.SelectionColor.ToArgb())
            Assert.True(v.Frm.Timer500ms.Enabled)

            ' Con credenciales el primer trozo es el usuario; un PC emergente se muestra sin parpadear
            usarCredenciales = True
            PuestoApp.Emergente = True
            ' The timer is stopped by hand so that its state afterwards shows whether the new
            ' message restarted it.
            v.Frm.Timer500ms.Stop()
            enviar("PEPE|con usuario|y barra|OTROPC|" & EstePC)
            ' The header becomes sender - user, and the user piece is removed from the text while
            ' the inner separators stay.
            Assert.True(Esperar(Function() v.Consola.Contains("OTROPC - PEPE")))
            Assert.Contains("con usuario|y barra", v.Consola)
            Assert.False(v.Frm.Timer500ms.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub BorraMinimizaYSoloCierraTrasPreguntar()
        PrepararPuestos()
        Using v As New Ventana, cajas As New CerrarCajas(DialogResult.Yes)
            v.Frm.BtnBorrar.PerformClick()
            Assert.Contains("¿Desea borrar la consola de mensajes?", cajas.Cajas)
            ' CerrarCajas answers the question with Yes, so the console is emptied.
            Assert.Equal("", v.Consola)

            ' Sin gestor de ventanas Mono no informa del estado minimizado: basta con que siga abierta
            v.Frm.BtnMinimizar.PerformClick()
            v.Frm.Close()
            ' A plain Close neither hides the window nor sets OrdenCierreMDI. Only the Cerrar
            ' button, after its confirmation is answered Yes, sets it and hides the form.
            Assert.True(v.Frm.Visible)
            Assert.False(v.Frm.OrdenCierreMDI)

            v.Frm.ButtonCerrar.PerformClick()
            Assert.Contains("¿Cerrar Mensajería?", cajas.Cajas)
            Assert.True(v.Frm.OrdenCierreMDI)
            Assert.False(v.Frm.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ConfiguracionAbreElMenuAlAdministradorOAlServidorYLaRutaALosDemas()
        PrepararPuestos()
        ' Cancel answers whatever opens, and cajas.Formularios shows which form each click brought
        ' up.
        Using v As New Ventana, cajas As New CerrarCajas(DialogResult.Cancel)
            usarCredenciales = True
            ' With credentials on and no administrator, the button opens the route form.
            v.Frm.ButtonConfi.PerformClick()
            Assert.IsType(Of FormRutaServidor)(cajas.Formularios.Single())

            esAdministrador = True
            ' An administrator gets FormConfi instead, which is found among the open forms and
            ' closed before the next click.
            v.Frm.ButtonConfi.PerformClick()
            Assert.NotNull(Abierto(Of FormConfi)())
            Abierto(Of FormConfi)().Close()

            usarCredenciales = False
            ' Without credentials the choice depends on whether this post is the server: a
            ' matching idServidor opens FormConfi, and any other Id opens the route form again,
            ' making it the second one counted.
            idServidor = PuestoApp.Id
            v.Frm.ButtonConfi.PerformClick()
            Assert.NotNull(Abierto(Of FormConfi)())
            Abierto(Of FormConfi)().Close()
            idServidor = 2
            v.Frm.ButtonConfi.PerformClick()
            Assert.Equal(2, cajas.Formularios.OfType(Of FormRutaServidor)().Count())
        End Using
    End Sub

End Class
