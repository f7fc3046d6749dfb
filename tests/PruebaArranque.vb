''' <summary>
''' El programa construido, lanzado con Mono sobre una carpeta de datos preparada (SystemDrive).
''' </summary>
Public Class PruebaArranque

    ''' <summary>
    ''' Uses the common data setup, then overwrites the setup file so the program starts with ruta
    ''' LOCAL and primeravez 0.
    ''' </summary>
    Private Shared Sub PrepararArranque(ParamArray sqlPrevio() As String)
        PrepararDatos(sqlPrevio)
        IO.File.WriteAllText(IO.Path.Combine(Carpeta, "SetupMensajeriaUDP.xml"), "<configuracion><ruta>LOCAL</ruta><primeravez>0</primeravez></configuracion>")
    End Sub

    ''' <summary>
    ''' Runs the built program under mono with SystemDrive pointed at Raiz, so the program's data
    ''' folder becomes the test's Carpeta; MONO_IOMAP=all lets Mono resolve the program's
    ''' Windows-style paths on a case-sensitive file system.
    ''' </summary>
    Private Shared Function Lanzar(ParamArray argumentos() As String) As Process
        Dim exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MensajeriaUDP.exe")
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ " & String.Join(" ", argumentos)) With {.UseShellExecute = False}
        psi.EnvironmentVariables("SystemDrive") = Raiz
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(psi)
    End Function

    ''' <summary>Alguien escucha en el puerto UDP 59900 (E9FC).</summary>
    Private Shared Function Puerto59900() As Boolean
        ' After the header line, the second field of each row is the local address and port in
        ' hex; fields are split on runs of spaces because the columns are padded.
        Return IO.File.ReadAllLines("/proc/net/udp").Skip(1).Any(Function(l) l.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)(1).EndsWith(":E9FC"))
    End Function

    Private Shared Sub Terminar(ByVal p As Process)
        ' Only a process still running is killed; waiting afterwards makes sure it has fully
        ' exited before the next test starts.
        If Not p.HasExited Then p.Kill()
        p.WaitForExit()
    End Sub

    <Fact>
    Public Sub ArrancaRegistraEstePCYEscuchaEnElPuerto()
        ' USAR CREDENCIALES vacío vale como desactivado
        PrepararArranque("UPDATE ConfiVertical SET Valor1='' WHERE Clave='USAR CREDENCIALES'")
        Dim p As Process = Lanzar()
        Try
            ' Forty seconds leaves room for mono to start up before the main window opens its
            ' receiving socket.
            Assert.True(Esperar(AddressOf Puerto59900, 40))
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM Puestos WHERE NombrePC='" & EstePC & "'"))
        Finally
            Terminar(p)
        End Try
    End Sub

    <Fact>
    Public Sub UnPCInactivoNoAbreLaVentana()
        PrepararArranque("INSERT INTO Puestos (NombrePC,IP,Activo,Color,Emergente) VALUES ('" & EstePC & "','',0,'-16777216',1)")
        Dim p As Process = Lanzar()
        Try
            ' If the port is still closed after fifteen seconds, the window is taken as never
            ' opened, and the process is killed in Finally.
            Assert.False(Esperar(AddressOf Puerto59900, 15))
        Finally
            Terminar(p)
        End Try
    End Sub

    <Fact>
    Public Sub ConIdDeOperarioEntraComoEseUsuarioYSinUsuarioNoArranca()
        PrepararArranque("UPDATE ConfiVertical SET Valor1='1' WHERE Clave='USAR CREDENCIALES'",
                         "INSERT INTO Usuarios (NombreUsuario,Clave,Activo,Iniciales) VALUES ('ANA','x',1,'AN'),('LUIS','y',0,'LU')")
        ' Operator 1 is the active ANA; after the port opens, three more seconds give the window's
        ' Load time to log an error if it fails.
        Dim p As Process = Lanzar("1")
        Try
            Assert.True(Esperar(AddressOf Puerto59900, 40))
            Threading.Thread.Sleep(3000)
            Assert.DoesNotContain("FrmMensajeriaUDP->Load", ErroresApuntados())
        Finally
            Terminar(p)
        End Try

        ' 99 matches no user and 2 is the inactive LUIS; each run must end on its own within 40
        ' seconds without ever opening the port.
        For Each otro As String In {"99", "2"}
            p = Lanzar(otro)
            Try
                Assert.True(p.WaitForExit(40000))
                Assert.False(Puerto59900())
            Finally
                Terminar(p)
            End Try
        Next
    End Sub

    <Fact>
    Public Sub SinArchivoDeConfiguracionAvisaYLoApunta()
        PrepararDatos()
        IO.File.Delete(IO.Path.Combine(Carpeta, "SetupMensajeriaUDP.xml"))
        ' CargarSetUpPuestoXml is private to ModuleMain, so the test reaches it by reflection and
        ' invokes it as a static method with no arguments.
        Dim cargar = GetType(ClassBD).Assembly.GetType("MensajeriaUDP.ModuleMain").GetMethod("CargarSetUpPuestoXml", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Using cajas As New CerrarCajas(DialogResult.OK)
            Assert.False(CBool(cargar.Invoke(Nothing, Nothing)))
            Assert.Equal("Se ha producido un error al leer el archivo de configuración.", cajas.Cajas.Single())
        End Using
        Assert.Contains("ModuleMain->CargarSetUpPuestoXml", ErroresApuntados())
    End Sub

    <Fact>
    Public Sub UnaSegundaCopiaAvisaYNoArranca()
        PrepararDatos()
        ' Owning the mutex named MensajeriaUDP makes Main find a copy already running, so it shows
        ' the warning and returns instead of opening the window.
        Using yaEnMarcha As New Threading.Mutex(True, "MensajeriaUDP"), cajas As New CerrarCajas(DialogResult.OK)
            ModuleMain.Main()
            Assert.Equal("MensajeriaUDP ya se está ejecutando en su ordenador.", cajas.Cajas.Single())
        End Using
    End Sub

End Class
