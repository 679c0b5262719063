' Stand-in for the SQL Server ADO.NET provider (System.Data.SqlClient): a DbProviderFactory registered in App.config
' whose commands take T-SQL, rewrite it to PostgreSQL (TSqlBatch) and run it through Npgsql on a local PostgreSQL.
' The connection string is Npgsql's (Host=127.0.0.1;Port=...;Database=...;Username=...). Its connections read a date
' text day first, as the school's server does (dateformat dmy).
Imports System.Data.Common
Imports Npgsql

Namespace SqlServerStandIn

    ''' <summary>
    ''' Gives no command builder or connection-string builder. Those factory methods keep the base
    ''' class's null, whereas SqlClientFactory returns working ones.
    ''' </summary>
    Public NotInheritable Class SqlServerFactory
        Inherits DbProviderFactory
        Public Shared ReadOnly Instance As New SqlServerFactory()
        Public Overrides Function CreateConnection() As DbConnection
            Return New SqlServerConnection()
        End Function
        Public Overrides Function CreateCommand() As DbCommand
            Return New SqlServerCommand()
        End Function
        Public Overrides Function CreateParameter() As DbParameter
            Return New SqlServerParameter()
        End Function
        Public Overrides Function CreateDataAdapter() As DbDataAdapter
            Return New SqlServerDataAdapter()
        End Function
    End Class

    ''' <summary>
    ''' Has none of SqlException's Number, Errors or Class, so a handler that tests SQL Server error
    ''' numbers finds nothing to test.
    ''' </summary>
    Public Class SqlServerException
        Inherits DbException
        Public Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class SqlServerConnection
        Inherits DbConnection

        Friend ReadOnly Pg As New NpgsqlConnection()
        Friend CurrentTransaction As SqlServerTransaction

        Public Sub New()
        End Sub
        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return Pg.ConnectionString
            End Get
            Set(value As String)
                Pg.ConnectionString = value
            End Set
        End Property
        Public Overrides ReadOnly Property Database As String
            Get
                Return Pg.Database
            End Get
        End Property
        Public Overrides ReadOnly Property DataSource As String
            Get
                Return Pg.DataSource
            End Get
        End Property
        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' Reports PostgreSQL's version behind a prefix, not SQL Server's dotted
                ' major.minor.build number, so code that parses ServerVersion gets other text.
                Return "PostgreSQL " & Pg.ServerVersion
            End Get
        End Property
        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return Pg.State
            End Get
        End Property
        Public Overrides Sub ChangeDatabase(databaseName As String)
            ' Npgsql changes database by reopening its own connection, which skips this class's
            ' Open, so the DMY date style is not set again. SQL Server switches on the same
            ' session.
            Pg.ChangeDatabase(databaseName)
        End Sub
        Public Overrides Sub Open()
            Pg.Open()
            PgSetup.Ensure(Pg)
            ' the school's server (dateformat dmy) reads a date text without a CONVERT style day first
            Using cmd As New NpgsqlCommand("SET DateStyle = 'ISO, DMY'", Pg)
                cmd.ExecuteNonQuery()
            End Using
        End Sub
        Public Overrides Sub Close()
            Pg.Close()
        End Sub
        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            CurrentTransaction = New SqlServerTransaction(Me, Pg.BeginTransaction(If(isolationLevel = IsolationLevel.Unspecified, IsolationLevel.ReadCommitted, isolationLevel)))
            Return CurrentTransaction
        End Function
        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New SqlServerCommand() With {.Connection = Me}
        End Function
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Pg.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class SqlServerTransaction
        Inherits DbTransaction
        Private ReadOnly _cn As SqlServerConnection
        Friend ReadOnly Pg As NpgsqlTransaction
        Friend Sub New(cn As SqlServerConnection, tr As NpgsqlTransaction)
            _cn = cn : Pg = tr
        End Sub
        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return Pg.IsolationLevel
            End Get
        End Property
        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                ' Still returns the connection after Commit or Rollback, where
                ' SqlTransaction.Connection becomes null.
                Return _cn
            End Get
        End Property
        Public Overrides Sub Commit()
            Pg.Commit() : _cn.CurrentTransaction = Nothing
        End Sub
        Public Overrides Sub Rollback()
            Pg.Rollback() : _cn.CurrentTransaction = Nothing
        End Sub
    End Class

    Public Class SqlServerParameter
        Inherits DbParameter
        Public Overrides Property DbType As DbType = DbType.String
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property Value As Object
        Public Overrides Sub ResetDbType()
            DbType = DbType.String
        End Sub
    End Class

    Public Class SqlServerParameterCollection
        Inherits DbParameterCollection
        Private ReadOnly _items As New List(Of DbParameter)
        Private Shared Function Bare(name As String) As String
            Return If(name, "").TrimStart("@"c).ToLowerInvariant()
        End Function
        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property
        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _items
            End Get
        End Property
        Public Overrides Function Add(value As Object) As Integer
            ' Accepts any DbParameter, even one already held by another collection, whereas
            ' SqlParameterCollection throws for that or for a non-SqlParameter.
            _items.Add(DirectCast(value, DbParameter))
            Return _items.Count - 1
        End Function
        Public Overrides Sub AddRange(values As Array)
            For Each v In values : Add(v) : Next
        End Sub
        Public Overrides Sub Clear()
            _items.Clear()
        End Sub
        Public Overrides Function Contains(value As Object) As Boolean
            Return _items.Contains(TryCast(value, DbParameter))
        End Function
        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function
        Public Overrides Sub CopyTo(array As Array, index As Integer)
            DirectCast(_items, ICollection).CopyTo(array, index)
        End Sub
        Public Overrides Function GetEnumerator() As IEnumerator
            Return _items.GetEnumerator()
        End Function
        Public Overrides Function IndexOf(value As Object) As Integer
            Return _items.IndexOf(TryCast(value, DbParameter))
        End Function
        Public Overrides Function IndexOf(parameterName As String) As Integer
            ' Names match ignoring case and a leading @, so @Id and id find the same parameter.
            ' SqlParameterCollection compares the names as given.
            Return _items.FindIndex(Function(p) Bare(p.ParameterName) = Bare(parameterName))
        End Function
        Public Overrides Sub Insert(index As Integer, value As Object)
            _items.Insert(index, DirectCast(value, DbParameter))
        End Sub
        Public Overrides Sub Remove(value As Object)
            ' A parameter or name that the collection lacks is ignored here, whereas
            ' SqlParameterCollection throws.
            _items.Remove(TryCast(value, DbParameter))
        End Sub
        Public Overrides Sub RemoveAt(index As Integer)
            _items.RemoveAt(index)
        End Sub
        Public Overrides Sub RemoveAt(parameterName As String)
            Dim i = IndexOf(parameterName)
            If i >= 0 Then _items.RemoveAt(i)
        End Sub
        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return _items(index)
        End Function
        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Dim i = IndexOf(parameterName)
            ' A missing name gives Nothing here, and setting one adds it, whereas
            ' SqlParameterCollection throws IndexOutOfRangeException for a name it lacks.
            Return If(i >= 0, _items(i), Nothing)
        End Function
        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            _items(index) = value
        End Sub
        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            Dim i = IndexOf(parameterName)
            If i >= 0 Then _items(i) = value Else _items.Add(value)
        End Sub
    End Class

    Public Class SqlServerCommand
        Inherits DbCommand
        Private ReadOnly _params As New SqlServerParameterCollection()
        Private _cn As SqlServerConnection
        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource
        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _cn
            End Get
            Set(value As DbConnection)
                _cn = DirectCast(value, SqlServerConnection)
            End Set
        End Property
        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _params
            End Get
        End Property
        Protected Overrides Property DbTransaction As DbTransaction
        ''' <summary>
        ''' Does nothing, so a running batch cannot be stopped, whereas SqlCommand.Cancel asks the
        ''' server to stop it.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub
        Public Overrides Sub Prepare()
        End Sub
        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SqlServerParameter()
        End Function

        ''' <summary>Runs the T-SQL batch (or the procedure of that name); collects its result sets.</summary>
        Private Function Run() As TSqlBatch
            ' The command's Transaction is never checked. While the connection has a transaction
            ' open, a command without one runs inside it, where SqlCommand throws
            ' InvalidOperationException.
            If _cn Is Nothing OrElse _cn.State <> ConnectionState.Open Then Throw New InvalidOperationException("The connection is not open.")
            Dim b As New TSqlBatch(_cn.Pg) With {.Timeout = CommandTimeout}
            Dim ps = _params.Cast(Of DbParameter)().ToList()
            If CommandType = CommandType.StoredProcedure Then
                b.RunProcedure(CommandText, ps)
            Else
                b.RunText(CommandText, ps)
            End If
            Return b
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            ' The whole batch has run, and all its result sets are in memory, before the reader is
            ' returned. The behaviour flags, CloseConnection among them, are ignored. SqlClient
            ' streams rows and honours those flags.
            Dim b = Run()
            Return New SqlServerDataReader(b.Results, b.RowsAffected)
        End Function
        Public Overrides Function ExecuteNonQuery() As Integer
            Return Run().RowsAffected
        End Function
        Public Overrides Function ExecuteScalar() As Object
            Dim b = Run()
            If b.Results.Count = 0 OrElse b.Results(0).Rows.Count = 0 Then Return Nothing
            Return b.Results(0).Rows(0)(0)
        End Function
    End Class

    ''' <summary>Reads the result sets that a batch produced (already materialized).</summary>
    Public Class SqlServerDataReader
        Inherits DbDataReader
        Private ReadOnly _inner As DataTableReader
        Private ReadOnly _affected As Integer
        Private ReadOnly _empty As Boolean
        Friend Sub New(tables As List(Of DataTable), affected As Integer)
            _empty = tables.Count = 0
            _inner = New DataTableReader(If(_empty, {New DataTable()}, tables.ToArray()))
            _affected = affected
        End Sub
        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property
        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return If(_empty, 0, _inner.FieldCount)
            End Get
        End Property
        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return Not _empty AndAlso _inner.HasRows
            End Get
        End Property
        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _inner.IsClosed
            End Get
        End Property
        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return _affected
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return _inner(ordinal)
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return _inner(name)
            End Get
        End Property
        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return _inner.GetBoolean(ordinal)
        End Function
        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return _inner.GetByte(ordinal)
        End Function
        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer() As Byte, bufferOffset As Integer, length As Integer) As Long
            Return _inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return _inner.GetChar(ordinal)
        End Function
        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer() As Char, bufferOffset As Integer, length As Integer) As Long
            Return _inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            Return _inner.GetDataTypeName(ordinal)
        End Function
        Public Overrides Function GetDateTime(ordinal As Integer) As DateTime
            Return _inner.GetDateTime(ordinal)
        End Function
        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return _inner.GetDecimal(ordinal)
        End Function
        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return _inner.GetDouble(ordinal)
        End Function
        Public Overrides Function GetEnumerator() As IEnumerator
            Return _inner.GetEnumerator()
        End Function
        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Return _inner.GetFieldType(ordinal)
        End Function
        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return _inner.GetFloat(ordinal)
        End Function
        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return _inner.GetGuid(ordinal)
        End Function
        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return _inner.GetInt16(ordinal)
        End Function
        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return _inner.GetInt32(ordinal)
        End Function
        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return _inner.GetInt64(ordinal)
        End Function
        Public Overrides Function GetName(ordinal As Integer) As String
            Return _inner.GetName(ordinal)
        End Function
        Public Overrides Function GetOrdinal(name As String) As Integer
            Return _inner.GetOrdinal(name)
        End Function
        Public Overrides Function GetSchemaTable() As DataTable
            Return If(_empty, Nothing, _inner.GetSchemaTable())
        End Function
        Public Overrides Function GetString(ordinal As Integer) As String
            Return _inner.GetString(ordinal)
        End Function
        Public Overrides Function GetValue(ordinal As Integer) As Object
            Return _inner.GetValue(ordinal)
        End Function
        Public Overrides Function GetValues(values() As Object) As Integer
            Return _inner.GetValues(values)
        End Function
        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return _inner.IsDBNull(ordinal)
        End Function
        Public Overrides Function NextResult() As Boolean
            Return Not _empty AndAlso _inner.NextResult()
        End Function
        Public Overrides Function Read() As Boolean
            Return Not _empty AndAlso _inner.Read()
        End Function
        Public Overrides Sub Close()
            _inner.Close()
        End Sub
    End Class

    Public Class SqlServerDataAdapter
        Inherits DbDataAdapter
    End Class

End Namespace
