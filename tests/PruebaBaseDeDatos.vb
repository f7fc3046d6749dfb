''' <summary>
''' Exercises ClassBD and ClassConfiguracion against the test database, and checks the results
''' through the Sql helper rather than through the class under test. Each case calls PrepararDatos
''' first. The cases cover parameterised commands that return either the new Id or a row count, a
''' transaction that is undone, and connection probing with message boxes answered by CerrarCajas.
''' They also cover saving a supplied DataSet into the database named by ccCreaGestion, and the
''' configuration load that registers this PC in Puestos. Some cases reassign shared globals such as
''' PCadenaConexion and PConfiguracion.
''' </summary>
Public Class PruebaBaseDeDatos

    <Fact>
    Public Sub InsertaDevolviendoElIdYBorraConAsterisco()
        PrepararDatos()
        Dim bd As New ClassBD
        Dim insertar As String = "INSERT INTO DestinatariosPreferidos (PuestoId,DestinatarioId) VALUES (@p1,@p2)"
        ' With the last argument True the call returns the new row's Id, not a row count. The
        ' table starts empty, so the two inserts yield 1 and 2, and row 2 is the one holding
        ' DestinatarioId 9.
        Assert.Equal(1, bd.EjecutarComando(PCadenaConexion, insertar, New Dictionary(Of String, Object) From {{"@p1", 7}, {"@p2", 8}}, True))
        Assert.Equal(2, bd.EjecutarComando(PCadenaConexion, insertar, New Dictionary(Of String, Object) From {{"@p1", 7}, {"@p2", 9}}, True))
        ' Sql hands back integer values and counts as Long, hence the L suffixes in these
        ' expectations.
        Assert.Equal(9L, Sql("SELECT DestinatarioId FROM DestinatariosPreferidos WHERE Id=2"))

        Dim borrar As String = "DELETE * FROM DestinatariosPreferidos WHERE PuestoId=@p1"
        ' With False the return is the number of affected rows. Both inserted rows share PuestoId
        ' 7, so 2 rows go and the later count finds the table empty.
        Assert.Equal(2, bd.EjecutarComando(PCadenaConexion, borrar, New Dictionary(Of String, Object) From {{"@p1", 7}}, False))
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM DestinatariosPreferidos"))
    End Sub

    <Fact>
    Public Sub UnaTransaccionDeshechaNoDejaNada()
        PrepararDatos()
        Dim bd As New ClassBD
        Dim usuario As New Dictionary(Of String, Object) From {{"@p1", "ANA"}, {"@p2", "x"}, {"@p3", True}, {"@p4", "AN"}}
        ' The call returns the new Id (1) and leaves the connection and its transaction open,
        ' since the scalar query on the same ClassBD object still sees the row.
        Dim id As Integer = bd.EjecutarComandoConTrasaccion("INSERT INTO Usuarios (NombreUsuario,Clave,Activo,Iniciales) VALUES (@p1,@p2,@p3,@p4)", True, usuario, True, False, True, False, False)
        Assert.Equal(1, id)
        bd.comandoSql = "SELECT COUNT(Id) FROM Usuarios"
        Assert.Equal(1L, bd.EjecutarEscalarConConexion(True))
        ' CerrarConexion reports success, yet a count through a separate connection finds no user,
        ' which shows the insert was undone rather than committed.
        Assert.True(bd.CerrarConexion(True, False))
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM Usuarios"))
    End Sub

    <Fact>
    Public Sub ProbarConexionDistingueFaltaDeMotorYBaseQueNoAbreYApuntaElError()
        PrepararDatos()
        Dim bd As New ClassBD
        Assert.Equal("OK", bd.ProbarConexion(PCadenaConexion))
        ' Only the provider name differs from the working string, so the distinct FALTA MOTOR
        ' result comes from the provider and not from the database file.
        Assert.Equal("FALTA MOTOR", bd.ProbarConexion(PCadenaConexion.Replace("ACE.OLEDB.12.0", "ACE.OLEDB.16.0")))
        Dim otra As String = IO.Path.Combine(Carpeta, "Otra.accdb")
        Using cajas As New CerrarCajas(DialogResult.OK)
            ' A missing database file gives an empty result and one message box, which CerrarCajas
            ' answers with OK. The test then checks that the probe created no file and logged the
            ' error under the ClassBD :: ProbarConexion label.
            Assert.Equal("", bd.ProbarConexion(PCadenaConexion.Replace(BaseDeDatos(), otra)))
            Assert.Single(cajas.Cajas)
        End Using
        Assert.False(IO.File.Exists(otra))
        Assert.Contains("ClassBD :: ProbarConexion", ErroresApuntados())
    End Sub

    <Fact>
    Public Sub GrabaConjuntoRegistrosGuardaElDataSetDadoEnLaBaseDeGestion()
        PrepararDatos()
        Dim bd As New ClassBD
        Dim propio As New DataSet
        ' The table is read from the real database into a DataSet owned by the test and edited in
        ' memory before the connection string is changed.
        propio.Tables.Add(bd.ObtenerTabla(PCadenaConexion, "Predefinidos", True, False))
        propio.Tables(0).TableName = "Predefinidos"
        propio.Tables(0).Rows(0)("Leyenda") = "Uno"
        ccCreaGestion = PCadenaConexion
        ' ccCreaGestion keeps the real database while PCadenaConexion points at a missing file.
        ' The final check then shows that GrabaConjuntoRegistros wrote the supplied DataSet to the
        ' database named by ccCreaGestion.
        PCadenaConexion = PCadenaConexion.Replace(BaseDeDatos(), IO.Path.Combine(Carpeta, "Otra.accdb"))
        Using cajas As New CerrarCajas(DialogResult.OK)
            Assert.True(bd.GrabaConjuntoRegistros("Predefinidos", "SELECT * FROM Predefinidos", Nothing, "ACTUALIZAR", True, True, False, False, True, propio))
        End Using
        Assert.Equal("Uno", Sql("SELECT Leyenda FROM Predefinidos WHERE Id=1"))
    End Sub

    <Fact>
    Public Sub LaConfiguracionRegistraEstePCYCargaParametrosUsuariosActivosYPredefinidosNoLibres()
        ' The setup turns credentials on, sets the administrator Id to 3, adds one active and one
        ' inactive user, and fills predefined message 2.
        PrepararDatos("UPDATE ConfiVertical SET Valor1='1' WHERE Clave='USAR CREDENCIALES'",
                      "UPDATE ConfiVertical SET Valor1='3' WHERE Clave='ID ADMINISTRADOR'",
                      "INSERT INTO Usuarios (NombreUsuario,Clave,Activo,Iniciales) VALUES ('ANA','x',1,'AN'),('LUIS','y',0,'LU')",
                      "UPDATE Predefinidos SET Leyenda='Saludo', Mensaje='Hola' WHERE Id=2")
        ' Constructing ClassConfiguracion performs the whole load: it fills the globals checked
        ' below and registers this machine in Puestos as an active post with Id 1.
        PConfiguracion = New ClassConfiguracion
        Assert.True(usarCredenciales)
        Assert.Equal(3, idAdministrador)
        Assert.Equal(EstePC, PuestoApp.NombrePC)
        Assert.Equal(1, PuestoApp.Id)
        Assert.Single(PConfiguracion.VerticalClaveGrupo("GENERAL", "IP TODOS"))
        Assert.True(PuestoApp.Activo)
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM Puestos WHERE NombrePC='" & EstePC & "' AND Activo"))
        ' Only the active user's initials reach dicUsuarios, so LUIS, with Activo 0, is left out.
        Assert.Equal({"AN"}, dicUsuarios.Values.ToArray())
        ' listaPredefinidos maps Leyenda to Mensaje and holds only the row filled in by the setup.
        Assert.Equal(1, listaPredefinidos.Count)
        Assert.Equal("Hola", listaPredefinidos("Saludo"))
        ' Ya registrado, no se vuelve a añadir
        PConfiguracion = New ClassConfiguracion
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM Puestos"))
    End Sub

End Class
