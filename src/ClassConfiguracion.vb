''' <summary>
''' Loads the application's configuration from the database when constructed, and provides reads and
''' writes for the Puestos (workstations) and Usuarios tables. The constructor loads the
''' ConfiVertical key/value table and reads its settings through VerticalClave. Unless primeraVez is
''' set, it then makes sure the current computer has a Puestos row, loads users into dicUsuarios,
''' and finally builds listaPredefinidos from the Predefinidos table. Every method overwrites the
''' inherited fields comandoSql, listaParametros, tResp, respEscalar and respComando before calling
''' the base helpers, so a method's result must be read before the next call reuses them.
''' </summary>
Public Class ClassConfiguracion
    Inherits ClassBD
    Public Sub New()
        Try
            ' ConfiVertical must load before any VerticalClave call below. A Nothing result ends
            ' the whole process rather than continuing without configuration.
            tResp = ObtenerTabla(PCadenaConexion, "ConfiVertical", False, True)
            If tResp Is Nothing Then End
            ' Only the exact value "1" turns credentials on; any other value leaves
            ' usarCredenciales as it was. A missing key yields "" from VerticalClave, which fails
            ' IsNumeric, so the ids below also keep their previous values.
            respVertical = VerticalClave("USAR CREDENCIALES") : If respVertical = "1" Then usarCredenciales = True
            respVertical = VerticalClave("ID ADMINISTRADOR") : If IsNumeric(respVertical) Then idAdministrador = respVertical
            respVertical = VerticalClave("ID SERVIDOR") : If IsNumeric(respVertical) Then idServidor = respVertical
            ipTodos = VerticalClave("IP TODOS")
            If Not primeraVez Then
                ' CargarPuestoPorNombre returns False both when no row matches and when several
                ' do, so either case registers the computer again.
                If Not CargarPuestoPorNombre(SystemInformation.ComputerName) Then
                    Dim entidadPuesto As New ClassEntidadPuesto
                    entidadPuesto.NombrePC = SystemInformation.ComputerName
                    entidadPuesto.IP = ObtenerIP(SystemInformation.ComputerName)
                    entidadPuesto.Activo = True
                    entidadPuesto.Color = "-16777216"
                    entidadPuesto.Emergente = True
                    ' InsertarPuesto's return value is taken as the new row's Id, and anything
                    ' below 1 counts as a failed insert.
                    entidadPuesto.Id = InsertarPuesto(entidadPuesto)
                    If entidadPuesto.Id < 1 Then
                        MsgBox("Se ha intentado añadir este PC a la base de datos sin éxito. El programa finalizará.", vbCritical)
                        End
                    End If
                    ' CargarPuestoPorNombre only sets PuestoApp when it finds a row, so the newly
                    ' inserted entity is assigned here.
                    PuestoApp = entidadPuesto
                End If
                comandoSql = "SELECT * FROM Usuarios"
                tResp = ObtenerTabla(PCadenaConexion, "Usuarios", True, True)
                If tResp Is Nothing Then End
                ' Runs only after the Usuarios table has been loaded, because GeneraDicUsuarios
                ' reads it from DsComun.
                GeneraDicUsuarios()
            End If
            ' If the result is Nothing or has no rows, listaPredefinidos is left untouched rather
            ' than reset.
            tResp = ObtenerTabla(PCadenaConexion, "Predefinidos", False, False)
            If Not tResp Is Nothing AndAlso tResp.Rows.Count > 0 Then
                listaPredefinidos = New Hashtable
                For Each fila As DataRow In tResp.Rows
                    Dim leyenda As String = CStr(fila("Leyenda"))
                    Dim parrafo As String = CStr(fila("Mensaje"))
                    ' And evaluates both sides. A DBNull in Leyenda or Mensaje would already have
                    ' thrown in CStr above, and the Catch below then ends the program.
                    If Not String.IsNullOrEmpty(leyenda) And Not String.IsNullOrEmpty(parrafo) Then
                        If leyenda <> "LIBRE" And parrafo <> "LIBRE" Then
                            ' Leyenda values must be unique: Hashtable.Add throws on a duplicate
                            ' key, which also reaches the Catch.
                            listaPredefinidos.Add(leyenda, parrafo)
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ' Any failure during initialisation is shown, logged through SalvarError, and then
            ' ends the application.
            MsgBox("Se ha producido un error al inicializar la clase configuración. El programa finalizará.", vbCritical)
            SalvarError("ClassConfiguracion->New" & vbNewLine & ex.Message)
            End
        End Try
    End Sub
    ''' <summary>
    ''' Returns VALOR1 only when exactly one row matches the key. Zero rows, several rows, or a null
    ''' VALOR1 all give "". For example, a single row with CLAVE 'ID SERVIDOR' and VALOR1 "3"
    ''' returns "3". The key is placed inside quotes in a DataTable filter expression.
    ''' </summary>
    Public Function VerticalClave(ByVal clave As String) As String
        Dim rsp() As DataRow = Nothing
        Dim resp As String = ""
        Dim filtro As String = ""
        filtro = String.Format("CLAVE='{0}'", clave)
        rsp = DsComun.Tables("ConfiVertical").Select(filtro)
        If Not rsp Is Nothing AndAlso rsp.Length = 1 AndAlso Not IsDBNull(rsp(0)("VALOR1")) Then
            resp = CStr(rsp(0)("VALOR1"))
        End If
        Return resp
    End Function
    ''' <summary>
    ''' Unlike VerticalClave, returns every row matching both group and key, which may be an empty
    ''' array, and leaves it to the caller to read the values.
    ''' </summary>
    Public Function VerticalClaveGrupo(ByVal grupo As String, ByVal clave As String) As DataRow()
        Dim filtro As String = ""
        filtro = String.Format("GRUPO='{0}' AND CLAVE='{1}'", grupo, clave)
        Return DsComun.Tables("ConfiVertical").Select(filtro)
    End Function

    ''' <summary>
    ''' Rebuilds the dictionary from scratch and keeps only active users, mapping Id to Iniciales. A
    ''' repeated Id would make Dictionary.Add throw.
    ''' </summary>
    Public Sub GeneraDicUsuarios()
        dicUsuarios = New Dictionary(Of Integer, String)
        For Each fila As DataRow In DsComun.Tables("Usuarios").Rows
            If CBool(fila("Activo")) Then
                dicUsuarios.Add(CInt(fila("Id")), fila("Iniciales").ToString)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns how many puestos share the name, or -1 when the scalar is Nothing or "ERROR". A
    ''' non-zero idEvitar leaves that row out of the count, so editing puesto 5 with an unchanged
    ''' name counts 0 if no other puesto uses it.
    ''' </summary>
    Public Function ExistePuesto(ByVal nombrePC As String, Optional ByVal idEvitar As Integer = 0) As Integer
        Dim resp As Integer = -1
        listaParametros = New Dictionary(Of String, Object)
        If idEvitar = 0 Then
            comandoSql = "SELECT COUNT(Id) FROM Puestos WHERE NombrePC=@p1"
            listaParametros.Add("@p1", nombrePC)
        Else
            comandoSql = "SELECT COUNT(Id) FROM Puestos WHERE (NombrePC=@p1) AND (Id<>@p2)"
            listaParametros.Add("@p1", nombrePC)
            listaParametros.Add("@p2", idEvitar)
        End If
        respEscalar = EjecutarEscalar(PCadenaConexion, comandoSql, listaParametros)
        If Not respEscalar Is Nothing AndAlso CStr(respEscalar) <> "ERROR" Then
            resp = CInt(respEscalar)
        End If
        Return resp
    End Function
    ''' <summary>
    ''' The final True argument to EjecutarComando is also passed by InsertarUsuario. The
    ''' constructor treats the result of this call as the new Id.
    ''' </summary>
    Public Function InsertarPuesto(ByVal entidadPuesto As ClassEntidadPuesto) As Integer
        comandoSql = "INSERT INTO Puestos (NombrePC,IP,Activo,Color,Emergente) VALUES (@p1,@p2,@p3,@p4,@p5)"
        listaParametros = New Dictionary(Of String, Object)
        listaParametros.Add("@p1", entidadPuesto.NombrePC)
        listaParametros.Add("@p2", entidadPuesto.IP)
        listaParametros.Add("@p3", entidadPuesto.Activo)
        listaParametros.Add("@p4", entidadPuesto.Color)
        listaParametros.Add("@p5", entidadPuesto.Emergente)
        respComando = EjecutarComando(PCadenaConexion, comandoSql, listaParametros, True)
        Return respComando
    End Function
    ''' <summary>
    ''' Updates only the database row. The in-memory ConfiVertical table that VerticalClave reads is
    ''' not changed here.
    ''' </summary>
    Public Function SetVertical(ByVal clave As String, ByVal valor As String) As Integer
        comandoSql = "UPDATE ConfiVertical SET Valor1=@p1 WHERE Clave=@p2"
        listaParametros = New Dictionary(Of String, Object)
        listaParametros.Add("@p1", valor)
        listaParametros.Add("@p2", clave)
        respComando = EjecutarComando(PCadenaConexion, comandoSql, listaParametros, False)
        Return respComando
    End Function

    ''' <summary>
    ''' User name and initials are stored in upper case, and ActualizarUsuario does the same.
    ''' </summary>
    Public Function InsertarUsuario(ByVal entidadUsuario As ClassEntidadUsuario) As Integer
        comandoSql = "INSERT INTO Usuarios (NombreUsuario,Clave,Activo,Iniciales) VALUES (@p1,@p2,@p3,@p4)"
        listaParametros = New Dictionary(Of String, Object)
        listaParametros.Add("@p1", UCase(entidadUsuario.NombreUsuario))
        listaParametros.Add("@p2", entidadUsuario.Clave)
        listaParametros.Add("@p3", entidadUsuario.Activo)
        listaParametros.Add("@p4", UCase(entidadUsuario.Iniciales))
        respComando = EjecutarComando(PCadenaConexion, comandoSql, listaParametros, True)
        Return respComando
    End Function
    ''' <summary>
    ''' Counts users with the same name in the same way as ExistePuesto. An exception is shown and
    ''' logged, and -1 is returned.
    ''' </summary>
    Public Function ExisteUsuario(ByVal nombreUsuario As String, Optional ByVal idEvitar As Integer = 0) As Integer
        Dim resp As Integer = -1
        Try
            listaParametros = New Dictionary(Of String, Object)
            If idEvitar = 0 Then
                comandoSql = "SELECT COUNT(Id) FROM Usuarios WHERE NombreUsuario=@p1"
                listaParametros.Add("@p1", nombreUsuario)
            Else
                comandoSql = "SELECT COUNT(Id) FROM Usuarios WHERE (NombreUsuario=@p1) AND (Id<>@p2)"
                listaParametros.Add("@p1", nombreUsuario)
                listaParametros.Add("@p2", idEvitar)
            End If
            respEscalar = EjecutarEscalar(PCadenaConexion, comandoSql, listaParametros)
            If Not respEscalar Is Nothing AndAlso CStr(respEscalar) <> "ERROR" Then
                resp = CInt(respEscalar)
            End If
        Catch ex As Exception
            MsgBox("Error al comprobar la existencia del usuario.", vbCritical)
            SalvarError("ClassConfiguracion->ExisteUsuario" & vbNewLine & ex.Message)
        End Try
        Return resp
    End Function

    ''' <summary>
    ''' Fills PuestoApp only when exactly one row matches. A null Color keeps the entity's default
    ''' "Black".
    ''' </summary>
    Public Function CargarPuestoPorNombre(ByVal nombre As String) As Boolean
        comandoSql = "SELECT * FROM Puestos WHERE NombrePC=@pNombrePC"
        listaParametros = New Dictionary(Of String, Object)
        listaParametros.Add("@pNombrePC", nombre)
        tResp = EjecutarConsulta(Nothing, comandoSql, Nothing, listaParametros, False, False)
        If Not tResp Is Nothing AndAlso tResp.Rows.Count = 1 Then
            PuestoApp = New ClassEntidadPuesto
            With PuestoApp
                .Id = CInt(tResp.Rows(0)("Id"))
                .NombrePC = CStr(tResp.Rows(0)("NombrePC"))
                .IP = CStr(tResp.Rows(0)("IP"))
                .Activo = CBool(tResp.Rows(0)("Activo"))
                If Not IsDBNull(tResp.Rows(0)("Color")) Then
                    .Color = CStr(tResp.Rows(0)("Color"))
                End If
                .Emergente = CBool(tResp.Rows(0)("Emergente"))
            End With
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' An empty or null Clave selects the statement without the Clave column, so the stored
    ''' password stays unchanged.
    ''' </summary>
    Public Function ActualizarUsuario(ByVal entidadUsuario As ClassEntidadUsuario) As Integer
        listaParametros = New Dictionary(Of String, Object)
        If String.IsNullOrEmpty(entidadUsuario.Clave) Then
            comandoSql = "UPDATE Usuarios SET NombreUsuario=@p1,Activo=@p2,Iniciales=@p3 WHERE Id=@pId"
            listaParametros.Add("@p1", UCase(entidadUsuario.NombreUsuario))
            listaParametros.Add("@p2", entidadUsuario.Activo)
            listaParametros.Add("@p3", UCase(entidadUsuario.Iniciales))
            listaParametros.Add("@pId", entidadUsuario.Id)
        Else
            comandoSql = "UPDATE Usuarios SET NombreUsuario=@p1,Clave=@p2,Activo=@p3,Iniciales=@p4 WHERE Id=@pId"
            listaParametros.Add("@p1", UCase(entidadUsuario.NombreUsuario))
            listaParametros.Add("@p2", entidadUsuario.Clave)
            listaParametros.Add("@p3", entidadUsuario.Activo)
            listaParametros.Add("@p4", UCase(entidadUsuario.Iniciales))
            listaParametros.Add("@pId", entidadUsuario.Id)
        End If
        respComando = EjecutarComando(PCadenaConexion, comandoSql, listaParametros, False)
        Return respComando
    End Function
    ''' <summary>
    ''' Overwrites every column, including Color and Emergente, with the entity's current values.
    ''' </summary>
    Public Function ActualizarPuesto(ByVal entidadPuesto As ClassEntidadPuesto) As Integer
        listaParametros = New Dictionary(Of String, Object)
        comandoSql = "UPDATE Puestos SET NombrePC=@p1,IP=@p2,Activo=@p3,Color=@p4,Emergente=@p5 WHERE Id=@pId"
        listaParametros.Add("@p1", entidadPuesto.NombrePC)
        listaParametros.Add("@p2", entidadPuesto.IP)
        listaParametros.Add("@p3", entidadPuesto.Activo)
        listaParametros.Add("@p4", entidadPuesto.Color)
        listaParametros.Add("@p5", entidadPuesto.Emergente)
        listaParametros.Add("@pId", entidadPuesto.Id)
        respComando = EjecutarComando(PCadenaConexion, comandoSql, listaParametros, False)
        Return respComando
    End Function
End Class

Public Class ClassEntidadPuesto
    Public Sub New()
        ' The default Color "Black" differs from the numeric string the configuration constructor
        ' stores for newly registered puestos.
        Id = 0 : NombrePC = "" : IP = "" : Activo = False : Color = "Black" : Emergente = False
    End Sub
    Public Property Id As Integer
    Public Property NombrePC As String
    Public Property IP As String
    Public Property Activo As Boolean
    Public Property Color As String
    Public Property Emergente As Boolean
End Class

Public Class ClassEntidadUsuario
    Public Sub New()
        ' An empty Clave tells ActualizarUsuario to keep the existing password.
        Id = 0 : NombreUsuario = "" : Clave = "" : Activo = False : Iniciales = ""
    End Sub
    Public Property Id As Integer
    Public Property NombreUsuario As String
    Public Property Clave As String
    Public Property Activo As Boolean
    Public Property Iniciales As String
End Class
