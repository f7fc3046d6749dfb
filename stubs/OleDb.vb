' STAND-IN: sustituye al motor de Access (Microsoft ACE OLE DB), que no existe fuera de Windows.
' Solo tiene las clases y miembros de System.Data.OleDb que usa ClassBD, y pasa el trabajo a
' SQLite (Mono.Data.Sqlite). El proyecto la compila solo cuando no se construye en Windows.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Private Const ProveedorServido As String = "Microsoft.ACE.OLEDB.12.0"
        Private ReadOnly cadena As String
        Friend Sqlite As SqliteConnection

        Public Sub New(ByVal cadenaConexion As String)
            cadena = cadenaConexion
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                If Sqlite Is Nothing Then Return ConnectionState.Closed
                Return Sqlite.State
            End Get
        End Property

        Public Sub Open()
            Dim partes As New Common.DbConnectionStringBuilder With {.ConnectionString = cadena}
            Dim proveedor As String = CStr(If(partes.ContainsKey("Provider"), partes("Provider"), ""))
            ' Only the ACE 12.0 provider named in the connection string is accepted here; any
            ' other name, or none, fails with the not-registered message, whereas the real class
            ' opens any OLE DB provider installed on the machine.
            If Not String.Equals(proveedor, ProveedorServido, StringComparison.OrdinalIgnoreCase) Then
                Throw New InvalidOperationException(String.Format("The '{0}' provider is not registered on the local machine.", proveedor))
            End If
            ' Access toma las rutas con "\"; SQLite no.
            Dim ruta As String = CStr(partes("Data Source")).Replace("\"c, IO.Path.DirectorySeparatorChar)
            If Not IO.File.Exists(ruta) Then
                ' A missing database file raises InvalidOperationException in this stub; with the
                ' real ACE provider the same case surfaces as an OleDbException from the engine.
                Throw New InvalidOperationException(String.Format("Could not find file '{0}'.", ruta))
            End If
            Try
                AbrirSqlite(ruta)
            Catch ex As Exception When TypeOf ex Is DllNotFoundException OrElse TypeOf ex Is IO.FileNotFoundException OrElse TypeOf ex Is TypeLoadException OrElse TypeOf ex Is TypeInitializationException
                Throw New InvalidOperationException(String.Format("The '{0}' provider is not registered on the local machine.", proveedor), ex)
            End Try
        End Sub

        Private Sub AbrirSqlite(ByVal ruta As String)
            Sqlite = New SqliteConnection("Data Source=" & ruta & ";FailIfMissing=True")
            Sqlite.Open()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Sqlite.BeginTransaction())
        End Function

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbTransaction
        Friend ReadOnly Sqlite As SqliteTransaction

        Friend Sub New(ByVal transaccion As SqliteTransaction)
            Sqlite = transaccion
        End Sub

        Public Sub Commit()
            Sqlite.Commit()
        End Sub

        Public Sub Rollback()
            Sqlite.Rollback()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String = ""
        Public Property Value As Object
        Public Property DbType As DbType = DbType.Object
    End Class

    Public Class OleDbParameterCollection
        Inherits Collections.ObjectModel.Collection(Of OleDbParameter)

        Public Shadows Function Add(ByVal parametro As OleDbParameter) As OleDbParameter
            MyBase.Add(parametro)
            Return parametro
        End Function

        Public Function AddWithValue(ByVal nombre As String, ByVal valor As Object) As OleDbParameter
            Return Add(New OleDbParameter With {.ParameterName = nombre, .Value = valor})
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String = ""
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal sql As String, ByVal conexion As OleDbConnection)
            CommandText = sql
            Connection = conexion
        End Sub

        ''' <summary>
        ''' Pasa el SQL de Access al de SQLite y enlaza los parámetros por posición, como OLE DB.
        ''' </summary>
        Friend Function CrearSqlite() As SqliteCommand
            Dim sql As String = Text.RegularExpressions.Regex.Replace(CommandText, "DELETE\s+\*\s+FROM", "DELETE FROM", Text.RegularExpressions.RegexOptions.IgnoreCase)
            sql = Text.RegularExpressions.Regex.Replace(sql, "@@IDENTITY", "last_insert_rowid()", Text.RegularExpressions.RegexOptions.IgnoreCase)
            sql = Text.RegularExpressions.Regex.Replace(sql, "@\w+", "?")
            Dim cmd As New SqliteCommand(sql, Connection.Sqlite)
            If Transaction IsNot Nothing Then cmd.Transaction = Transaction.Sqlite
            For Each p As OleDbParameter In Parameters
                Dim parametro As New SqliteParameter With {.Value = p.Value}
                If p.DbType <> DbType.Object Then parametro.DbType = p.DbType
                cmd.Parameters.Add(parametro)
            Next
            Return cmd
        End Function

        Public Function ExecuteScalar() As Object
            Using cmd As SqliteCommand = CrearSqlite()
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = CrearSqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private ReadOnly comando As OleDbCommand
        Friend Constructor As OleDbCommandBuilder
        Public Property MissingSchemaAction As MissingSchemaAction = MissingSchemaAction.Add

        Public Sub New(ByVal comandoSeleccion As OleDbCommand)
            comando = comandoSeleccion
        End Sub

        Public Sub New(ByVal sql As String, ByVal conexion As OleDbConnection)
            comando = New OleDbCommand(sql, conexion)
        End Sub

        ' Como el de OLE DB, abre la conexión si está cerrada y la vuelve a cerrar al terminar.
        Private Function Ejecutar(Of T)(ByVal trabajo As Func(Of SqliteDataAdapter, T)) As T
            Dim abrir As Boolean = comando.Connection.State = ConnectionState.Closed
            If abrir Then comando.Connection.Open()
            Try
                Using interno As New SqliteDataAdapter(comando.CrearSqlite())
                    interno.MissingSchemaAction = MissingSchemaAction
                    If Constructor Is Nothing Then Return trabajo(interno)
                    Using cb As New SqliteCommandBuilder(interno)
                        cb.ConflictOption = Constructor.ConflictOption
                        Return trabajo(interno)
                    End Using
                End Using
            Finally
                If abrir Then comando.Connection.Close()
            End Try
        End Function

        Public Function Fill(ByVal ds As DataSet, ByVal tabla As String) As Integer
            Return Ejecutar(Function(a) a.Fill(ds, tabla))
        End Function

        Public Function Fill(ByVal dt As DataTable) As Integer
            Return Ejecutar(Function(a) a.Fill(dt))
        End Function

        Public Function Update(ByVal ds As DataSet, ByVal tabla As String) As Integer
            Return Ejecutar(Function(a) a.Update(ds, tabla))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbCommandBuilder
        Implements IDisposable

        Public Property ConflictOption As ConflictOption = ConflictOption.CompareAllSearchableValues

        Public Sub New(ByVal adaptador As OleDbDataAdapter)
            adaptador.Constructor = Me
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
