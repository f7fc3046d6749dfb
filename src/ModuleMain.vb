Option Strict On
Module ModuleMain

#Region "Variables y propiedades publicas"

    Public Property DsComun As DataSet = Nothing
    Public Property PConfiguracion As ClassConfiguracion = Nothing

    Public Property PCadenaConexion As String = ""
    Public Property PCredenciales As String = "Jet OLEDB:Database Password=<password>;"
    Public Property PRutaBD As String = ""
    Public Property PNombreBD As String = ""
    Public Property PC_UsuarioPorDefectoPrograma As String = ""

    Public dicUsuarios As Dictionary(Of Integer, String) = Nothing
    Public primeraVez As Boolean = False
    Public ccCreaGestion As String = ""

    ''' <summary>
    ''' Module fields initialise in textual order, so this system drive value (for example "C:") is
    ''' read before the two folder paths below are built from it.
    ''' </summary>
    Private ReadOnly unidadSistema As String = System.Environment.GetEnvironmentVariable("SystemDrive")
    ''' <summary>
    ''' The folder where the error log is written. It starts equal to carpetaLocal, but
    ''' CargarSetUpPuestoXml may redirect it to the database folder read from the setup XML.
    ''' </summary>
    Public carpetaDatos As String = String.Format("{0}\Lanletec\MensajeriaUDP\", ModuleMain.unidadSistema)
    ''' <summary>
    ''' The folder holding SetupMensajeriaUDP.xml. Nothing in this module changes it, so the setup
    ''' file is always read and written on the local drive.
    ''' </summary>
    Public carpetaLocal As String = String.Format("{0}\Lanletec\MensajeriaUDP\", ModuleMain.unidadSistema)

    Public respVertical As String = ""

    Public usarCredenciales As Boolean = False
    Public esAdministrador As Boolean = False
    Public direccionamientoDinamico As Boolean = True
    Public ipTodos As String = ""
    Public idAdministrador As Integer = 0
    Public idServidor As Integer = 0


#End Region

    Private _UsuarioApp As ClassEntidadUsuario
    '++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Property UsuarioApp() As ClassEntidadUsuario
        Get
            Return _UsuarioApp
        End Get
        Set(ByVal value As ClassEntidadUsuario)
            _UsuarioApp = value
        End Set
    End Property

    Private _PuestoApp As ClassEntidadPuesto
    '++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Property PuestoApp() As ClassEntidadPuesto
        Get
            Return _PuestoApp
        End Get
        Set(ByVal value As ClassEntidadPuesto)
            _PuestoApp = value
        End Set
    End Property

    Public listaPredefinidos As Hashtable = Nothing

#Region "Punto de entrada"

    ''' <summary>
    ''' Holds the operator id from the first command-line argument. It stays 0 when no argument is
    ''' given, and Main treats 0 as "ask for credentials".
    ''' </summary>
    Private _OperarioId As Integer = 0
    '++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Property OperarioId() As Integer
        Get
            Return _OperarioId
        End Get
        Set(ByVal value As Integer)
            _OperarioId = value
        End Set
    End Property


    ''' <summary>
    ''' Start-up sequence. Each failed step ends the process with End before the main form is shown.
    ''' The order is: single instance, setup XML, database connection, optional first-run wizard,
    ''' station active check, user identification, and finally the message form.
    ''' </summary>
    Public Sub Main()

        Try

            Dim creado_Nuevo As Boolean = False

            ' A named mutex that is taken on creation. creado_Nuevo comes back False when another
            ' process already holds the name, which allows only one running copy per machine. The
            ' Using block keeps the mutex held for as long as Main runs.
            Using mutex As New System.Threading.Mutex(True, "MensajeriaUDP", creado_Nuevo)
                If creado_Nuevo Then

                    Application.EnableVisualStyles()
                    Application.SetCompatibleTextRenderingDefault(False)

                    Dim continuarArranque As Boolean = False

                    '----------------------------------------------------------------
                    'Leemos datos del xml general de Lanletec para este puesto
                    If Not CargarSetUpPuestoXml() Then
                        End
                    End If

                    '----------------------------------------------------------------
                    'Probamos la conexion con la base de datos
                    Dim bd As New ClassBD

                    Dim strResp As String = ""
                    ' Any reply other than "OK" stops start-up. Only the "FALTA MOTOR" reply shows
                    ' a dialog before quitting.
                    strResp = bd.ProbarConexion(ModuleMain.PCadenaConexion)
                    If strResp <> "OK" Then
                        If strResp = "FALTA MOTOR" Then
                            FormFaltaMotor.ShowDialog()
                        End If
                        End
                    End If

                    '----------------------------------------------------------------
                    DsComun = New DataSet
                    ' The configuration is built only after the connection test passes. It is
                    ' built again after the first-run wizard so the settings saved by the wizard
                    ' are used.
                    PConfiguracion = New ClassConfiguracion

                    '----------------------------------------------------------------
                    'Primera vez
                    If primeraVez Then

                        '----------------------------------------------------------------
                        'Lanzamos el asistente de configuracion
                        Dim FormPrim As New FormPrimera
                        FormPrim.ShowDialog()
                        ' Cancelling or failing the wizard closes the program without reaching the
                        ' active-station check.
                        If Not FormPrim.resultadoOK Then
                            FormPrim.Dispose()
                            End
                        End If
                        FormPrim.Dispose()

                        '----------------------------------------------------------------
                        'Recargamos la config maestra del puesto que realmente nos interesa para arrancar
                        PConfiguracion = New ClassConfiguracion

                    End If

                    '----------------------------------------------------------------
                    'Comprobación de activación del puesto
                    If Not PuestoApp.Activo Then
                        MessageBox.Show("Este PC no está activo para usar la mensajería. Consulte al administrador.", "Comprobaciones iniciales", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End
                    End If

                    '----------------------------------------------------------------
                    'Leemos los parámetros del arranque del programa
                    If My.Application.CommandLineArgs.Count > 0 Then
                        ' Only the first argument is used. For example, arguments "17 x" set
                        ' OperarioId to 17. A non-numeric first argument makes CInt throw, which
                        ' the outer Catch reports and logs.
                        Dim i As Integer = 1
                        For Each argumento As String In My.Application.CommandLineArgs
                            If i = 1 Then
                                OperarioId = CInt(argumento)
                            End If
                            i += 1
                        Next
                    End If

                    '----------------------------------------------------------------
                    'comprobamos si hay que pedir credenciales de usuario
                    If usarCredenciales Then

                        ' With no operator argument, the login dialog decides. Start-up continues
                        ' only if the dialog left UsuarioApp set with an Id greater than 0.
                        If OperarioId = 0 Then

                            Dim FormClave As New FrmClave
                            FormClave.ShowDialog()

                            If Not UsuarioApp Is Nothing Then
                                If UsuarioApp.Id > 0 Then
                                    continuarArranque = True
                                End If

                            End If

                            FormClave.Dispose()

                        Else
                            'El operario del argumento entra como tras validarse en FrmClave
                            Dim filas() As DataRow = DsComun.Tables("Usuarios").Select("Id=" & OperarioId)
                            ' The row must be unique and marked active. Otherwise
                            ' continuarArranque stays False and the program ends silently.
                            If filas.Length = 1 AndAlso CBool(filas(0)("Activo")) Then
                                UsuarioApp = New ClassEntidadUsuario With {.Id = CInt(filas(0)("Id")), .NombreUsuario = CStr(filas(0)("NombreUsuario")), .Clave = CStr(filas(0)("Clave")), .Activo = CBool(filas(0)("Activo")), .Iniciales = CStr(filas(0)("Iniciales"))}
                                ' The user counts as administrator only when their Id equals the
                                ' configured idAdministrador.
                                esAdministrador = (idAdministrador = UsuarioApp.Id)
                                continuarArranque = True
                            End If
                        End If
                    Else
                        ' Without credentials, start-up goes on with UsuarioApp left as it was.
                        continuarArranque = True

                    End If

                    '----------------------------------------------------------------
                    If continuarArranque Then

                        '----------------------------------------------------------------
                        Application.Run(FrmMensajeriaUDP)
                        '----------------------------------------------------------------

                        End

                    Else
                        End
                    End If

                Else
                    ' This runs in the second copy, which shows the notice and returns without
                    ' starting anything.
                    MessageBox.Show(String.Format("{0} ya se está ejecutando en su ordenador.", "MensajeriaUDP"), "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

            End Using

        Catch ex As Exception
            ' Any unexpected start-up error is shown to the user and also appended to the error
            ' log.
            MsgBox("Se ha producido un error al iniciar la aplicación." & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            SalvarError("ModuleMain->Main" & vbCrLf & ex.Message)
        End Try


    End Sub

#End Region


#Region "Carga del Xml de configuración"

    ''' <summary>
    ''' Reads the station setup XML, works out the database folder, and builds PCadenaConexion. It
    ''' returns False after reporting any read error, and Main then ends.
    ''' </summary>
    Private Function CargarSetUpPuestoXml() As Boolean

        ' The file is expected to look like
        ' <configuracion><ruta>…</ruta><primeravez>…</primeravez></configuracion>. The reads below
        ' follow that exact element order, so a reordered or missing element throws.
        Dim xmlR As New System.Xml.XmlTextReader(String.Format("{0}SetupMensajeriaUDP.xml", carpetaLocal))
        ' With no resolver, external DTDs or entities referenced by the file are not fetched.
        xmlR.XmlResolver = Nothing

        Try
            Using xmlR
                xmlR.Read()                         'configuracion
                xmlR.ReadStartElement("configuracion")
                xmlR.ReadStartElement("ruta")       'ruta_bd
                PRutaBD = xmlR.ReadString().Trim
                xmlR.Read()                         'cerrar ruta_bd
                xmlR.ReadStartElement("primeravez")       'primeravez
                ' Only the exact text "1" turns on the first-run wizard. Any other value,
                ' including empty, means a normal start.
                If xmlR.ReadString().Trim = "1" Then
                    primeraVez = True
                Else
                    primeraVez = False
                End If
            End Using

            ' The path is normalised to end in "\". An empty ruta therefore becomes "\", which the
            ' next test catches.
            If Not PRutaBD.EndsWith("\") Then PRutaBD &= "\"

            ' An empty ruta or "LOCAL" falls back to the default data folder. Any other path, such
            ' as "D:\Datos" (normalised to "D:\Datos\"), is used as given, and carpetaDatos is
            ' pointed at it so the error log moves with the database.
            If String.IsNullOrEmpty(PRutaBD) Or PRutaBD = "\" Or PRutaBD = "LOCAL\" Then
                PRutaBD = ModuleMain.carpetaDatos           'sale del terminación "\" y mayúsculas de la App
            Else
                'cogemos la ruta tal cual viene de la BD y sustituimos carpetaDatos
                ModuleMain.carpetaDatos = ModuleMain.PRutaBD
            End If

            ' Nothing here reads a database name from the XML, so unless PNombreBD was set earlier
            ' the default file name is used.
            If String.IsNullOrEmpty(PNombreBD) Then
                PNombreBD = "MensajeriaUDP.accdb"
            End If

            ' The ACE OLEDB 12.0 provider opens the Access file at the folder plus the file name.
            ' PCredenciales is appended afterwards, so its database password option becomes part
            ' of the same string.
            ModuleMain.PCadenaConexion = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ModuleMain.PRutaBD & ModuleMain.PNombreBD & ";Persist Security Info=False;"
            ModuleMain.PCadenaConexion &= ModuleMain.PCredenciales

            Return True

        Catch ex As Exception
            MsgBox("Se ha producido un error al leer el archivo de configuración.", MsgBoxStyle.Critical)
            SalvarError("ModuleMain->CargarSetUpPuestoXml" & vbCrLf & ex.Message)
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Rewrites the setup XML with the current database folder and primeravez set to "0". On the
    ''' next start, CargarSetUpPuestoXml will skip the first-run wizard. The trailing "\" kept in
    ''' PRutaBD reads back unchanged.
    ''' </summary>
    Function SalvarSetupXml() As Boolean

        Try
            Dim settingsWR As New System.Xml.XmlWriterSettings
            settingsWR.Indent = True
            ' Indent is on but the indent text is empty, so each element goes on its own line with
            ' no leading spaces.
            settingsWR.IndentChars = ""

            Using WR As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(String.Format("{0}SetupMensajeriaUDP.xml", carpetaLocal), settingsWR)

                WR.WriteStartElement("configuracion")

                WR.WriteElementString("ruta", ModuleMain.PRutaBD)
                WR.WriteElementString("primeravez", "0")

                WR.Flush()

            End Using

            Return True

        Catch ex As Exception
            MsgBox("Se ha producido un error al escribir el fichero de configuración", MsgBoxStyle.Critical)
            SalvarError("ModuleMain->SalvarSetupXml" & vbCrLf & ex.Message)
        End Try
        Return False

    End Function

#End Region

    ''' <summary>
    ''' Resolves a host name and returns its first IPv4 address as text. It returns an empty string
    ''' when the host has only IPv6 addresses or when resolution fails, and in the failure case a
    ''' message is shown first.
    ''' </summary>
    Function ObtenerIP(ByVal nombrePC As String) As String
        Dim ipResolt As String = ""

        Try
            Dim host As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(nombrePC)
            Dim ip As System.Net.IPAddress
            For Each ip In host.AddressList
                ' "InterNetwork" is the AddressFamily name for IPv4, so IPv6 entries are skipped.
                If ip.AddressFamily.ToString() = "InterNetwork" Then
                    ipResolt = ip.ToString()
                    Exit For
                End If
            Next

        Catch ex As Exception
            MsgBox("Se ha producido un error al intentar obtener la IP de este ordenador.", MsgBoxStyle.Critical)
        End Try

        Return ipResolt

    End Function

    ''' <summary>
    ''' Appends a timestamped entry, followed by a separator line, to ErroresMensajeriaUDP.txt in
    ''' carpetaDatos. The station's PC name is added once PuestoApp is known.
    ''' </summary>
    Sub SalvarError(ByVal DescripcionError As String)

        Try

            ' Passing True appends to the file and creates it if it is missing.
            Using sw As New IO.StreamWriter(String.Format("{0}ErroresMensajeriaUDP.txt", carpetaDatos), True)
                If Not PuestoApp Is Nothing Then
                    sw.WriteLine(PuestoApp.NombrePC & vbTab & Now.ToString & ": " & DescripcionError & vbCrLf & "----------------------------------------------------")
                Else
                    sw.WriteLine(Now.ToString & ": " & DescripcionError & vbCrLf & "----------------------------------------------------")
                End If
            End Using

        Catch ex As Exception
            ' A failure while writing the log is only shown on screen, so logging never throws
            ' back to the caller.
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try

    End Sub

End Module
