' Runs the program's SQL texts and stored procedures against one database and hands back
' DataTables, scalars or row counts. Each public entry point builds a provider command with
' NewCommand, opens its own connection through OpenConnection and disposes both before returning.
' The shared _factory and _connectionString pair is filled once, either by Configure or lazily by
' EnsureConfigured on the first query, and every later call reuses it. Reads asked to cache go
' through Fill, which looks up and stores copies in CacheConnect under a key built from the text
' and parameter values. After each command runs, CopyBack writes output parameter values into the
' caller's SqlParameter objects.
Imports System.Configuration
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Threading.Tasks

Namespace ESSConnect

    ''' <summary>
    ''' Every SQL text of the program goes through here. The connection string and the provider come from the
    ''' program's App.config: connectionStrings entry "ESSConnect" (else the last entry), its providerName is looked
    ''' up in DbProviderFactories (System.Data.SqlClient in production).
    ''' A read with isCache = True is kept for its expiry (see CacheConnect).
    ''' </summary>
    Public Class Connect

        ''' <summary>
        ''' Looked up first in connectionStrings and also quoted in the error thrown when no entry
        ''' can be found.
        ''' </summary>
        Public Const ConnectionName As String = "ESSConnect"

        ''' <summary>
        ''' Doubles as the "already configured" flag for EnsureConfigured, so it and
        ''' _connectionString must always be set together, and only through Configure.
        ''' </summary>
        Private Shared _factory As DbProviderFactory
        Private Shared _connectionString As String

        ''' <summary>Sets the provider and connection string by hand instead of App.config (e.g. a loader or test).</summary>
        Public Shared Sub Configure(providerName As String, connectionString As String)
            ' GetFactory throws for a provider name that is not registered, before either field
            ' changes, so a failed call leaves any earlier configuration in place.
            _factory = DbProviderFactories.GetFactory(providerName)
            _connectionString = connectionString
        End Sub

        Private Shared Sub EnsureConfigured()
            ' Once a factory exists the configuration file is never read again, so a Configure
            ' call made before the first query overrides App.config for the rest of the process.
            If _factory IsNot Nothing Then Return
            Dim cs As ConnectionStringSettings = ConfigurationManager.ConnectionStrings(ConnectionName)
            ' With no entry named ConnectionName, the entry with the highest index is used; an
            ' empty collection leaves cs as Nothing and falls through to the exception.
            If cs Is Nothing AndAlso ConfigurationManager.ConnectionStrings.Count > 0 Then
                cs = ConfigurationManager.ConnectionStrings(ConfigurationManager.ConnectionStrings.Count - 1)
            End If
            If cs Is Nothing Then Throw New ConfigurationErrorsException("No connection string """ & ConnectionName & """ in the configuration file.")
            ' An entry without a providerName is treated as System.Data.SqlClient.
            Configure(If(String.IsNullOrEmpty(cs.ProviderName), "System.Data.SqlClient", cs.ProviderName), cs.ConnectionString)
        End Sub

        ''' <summary>An open connection to the program's database.</summary>
        Public Shared Function OpenConnection() As DbConnection
            EnsureConfigured()
            ' Every call creates and opens a new connection that the caller owns and must dispose;
            ' all callers in this class wrap it in Using.
            Dim cn As DbConnection = _factory.CreateConnection()
            cn.ConnectionString = _connectionString
            cn.Open()
            Return cn
        End Function

        ''' <summary>
        ''' Rebuilds each caller SqlParameter as a parameter of the configured provider, so callers
        ''' can pass SqlParameter even when the factory is not SqlClient; only the name, direction,
        ''' value and, for null values, the DbType are carried over.
        ''' </summary>
        Private Shared Function NewCommand(cn As DbConnection, text As String, type As CommandType, params As IEnumerable(Of SqlParameter)) As DbCommand
            Dim cmd As DbCommand = cn.CreateCommand()
            cmd.CommandText = text
            cmd.CommandType = type
            ' 600 seconds for every command, reads and writes alike.
            cmd.CommandTimeout = 600
            If params IsNot Nothing Then
                For Each sp In params
                    ' Nothing entries are skipped, which lets SelectTableSP wrap a single
                    ' parameter that may be Nothing.
                    If sp Is Nothing Then Continue For
                    Dim p As DbParameter = cmd.CreateParameter()
                    ' Adds the "@" prefix when missing, e.g. "ID_lop" becomes "@ID_lop"; CopyBack
                    ' applies the same rule so it finds the parameter again.
                    p.ParameterName = If(sp.ParameterName.StartsWith("@"), sp.ParameterName, "@" & sp.ParameterName)
                    p.Direction = sp.Direction
                    ' Both Nothing and DBNull are sent as DBNull, typed by the caller's DbType so
                    ' the provider still knows the parameter's type.
                    If sp.Value Is Nothing OrElse TypeOf sp.Value Is DBNull Then
                        p.DbType = sp.DbType
                        p.Value = DBNull.Value
                    Else
                        p.Value = sp.Value
                    End If
                    cmd.Parameters.Add(p)
                Next
            End If
            Return cmd
        End Function

        ''' <summary>Hands output parameters' values back to the caller's SqlParameters.</summary>
        Private Shared Sub CopyBack(cmd As DbCommand, params As IEnumerable(Of SqlParameter))
            ' Only parameters that are not plain Input get a value back; a name the command does
            ' not hold is ignored rather than raising.
            If params Is Nothing Then Return
            For Each sp In params
                If sp Is Nothing OrElse sp.Direction = ParameterDirection.Input Then Continue For
                Dim name = If(sp.ParameterName.StartsWith("@"), sp.ParameterName, "@" & sp.ParameterName)
                ' Must run after the reader is closed, because the provider fills output and
                ' return values only once all result sets have been consumed.
                If cmd.Parameters.Contains(name) Then sp.Value = cmd.Parameters(name).Value
            Next
        End Sub

        ''' <summary>
        ''' Decides by whitespace inside the trimmed name: "sp_GetLop" runs as a stored procedure,
        ''' while "EXEC sp_GetLop 5" or "SELECT 1" contain a space and run as text.
        ''' </summary>
        Private Shared Function CommandTypeOf(spName As String) As CommandType
            Return If(spName.Trim().IndexOfAny({" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}) >= 0, CommandType.Text, CommandType.StoredProcedure)
        End Function

        Private Shared Function CacheKey(text As String, params As IEnumerable(Of SqlParameter)) As String
            Dim key = text
            If params IsNot Nothing Then
                For Each sp In params
                    If sp IsNot Nothing Then key &= ControlChars.Lf & sp.ParameterName & "=" & Convert.ToString(sp.Value)
                Next
            End If
            Return key
        End Function

        ''' <summary>Runs the command and returns its first result set (with columns) as a DataTable.</summary>
        Private Shared Function Fill(text As String, type As CommandType, params As IEnumerable(Of SqlParameter), isCache As Boolean, expiry As CacheConnect.CacheExpiryTime) As DataTable
            ' Stays Nothing when caching is off, which also stops the store at the end of the
            ' method.
            Dim key As String = Nothing
            ' Expiry values of 0 (None, NoCache, _0_Second) turn caching off even when isCache is
            ' True.
            If isCache AndAlso expiry > 0 Then
                key = CacheKey(text, params)
                ' CacheConnect.GetTable returns a copy, so a caller may change the returned table
                ' without affecting other readers.
                Dim cached = CacheConnect.GetTable(key)
                If cached IsNot Nothing Then Return cached
            End If
            Dim dt As New DataTable()
            Using cn = OpenConnection(), cmd = NewCommand(cn, text, type, params)
                Using rd = cmd.ExecuteReader()
                    ' Skips any leading result sets that have no columns, so the first set that
                    ' does have columns is the one loaded.
                    Do While rd.FieldCount = 0
                        If Not rd.NextResult() Then Exit Do
                    Loop
                    ' When no result set has columns, an empty DataTable with no columns is
                    ' returned and, if caching is on, cached.
                    If rd.FieldCount > 0 Then
                        For i = 0 To rd.FieldCount - 1
                            Dim name = rd.GetName(i)
                            ' Blank names become "Column" plus the 1-based position, e.g. the
                            ' third unnamed column is "Column3".
                            If String.IsNullOrEmpty(name) Then name = "Column" & (i + 1)
                            Dim colName = name, n = 1
                            ' Duplicates get a counter suffix: three columns named "Ten" become
                            ' "Ten", "Ten1" and "Ten2".
                            While dt.Columns.Contains(colName)
                                colName = name & n : n += 1
                            End While
                            dt.Columns.Add(colName, rd.GetFieldType(i))
                        Next
                        ' One buffer is reused for every row; Rows.Add copies the values into the
                        ' new row, so overwriting it on the next Read does not change earlier
                        ' rows.
                        Dim values(rd.FieldCount - 1) As Object
                        ' Suspends notifications, index upkeep and constraint checks until
                        ' EndLoadData, which is cheaper for large result sets.
                        dt.BeginLoadData()
                        While rd.Read()
                            rd.GetValues(values)
                            dt.Rows.Add(values)
                        End While
                        dt.EndLoadData()
                        ' Marks every loaded row as Unchanged, so the table does not look like a
                        ' set of pending inserts.
                        dt.AcceptChanges()
                    End If
                    ' Drains the remaining result sets so that output and return values reach the
                    ' command before CopyBack reads them.
                    Do While rd.NextResult()
                    Loop
                End Using
                CopyBack(cmd, params)
            End Using
            ' Runs only after a successful read, so a query that throws is never cached; PutTable
            ' stores its own copy, so the table returned here is not shared with the cache.
            If key IsNot Nothing Then CacheConnect.PutTable(key, dt, expiry)
            Return dt
        End Function

        ' ---- SELECT texts -------------------------------------------------------------------------------------

        Public Shared Function SelectTable(sql As String, Optional isCache As Boolean = False,
                                           Optional CacheExpiryTime As CacheConnect.CacheExpiryTime = CacheConnect.CacheExpiryTime.Default) As DataTable
            Return Fill(sql, CommandType.Text, Nothing, isCache, CacheExpiryTime)
        End Function

        Public Shared Function SelectTable(sql As String, expiryTime As CacheConnect.CacheExpiryTime) As DataTable
            Return Fill(sql, CommandType.Text, Nothing, False, expiryTime)
        End Function

        Public Shared Function SelectTable(sql As String, params As SqlParameter(), Optional isCache As Boolean = False,
                                           Optional CacheExpiryTime As CacheConnect.CacheExpiryTime = CacheConnect.CacheExpiryTime.Default) As DataTable
            Return Fill(sql, CommandType.Text, params, isCache, CacheExpiryTime)
        End Function

        Public Shared Function SelectTableAsync(sql As String, Optional isCache As Boolean = False,
                                                Optional CacheExpiryTime As CacheConnect.CacheExpiryTime = CacheConnect.CacheExpiryTime.Default) As Task(Of DataTable)
            ' Runs Fill on a thread-pool thread; any error is raised when the task is awaited or
            ' its Result is read.
            Return Task.Run(Function() Fill(sql, CommandType.Text, Nothing, isCache, CacheExpiryTime))
        End Function

        ' ---- stored procedures ---------------------------------------------------------------------------------

        Public Shared Function SelectTableSP(spName As String, ParamArray params As SqlParameter()) As DataTable
            ' This overload never caches, whatever the procedure returns.
            Return Fill(spName, CommandTypeOf(spName), params, False, CacheConnect.CacheExpiryTime.None)
        End Function

        Public Shared Function SelectTableSP(spName As String, params As SqlParameter(), isCache As Boolean,
                                             Optional CacheExpiryTime As CacheConnect.CacheExpiryTime = CacheConnect.CacheExpiryTime.Default) As DataTable
            Return Fill(spName, CommandTypeOf(spName), params, isCache, CacheExpiryTime)
        End Function

        Public Shared Function SelectTableSP(spName As String, param As SqlParameter, isCache As Boolean,
                                             Optional CacheExpiryTime As CacheConnect.CacheExpiryTime = CacheConnect.CacheExpiryTime.Default) As DataTable
            ' A single parameter is wrapped in an array; if it is Nothing, NewCommand skips it and
            ' the procedure runs without parameters.
            Return Fill(spName, CommandTypeOf(spName), {param}, isCache, CacheExpiryTime)
        End Function

        Public Shared Function SelectTableSP(spName As String, isCache As Boolean,
                                             Optional CacheExpiryTime As CacheConnect.CacheExpiryTime = CacheConnect.CacheExpiryTime.Default) As DataTable
            Return Fill(spName, CommandTypeOf(spName), Nothing, isCache, CacheExpiryTime)
        End Function

        ''' <summary>Runs a procedure; returns the first value of its first result set (e.g. the new ID), else the rows affected.</summary>
        Public Shared Function ExecuteSP(spName As String, ParamArray params As SqlParameter()) As Object
            ' Walks every result set but keeps only the first value of the first row of the first
            ' set that has a row; e.g. a procedure that inserts and then selects the new ID
            ' returns that ID. A NULL in that cell is kept as DBNull, because only Nothing counts
            ' as "not found".
            Using cn = OpenConnection(), cmd = NewCommand(cn, spName, CommandTypeOf(spName), params)
                Dim result As Object = Nothing
                Using rd = cmd.ExecuteReader()
                    Do
                        If result Is Nothing AndAlso rd.FieldCount > 0 AndAlso rd.Read() Then result = rd.GetValue(0)
                    Loop While rd.NextResult()
                    ' When no result set yields a row, the rows-affected count is returned
                    ' instead, e.g. 3 for an UPDATE that changed three rows; the reader reports -1
                    ' when no statement changed rows.
                    If result Is Nothing Then result = rd.RecordsAffected
                End Using
                CopyBack(cmd, params)
                Return result
            End Using
        End Function

        ' ---- other statements ---------------------------------------------------------------------------------

        ''' <summary>Runs a statement batch; returns the number of rows affected.</summary>
        Public Shared Function Execute(sql As String, ParamArray params As SqlParameter()) As Integer
            Using cn = OpenConnection(), cmd = NewCommand(cn, sql, CommandType.Text, params)
                ' Returns the provider's rows-affected count for the whole batch.
                Dim n = cmd.ExecuteNonQuery()
                CopyBack(cmd, params)
                Return n
            End Using
        End Function

        ''' <summary>Runs a batch; returns the first value of its first result set (e.g. SELECT @@IDENTITY after an INSERT).</summary>
        Public Shared Function ExecuteScalar(sql As String, ParamArray params As SqlParameter()) As Object
            Using cn = OpenConnection(), cmd = NewCommand(cn, sql, CommandType.Text, params)
                ' Returns Nothing when the batch yields no rows, and DBNull when the first cell is
                ' NULL.
                Dim v = cmd.ExecuteScalar()
                CopyBack(cmd, params)
                Return v
            End Using
        End Function

        ''' <summary>Appends the rows of a table to the database table of the given name (columns matched by name).</summary>
        Public Shared Sub WriteToTable(dt As DataTable, tableName As String)
            ' A Nothing or column-less table inserts nothing and opens no connection.
            If dt Is Nothing OrElse dt.Columns.Count = 0 Then Return
            Dim cols = dt.Columns.Cast(Of DataColumn)().ToList()
            ' Names are bracketed and any "]" inside them is doubled, e.g. table "a]b" becomes
            ' "[a]]b]"; values are bound as @p0..@pN-1 in the DataTable's column order.
            Dim sql = "INSERT INTO [" & tableName.Replace("]", "]]") & "] (" &
                String.Join(", ", cols.Select(Function(c) "[" & c.ColumnName.Replace("]", "]]") & "]")) & ") VALUES (" &
                String.Join(", ", cols.Select(Function(c, i) "@p" & i)) & ")"
            ' All inserts share one transaction; if any row fails, the exception skips Commit and
            ' disposing the uncommitted transaction rolls back every earlier insert.
            Using cn = OpenConnection(), tr = cn.BeginTransaction()
                For Each row As DataRow In dt.Rows
                    ' Deleted rows are skipped; reading their current values would throw.
                    If row.RowState = DataRowState.Deleted Then Continue For
                    ' A new command is built for each row, binding the row's value of each column
                    ' to @p0..@pN-1; names already start with "@", so NewCommand leaves them as
                    ' they are.
                    Using cmd = NewCommand(cn, sql, CommandType.Text, cols.Select(Function(c, i) New SqlParameter("@p" & i, row(c))))
                        ' Commands on a connection with an open local transaction must be enlisted
                        ' in it explicitly, or SqlClient refuses to run them.
                        cmd.Transaction = tr
                        cmd.ExecuteNonQuery()
                    End Using
                Next
                tr.Commit()
            End Using
        End Sub

    End Class

End Namespace
