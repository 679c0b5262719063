' Stand-in for SQL Server (T-SQL) on PostgreSQL: runs a T-SQL batch. Plain statements are rewritten
' (TSqlRewriter) and sent one by one through Npgsql; the procedural part (DECLARE, SET @x, IF/ELSE, WHILE,
' BEGIN/END, RETURN, EXEC of a stored procedure) is carried out here, variables being Npgsql parameters.
' CREATE PROCEDURE stores the T-SQL body in table sqlserver_procs; EXEC runs it by name.
' CREATE FUNCTION becomes a PostgreSQL function (TSqlFunctions).
Imports System.Data.Common
Imports System.Reflection
Imports Npgsql
Imports NpgsqlTypes

Namespace SqlServerStandIn

    ''' <summary>Creates the helper functions once per database and process; keeps the column-name spellings.</summary>
    Public Module PgSetup
        Private ReadOnly _done As New HashSet(Of String)
        Private Const HelpersVersion = 12
        ''' <summary>lower-case name -> spelling of the schema (CREATE TABLE texts).</summary>
        Public ReadOnly Names As New Dictionary(Of String, String)
        ''' <summary>lower-case column name -> its PostgreSQL type, for the names that the schema's tables give one type.</summary>
        Public ReadOnly Types As New Dictionary(Of String, String)

        Public Sub Ensure(pg As NpgsqlConnection)
            Dim key = pg.Host & ":" & pg.Port & "/" & pg.Database
            SyncLock _done
                If _done.Contains(key) Then Return
                Using cmd As New NpgsqlCommand("SELECT prosrc FROM pg_proc WHERE proname = 'sqlserver_helpers_version'", pg)
                    If Convert.ToString(cmd.ExecuteScalar()).Trim() <> "SELECT " & HelpersVersion Then
                        Dim sql As String
                        Using s = Assembly.GetExecutingAssembly().GetManifestResourceStream("PgHelpers.sql"), rd As New IO.StreamReader(s)
                            sql = rd.ReadToEnd()
                        End Using
                        Using c2 As New NpgsqlCommand(sql, pg)
                            c2.ExecuteNonQuery()
                        End Using
                    End If
                End Using
                Using cmd As New NpgsqlCommand("ALTER DATABASE """ & pg.Database & """ SET search_path = public, pg_catalog; SET search_path = public, pg_catalog", pg)
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd As New NpgsqlCommand("SELECT lname, name FROM sqlserver_names", pg), rd = cmd.ExecuteReader()
                    SyncLock Names
                        While rd.Read()
                            Names(rd.GetString(0)) = rd.GetString(1)
                        End While
                    End SyncLock
                End Using
                Using cmd As New NpgsqlCommand("SELECT a.attname, min(y.typname) FROM pg_attribute a JOIN pg_class c ON c.oid = a.attrelid JOIN pg_type y ON y.oid = a.atttypid " &
                                               "WHERE c.relnamespace = 'public'::regnamespace AND c.relkind = 'r' AND a.attnum > 0 AND NOT a.attisdropped GROUP BY a.attname HAVING count(DISTINCT y.typname) = 1", pg), rd = cmd.ExecuteReader()
                    SyncLock Types
                        While rd.Read()
                            Types(rd.GetString(0)) = rd.GetString(1)
                        End While
                    End SyncLock
                End Using
                _done.Add(key)
            End SyncLock
        End Sub

        Public Sub AddNames(pg As NpgsqlConnection, spellings As IEnumerable(Of String))
            For Each n In spellings.Distinct(StringComparer.OrdinalIgnoreCase)
                Dim l = TSqlRewriter.AsciiLower(n)
                Using cmd As New NpgsqlCommand("INSERT INTO sqlserver_names (lname, name) VALUES (@l, @n) ON CONFLICT (lname) DO UPDATE SET name = excluded.name", pg)
                    cmd.Parameters.AddWithValue("l", l)
                    cmd.Parameters.AddWithValue("n", n)
                    cmd.ExecuteNonQuery()
                End Using
                SyncLock Names
                    Names(l) = n
                End SyncLock
            Next
        End Sub
    End Module

    Friend Class Stmt
        Public Kind As String            ' SQL, IF, WHILE, BLOCK, NOOP, or the keyword (DECLARE, SET, RETURN, EXEC, PRINT, ...)
        Public Toks As List(Of Tok)      ' statement tokens, or the condition of IF/WHILE
        Public Body As List(Of Stmt)
        Public ThenS As Stmt
        Public ElseS As Stmt
    End Class

    Friend Class VarInfo
        Public Value As Object = DBNull.Value
        Public PgType As String
        Public Param As DbParameter
    End Class

    Public Class TSqlBatch

        Private Enum Flow
            Normal
            [Return]
            Break
            [Continue]
        End Enum

        Private ReadOnly _pg As NpgsqlConnection
        Private _vars As New Dictionary(Of String, VarInfo)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _rw As New TSqlRewriter()
        Private ReadOnly _tempTables As New List(Of String)
        Private ReadOnly _identityInsert As New HashSet(Of String)
        Private _returnValue As Object
        Private Shared _tempSeq As Integer

        Public ReadOnly Results As New List(Of DataTable)
        Public RowsAffected As Integer = -1
        Public Timeout As Integer = 30

        Public Sub New(pg As NpgsqlConnection)
            _pg = pg
            SetRowCount(0)
        End Sub

        Friend ReadOnly Property ConnectionForNames As NpgsqlConnection
            Get
                Return _pg
            End Get
        End Property

        ' ================================================================ entry points

        Public Sub RunText(text As String, params As IEnumerable(Of DbParameter))
            BindParams(params)
            Try
                RunBatch(text)
            Finally
                Cleanup()
            End Try
            CopyOut(params)
        End Sub

        Public Sub RunProcedure(name As String, params As IEnumerable(Of DbParameter))
            Try
                Dim args As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                For Each p In params
                    If p.Direction = ParameterDirection.ReturnValue Then Continue For
                    args(p.ParameterName.TrimStart("@"c)) = If(p.Value, DBNull.Value)
                Next
                Dim outs = CallProcedure(name, Nothing, args)
                For Each p In params
                    If p.Direction = ParameterDirection.ReturnValue Then
                        p.Value = If(_returnValue, 0)
                    ElseIf p.Direction <> ParameterDirection.Input AndAlso outs.ContainsKey(p.ParameterName.TrimStart("@"c)) Then
                        p.Value = outs(p.ParameterName.TrimStart("@"c))
                    End If
                Next
            Finally
                Cleanup()
            End Try
        End Sub

        Private Sub BindParams(params As IEnumerable(Of DbParameter))
            If params Is Nothing Then Return
            For Each p In params
                _vars(p.ParameterName.TrimStart("@"c)) = New VarInfo With {.Value = If(p.Value, DBNull.Value), .Param = p, .PgType = PgTypeOf(p.DbType)}
            Next
        End Sub

        Private Sub CopyOut(params As IEnumerable(Of DbParameter))
            If params Is Nothing Then Return
            For Each p In params
                If p.Direction <> ParameterDirection.Input AndAlso _vars.ContainsKey(p.ParameterName.TrimStart("@"c)) Then p.Value = _vars(p.ParameterName.TrimStart("@"c)).Value
            Next
        End Sub

        Private Sub Cleanup()
            For Each t In _identityInsert.ToList()
                Try
                    FixIdentity(t)
                Catch
                End Try
            Next
            For Each t In _tempTables
                Try
                    Using cmd As New NpgsqlCommand("DROP TABLE IF EXISTS " & t, _pg) : cmd.ExecuteNonQuery() : End Using
                Catch
                End Try
            Next
            _tempTables.Clear()
        End Sub

        Private Shared Function PgTypeOf(t As DbType) As String
            Select Case t
                Case DbType.Int32, DbType.UInt16 : Return "integer"
                Case DbType.Int64, DbType.UInt32, DbType.UInt64 : Return "bigint"
                Case DbType.Int16, DbType.Byte, DbType.SByte : Return "smallint"
                Case DbType.Boolean : Return "boolean"
                Case DbType.Decimal, DbType.Currency, DbType.VarNumeric : Return "numeric"
                Case DbType.Double : Return "double precision"
                Case DbType.Single : Return "real"
                Case DbType.Date : Return "date"
                Case DbType.DateTime, DbType.DateTime2 : Return "timestamp"
                Case DbType.Time : Return "time"
                Case DbType.Binary : Return "bytea"
                Case Else : Return Nothing
            End Select
        End Function

        ' ================================================================ batches

        Private Sub RunBatch(text As String)
            Dim t = TSqlLexer.Tokenize(text)
            If t.Count = 0 Then Return
            ' CREATE [OR ALTER] PROCEDURE / FUNCTION / VIEW / TRIGGER take the whole batch
            Dim c = 0
            If t(0).Is_("CREATE", "ALTER") Then
                c = 1
                If t.Count > 2 AndAlso t(1).Is_("OR") Then c = 3
                If c < t.Count Then
                    Select Case t(c).Kw
                        Case "PROC", "PROCEDURE" : CreateProcedure(t, c + 1) : Return
                        Case "FUNCTION" : TSqlFunctions.Create(Me, t, c + 1) : Return
                        Case "VIEW" : CreateView(t, c + 1) : Return
                        ' CREATE TRIGGER returns without creating anything, so no trigger ever
                        ' fires. SQL Server would create the trigger and run it on the table's
                        ' changes.
                        Case "TRIGGER" : Return
                    End Select
                End If
            End If
            ' a batch that starts with a bare procedure name runs it: "PLAN_X_LoadAll" or "PLAN_X @a, @b"
            If t(0).Kind = TokKind.Word AndAlso Not Starters.Contains(t(0).Kw) AndAlso Not t(0).Is_("MERGE") AndAlso
               (t.Count = 1 OrElse t(1).Text = "." OrElse t(1).Kind = TokKind.Var OrElse t(1).Kind = TokKind.Str OrElse t(1).Kind = TokKind.Num) Then
                t.Insert(0, New Tok(TokKind.Word, "EXEC"))
            End If
            Dim i = 0
            Dim stmts = ParseList(t, i, False)
            ExecList(stmts)
        End Sub

        ' ================================================================ parsing

        Private Shared ReadOnly Starters As New HashSet(Of String) From {
            "SELECT", "INSERT", "UPDATE", "DELETE", "DECLARE", "SET", "IF", "ELSE", "BEGIN", "END", "WHILE", "RETURN", "EXEC", "EXECUTE",
            "TRUNCATE", "CREATE", "ALTER", "DROP", "WITH", "PRINT", "MERGE", "BREAK", "CONTINUE", "RAISERROR", "THROW", "USE", "COMMIT", "ROLLBACK", "GO"}

        Friend Shared Function ParseList(t As List(Of Tok), ByRef i As Integer, untilEnd As Boolean) As List(Of Stmt)
            Dim list As New List(Of Stmt)
            While i < t.Count
                If t(i).Kind = TokKind.Op AndAlso t(i).Text = ";" Then i += 1 : Continue While
                If t(i).Is_("GO") Then i += 1 : Continue While
                If untilEnd AndAlso t(i).Is_("END") Then i += 1 : Exit While
                list.Add(ParseOne(t, i))
            End While
            Return list
        End Function

        Private Shared Function ParseOne(t As List(Of Tok), ByRef i As Integer) As Stmt
            Dim kw = t(i).Kw
            Select Case kw
                Case "BEGIN"
                    ' BEGIN TRANSACTION becomes a no-op here, and so do COMMIT and ROLLBACK below.
                    ' SQL Server opens a transaction, and a ROLLBACK there undoes the changes made
                    ' since it began. In this stub, every statement's changes stay.
                    If i + 1 < t.Count AndAlso t(i + 1).Is_("TRAN", "TRANSACTION", "DISTRIBUTED") Then
                        i += 2
                        If i < t.Count AndAlso t(i).Is_("TRANSACTION") Then i += 1
                        If i < t.Count AndAlso t(i).Kind = TokKind.Word AndAlso Not Starters.Contains(t(i).Kw) Then i += 1
                        Return New Stmt With {.Kind = "NOOP"}
                    End If
                    ' Only the TRY part is kept and the CATCH part is dropped, so an error raised
                    ' in the TRY part propagates to the caller. In SQL Server such an error passes
                    ' control to the CATCH block instead.
                    If i + 1 < t.Count AndAlso t(i + 1).Is_("TRY", "CATCH") Then
                        ' BEGIN TRY ... END TRY BEGIN CATCH ... END CATCH: run the TRY part
                        Dim isCatch = t(i + 1).Is_("CATCH")
                        i += 2
                        Dim body As New List(Of Stmt)
                        While i < t.Count AndAlso Not (t(i).Is_("END") AndAlso i + 1 < t.Count AndAlso t(i + 1).Is_("TRY", "CATCH"))
                            If t(i).Text = ";" Then i += 1 : Continue While
                            body.Add(ParseOne(t, i))
                        End While
                        i += 2
                        Return If(isCatch, New Stmt With {.Kind = "NOOP"}, New Stmt With {.Kind = "BLOCK", .Body = body})
                    End If
                    i += 1
                    Return New Stmt With {.Kind = "BLOCK", .Body = ParseList(t, i, True)}
                Case "COMMIT", "ROLLBACK"
                    i += 1
                    If i < t.Count AndAlso t(i).Is_("TRAN", "TRANSACTION", "WORK") Then i += 1
                    If i < t.Count AndAlso t(i).Kind = TokKind.Word AndAlso Not Starters.Contains(t(i).Kw) Then i += 1
                    Return New Stmt With {.Kind = "NOOP"}
                Case "IF", "WHILE"
                    i += 1
                    Dim s As New Stmt With {.Kind = kw, .Toks = ReadUntilStarter(t, i)}
                    If i < t.Count Then s.ThenS = ParseOne(t, i)
                    While i < t.Count AndAlso t(i).Text = ";" : i += 1 : End While
                    If kw = "IF" AndAlso i < t.Count AndAlso t(i).Is_("ELSE") Then
                        i += 1
                        s.ElseS = ParseOne(t, i)
                    End If
                    Return s
                Case "BREAK", "CONTINUE"
                    i += 1
                    Return New Stmt With {.Kind = kw}
                Case "DECLARE", "SET", "RETURN", "PRINT", "EXEC", "EXECUTE", "RAISERROR", "THROW", "USE"
                    Return New Stmt With {.Kind = If(kw = "EXECUTE", "EXEC", kw), .Toks = ReadStatement(t, i)}
                Case Else
                    Return New Stmt With {.Kind = "SQL", .Toks = ReadStatement(t, i)}
            End Select
        End Function

        ''' <summary>An IF/WHILE condition: the tokens up to the next statement keyword at the top level.</summary>
        Private Shared Function ReadUntilStarter(t As List(Of Tok), ByRef i As Integer) As List(Of Tok)
            Dim o As New List(Of Tok), d = 0, caseD = 0
            While i < t.Count
                Dim k = t(i)
                If k.Kind = TokKind.Op Then
                    If k.Text = "(" Then d += 1
                    If k.Text = ")" Then d -= 1
                ElseIf k.Is_("CASE") Then
                    caseD += 1
                ElseIf k.Is_("END") AndAlso caseD > 0 Then
                    caseD -= 1 : o.Add(k) : i += 1 : Continue While
                End If
                If d = 0 AndAlso caseD = 0 AndAlso o.Count > 0 AndAlso k.Kind = TokKind.Word AndAlso Starters.Contains(k.Kw) Then Exit While
                o.Add(k) : i += 1
            End While
            Return o
        End Function

        ''' <summary>One statement: its first token and what follows up to the next statement start.</summary>
        Private Shared Function ReadStatement(t As List(Of Tok), ByRef i As Integer) As List(Of Tok)
            Dim o As New List(Of Tok) From {t(i)}
            Dim first = t(i).Kw
            Dim verb = If(first = "WITH", Nothing, first)
            Dim seenSelect = first = "SELECT", seenSet = False, seenValues = False
            Dim d = 0, caseD = 0
            i += 1
            If first = "BREAK" OrElse first = "CONTINUE" Then Return o
            While i < t.Count
                Dim k = t(i)
                If k.Kind = TokKind.Op Then
                    If k.Text = "(" Then d += 1
                    If k.Text = ")" Then d -= 1
                    If k.Text = ";" AndAlso d = 0 Then Exit While
                    o.Add(k) : i += 1 : Continue While
                End If
                Dim kw = k.Kw
                If kw = "CASE" Then caseD += 1
                If kw = "END" AndAlso caseD > 0 Then
                    caseD -= 1 : o.Add(k) : i += 1 : Continue While
                End If
                If d = 0 AndAlso kw = "VALUES" Then seenValues = True
                If d = 0 AndAlso caseD = 0 AndAlso kw IsNot Nothing AndAlso Starters.Contains(kw) Then
                    Dim prev = o(o.Count - 1)
                    Dim prevKw = prev.Kw
                    Dim cont = False
                    If (prevKw = "ON" AndAlso (kw = "DELETE" OrElse kw = "UPDATE")) OrElse (prevKw = "FOR" AndAlso kw = "UPDATE") Then cont = True
                    If kw = "SET" AndAlso (prevKw = "DELETE" OrElse prevKw = "UPDATE") AndAlso o.Count > 1 AndAlso o(o.Count - 2).Is_("ON") Then cont = True
                    If kw = "IF" AndAlso prev.Is_("TABLE", "VIEW", "PROCEDURE", "PROC", "FUNCTION", "INDEX") Then cont = True
                    If kw = "ELSE" AndAlso caseD > 0 Then cont = True
                    If kw = "ALTER" AndAlso first = "ALTER" AndAlso i + 1 < t.Count AndAlso t(i + 1).Is_("COLUMN") Then cont = True
                    If kw = "WITH" AndAlso i + 1 < t.Count AndAlso (t(i + 1).Text = "(" OrElse t(i + 1).Is_("TIES", "CHECK")) Then cont = True
                    If kw = "SET" AndAlso verb = "UPDATE" AndAlso Not seenSet Then cont = True : seenSet = True
                    If kw = "SELECT" Then
                        If prev.Is_("UNION", "ALL", "EXCEPT", "INTERSECT") OrElse prev.Text = "(" Then cont = True
                        If verb = "INSERT" AndAlso Not seenSelect AndAlso Not seenValues Then cont = True
                        If (first = "CREATE" OrElse first = "ALTER") AndAlso prev.Is_("AS") Then cont = True
                    End If
                    If first = "WITH" AndAlso verb Is Nothing AndAlso (kw = "SELECT" OrElse kw = "INSERT" OrElse kw = "UPDATE" OrElse kw = "DELETE") Then
                        cont = True : verb = kw
                    End If
                    If Not cont Then Exit While
                    If kw = "SELECT" Then seenSelect = True
                End If
                o.Add(k) : i += 1
            End While
            Return o
        End Function

        ' ================================================================ execution

        Private Function ExecList(stmts As List(Of Stmt)) As Flow
            For Each s In stmts
                Dim f = Exec(s)
                If f <> Flow.Normal Then Return f
            Next
            Return Flow.Normal
        End Function

        Private Function Exec(s As Stmt) As Flow
            Select Case s.Kind
                ' PRINT and USE do nothing in this stub. SQL Server sends PRINT text to the client
                ' as an informational message, and USE switches the current database.
                Case "NOOP", "PRINT", "USE" : Return Flow.Normal
                Case "BLOCK" : Return ExecList(s.Body)
                Case "BREAK" : Return Flow.Break
                Case "CONTINUE" : Return Flow.Continue
                Case "IF"
                    If EvalCond(s.Toks) Then
                        If s.ThenS IsNot Nothing Then Return Exec(s.ThenS)
                    ElseIf s.ElseS IsNot Nothing Then
                        Return Exec(s.ElseS)
                    End If
                    Return Flow.Normal
                Case "WHILE"
                    Dim guard = 0
                    While EvalCond(s.Toks)
                        guard += 1
                        ' This cap of one million iterations exists only in the stub; SQL Server
                        ' puts no such limit on a WHILE loop.
                        If guard > 1000000 Then Throw New SqlServerException("WHILE loop does not end", Nothing)
                        Dim f = Exec(s.ThenS)
                        If f = Flow.Break Then Exit While
                        If f = Flow.Return Then Return f
                    End While
                    Return Flow.Normal
                Case "DECLARE" : ExecDeclare(s.Toks) : Return Flow.Normal
                Case "SET" : ExecSet(s.Toks) : Return Flow.Normal
                Case "RETURN"
                    If s.Toks.Count > 1 Then _returnValue = Eval(s.Toks.Skip(1).ToList())
                    Return Flow.Return
                ' RAISERROR and THROW always end the batch, using the first string literal as the
                ' message and ignoring severity, state and format arguments. In SQL Server, a
                ' RAISERROR of severity 10 or lower is only informational and execution goes on.
                ' SQL Server also fills the message's % placeholders from the arguments.
                Case "RAISERROR", "THROW"
                    Dim msg = s.Toks.FirstOrDefault(Function(x) x.Kind = TokKind.Str)
                    Throw New SqlServerException(If(msg IsNot Nothing, msg.Text, "Error raised by the batch"), Nothing)
                Case "EXEC" : ExecExec(s.Toks) : Return Flow.Normal
                Case Else : ExecSql(s.Toks) : Return Flow.Normal
            End Select
        End Function

        Private Function EvalCond(cond As List(Of Tok)) As Boolean
            Dim q As New List(Of Tok) From {New Tok(TokKind.Word, "SELECT"), New Tok(TokKind.Word, "CASE"), New Tok(TokKind.Word, "WHEN")}
            q.AddRange(cond)
            q.AddRange({New Tok(TokKind.Word, "THEN"), New Tok(TokKind.Num, "1"), New Tok(TokKind.Word, "ELSE"), New Tok(TokKind.Num, "0"), New Tok(TokKind.Word, "END")})
            Dim dt = Query(q, False)
            Return dt.Rows.Count > 0 AndAlso Convert.ToInt32(dt.Rows(0)(0)) = 1
        End Function

        Private Function Eval(expr As List(Of Tok)) As Object
            If expr.Count = 0 Then Return DBNull.Value
            Dim q As New List(Of Tok) From {New Tok(TokKind.Word, "SELECT")}
            q.AddRange(expr)
            Dim dt = Query(q, False)
            Return If(dt.Rows.Count > 0, dt.Rows(0)(0), DBNull.Value)
        End Function

        Private Sub ExecDeclare(t As List(Of Tok))
            For Each it In SplitArgs(t, 1, t.Count)
                If it.Count = 0 OrElse it(0).Kind <> TokKind.Var Then Continue For
                Dim name = it(0).Text.Substring(1)
                Dim j = 1
                If j < it.Count AndAlso it(j).Is_("AS") Then j += 1
                If j < it.Count AndAlso it(j).Is_("TABLE") Then
                    Dim open = j + 1
                    Dim close = CloseParen(it, open)
                    _tempSeq += 1
                    Dim tn = "tv_" & TSqlRewriter.AsciiLower(name) & "_" & _tempSeq
                    Dim defs = _rw.ColumnDefs(it, open + 1, close, Nothing)
                    RunPg("CREATE TEMP TABLE " & tn & " (" & defs & ")", Nothing)
                    _tempTables.Add(tn)
                    _rw.TableVars(TSqlRewriter.AsciiLower(name)) = tn
                    Continue For
                End If
                Dim v As New VarInfo With {.PgType = TSqlRewriter.MapType(it, j)}
                _vars(name) = v
                If j < it.Count AndAlso it(j).Text = "=" Then v.Value = Coerce(Eval(it.Skip(j + 1).ToList()), v.PgType)
            Next
        End Sub

        Private Sub ExecSet(t As List(Of Tok))
            If t.Count < 2 Then Return
            If t(1).Kind <> TokKind.Var Then
                ' SET NOCOUNT ON, SET IDENTITY_INSERT t ON|OFF, ...
                If t(1).Is_("IDENTITY_INSERT") AndAlso t.Count >= 4 Then
                    Dim tb = TSqlRewriter.AsciiLower(TSqlRewriter.StripDbo(t.Skip(2).Take(t.Count - 3).ToList()).Last().Text)
                    If t(t.Count - 1).Is_("OFF") Then FixIdentity(tb) Else _identityInsert.Add(tb)
                End If
                ' Other SET options, such as NOCOUNT or ANSI_NULLS, are ignored, so RowsAffected
                ' keeps counting after SET NOCOUNT ON. With SQL Server, NOCOUNT ON suppresses the
                ' counts, and ExecuteNonQuery then gives -1.
                Return
            End If
            Dim name = t(1).Text.Substring(1)
            If Not _vars.ContainsKey(name) Then Throw New SqlServerException("Must declare the scalar variable """ & t(1).Text & """.", Nothing)
            Dim v = _vars(name)
            Dim expr = t.Skip(3).ToList()
            Dim op = t(2).Text
            If op = "+=" OrElse op = "-=" Then
                expr = {t(1), New Tok(TokKind.Op, op.Substring(0, 1)), New Tok(TokKind.Op, "(")}.Concat(expr).Concat({New Tok(TokKind.Op, ")")}).ToList()
            End If
            v.Value = Coerce(Eval(expr), v.PgType)
        End Sub

        Private Shared Function Coerce(value As Object, pgType As String) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull OrElse pgType Is Nothing Then Return value
            ' A value that fails to convert is kept unchanged in its old type. SQL Server raises a
            ' conversion error when the value assigned to a typed variable or parameter cannot be
            ' converted.
            Try
                Select Case True
                    Case pgType = "integer" : Return If(TypeOf value Is String AndAlso CStr(value).Trim() = "", 0, Convert.ToInt32(value))
                    Case pgType = "bigint" : Return Convert.ToInt64(value)
                    Case pgType = "smallint" : Return Convert.ToInt16(value)
                    Case pgType = "boolean" : Return Convert.ToBoolean(value)
                    Case pgType.StartsWith("numeric") : Return Convert.ToDecimal(value)
                    Case pgType = "double precision" : Return Convert.ToDouble(value)
                    Case pgType.StartsWith("varchar") OrElse pgType.StartsWith("text") : Return Convert.ToString(value)
                    Case pgType = "timestamp" OrElse pgType = "date" : Return Convert.ToDateTime(value)
                End Select
            Catch
            End Try
            Return value
        End Function

        ''' <summary>SELECT/INSERT/UPDATE/DELETE/... statements; SELECT @x = ... assigns the last row's values.</summary>
        Private Sub ExecSql(t As List(Of Tok))
            ' SELECT [TOP n] @x = ... assigns
            Dim vi = 1
            If t.Count > 2 AndAlso t(1).Is_("TOP") Then vi = If(t(2).Text = "(", CloseParen(t, 2) + 1, 3)
            If t(0).Is_("SELECT") AndAlso t.Count > vi + 1 AndAlso t(vi).Kind = TokKind.Var AndAlso t(vi + 1).Text = "=" Then
                Dim iFrom = -1, d = 0
                For j = vi To t.Count - 1
                    If t(j).Text = "(" AndAlso t(j).Kind = TokKind.Op Then d += 1
                    If t(j).Text = ")" AndAlso t(j).Kind = TokKind.Op Then d -= 1
                    If d = 0 AndAlso t(j).Is_("FROM", "WHERE", "ORDER", "GROUP") Then iFrom = j : Exit For
                Next
                If iFrom < 0 Then iFrom = t.Count
                Dim targets As New List(Of String)
                Dim q As List(Of Tok) = t.Take(vi).ToList()
                For Each part In SplitArgs(t, vi, iFrom)
                    targets.Add(part(0).Text.Substring(1))
                    If q.Count > vi Then q.Add(New Tok(TokKind.Op, ","))
                    q.AddRange(part.Skip(2))
                Next
                q.AddRange(t.Skip(iFrom))
                Dim dt = Query(q, False)
                If dt.Rows.Count > 0 Then
                    Dim last = dt.Rows(dt.Rows.Count - 1)
                    For c = 0 To targets.Count - 1
                        If Not _vars.ContainsKey(targets(c)) Then Throw New SqlServerException("Must declare the scalar variable ""@" & targets(c) & """.", Nothing)
                        _vars(targets(c)).Value = Coerce(last(c), _vars(targets(c)).PgType)
                    Next
                End If
                SetRowCount(dt.Rows.Count)
                Return
            End If
            If t(0).Is_("CREATE") AndAlso t.Count > 2 AndAlso t(1).Is_("TABLE") Then CreateTable(t) : Return
            If t(0).Is_("ALTER") AndAlso t.Count > 3 AndAlso t(1).Is_("TABLE") Then AlterTable(t) : Return
            If t(0).Is_("CREATE") AndAlso t.Any(Function(x) x.Is_("INDEX")) Then
                Dim c = TSqlRewriter.CleanConstraint(t)
                Dim ix = c.FindIndex(Function(x) x.Is_("INCLUDE"))
                If ix > 0 Then c.RemoveRange(ix, CloseParen(c, ix + 1) - ix + 1)
                RunPg(_rw.Statement(c), Nothing) : Return
            End If
            Query(t, True)
        End Sub

        Private Sub SetRowCount(n As Integer)
            _vars("rowcount__") = New VarInfo With {.Value = n, .PgType = "integer"}
        End Sub

        ''' <summary>Rewrites and runs one statement; a statement with columns adds a result set when keep is True.</summary>
        Friend Function Query(t As List(Of Tok), keep As Boolean) As DataTable
            _rw.UsedVars.Clear()
            Dim sql = _rw.Statement(t)
            Dim dt = RunPg(sql, t)
            If keep AndAlso dt.Columns.Count > 0 Then Results.Add(dt)
            Return dt
        End Function

        ''' <summary>Runs PostgreSQL text with the used @variables as parameters; returns the rows (empty table if none).</summary>
        Friend Function RunPg(sql As String, source As List(Of Tok)) As DataTable
            Using cmd As New NpgsqlCommand(sql, _pg)
                cmd.CommandTimeout = Timeout
                For Each v In _rw.UsedVars
                    If Not _vars.ContainsKey(v) Then Throw New SqlServerException("Must declare the scalar variable ""@" & v & """.", Nothing)
                    cmd.Parameters.Add(ToNpgsql(v, _vars(v)))
                Next
                Dim dt As New DataTable()
                Try
                    Using rd = cmd.ExecuteReader()
                        If rd.FieldCount > 0 Then
                            Dim rows As New List(Of Object())
                            While rd.Read()
                                Dim vals(rd.FieldCount - 1) As Object
                                rd.GetValues(vals)
                                rows.Add(vals)
                            End While
                            For c = 0 To rd.FieldCount - 1
                                Dim ft = rd.GetFieldType(c)
                                ' A bigint column whose values all fit in 32 bits comes back typed
                                ' as Integer. SQL Server returns a bigint column as Long whatever
                                ' its values are.
                                If ft Is GetType(Long) AndAlso rows.All(Function(r) TypeOf r(c) Is DBNull OrElse (CLng(r(c)) <= Integer.MaxValue AndAlso CLng(r(c)) >= Integer.MinValue)) Then
                                    ft = GetType(Integer)
                                    For Each r In rows
                                        If Not TypeOf r(c) Is DBNull Then r(c) = CInt(r(c))
                                    Next
                                End If
                                If ft.IsArray AndAlso ft IsNot GetType(Byte()) Then ft = GetType(Object)
                                Dim nm = ResultName(rd.GetName(c), source)
                                Dim unique = nm, n = 1
                                While nm <> "" AndAlso dt.Columns.Contains(unique)
                                    unique = nm & n : n += 1
                                End While
                                dt.Columns.Add(If(nm = "", "Column" & (c + 1), unique), ft)
                            Next
                            dt.BeginLoadData()
                            For Each r In rows : dt.Rows.Add(r) : Next
                            dt.EndLoadData()
                            dt.AcceptChanges()
                            SetRowCount(rows.Count)
                        Else
                            If rd.RecordsAffected >= 0 Then
                                RowsAffected = Math.Max(RowsAffected, 0) + rd.RecordsAffected
                                SetRowCount(rd.RecordsAffected)
                            End If
                        End If
                    End Using
                Catch ex As PostgresException
                    Throw New SqlServerException(ex.MessageText & If(ex.Detail IsNot Nothing, " (" & ex.Detail & ")", "") & " -- PostgreSQL text: " & sql, ex)
                End Try
                Return dt
            End Using
        End Function

        ''' <summary>The column name as the T-SQL text (else the schema) spells it; "" for unnamed expressions.</summary>
        Private Shared Function ResultName(pgName As String, source As List(Of Tok)) As String
            If pgName = "?column?" Then Return ""
            If source IsNot Nothing Then
                Dim found As String = Nothing
                For j = 0 To source.Count - 1
                    Dim k = source(j)
                    If (k.Kind = TokKind.Word OrElse k.Kind = TokKind.QName) AndAlso TSqlRewriter.AsciiLower(k.Text) = pgName Then
                        Dim isCall = j + 1 < source.Count AndAlso source(j + 1).Text = "(" AndAlso k.Kind = TokKind.Word
                        If isCall Then Continue For
                        If j > 0 AndAlso source(j - 1).Is_("AS") Then Return k.Text
                        If found Is Nothing Then found = k.Text
                    End If
                Next
                If found IsNot Nothing Then Return found
            End If
            SyncLock Names
                If Names.ContainsKey(pgName) Then Return Names(pgName)
            End SyncLock
            If source IsNot Nothing AndAlso {"case", "coalesce", "exists", "concat", "string_agg", "stuff", "getdate", "scope_identity", "cast", "count", "sum", "max", "min", "avg"}.Contains(pgName) Then Return ""
            Return pgName
        End Function

        Private Shared Function ToNpgsql(name As String, v As VarInfo) As NpgsqlParameter
            Dim p As New NpgsqlParameter With {.ParameterName = name}
            Dim val = v.Value
            If val Is Nothing OrElse TypeOf val Is DBNull Then
                p.Value = DBNull.Value
                p.NpgsqlDbType = NpgsqlDbTypeOf(v.PgType)
                Return p
            End If
            Select Case True
                Case TypeOf val Is String, TypeOf val Is Char, TypeOf val Is Guid
                    p.NpgsqlDbType = NpgsqlDbType.Text : p.Value = val.ToString()
                Case TypeOf val Is Byte, TypeOf val Is SByte
                    p.Value = Convert.ToInt16(val)
                Case TypeOf val Is UInt16, TypeOf val Is UInt32
                    p.Value = Convert.ToInt64(val)
                Case TypeOf val Is DateTime
                    p.NpgsqlDbType = NpgsqlDbType.Timestamp : p.Value = DateTime.SpecifyKind(CDate(val), DateTimeKind.Unspecified)
                Case TypeOf val Is Integer, TypeOf val Is Long, TypeOf val Is Short, TypeOf val Is Boolean, TypeOf val Is Decimal,
                     TypeOf val Is Double, TypeOf val Is Single, TypeOf val Is Byte(), TypeOf val Is TimeSpan
                    p.Value = val
                Case TypeOf val Is [Enum]
                    p.Value = Convert.ChangeType(val, [Enum].GetUnderlyingType(val.GetType()))
                Case Else
                    p.NpgsqlDbType = NpgsqlDbType.Text : p.Value = val.ToString()
            End Select
            Return p
        End Function

        Private Shared Function NpgsqlDbTypeOf(pgType As String) As NpgsqlDbType
            If pgType Is Nothing Then Return NpgsqlDbType.Unknown
            Select Case True
                Case pgType = "integer" : Return NpgsqlDbType.Integer
                Case pgType = "bigint" : Return NpgsqlDbType.Bigint
                Case pgType = "smallint" : Return NpgsqlDbType.Smallint
                Case pgType = "boolean" : Return NpgsqlDbType.Boolean
                Case pgType.StartsWith("numeric") : Return NpgsqlDbType.Numeric
                Case pgType = "double precision" : Return NpgsqlDbType.Double
                Case pgType = "real" : Return NpgsqlDbType.Real
                Case pgType = "timestamp" : Return NpgsqlDbType.Timestamp
                Case pgType = "date" : Return NpgsqlDbType.Date
                Case pgType = "time" : Return NpgsqlDbType.Time
                Case pgType = "bytea" : Return NpgsqlDbType.Bytea
                Case pgType.StartsWith("varchar") OrElse pgType.StartsWith("text") : Return NpgsqlDbType.Text
                Case Else : Return NpgsqlDbType.Unknown
            End Select
        End Function

        Private Sub FixIdentity(table As String)
            _identityInsert.Remove(table)
            Dim dt = RunPg("SELECT a.attname FROM pg_attribute a WHERE a.attrelid = to_regclass('" & table & "') AND a.attidentity <> ''", Nothing)
            For Each r As DataRow In dt.Rows
                Dim col = CStr(r(0))
                RunPg("SELECT setval(pg_get_serial_sequence('" & table & "', '" & col & "'), coalesce((SELECT max(""" & col & """) FROM " & table & "), 0) + 1, false)", Nothing)
            Next
        End Sub

        ' ================================================================ DDL

        Private Sub CreateTable(t As List(Of Tok))
            t = TSqlRewriter.StripDbo(t)
            Dim open = t.FindIndex(Function(x) x.Kind = TokKind.Op AndAlso x.Text = "(")
            Dim close = CloseParen(t, open)
            Dim nameToks = t.Skip(2).Take(open - 2).ToList()
            Dim names As New List(Of String)
            For Each nt In nameToks
                If nt.Kind = TokKind.Word OrElse nt.Kind = TokKind.QName Then names.Add(nt.Text.TrimStart("#"c))
            Next
            Dim defs = _rw.ColumnDefs(t, open + 1, close, names)
            Dim isTemp = nameToks.Any(Function(x) x.Text.StartsWith("#"))
            RunPg("CREATE " & If(isTemp, "TEMP ", "") & "TABLE " & _rw.Render(nameToks) & " (" & defs & ")", Nothing)
            PgSetup.AddNames(_pg, names)
        End Sub

        Private Sub AlterTable(t As List(Of Tok))
            t = TSqlRewriter.StripDbo(t)
            Dim tn = _rw.Render({t(2)}.ToList())
            Dim j = 3
            Dim kw = t(j).Kw
            If kw = "ADD" AndAlso j + 1 < t.Count AndAlso Not t(j + 1).Is_("CONSTRAINT", "PRIMARY", "FOREIGN", "UNIQUE", "CHECK") Then
                Dim names As New List(Of String)
                _rw.ColumnDefs(t, j + 1, t.Count, names)
                For Each part In SplitArgs(t, j + 1, t.Count)
                    Dim one = _rw.ColumnDefs(part, 0, part.Count, Nothing)
                    ' IF NOT EXISTS turns the adding of a column that already exists into a silent
                    ' no-op, whereas SQL Server rejects a duplicate column name with an error.
                    RunPg("ALTER TABLE " & tn & " ADD COLUMN IF NOT EXISTS " & one, Nothing)
                Next
                PgSetup.AddNames(_pg, names)
                Return
            End If
            If kw = "ALTER" AndAlso t(j + 1).Is_("COLUMN") Then
                Dim col = _rw.Render({t(j + 2)}.ToList())
                Dim k = j + 3
                Dim ty = TSqlRewriter.MapType(t, k, True)
                RunPg("ALTER TABLE " & tn & " ALTER COLUMN " & col & " TYPE " & ty, Nothing)
                If k < t.Count AndAlso t(k).Is_("NOT") Then RunPg("ALTER TABLE " & tn & " ALTER COLUMN " & col & " SET NOT NULL", Nothing)
                If k < t.Count AndAlso t(k).Is_("NULL") Then RunPg("ALTER TABLE " & tn & " ALTER COLUMN " & col & " DROP NOT NULL", Nothing)
                Return
            End If
            ' ADD CONSTRAINT DF_x DEFAULT (v) FOR col
            Dim iDef = t.FindIndex(Function(x) x.Is_("DEFAULT"))
            Dim iFor = t.FindIndex(Function(x) x.Is_("FOR"))
            If kw = "ADD" AndAlso iDef > 0 AndAlso iFor > iDef Then
                RunPg("ALTER TABLE " & tn & " ALTER COLUMN " & _rw.Render({t(iFor + 1)}.ToList()) & " SET DEFAULT " & _rw.Render(_rw.RW(t, iDef + 1, iFor)), Nothing)
                Return
            End If
            Dim c = TSqlRewriter.CleanConstraint(t)
            RunPg(_rw.Render(_rw.RW(c, 0, c.Count)), Nothing)
        End Sub

        Private Sub CreateView(t As List(Of Tok), i As Integer)
            t = TSqlRewriter.StripDbo(t)
            Dim asAt = t.FindIndex(i, Function(x) x.Is_("AS"))
            Dim name = _rw.Render(t.Skip(i).Take(asAt - i).ToList())
            Dim body = t.Skip(asAt + 1).ToList()
            ' Dropping first lets CREATE VIEW replace a view of the same name. In SQL Server, a
            ' plain CREATE VIEW fails when that view already exists.
            RunPg("DROP VIEW IF EXISTS " & name, Nothing)
            RunPg("CREATE VIEW " & name & " AS " & _rw.Statement(body), Nothing)
            PgSetup.AddNames(_pg, body.Where(Function(x) x.Kind = TokKind.Word OrElse x.Kind = TokKind.QName).Select(Function(x) x.Text))
        End Sub

        ' ================================================================ stored procedures

        Private Class ProcParam
            Public Name As String
            Public PgType As String
            Public DefaultToks As List(Of Tok)
            Public IsOutput As Boolean
        End Class

        Private Shared ReadOnly _procCache As New Dictionary(Of String, Tuple(Of List(Of ProcParam), List(Of Tok)))

        Private Sub CreateProcedure(t As List(Of Tok), i As Integer)
            Dim nameToks As New List(Of Tok)
            While i < t.Count AndAlso Not (t(i).Kind = TokKind.Var OrElse t(i).Is_("AS") OrElse t(i).Text = "(" OrElse t(i).Is_("WITH"))
                nameToks.Add(t(i)) : i += 1
            End While
            Dim name = TSqlRewriter.AsciiLower(TSqlRewriter.StripDbo(nameToks).Last().Text)
            Dim asAt = -1, d = 0
            For j = i To t.Count - 1
                If t(j).Text = "(" AndAlso t(j).Kind = TokKind.Op Then d += 1
                If t(j).Text = ")" AndAlso t(j).Kind = TokKind.Op Then d -= 1
                If d = 0 AndAlso t(j).Is_("AS") AndAlso (j + 1 >= t.Count OrElse Not (j > 0 AndAlso t(j - 1).Kind = TokKind.Var)) Then asAt = j : Exit For
            Next
            If asAt < 0 Then Throw New SqlServerException("CREATE PROCEDURE " & name & ": AS not found", Nothing)
            Dim header = String.Join(" ", t.Skip(i).Take(asAt - i).Select(Function(x) Serialize(x)))
            Dim body = String.Join(" ", t.Skip(asAt + 1).Select(Function(x) Serialize(x)))
            ' The upsert lets a plain CREATE PROCEDURE replace an existing procedure of the same
            ' name. In SQL Server, CREATE PROCEDURE without OR ALTER fails when the name is
            ' already taken.
            Using cmd As New NpgsqlCommand("INSERT INTO sqlserver_procs (name, params, body) VALUES (@n, @p, @b) ON CONFLICT (name) DO UPDATE SET params = excluded.params, body = excluded.body", _pg)
                cmd.Parameters.AddWithValue("n", name)
                cmd.Parameters.AddWithValue("p", header)
                cmd.Parameters.AddWithValue("b", body)
                cmd.ExecuteNonQuery()
            End Using
            SyncLock _procCache
                _procCache.Remove(name)
            End SyncLock
        End Sub

        ''' <summary>A token written back as T-SQL text.</summary>
        Friend Shared Function Serialize(k As Tok) As String
            Select Case k.Kind
                Case TokKind.Str : Return "N'" & k.Text.Replace("'", "''") & "'"
                Case TokKind.QName : Return "[" & k.Text.Replace("]", "]]") & "]"
                Case Else : Return k.Text
            End Select
        End Function

        Private Function LoadProcedure(name As String) As Tuple(Of List(Of ProcParam), List(Of Tok))
            name = TSqlRewriter.AsciiLower(name)
            SyncLock _procCache
                If _procCache.ContainsKey(name) Then Return _procCache(name)
            End SyncLock
            Dim header As String = Nothing, body As String = Nothing
            Using cmd As New NpgsqlCommand("SELECT params, body FROM sqlserver_procs WHERE name = @n", _pg)
                cmd.Parameters.AddWithValue("n", name)
                Using rd = cmd.ExecuteReader()
                    If Not rd.Read() Then Throw New SqlServerException("Could not find stored procedure '" & name & "'.", Nothing)
                    header = rd.GetString(0) : body = rd.GetString(1)
                End Using
            End Using
            Dim ps As New List(Of ProcParam)
            Dim ht = TSqlLexer.Tokenize(header)
            Dim a = 0, b = ht.Count
            If b > 0 AndAlso ht(0).Text = "(" Then a = 1 : b = CloseParen(ht, 0)
            For Each it In SplitArgs(ht, a, b)
                If it.Count = 0 OrElse it(0).Kind <> TokKind.Var Then Continue For
                Dim p As New ProcParam With {.Name = it(0).Text.Substring(1)}
                Dim j = 1
                If j < it.Count AndAlso it(j).Is_("AS") Then j += 1
                p.PgType = TSqlRewriter.MapType(it, j)
                If j < it.Count AndAlso it(j).Text = "=" Then
                    Dim e = j + 1
                    Dim dflt As New List(Of Tok)
                    While e < it.Count AndAlso Not it(e).Is_("OUTPUT", "OUT", "READONLY")
                        dflt.Add(it(e)) : e += 1
                    End While
                    p.DefaultToks = dflt : j = e
                End If
                p.IsOutput = it.Skip(j).Any(Function(x) x.Is_("OUTPUT", "OUT"))
                ps.Add(p)
            Next
            Dim r = Tuple.Create(ps, TSqlLexer.Tokenize(body))
            SyncLock _procCache
                _procCache(name) = r
            End SyncLock
            Return r
        End Function

        ''' <summary>Runs a stored procedure with the given arguments (by name, or positional when names is Nothing
        ''' and args keys are "#0", "#1", ...). Returns the values of its OUTPUT parameters.</summary>
        Private Function CallProcedure(name As String, positional As List(Of Object), args As Dictionary(Of String, Object)) As Dictionary(Of String, Object)
            Dim proc = LoadProcedure(TSqlRewriter.AsciiLower(TSqlRewriter.StripDbo(TSqlLexer.Tokenize(name)).Last().Text))
            Dim saved = _vars, savedTv = New Dictionary(Of String, String)(_rw.TableVars, StringComparer.OrdinalIgnoreCase)
            _vars = New Dictionary(Of String, VarInfo)(StringComparer.OrdinalIgnoreCase)
            _returnValue = Nothing
            SetRowCount(0)
            Try
                For idx = 0 To proc.Item1.Count - 1
                    Dim p = proc.Item1(idx)
                    Dim v As New VarInfo With {.PgType = p.PgType}
                    ' A parameter that gets no argument and has no default stays NULL here. SQL
                    ' Server refuses such a call with an error saying the procedure expects a
                    ' parameter that was not supplied.
                    If positional IsNot Nothing AndAlso idx < positional.Count Then
                        v.Value = positional(idx)
                    ElseIf args IsNot Nothing AndAlso args.ContainsKey(p.Name) Then
                        v.Value = args(p.Name)
                    ElseIf p.DefaultToks IsNot Nothing Then
                        _vars(p.Name) = v
                        v.Value = Eval(p.DefaultToks)
                    End If
                    v.Value = Coerce(v.Value, p.PgType)
                    _vars(p.Name) = v
                Next
                Dim i = 0
                Dim stmts = ParseList(proc.Item2, i, False)
                ExecList(stmts)
                Dim outs As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                For Each p In proc.Item1
                    If p.IsOutput Then outs(p.Name) = _vars(p.Name).Value
                Next
                Return outs
            Finally
                _vars = saved
                _rw.TableVars = savedTv
            End Try
        End Function

        ''' <summary>EXEC name args | EXEC @rc = name args | EXEC ('dynamic sql') | EXEC sp_executesql N'...'</summary>
        Private Sub ExecExec(t As List(Of Tok))
            Dim i = 1
            If i < t.Count AndAlso t(i).Text = "(" Then
                ' The dynamic text runs against the caller's variable dictionary, so the caller's
                ' variables are visible and changeable inside it. SQL Server runs EXEC('...') in
                ' its own scope, where the caller's variables are not declared.
                RunBatch(Convert.ToString(Eval(t.Skip(i + 1).Take(CloseParen(t, i) - i - 1).ToList())))
                Return
            End If
            Dim rcVar As String = Nothing
            If i + 1 < t.Count AndAlso t(i).Kind = TokKind.Var AndAlso t(i + 1).Text = "=" Then rcVar = t(i).Text.Substring(1) : i += 2
            Dim nameToks As New List(Of Tok)
            While i < t.Count AndAlso (t(i).Kind = TokKind.Word OrElse t(i).Kind = TokKind.QName OrElse t(i).Text = ".")
                nameToks.Add(t(i)) : i += 1
            End While
            Dim name = String.Join("", nameToks.Select(Function(x) x.Text))
            If TSqlRewriter.AsciiLower(name) = "sp_executesql" Then
                ' Only the statement text, the first argument, is used; parameter definitions and
                ' values passed to sp_executesql are ignored, and the text sees the caller's
                ' variables instead. SQL Server binds the listed parameters to the text and hides
                ' the caller's variables from it.
                Dim parts = SplitArgs(t, i, t.Count)
                RunBatch(Convert.ToString(Eval(parts(0))))
                Return
            End If
            Dim positional As New List(Of Object)
            Dim named As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            Dim outMap As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim usePositional = True
            For Each part In SplitArgs(t, i, t.Count)
                If part.Count = 0 Then Continue For
                Dim isOut = part(part.Count - 1).Is_("OUTPUT", "OUT")
                If isOut Then part = part.Take(part.Count - 1).ToList()
                If part.Count > 2 AndAlso part(0).Kind = TokKind.Var AndAlso part(1).Text = "=" Then
                    usePositional = False
                    Dim pn = part(0).Text.Substring(1)
                    Dim valToks = part.Skip(2).ToList()
                    named(pn) = ArgValue(valToks)
                    If isOut AndAlso valToks.Count = 1 AndAlso valToks(0).Kind = TokKind.Var Then outMap(pn) = valToks(0).Text.Substring(1)
                Else
                    positional.Add(ArgValue(part))
                    If isOut AndAlso part.Count = 1 AndAlso part(0).Kind = TokKind.Var Then outMap("#" & (positional.Count - 1)) = part(0).Text.Substring(1)
                End If
            Next
            Dim proc = LoadProcedure(TSqlRewriter.AsciiLower(TSqlRewriter.StripDbo(nameToks).Last().Text))
            Dim outs = CallProcedure(name, If(usePositional, positional, Nothing), If(usePositional, Nothing, named))
            For Each kv In outMap
                Dim pn = kv.Key
                If pn.StartsWith("#") Then pn = proc.Item1(CInt(pn.Substring(1))).Name
                If outs.ContainsKey(pn) AndAlso _vars.ContainsKey(kv.Value) Then _vars(kv.Value).Value = outs(pn)
            Next
            If rcVar IsNot Nothing AndAlso _vars.ContainsKey(rcVar) Then _vars(rcVar).Value = If(_returnValue, 0)
        End Sub

        Private Function ArgValue(toks As List(Of Tok)) As Object
            If toks.Count = 1 Then
                Select Case toks(0).Kind
                    Case TokKind.Str : Return toks(0).Text
                    Case TokKind.Var
                        Dim n = toks(0).Text.Substring(1)
                        If _vars.ContainsKey(n) Then Return _vars(n).Value
                    Case TokKind.Word
                        If toks(0).Is_("NULL", "DEFAULT") Then Return DBNull.Value
                End Select
            End If
            Return Eval(toks)
        End Function

    End Class

End Namespace
