Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Class FrmMensajeriaUDP

#Region "Variables"
    ''' <summary>
    ''' When False, FormClosing cancels the close and minimizes instead; ButtonCerrar sets it to
    ''' True just before Me.Close so the form really closes.
    ''' </summary>
    Public OrdenCierreMDI As Boolean = False
    ''' <summary>
    ''' Port the receiver binds and also the remote port EnviarMensaje sends to, so every peer must
    ''' use the same value.
    ''' </summary>
    Dim puerto As Integer = 59900
    Dim receptor As UdpClient
    Dim HiloRecibir As Thread
    ''' <summary>
    ''' Loop condition of HiloRecibiendoDatos; the thread actually leaves through
    ''' controladorParaHilo, and ParaHiloMensajeria resets this to False afterwards.
    ''' </summary>
    Dim Saliendo As Boolean = False
    ''' <summary>
    ''' Appended to carpetaLocal to locate the sound played for each displayed message.
    ''' </summary>
    Dim ficheroSonido As String = "ringout.wav"
    ''' <summary>
    ''' Sending socket, bound to local port 59899 so it stays separate from the receiver on 59900.
    ''' </summary>
    Dim emisor As System.Net.Sockets.UdpClient
    ''' <summary>
    ''' Set by ParaHiloMensajeria to ask the receiving thread to stop; the thread polls it once per
    ''' loop pass.
    ''' </summary>
    Dim controladorParaHilo As ManualResetEvent
    ''' <summary>
    ''' Set by the receiving thread as it returns; ParaHiloMensajeria waits on it.
    ''' </summary>
    Dim controladorHiloParado As ManualResetEvent
    ''' <summary>
    ''' Flipped on every Timer500ms tick to alternate the window icon.
    ''' </summary>
    Private parpadearSwitch As Boolean
#End Region

#Region "Inicializar Form"
    ''' <summary>
    ''' A user close becomes a minimize so the messenger keeps listening; only with OrdenCierreMDI
    ''' True does the close go through.
    ''' </summary>
    Private Sub FrmMensajeriaUDP_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If OrdenCierreMDI = False Then
            Me.WindowState = FormWindowState.Minimized
            e.Cancel = True
        End If
    End Sub

    Private Sub FrmMensajeriaUDP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' If another process already holds port 59900 this throws, the Catch below shows and
            ' logs the error, and the rest of the setup is skipped.
            receptor = New UdpClient(puerto)
            ' The 100 ms timeout bounds any blocking Receive; the thread also only calls Receive
            ' when Available > 0.
            receptor.Client.ReceiveTimeout = 100
            emisor = New UdpClient(59899)

            ' Both events start unsignalled and must exist before the thread starts, because the
            ' thread reads controladorParaHilo on each pass.
            controladorHiloParado = New ManualResetEvent(False)
            controladorParaHilo = New ManualResetEvent(False)
            HiloRecibir = New Thread(New ThreadStart(AddressOf HiloRecibiendoDatos))
            ' A background thread does not keep the process alive if the form ends without
            ' ParaHiloMensajeria being called.
            HiloRecibir.IsBackground = True
            HiloRecibir.Start()

            LabPuerto.Text = puerto

            Dim mensajeria As New ClaseMensajeriaUDP

            ' The loop below reads the "Puestos" and "DestinatariosPreferidos" tables from DsComun
            ' after these two calls.
            mensajeria.ObtenerPuestos()
            mensajeria.ObtenerDestinatariosPreferidos()

            Dim CbDestino As CheckBox = Nothing
            Dim top As Integer = 0
            Dim width As Integer = PanDestinatarios.Width
            ' The row count sets the checkbox width: with more than 13 stations each box is panel
            ' width minus 20, otherwise minus 4; a 200 px panel gives 180 or 196.
            Dim contador As Integer = DsComun.Tables("Puestos").Rows.Count

            ' Boxes are stacked by adding each box's height to top; the text is NombrePC, which
            ' Enviar later sends as the destination field.
            For Each rowPuesto As DataRow In DsComun.Tables("Puestos").Rows
                CbDestino = New CheckBox
                ' The handler is attached before Checked is set below, so pre-checking a preferred
                ' destination also runs it and adds the PC name to LabCaption.
                AddHandler CbDestino.CheckedChanged, AddressOf Evento_CheckedChanged_ChexBoxDestinatarios
                PanDestinatarios.Controls.Add(CbDestino)
                CbDestino.Name = "Cb" & Trim(rowPuesto("NombrePC"))
                CbDestino.Location = New Point(0, top)
                CbDestino.TabStop = True
                CbDestino.Text = rowPuesto("NombrePC")
                CbDestino.Padding = New Padding(3)
                If contador > 13 Then
                    CbDestino.Width = width - 20
                Else
                    CbDestino.Width = width - 4
                End If

                top = top + CbDestino.Height
                CbDestino.BringToFront()

                If Not DsComun.Tables("DestinatariosPreferidos") Is Nothing AndAlso DsComun.Tables("DestinatariosPreferidos").Rows.Count > 0 Then
                    ' Finds a preference row pairing this station with the current destination;
                    ' both Ids are numeric, so the filter is unquoted, for example "PuestoId=3 AND
                    ' DestinatarioId=7".
                    Dim filas = DsComun.Tables("DestinatariosPreferidos").Select("PuestoId=" & PuestoApp.Id & " AND DestinatarioId=" & CInt(rowPuesto("Id")))
                    If Not filas Is Nothing AndAlso filas.Count > 0 Then
                        CbDestino.Checked = True
                    End If
                End If
            Next

            ' With credentials the combo is bound to the dicUsuarios pairs, shows the values,
            ' selects the logged-in user's Id, and LabelEmisor gets the name that Enviar puts in
            ' the first field.
            If usarCredenciales Then
                ComboBoxUsuarios.DataSource = New BindingSource(dicUsuarios, Nothing)
                ComboBoxUsuarios.DisplayMember = "Value"
                ComboBoxUsuarios.ValueMember = "Key"
                'Mostramos el usuario conectado en el combobox
                ComboBoxUsuarios.SelectedValue = UsuarioApp.Id
                LabelEmisor.Text = UsuarioApp.NombreUsuario
            Else 'No usarCredenciales
                LabelLeyendaEmisor.Visible = False
                LabelEmisor.Visible = True
                ComboBoxUsuarios.Visible = False
            End If

            'Posición en el centro del monitor primario
            Dim bounds As Rectangle

            bounds = My.Computer.Screen.Bounds
            ' Integer division centres the form on the primary screen; a 1920 px wide screen and
            ' an 800 px wide form give an x of 560.
            Dim desplazamientoH As Integer = (bounds.Width - Me.Width) \ 2
            Dim desplazamientoV As Integer = (bounds.Height - Me.Height) \ 2
            Me.Location = New Point(desplazamientoH, desplazamientoV)

            ' Each predefined entry becomes a button in one row starting at (8,65) and spaced 128
            ' px apart (118 wide plus a 10 px gap); the key is the caption and the value, kept in
            ' Tag, is the text sent.
            If Not listaPredefinidos Is Nothing AndAlso listaPredefinidos.Count > 0 Then
                Dim x1 As Integer = 8
                Dim y1 As Integer = 65
                Dim counter As Integer = 1

                For Each elemento As DictionaryEntry In listaPredefinidos
                    Dim btn As New Button
                    btn.Name = "Predefinido" & counter.ToString
                    btn.Tag = CStr(elemento.Value)
                    btn.Location = New Point(x1, y1)
                    btn.Text = elemento.Key
                    btn.Width = 118

                    AddHandler btn.Click, AddressOf Predefinido_Click
                    x1 = x1 + 128
                    counter = counter + 1
                    Me.Controls.Add(btn)

                Next
            End If

        Catch ex As Exception
            MsgBox("Se ha producido un error en la mensajería.", vbCritical)
            SalvarError("FrmMensajeriaUDP->Load" & vbCrLf & ex.Message)
        End Try
    End Sub
#End Region

#Region "Enviar mensajes"
    ''' <summary>
    ''' Sends the button's Tag through the same path as typed text, so the destination rules in
    ''' Enviar apply unchanged.
    ''' </summary>
    Private Sub Predefinido_Click(sender As Object, e As EventArgs)
        Dim mybtn As Button = CType(sender, Button)
        Enviar(mybtn.Tag.ToString)
    End Sub

    'Apuntamos los destinatarios
    Private Sub Evento_CheckedChanged_ChexBoxDestinatarios(sender As Object, e As EventArgs)
        Dim miCheckbox As CheckBox = CType(sender, CheckBox)

        If miCheckbox.Checked Then
            miCheckbox.BackColor = Color.Yellow
            If LabCaption.Text = "TODOS" Then
                LabCaption.Text = ""
            End If
            If Array.IndexOf(Split(LabCaption.Text, ";"), miCheckbox.Text) < 0 Then 'Evitamos repetir el mismo pc
                If LabCaption.Text = "" Then
                    LabCaption.Text = miCheckbox.Text
                Else
                    LabCaption.Text = LabCaption.Text & ";" & miCheckbox.Text
                End If
            End If
        Else
            miCheckbox.BackColor = PanDestinatarios.BackColor
            'Vamos a borrar el texto deseleccionado
            Dim arrayDestino() As String = Split(LabCaption.Text, ";")
            LabCaption.Text = ""
            Dim max As Integer = arrayDestino.Length - 1
            ' Rejoins every piece that differs from the unchecked name, putting ";" only between
            ' kept pieces so no leading or doubled separator appears.
            For i As Integer = 0 To max
                If miCheckbox.Text <> arrayDestino(i) Then
                    If LabCaption.Text <> "" Then
                        LabCaption.Text = LabCaption.Text & ";"
                    End If
                    LabCaption.Text = LabCaption.Text & arrayDestino(i)
                End If
            Next

        End If

        TxtMensaje.Focus()
    End Sub

    ''' <summary>
    ''' An empty message or an empty LabCaption only prints a red notice in the console; otherwise
    ''' the message is sent, echoed in grey and the textbox is cleared.
    ''' </summary>
    Private Sub Enviar(ByVal msg As String)
        Dim mensajeCompleto As String = ""
        If msg.Length > 0 Then
            If String.IsNullOrEmpty(LabCaption.Text) Then
                'No se ha seleccionado destino alguno
                With RichTextBox1
                    .SelectionStart = .TextLength
                    .SelectionColor = Color.Red
                    .AppendText(vbCrLf & "YO >> NO HA SELECCIONADO DESTINO ALGUNO")
                    .ScrollToCaret()
                End With
                Exit Sub
            End If
            'Añadimos credenciales si procede
            If usarCredenciales Then
                mensajeCompleto = mensajeCompleto & LabelEmisor.Text & "|" & msg
            Else
                mensajeCompleto = mensajeCompleto & msg
            End If

            If LabCaption.Text = "TODOS" Then
                'Ponemos el nombre del PC desde el que se envía
                mensajeCompleto = mensajeCompleto & "|" & PuestoApp.NombrePC
                'Le decimos que es para todos
                mensajeCompleto = mensajeCompleto & "|TODOS"

                'Enviamos el mensaje
                EnviarMensaje(mensajeCompleto, ipTodos)
            Else
                Dim mensajeTemp As String = ""
                ' Each control in the panel is cast to CheckBox by the For Each; Load adds one
                ' CheckBox per station there.
                For Each controlAux As CheckBox In PanDestinatarios.Controls
                    If controlAux.Checked Then
                        mensajeTemp = mensajeCompleto & "|" & PuestoApp.NombrePC
                        mensajeTemp = mensajeTemp & "|" & controlAux.Text
                        'Enviamos el mensaje
                        EnviarMensaje(mensajeTemp, ipTodos)
                    End If
                Next
            End If
            'Escribimos el mensaje en nuestra consola
            With RichTextBox1
                .SelectionStart = .TextLength
                .SelectionColor = Color.Gray
                .AppendText(vbCrLf & "YO >> " & msg)
                .ScrollToCaret()

            End With
            'Limpiamos el textbox
            TxtMensaje.Text = ""
            TxtMensaje.Focus()
        Else
            'Nada que enviar
            With RichTextBox1
                .SelectionStart = .TextLength
                .SelectionColor = Color.Red
                .AppendText(vbCrLf & "YO >> NADA QUE ENVIAR")
                .ScrollToCaret()

            End With
        End If
    End Sub

    ''' <summary>
    ''' Encodes the text as UTF-8 and sends one datagram to ipDestino on puerto. Errors are shown
    ''' and logged with SalvarError, not rethrown, so Enviar goes on with the next destination.
    ''' </summary>
    Private Sub EnviarMensaje(ByVal mensaje As String, ByVal ipDestino As String)
        Try

            'Convertimos el mensaje a un array de byte y lo enviamos
            Dim bytesSent As Byte() = System.Text.Encoding.UTF8.GetBytes(mensaje)
            ' Connect on a UDP socket only sets the default remote endpoint used by Send; nothing
            ' is exchanged with the peer.
            emisor.Connect(ipDestino, puerto)
            emisor.Send(bytesSent, bytesSent.Length)

        Catch e As System.Reflection.TargetInvocationException
            MsgBox("Se ha producido un error al enviar el mensaje.", vbCritical)
            SalvarError("FrmMensajeriaUDP->EnviarMensaje->Invocation" & vbCrLf & e.ToString)
        Catch ex As Exception
            MsgBox("Se ha producido un error al enviar el mensaje", vbCritical)
            SalvarError("FrmMensajeriaUDP->EnviarMensaje" & vbCrLf & ex.ToString)
        End Try
    End Sub
#End Region

#Region "Recepción de mensajes"
    'Recepción de mensajes
    Private Sub HiloRecibiendoDatos()
        ' Each pass reads at most one datagram, hands a matching one to ActualizarConsola, then
        ' sleeps for one second. An exception inside a pass is shown in a message box and the loop
        ' continues, and the stop request is checked at the end of every pass.
        Try
            While Not Saliendo
                Dim sTmp As String = ""
                Try
                    ' Receive overwrites this endpoint with the sender's address; its starting
                    ' values do not filter what is read.
                    Dim ipEndPoint As New System.Net.IPEndPoint(IPAddress.Any, puerto)
                    ' Reading only when data is waiting keeps the loop from blocking, so a stop
                    ' request is seen within about a pass.
                    If receptor.Available > 0 Then
                        'Receive bro
                        Dim receiveBytes As Byte() = receptor.Receive(ipEndPoint)
                        'Mensaje recibido
                        Dim stConsola As String = ""

                        'Datos originales recibidos
                        Dim returnOriginal As String = Encoding.UTF8.GetString(receiveBytes)

                        sTmp = returnOriginal

                        If returnOriginal.Length > 0 Then
                            Dim arrayTrozos() As String = Nothing
                            Dim returnMensaje As String = ""
                            Dim returnMensajeSinCredencial As String = ""
                            arrayTrozos = Split(returnOriginal, "|")
                            'Emisor y destino son los dos últimos trozos; el texto puede llevar "|"
                            Dim ultimo As Integer = arrayTrozos.Length - 1

                            If usarCredenciales Then
                                returnMensaje = arrayTrozos(0)
                                returnMensajeSinCredencial = String.Join("|", arrayTrozos, 1, ultimo - 2)
                            Else
                                returnMensajeSinCredencial = String.Join("|", arrayTrozos, 0, ultimo - 1)
                            End If

                            Dim returnEmisor As String = ""
                            ' Overwritten with the sender row's Color before use, because nothing
                            ' is displayed when no station row matches.
                            Dim returnColor As String = "-16777216"
                            Dim returnDestinatario As String = ""

                            returnEmisor = arrayTrozos(ultimo - 1) 'PC emisor
                            returnDestinatario = arrayTrozos(ultimo) 'PC o TODOS

                            'Filtramos si el mensaje es para nosotros o si es para todos y el emisor no somos
                            'nosotros
                            If (returnDestinatario = My.Computer.Name And returnEmisor <> My.Computer.Name) _
                        Or (returnDestinatario = "TODOS" And returnEmisor <> My.Computer.Name) Then
                                ' The sender must be a known station, or the message is dropped
                                ' silently. Doubling apostrophes keeps a name containing ' from
                                ' breaking the Select expression. Color is passed on as a string
                                ' that ActualizarConsola converts with CInt.
                                Dim foundRows As DataRow() = Nothing
                                foundRows = DsComun.Tables("Puestos").Select("NombrePC='" & returnEmisor.Replace("'", "''") & "'")
                                If Not foundRows Is Nothing AndAlso foundRows.Length > 0 Then
                                    returnColor = foundRows(0)("Color")

                                    If usarCredenciales Then
                                        ' Displayed as a new line with the time, the sending PC
                                        ' and, with credentials, the user, then the message text
                                        ' on the next line.
                                        stConsola = ControlChars.CrLf & Now.ToShortTimeString & " - " & returnEmisor & " - " & returnMensaje & vbCrLf & returnMensajeSinCredencial
                                    Else
                                        stConsola = ControlChars.CrLf & Now.ToShortTimeString & " - " & returnEmisor & vbCrLf & returnMensajeSinCredencial
                                    End If

                                    ActualizarConsola(returnColor, stConsola)

                                End If
                            End If
                        End If

                    End If

                    Thread.Sleep(1000)
                Catch ex1 As System.Net.Sockets.SocketException
                    MsgBox("Error número " & ex1.ErrorCode & " de socket: " & ex1.Message, vbOKOnly)
                Catch ex2 As System.Threading.ThreadAbortException
                    MsgBox(ex2.Message & vbCrLf & sTmp & vbCrLf & direccionamientoDinamico.ToString & vbCrLf & usarCredenciales.ToString, vbOKOnly)
                Catch exx As Exception
                    MsgBox(exx.Message & vbCrLf & sTmp & vbCrLf & direccionamientoDinamico.ToString & vbCrLf & usarCredenciales.ToString, vbOKOnly)
                End Try


                ' WaitOne(0) only polls; when the event is set, the thread signals
                ' controladorHiloParado and returns, ending the loop that ParaHiloMensajeria waits
                ' on.
                If controladorParaHilo.WaitOne(0, False) Then
                    ' signal we're done
                    controladorHiloParado.Set()
                    Return
                End If
            End While
        Catch e As System.Reflection.TargetInvocationException
            MsgBox("Se ha producido un error al recibir el mensaje.", vbCritical)
        Catch ex As Exception
            MsgBox("Se ha producido un error al recibir el mensaje", vbCritical)
        End Try
    End Sub

    ''' <summary>
    ''' Matches ActualizarConsola's signature so the receiving thread can run it on the UI thread
    ''' through Me.Invoke.
    ''' </summary>
    Delegate Sub actualizarConsolaDel(ByVal miColor As String, ByVal miTexto As String)

    ''' <summary>
    ''' Returns False when there is no thread or it has already ended. Otherwise it signals stop and
    ''' waits until the thread dies, up to 100 ms per pass, and runs DoEvents between waits. The
    ''' receiving thread may be blocked in Me.Invoke, which only completes while the UI thread
    ''' processes messages. Because of the one-second sleep, stopping can take about a second, and
    ''' clearing HiloRecibir makes a second call return False.
    ''' </summary>
    Public Function ParaHiloMensajeria() As Boolean

        If HiloRecibir Is Nothing Then
            Return False
        Else
            If HiloRecibir.IsAlive = False Then
                Return False
            End If
        End If

        controladorParaHilo.Set()
        While HiloRecibir.IsAlive
            WaitHandle.WaitAll(New ManualResetEvent() {controladorHiloParado}, 100, False)
            Application.DoEvents()
        End While

        Saliendo = False
        HiloRecibir = Nothing

        Return True

    End Function

#End Region

#Region "Actualizar consola"
    ''' <summary>
    ''' Me.Invoke is synchronous, so the receiving thread waits until the text is appended. After
    ''' that the window is either restored (Emergente) or its icon starts flashing, and the sound
    ''' plays; any playback error is swallowed.
    ''' </summary>
    Private Sub ActualizarConsola(ByVal miColor As String, ByVal miTexto As String)
        If RichTextBox1.InvokeRequired Then

            Dim x As New actualizarConsolaDel(AddressOf ActualizarConsola)
            Me.Invoke(x, New Object() {miColor, miTexto})
        Else

            With RichTextBox1
                .SelectionStart = .TextLength
                ' The colour string is converted with CInt and read as a packed ARGB value.
                .SelectionColor = Color.FromArgb(CInt(miColor))
                .AppendText(miTexto)
                .ScrollToCaret()
            End With

            If PuestoApp.Emergente = True Then
                Me.WindowState = FormWindowState.Normal
                Me.BringToFront()
            Else
                ' The flashing keeps going until a resize or a click on the form or the console
                ' stops the timer.
                Timer500ms.Enabled = True
                Timer500ms.Start()
            End If

            'reproducimos sonido
            Try
                My.Computer.Audio.Play(carpetaLocal & ficheroSonido, AudioPlayMode.Background)
            Catch ex As Exception

            End Try

        End If
    End Sub
#End Region

#Region "TXTbox Eventos Leave GotFocus Keypress"
    Private Sub TxtMensaje_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMensaje.GotFocus
        TxtMensaje.BackColor = Color.Yellow
    End Sub

    'Enviar con ENTER escape con ESC
    Private Sub TxtMensaje_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMensaje.KeyDown
        ' Enter sends the current text; Escape minimizes through the same handler as the minimize
        ' button.
        Select Case e.KeyCode
            Case Keys.Enter
                Enviar(TxtMensaje.Text)
            Case Keys.Escape

                Me.BtnMinimizar.PerformClick()
        End Select
    End Sub
#End Region

#Region "Estado Form"
    ''' <summary>
    ''' Any resize, including restoring from minimized, stops the icon flashing.
    ''' </summary>
    Private Sub FrmMensajeriaUDP_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Timer500ms.Stop()
        Timer500ms.Enabled = False
    End Sub

    ''' <summary>
    ''' Stations that are not Emergente start minimized and are alerted only by the flashing icon;
    ''' assigning Text replaces whatever the console held.
    ''' </summary>
    Private Sub FrmMensajeriaUDP_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If PuestoApp.Emergente = True Then
            Me.WindowState = FormWindowState.Normal
            TxtMensaje.Focus()
        Else
            Me.WindowState = FormWindowState.Minimized
        End If

        With RichTextBox1
            .SelectionStart = .TextLength
            .SelectionColor = Color.Black
            .Text = "Hola. Aplicación gratuita desarrollada por Lanletec" & vbCrLf & "www.lanletec.com"
            .ScrollToCaret()
        End With
    End Sub
#End Region

#Region "Seleccionar Todos  Ninguno"
    Private Sub BtnTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTodos.Click
        For Each CheckB As CheckBox In PanDestinatarios.Controls
            CheckB.Checked = True
            CheckB.Enabled = False

        Next

        LabCaption.Text = "TODOS"
    End Sub

    ''' <summary>
    ''' Unchecking each box removes its name through the handler, and LabCaption is then cleared
    ''' anyway, so no stale name can remain.
    ''' </summary>
    Private Sub BtnNiguno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNiguno.Click
        For Each CheckB As CheckBox In PanDestinatarios.Controls
            CheckB.Checked = False
            CheckB.BackColor = Me.BackColor
            CheckB.Enabled = True
        Next
        LabCaption.Text = ""
    End Sub
#End Region

#Region "Botones"
    Private Sub BtnMinimizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMinimizar.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub TxtMensaje_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMensaje.LostFocus
        TxtMensaje.BackColor = Color.White
    End Sub

    Private Sub BtnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrar.Click
        Dim elegir As DialogResult = MessageBox.Show("¿Desea borrar la consola de mensajes?", "Borrar consola", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If elegir = Windows.Forms.DialogResult.Yes Then RichTextBox1.Text = ""
    End Sub

#End Region

#Region "Timer"
    Private Sub Timer500ms_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer500ms.Tick
        ' Each 500 ms tick swaps between the red and green icons, giving a one-second blink cycle.
        parpadearSwitch = Not parpadearSwitch

        If parpadearSwitch Then
            Me.Icon = My.Resources.IconRed
        Else
            Me.Icon = My.Resources.IconGreen
        End If
    End Sub

#End Region

#Region "ModoAdmin"
    Private Sub ButtonCerrarPanelAdmin_Click(sender As Object, e As EventArgs) Handles ButtonCerrarPanelAdmin.Click
        PanelAdmin.Visible = False
    End Sub


    'Salir
    Private Sub ButtonCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCerrar.Click
        ' The thread is stopped first so it no longer uses receptor. Then both sockets are closed
        ' to free ports 59900 and 59899, and only then is OrdenCierreMDI set so FormClosing lets
        ' the close proceed.
        Dim rpta As MsgBoxResult = MsgBox("¿Cerrar Mensajería?", vbQuestion + vbYesNo)
        If rpta = vbYes Then
            ButtonCerrar.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            ParaHiloMensajeria()
            'Soltamos los puertos
            If Not receptor Is Nothing Then receptor.Close()
            If Not emisor Is Nothing Then emisor.Close()
            'Para poder salir en el FormClosing sin minimizar
            OrdenCierreMDI = True
            Me.Cursor = Cursors.Default
            Me.Close()
        End If

    End Sub

    Private Sub ButtonEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEnviar.Click
        Enviar(TxtMensaje.Text)
    End Sub

    ''' <summary>
    ''' With credentials only administrators open FormConfi; without them only the station whose Id
    ''' equals idServidor does, and every other case gets the server path dialog.
    ''' </summary>
    Private Sub ButtonConfi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConfi.Click
        'Accedemos a Configuración
        If usarCredenciales Then
            If esAdministrador Then
                FormConfi.BringToFront()
                FormConfi.Show()
            Else
                AbrirFormRuta()
            End If
        Else
            If idServidor = PuestoApp.Id Then
                FormConfi.BringToFront()
                FormConfi.Show()
            Else
                AbrirFormRuta()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The dialog is disposed explicitly because a form shown with ShowDialog is not disposed when
    ''' it closes.
    ''' </summary>
    Private Sub AbrirFormRuta()
        Dim frmRutaServidor As New FormRutaServidor
        frmRutaServidor.ShowDialog()
        frmRutaServidor.Dispose()
    End Sub

#End Region


    Private Sub ButtonAcerca_Click(sender As Object, e As EventArgs) Handles ButtonAcerca.Click
        Dim frmAcerca As New FormAcercaDe
        frmAcerca.ShowDialog()
        frmAcerca.Dispose()
    End Sub

    Private Sub RichTextBox1_LinkClicked(sender As Object, e As LinkClickedEventArgs) Handles RichTextBox1.LinkClicked
        Dim destino As Uri = Nothing
        If Uri.TryCreate(e.LinkText, UriKind.Absolute, destino) OrElse Uri.TryCreate("http://" & e.LinkText, UriKind.Absolute, destino) Then
            If destino.Scheme = Uri.UriSchemeHttp OrElse destino.Scheme = Uri.UriSchemeHttps Then
                System.Diagnostics.Process.Start(destino.AbsoluteUri)
            End If
        End If
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        System.Diagnostics.Process.Start("https://www.lanletec.com")
    End Sub

    ''' <summary>
    ''' Clicking the form acknowledges new messages by stopping the icon flashing.
    ''' </summary>
    Private Sub FrmMensajeriaUDP_Click(sender As Object, e As EventArgs) Handles Me.Click
        If Timer500ms.Enabled Then
            Timer500ms.Stop()
            Timer500ms.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Clicking the console stops the flashing in the same way as clicking the form.
    ''' </summary>
    Private Sub RichTextBox1_Click(sender As Object, e As EventArgs) Handles RichTextBox1.Click
        If Timer500ms.Enabled Then
            Timer500ms.Stop()
            Timer500ms.Enabled = False
        End If
    End Sub

End Class
