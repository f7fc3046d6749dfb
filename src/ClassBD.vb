' Wraps OleDb access to the program's databases: reading tables and single rows, running scalar
' queries and commands, and saving DataSet changes back to the database. Two calling styles share
' one connection and transaction held in private fields. The self-contained methods take the
' connection string and SQL as arguments and open and close their own connection. The
' "ConConexion" methods instead use the SQL in comandoSql and the parameters in listaParametros,
' set by the caller beforehand, on a connection already built by CrearConexion or an earlier call
' with generarConexion set. The transactional methods let one transaction span several calls,
' committed or rolled back by the flags of the last one. Every failure is caught, shown in a
' critical message box, passed to SalvarError, and turned into a sentinel return value instead of
' an exception.
Imports System.Data.OleDb
Imports System.Data

''' <summary>
''' Each instance holds at most one live connection and one transaction at a time. Every method
''' replaces the conexion, comando and adaptador fields, so one instance must not run two operations
''' at once.
''' </summary>
Public Class ClassBD
    ''' <summary>
    ''' Created in the constructor and named "DSLocal". EjecutarConsulta checks that name to decide
    ''' which DataSet's table to clear before filling.
    ''' </summary>
    Public dsBD As DataSet = Nothing
    ''' <summary>
    ''' SQL text read by EjecutarConsultaConConexion, EjecutarEscalarConConexion,
    ''' NewEjecutarComandoConConexion and ObtenerRegistroConConexion. It must be set before calling
    ''' any of them.
    ''' </summary>
    Public comandoSql As String = ""
    ''' <summary>
    ''' Parameters for the same "ConConexion" methods. OleDb binds parameters by position, not by
    ''' name, so entries must be enumerated in the same order as the placeholders in comandoSql.
    ''' </summary>
    Public listaParametros As Dictionary(Of String, Object) = Nothing
    ''' <summary>
    ''' Overwritten by EjecutarConsultaConConexion with the table it fills and returns.
    ''' </summary>
    Public tResp As DataTable = Nothing
    Public respEscalar As Object = Nothing
    Public respComando As Integer = 0
    Public drRegistro As DataRow = Nothing
    ''' <summary>
    ''' Shared by every method that does not build its own connection. It is set by CrearConexion,
    ''' EjecutarConsulta, ObtenerRegistro, ProbarConexion and ObtenerTabla.
    ''' </summary>
    Private conexion As OleDbConnection = Nothing
    Private comando As OleDbCommand = Nothing
    Private adaptador As OleDbDataAdapter = Nothing
    Private parametro As OleDbParameter = Nothing
    ''' <summary>
    ''' Begun only by OpenConexion when iniciarTransaccion is True. It stays pending across calls
    ''' until CerrarConexion or a method with finTransaccion set commits it, or an error rolls it
    ''' back.
    ''' </summary>
    Private transaccion As OleDbTransaction = Nothing
    Private constructor As OleDbCommandBuilder = Nothing

    Public Sub New()
        dsBD = New DataSet
        dsBD.DataSetName = "DSLocal"
    End Sub

    ''' <summary>
    ''' Typed parameter for EjecutarEscalarConTransaccion and GrabaConjuntoRegistros. The value is
    ''' always carried as a string, and parametroTipo sets the DbType OleDb converts it to when the
    ''' command runs. It defaults to AnsiString, so numbers and dates must set the type explicitly.
    ''' </summary>
    Public Class EntidadParametro
        Public Property parametroNombre As String = ""
        Public Property parametroValor As String = ""
        Public Property parametroTipo As DbType = DbType.AnsiString
    End Class

    ''' <summary>
    ''' Builds the shared connection from cc and, when abrirConexion is True, opens it and
    ''' optionally begins a transaction through OpenConexion. Returns False if the connection string
    ''' is rejected or opening fails; the error message has already been shown by then.
    ''' </summary>
    Public Function CrearConexion(ByVal cc As String, ByVal abrirConexion As Boolean, ByVal iniciarTransaccion As Boolean) As Boolean
        Try
            conexion = New OleDbConnection(cc)
            If abrirConexion Then
                If OpenConexion(iniciarTransaccion) Then
                    Return True
                Else
                    Return False
                End If
            Else
                ' The connection is left closed. The later methods open it on first use, because
                ' they check for ConnectionState.Closed.
                Return True
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al crear la conexión con la base de datos.", MsgBoxStyle.Critical)
            SalvarError(ex.Message)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Opens the shared connection and, if asked, starts the transaction that later commands attach
    ''' to through comando.Transaction. It expects CrearConexion to have assigned conexion first.
    ''' </summary>
    Private Function OpenConexion(ByVal iniciarTransaccion As Boolean) As Boolean
        Try
            conexion.Open()
            If iniciarTransaccion Then
                transaccion = conexion.BeginTransaction()
            End If
            Return True
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al abrir la conexión con la base de datos.", MsgBoxStyle.Critical)
            SalvarError(ex.Message)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Ends the unit of work: with conTransaccion it commits when transaccionExitosa is True and
    ''' rolls back otherwise, then closes the connection. For example, (True, False) rolls back
    ''' every command run since OpenConexion began the transaction. With conTransaccion False, only
    ''' the connection is closed.
    ''' </summary>
    Public Function CerrarConexion(ByVal conTransaccion As Boolean, ByVal transaccionExitosa As Boolean) As Boolean
        Try
            If conTransaccion Then
                If transaccionExitosa Then
                    transaccion.Commit()
                Else
                    transaccion.Rollback()
                End If
            End If
            conexion.Close()
            Return True
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al cerrar la conexión con la base de datos.", MsgBoxStyle.Critical)
            SalvarError(ex.Message)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Fills a table from instSql on its own short-lived connection and returns it. enCreaGestion
    ''' picks ccCreaGestion instead of PCadenaConexion. When ds is given, the rows land in ds under
    ''' nombreTabla and that same table object is returned; otherwise a new standalone table is
    ''' returned. On error it returns whatever was filled so far, possibly an empty table.
    ''' </summary>
    Function EjecutarConsulta(ByVal ds As DataSet, _
                              ByVal instSql As String, _
                              ByVal nombreTabla As String, _
                              ByVal listaParametros As Dictionary(Of String, Object), _
                              ByVal enCreaGestion As Boolean, _
                              Optional ByVal conPK As Boolean = False) As DataTable
        Dim dtResp As New DataTable
        Dim cc As String = ""
        If enCreaGestion Then
            cc = ccCreaGestion
        Else
            cc = PCadenaConexion
        End If
        conexion = New OleDbConnection(cc)
        Using conexion
            Try
                conexion.Open()
                comando = New OleDbCommand(instSql, conexion)
                Using comando
                    ' OleDb ignores the names here and binds by position, so the dictionary's
                    ' enumeration order must match the order of the ? placeholders in instSql.
                    If listaParametros IsNot Nothing Then
                        For Each parametro As KeyValuePair(Of String, Object) In listaParametros
                            comando.Parameters.AddWithValue(parametro.Key, parametro.Value)
                        Next
                    End If
                    adaptador = New OleDbDataAdapter(comando)
                    Using adaptador
                        ' AddWithKey also loads the primary key. A later Fill then updates rows
                        ' with matching keys instead of appending duplicates, and the key lets a
                        ' command builder generate updates.
                        If conPK Then
                            adaptador.MissingSchemaAction = MissingSchemaAction.AddWithKey
                        End If
                        If ds IsNot Nothing Then
                            ' A DataSet built by this class is named "DSLocal", and its own table
                            ' is emptied before the refill. For any other DataSet, the same-named
                            ' table of DsComun is cleared instead, and ds is then filled without
                            ' being cleared first.
                            If ds.DataSetName = "DSLocal" Then
                                If ds.Tables(nombreTabla) IsNot Nothing AndAlso ds.Tables(nombreTabla).Rows.Count > 0 Then
                                    ds.Tables(nombreTabla).Clear()
                                End If
                            Else
                                If DsComun.Tables(nombreTabla) IsNot Nothing AndAlso DsComun.Tables(nombreTabla).Rows.Count > 0 Then
                                    DsComun.Tables(nombreTabla).Clear()
                                End If
                            End If
                            ' Fill appends to existing rows, which is why the clearing above is
                            ' needed. Without it, refreshing a table with 10 rows that returns 10
                            ' rows would leave 20.
                            adaptador.Fill(ds, nombreTabla)
                            dtResp = ds.Tables(nombreTabla)
                        Else
                            adaptador.Fill(dtResp)
                        End If
                    End Using
                End Using
            Catch ex As Exception
                MsgBox("Ha ocurrido un error al ejecutar una consulta a la base de datos.", MsgBoxStyle.Critical)
                SalvarError("ClassBD :: EjecutarConsulta" + ControlChars.NewLine + instSql + ControlChars.NewLine + ex.Message)
            End Try
        End Using
        Return dtResp
    End Function

    ''' <summary>
    ''' Runs comandoSql with listaParametros on the already-open shared connection, inside the
    ''' current transaction if there is one. The result goes into tResp and is returned. It has no
    ''' error handling of its own, so any failure propagates to the caller.
    ''' </summary>
    Function EjecutarConsultaConConexion() As DataTable
        comando = New OleDbCommand(comandoSql, conexion)
        tResp = New DataTable
        Using comando
            If listaParametros IsNot Nothing Then
                For Each parametro As KeyValuePair(Of String, Object) In listaParametros
                    comando.Parameters.AddWithValue(parametro.Key, parametro.Value)
                Next
            End If
            ' Assigning Nothing here is allowed when no transaction is open. While a transaction
            ' is pending, OleDb requires every command on that connection to carry it.
            comando.Transaction = transaccion
            adaptador = New OleDbDataAdapter(comando)
            Using adaptador
                adaptador.Fill(tResp)
            End Using
        End Using
        Return tResp
    End Function

    ''' <summary>
    ''' Runs a scalar query, possibly as one step of a multi-call transaction, and returns the
    ''' result as an Integer. A typical sequence: the first call passes generarConexion=True,
    ''' conTransaccion=True, finTransaccion=False and cerrarConexion=False; middle calls pass
    ''' generarConexion=False; the last passes finTransaccion=True and cerrarConexion=True. Returns
    ''' 0 when the connection cannot be created or the query yields no row, and -1 after any error.
    ''' </summary>
    Function EjecutarEscalarConTransaccion(ByVal instSql As String, _
                                    ByVal parametros As List(Of EntidadParametro), _
                                    ByVal generarConexion As Boolean, _
                                    ByVal cerrarConexion As Boolean, _
                                    ByVal conTransaccion As Boolean, _
                                    ByVal finTransaccion As Boolean, _
                                    ByVal enCreaGestion As Boolean) As Integer
        Dim resp As Integer = 0
        Dim objEscalar As Object = Nothing
        Dim cc As String = PCadenaConexion
        If enCreaGestion Then
            cc = ccCreaGestion
        End If
        If generarConexion Then
            ' CrearConexion opens the connection and begins the transaction when conTransaccion is
            ' True, so the transaction exists before the command is attached to it.
            If Not CrearConexion(cc, True, conTransaccion) Then Return resp
        End If
        Try
            If conexion.State = ConnectionState.Closed Then conexion.Open()
            comando = New OleDbCommand(instSql, conexion)
            Using comando
                If conTransaccion Then
                    comando.Transaction = transaccion
                End If
                If parametros IsNot Nothing Then
                    For Each pp As EntidadParametro In parametros
                        parametro = New OleDbParameter
                        With parametro
                            .ParameterName = pp.parametroNombre
                            ' The string value is converted to the DbType set on the next line
                            ' when the command executes. A value that does not fit that type
                            ' raises an error, which leads to the rollback path below.
                            .Value = pp.parametroValor
                            .DbType = pp.parametroTipo
                        End With
                        comando.Parameters.Add(parametro)
                    Next
                End If
                objEscalar = comando.ExecuteScalar
                ' The implicit conversion to Integer fails for DBNull or non-numeric results. That
                ' lands in the catch block and returns -1.
                If objEscalar IsNot Nothing Then resp = objEscalar
            End Using
            ' The commit only happens when both flags are set. With finTransaccion False the
            ' transaction stays open, so later calls can add to it.
            If conTransaccion And finTransaccion Then
                transaccion.Commit()
            End If
            If cerrarConexion Then conexion.Close()
        Catch ex As Exception
            ' On failure the whole pending transaction is rolled back, including earlier calls
            ' that succeeded. The connection is closed even when cerrarConexion was False.
            If conTransaccion Then
                transaccion.Rollback()
            End If
            conexion.Close()
            resp = -1
            MsgBox("Ha ocurrido un error al ejecutar una consulta escalar a la base de datos.", MsgBoxStyle.Critical)
            SalvarError(ex.Message)
        End Try
        Return resp
    End Function

    ''' <summary>
    ''' Runs comandoSql as a scalar query on the shared connection and returns the raw object.
    ''' ExecuteScalar gives Nothing when no row comes back and DBNull for a null value. Callers must
    ''' test for the string "ERROR" before converting the result.
    ''' </summary>
    Function EjecutarEscalarConConexion(ByVal conTransaccion As Boolean) As Object
        Dim objEscalar As Object = Nothing
        Try
            If conexion.State = ConnectionState.Closed Then conexion.Open()
            comando = New OleDbCommand(comandoSql, conexion)
            Using comando
                If conTransaccion Then
                    comando.Transaction = transaccion
                End If
                If listaParametros IsNot Nothing Then
                    For Each parametro As KeyValuePair(Of String, Object) In listaParametros
                        comando.Parameters.AddWithValue(parametro.Key, parametro.Value)
                    Next
                End If
                objEscalar = comando.ExecuteScalar
            End Using
        Catch ex As Exception
            ' Unlike the transactional methods, nothing is rolled back or closed here. The caller
            ' keeps the open connection and transaction and decides what to do with them.
            objEscalar = "ERROR"
            MsgBox("Ha ocurrido un error al ejecutar una consulta escalar a la base de datos.", MsgBoxStyle.Critical)
            SalvarError("ClassBD :: EjecutarEscalarConConexion" + ControlChars.NewLine + comandoSql + ControlChars.NewLine + ex.Message)
        End Try
        Return objEscalar
    End Function

    ''' <summary>
    ''' Runs an INSERT, UPDATE or DELETE with the same transaction flags as
    ''' EjecutarEscalarConTransaccion. It returns the affected row count, or the new identity value
    ''' when retornarUltimoId is True. The connection string choice from enCreaGestion only matters
    ''' when generarConexion is True, since otherwise the existing connection is reused.
    ''' </summary>
    Function EjecutarComandoConTrasaccion(ByVal instSql As String, _
                                         ByVal retornarUltimoId As Boolean, _
                                         ByVal listaParametros As Dictionary(Of String, Object), _
                                         ByVal generarConexion As Boolean, _
                                         ByVal cerrarConexion As Boolean, _
                                         ByVal conTransaccion As Boolean, _
                                         ByVal finTransaccion As Boolean, _
                                         ByVal enCreaGestion As Boolean) As Integer
        Dim resp As Integer = 0
        Dim objEscalar As Object = Nothing
        Dim respComando As Integer = 0
        Dim cc As String = PCadenaConexion
        If generarConexion Then
            If enCreaGestion Then
                cc = ccCreaGestion
            End If
            If Not CrearConexion(cc, True, conTransaccion) Then Return resp
        End If
        Try
            If conexion.State = ConnectionState.Closed Then conexion.Open()
            comando = New OleDbCommand(instSql, conexion)
            Using comando
                If conTransaccion Then
                    comando.Transaction = transaccion
                End If
                If listaParametros IsNot Nothing Then
                    For Each parametro As KeyValuePair(Of String, Object) In listaParametros
                        comando.Parameters.AddWithValue(parametro.Key, parametro.Value)
                    Next
                End If
                ' Worked cases: 3 rows updated with retornarUltimoId False returns 3. 1 row
                ' inserted with it True returns the generated id, for example 57. 0 rows affected
                ' returns 0 and skips the identity query.
                respComando = comando.ExecuteNonQuery
                If respComando > 0 Then
                    If retornarUltimoId Then
                        ' @@IDENTITY is scoped to the connection, so it must run on the same
                        ' connection, and inside the same transaction, right after the insert to
                        ' read that insert's id.
                        comando = New OleDbCommand("SELECT @@IDENTITY;", conexion)
                        Using comando
                            If conTransaccion Then
                                comando.Transaction = transaccion
                            End If
                            objEscalar = comando.ExecuteScalar
                            If objEscalar IsNot Nothing Then resp = objEscalar
                        End Using
                    Else
                        resp = respComando
                    End If
                End If
            End Using
            ' As in the scalar variant, the commit waits for the call that carries both
            ' conTransaccion and finTransaccion.
            If conTransaccion And finTransaccion Then
                transaccion.Commit()
            End If
            If cerrarConexion Then
                conexion.Close()
            End If
        Catch ex As Exception
            If conTransaccion Then
                transaccion.Rollback()
            End If
            conexion.Close()
            resp = -1
            MsgBox("Ha ocurrido un error al ejecutar una consulta con comando a la base de datos.", MsgBoxStyle.Critical)
            SalvarError("ClassBD :: EjecutarComandoConTrasaccion" & ControlChars.NewLine & instSql & ControlChars.NewLine & ex.Message)
        End Try
        Return resp
    End Function

    ''' <summary>
    ''' Same row-count and identity logic as EjecutarComandoConTrasaccion, but it uses comandoSql
    ''' and listaParametros and never opens a new connection, commits or closes. On error it returns
    ''' -1 and leaves the transaction for the caller to end, typically with CerrarConexion(True,
    ''' False).
    ''' </summary>
    Function NewEjecutarComandoConConexion(ByVal conTransaccion As Boolean, ByVal retornarIdInserccion As Boolean) As Integer
        Dim resp As Integer = 0
        Dim objEscalar As Object = Nothing
        Dim respComando As Integer = 0
        Try
            ' Reopens a connection that CrearConexion created closed or that an earlier call
            ' closed. A transaction from a closed connection cannot be reused, so conTransaccion
            ' should only be True while the original connection is still open.
            If conexion.State = ConnectionState.Closed Then conexion.Open()
            comando = New OleDbCommand(comandoSql, conexion)
            Using comando
                If conTransaccion Then
                    comando.Transaction = transaccion
                End If
                If listaParametros IsNot Nothing Then
                    For Each parametro As KeyValuePair(Of String, Object) In listaParametros
                        comando.Parameters.AddWithValue(parametro.Key, parametro.Value)
                    Next
                End If
                respComando = comando.ExecuteNonQuery
                If respComando > 0 Then
                    If retornarIdInserccion Then
                        comando = New OleDbCommand("SELECT @@IDENTITY;", conexion)
                        Using comando
                            If conTransaccion Then
                                comando.Transaction = transaccion
                            End If
                            objEscalar = comando.ExecuteScalar
                            If objEscalar IsNot Nothing Then resp = objEscalar
                        End Using
                    Else
                        resp = respComando
                    End If
                End If
            End Using
        Catch ex As Exception
            resp = -1
            MsgBox("Ha ocurrido un error al ejecutar una consulta con comando a la base de datos.", MsgBoxStyle.Critical)
            SalvarError("ClassBD :: NewEjecutarComandoConConexion" & ControlChars.NewLine & comandoSql & ControlChars.NewLine & ex.Message)
        End Try
        Return resp
    End Function

    ''' <summary>
    ''' Writes pending row changes of tablaNombre back to the database. instSql is the SELECT that
    ''' defines the table and its key, and the OleDbCommandBuilder derives INSERT, UPDATE and DELETE
    ''' statements from it. The changes come from queDS when given, otherwise from DsComun. Returns
    ''' True only when Update completes. The transaction flags behave as in
    ''' EjecutarComandoConTrasaccion.
    ''' </summary>
    Public Function GrabaConjuntoRegistros(ByVal tablaNombre As String, _
                                           ByVal instSql As String, _
                                           ByVal parametros As List(Of EntidadParametro), _
                                           ByVal operacion As String, _
                                           ByVal generarConexion As Boolean, _
                                           ByVal cerrarConexion As Boolean, _
                                           ByVal conTransaccion As Boolean, _
                                           ByVal finTransaccion As Boolean, _
                                           ByVal enCreaGestion As Boolean, _
                                           Optional ByVal queDS As DataSet = Nothing) As Boolean
        Dim resp As Boolean = False
        Dim cc As String = PCadenaConexion
        If enCreaGestion Then
            cc = ccCreaGestion
        End If
        If generarConexion Then
            If Not CrearConexion(cc, True, conTransaccion) Then Return resp
        End If
        Try
            comando = New OleDbCommand
            Using comando
                comando.CommandText = instSql
                comando.Connection = conexion
                If conTransaccion Then
                    comando.Transaction = transaccion
                End If
                If parametros IsNot Nothing Then
                    For Each pp As EntidadParametro In parametros
                        parametro = New OleDbParameter
                        With parametro
                            .ParameterName = pp.parametroNombre
                            .Value = pp.parametroValor
                            .DbType = pp.parametroTipo
                        End With
                        comando.Parameters.Add(parametro)
                    Next
                End If
                adaptador = New OleDbDataAdapter(comando)
                Using adaptador
                    ' The builder reads the SELECT's schema to generate the write commands, so
                    ' instSql must return the table's primary key columns or updates and deletes
                    ' cannot be generated.
                    constructor = New OleDbCommandBuilder(adaptador)
                    Using constructor
                        ' OverwriteChanges makes the generated UPDATE and DELETE match rows by
                        ' primary key only. The last writer wins instead of failing when another
                        ' user changed the row.
                        constructor.ConflictOption = ConflictOption.OverwriteChanges
                        ' After a successful Update, AcceptChanges marks every row Unchanged so
                        ' the same changes are not sent again. If Update throws, it is skipped and
                        ' the rows keep their pending state.
                        If queDS IsNot Nothing Then
                            adaptador.Update(queDS, tablaNombre)
                            queDS.AcceptChanges()
                        Else
                            adaptador.Update(DsComun, tablaNombre)
                            DsComun.AcceptChanges()
                        End If
                        resp = True
                    End Using
                End Using
            End Using
            If conTransaccion And finTransaccion Then
                transaccion.Commit()
            End If
            If cerrarConexion Then
                conexion.Close()
            End If
        Catch ex As Exception
            If conTransaccion Then
                transaccion.Rollback()
            End If
            conexion.Close()
            MsgBox("Ha ocurrido un error al grabar un conjunto de registros.", MsgBoxStyle.Critical)
            SalvarError(ex.Message)
        End Try
        Return resp
    End Function

    ''' <summary>
    ''' Returns the first row of the query result on its own connection to queBBDD, or Nothing when
    ''' the query returns no rows or fails. The comandoSql and listaParametros arguments shadow the
    ''' fields of the same names.
    ''' </summary>
    Public Function ObtenerRegistro(ByVal queBBDD As String, _
                                    ByVal comandoSql As String, _
                                    ByVal listaParametros As Dictionary(Of String, Object)) As DataRow
        Dim tResp As DataTable = Nothing
        Dim dr As DataRow = Nothing
        conexion = New OleDbConnection(queBBDD)
        Using conexion
            Try
                conexion.Open()
                comando = New OleDbCommand(comandoSql, conexion)
                Using comando
                    If listaParametros IsNot Nothing Then
                        For Each parametro As KeyValuePair(Of String, Object) In listaParametros
                            comando.Parameters.AddWithValue(parametro.Key, parametro.Value)
                        Next
                    End If
                    adaptador = New OleDbDataAdapter(comando)
                    Using adaptador
                        tResp = New DataTable
                        adaptador.Fill(tResp)
                    End Using
                End Using
            Catch ex As Exception
                MsgBox("Ha ocurrido un error al obtener un registro desde la base de datos.", MsgBoxStyle.Critical)
                SalvarError("ClassBD :: ObtenerRegistro" + ControlChars.NewLine + comandoSql + ControlChars.NewLine + ex.Message)
            End Try
        End Using
        ' Only the first row is kept. For example, a query returning 3 rows yields the row at
        ' index 0, and 0 rows yields Nothing.
        If tResp IsNot Nothing AndAlso tResp.Rows.Count > 0 Then
            dr = tResp.Rows(0)
        End If
        Return dr
    End Function

    ''' <summary>
    ''' First-row lookup using comandoSql and listaParametros on the shared connection, optionally
    ''' inside the open transaction. It returns Nothing when nothing is found or an error occurs.
    ''' </summary>
    Public Function ObtenerRegistroConConexion(ByVal conTransaccion As Boolean) As DataRow
        Dim tResp As New DataTable
        Dim dr As DataRow = Nothing
        Try
            If conexion.State = ConnectionState.Closed Then
                conexion.Open()
            End If
            comando = New OleDbCommand(comandoSql, conexion)
            Using comando
                If conTransaccion Then
                    comando.Transaction = transaccion
                End If
                If listaParametros IsNot Nothing Then
                    For Each parametro As KeyValuePair(Of String, Object) In listaParametros
                        comando.Parameters.AddWithValue(parametro.Key, parametro.Value)
                    Next
                End If
                adaptador = New OleDbDataAdapter(comando)
                Using adaptador
                    adaptador.Fill(tResp)
                End Using
            End Using
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al obtener un registro desde la base de datos.", MsgBoxStyle.Critical)
            SalvarError(ex.Message)
        End Try
        Using tResp
            If tResp IsNot Nothing AndAlso tResp.Rows.Count > 0 Then
                dr = tResp.Rows(0)
            End If
        End Using
        Return dr
    End Function

    ''' <summary>
    ''' One-off scalar query on a new, non-transactional connection to queBBDD. Returns Nothing if
    ''' the connection could not be created, the query's scalar result on success, and "ERROR" when
    ''' the command fails.
    ''' </summary>
    Function EjecutarEscalar(ByVal queBBDD As String, ByVal instSql As String, ByVal lisPara As Dictionary(Of String, Object)) As Object
        Dim respObj As Object = Nothing
        ' CrearConexion already reports its own failure, so this method just returns Nothing
        ' without a second message.
        If CrearConexion(queBBDD, True, False) Then
            Using conexion
                Try
                    comando = New OleDbCommand(instSql, conexion)
                    Using comando
                        If lisPara IsNot Nothing Then
                            For Each parac As KeyValuePair(Of String, Object) In lisPara
                                comando.Parameters.AddWithValue(parac.Key, parac.Value)
                            Next
                        End If
                        respObj = comando.ExecuteScalar
                    End Using
                Catch ex As Exception
                    MsgBox("Se ha producido un error al ejecutar una consulta a la base de datos.", MsgBoxStyle.Critical)
                    SalvarError("ClassBD :: EjecutarEscalar" + ControlChars.NewLine + instSql + ControlChars.NewLine + ex.Message)
                    respObj = "ERROR"
                End Try
            End Using
        End If
        Return respObj
    End Function

    ''' <summary>
    ''' One-off command on its own non-transactional connection, so the change is committed on its
    ''' own. It returns the affected row count, or the new identity when retornaIdInserccion is True
    ''' and at least one row changed. It returns 0 when the connection fails and -1 on a command
    ''' error.
    ''' </summary>
    Function EjecutarComando(ByVal queBBDD As String, ByVal comandoSql As String, ByVal listaParametros As Dictionary(Of String, Object), ByVal retornaIdInserccion As Boolean) As Integer
        Dim resp As Integer = 0
        If CrearConexion(queBBDD, True, False) Then
            Using conexion
                Try
                    comando = New OleDbCommand(comandoSql, conexion)
                    Using comando
                        If listaParametros IsNot Nothing Then
                            For Each param As KeyValuePair(Of String, Object) In listaParametros
                                comando.Parameters.AddWithValue(param.Key, param.Value)
                            Next
                        End If
                        resp = comando.ExecuteNonQuery()
                    End Using
                    ' The identity query is skipped when no row changed, so a failed insert
                    ' returns 0 rather than an older identity from this connection.
                    If retornaIdInserccion And resp > 0 Then
                        comando = New OleDbCommand("Select @@Identity", conexion)
                        Using comando
                            ' Convert.ToInt32 throws on DBNull. That case goes to the catch block
                            ' and returns -1.
                            resp = Convert.ToInt32(comando.ExecuteScalar)
                        End Using
                    End If
                Catch ex As Exception
                    MsgBox("Se ha producido un error al ejecutar el comando.", MsgBoxStyle.Critical)
                    SalvarError(ex.Message + ControlChars.NewLine + comandoSql)
                    resp = -1
                End Try
            End Using
        End If
        Return resp
    End Function

    ''' <summary>
    ''' Opens and immediately closes a connection to queBBDD to check it. It returns "OK" on
    ''' success, "FALTA MOTOR" when the error text mentions the ACE.OLEDB provider, and an empty
    ''' string for any other error, after showing a message.
    ''' </summary>
    Public Function ProbarConexion(ByVal queBBDD As String) As String
        Dim resp As String = ""
        Try
            conexion = New OleDbConnection(queBBDD)
            Using conexion
                conexion.Open()
            End Using
            resp = "OK"
        Catch ex As Exception
            ' The text is upper-cased before searching so the match ignores case in the provider
            ' name. This case returns without a message box, leaving the caller to report it.
            If InStr(ex.Message.ToUpper, "ACE.OLEDB") > 0 Then
                resp = "FALTA MOTOR"
            Else
                MsgBox("Se ha producido un error al probar la conexión con la base de datos", MsgBoxStyle.Critical)
                SalvarError("ClassBD :: ProbarConexion" + ControlChars.NewLine + ex.Message)
            End If
        End Try
        Return resp
    End Function

    ''' <summary>
    ''' Loads an entire table. With guardarDS it refills DsComun's table of the same name and
    ''' returns that shared table; otherwise it returns a new standalone table. The adapter opens
    ''' and closes the connection itself during Fill, so no explicit Open is needed.
    ''' </summary>
    Public Function ObtenerTabla(ByVal queBBDD As String, ByVal queTabla As String, ByVal conPK As Boolean, ByVal guardarDS As Boolean) As DataTable
        Dim tResp As New DataTable
        Dim comandoSql As String = ""
        ' A table name cannot be passed as an OleDb parameter, so queTabla is placed directly into
        ' the SQL text and must be a valid table name.
        comandoSql = String.Format("SELECT * FROM {0}", queTabla)
        conexion = New OleDbConnection(queBBDD)
        Using conexion
            Try
                adaptador = New OleDbDataAdapter(comandoSql, conexion)
                Using adaptador
                    If conPK Then
                        adaptador.MissingSchemaAction = MissingSchemaAction.AddWithKey
                    End If
                    ' The shared table is cleared before Fill so a reload replaces its rows
                    ' instead of appending to them. When conPK loaded the key, matching rows would
                    ' otherwise be updated in place.
                    If guardarDS Then
                        If DsComun.Tables(queTabla) IsNot Nothing AndAlso DsComun.Tables(queTabla).Rows.Count > 0 Then
                            DsComun.Tables(queTabla).Clear()
                        End If
                        adaptador.Fill(DsComun, queTabla)
                        tResp = DsComun.Tables(queTabla)
                    Else
                        adaptador.Fill(tResp)
                    End If
                End Using
            Catch ex As Exception
                MsgBox("Ha ocurrido un error al obtener la tabla desde la base de datos.", MsgBoxStyle.Critical)
                SalvarError("ClassBD :: ObtenerTabla" + ControlChars.NewLine + comandoSql + ControlChars.NewLine + ex.Message)
            End Try
        End Using
        Return tResp
    End Function

End Class
