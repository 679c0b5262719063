' Stand-in for SQL Server (T-SQL) on PostgreSQL: rewrites one T-SQL statement (a token list) to PostgreSQL text.
' Names fold to lower case (quoted names are written lower case), @variables become Npgsql parameters
' (or "@x" plpgsql variables inside functions), and each T-SQL construct gets its PostgreSQL form.
Imports System.Text

Namespace SqlServerStandIn

    Public Class TSqlRewriter

        ''' <summary>Table variables (@t -> temp table name).</summary>
        Public TableVars As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        ''' <summary>True inside a plpgsql function body: @x is written "@x".</summary>
        Public PlpgsqlVars As Boolean
        ''' <summary>@variables used by the last rewrite (lower case, without @).</summary>
        Public UsedVars As New HashSet(Of String)

        Private Shared ReadOnly PgOnlyReserved As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "LIMIT", "OFFSET", "DO", "ONLY", "WINDOW", "ARRAY", "RETURNING", "VARIADIC", "PLACING", "SYMMETRIC", "ANALYSE", "ANALYZE", "LATERAL", "ILIKE", "ISNULL", "NOTNULL", "VERBOSE"}
        Private Shared ReadOnly Hints As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "NOLOCK", "ROWLOCK", "UPDLOCK", "READPAST", "HOLDLOCK", "TABLOCK", "TABLOCKX", "PAGLOCK", "XLOCK", "READUNCOMMITTED", "READCOMMITTED", "INDEX", "NOEXPAND", "SERIALIZABLE", "REPEATABLEREAD", "FORCESEEK"}
        Private Shared ReadOnly DateParts As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {"DATEADD", "DATEDIFF", "DATEPART", "DATENAME", "DATEDIFF_BIG"}

        Public Shared Function AsciiLower(s As String) As String
            Dim c = s.ToCharArray()
            For i = 0 To c.Length - 1
                If c(i) >= "A"c AndAlso c(i) <= "Z"c Then c(i) = ChrW(AscW(c(i)) + 32)
            Next
            Return New String(c)
        End Function

        Private Shared Function R(text As String) As Tok
            Return New Tok(TokKind.Op, text)
        End Function
        Private Shared Function W(text As String) As Tok
            Return New Tok(TokKind.Word, text)
        End Function

        ' ---------------------------------------------------------------- types

        ''' <summary>Maps the T-SQL type at t(i) (name and optional (args)); i moves past it.</summary>
        Public Shared Function MapType(t As List(Of Tok), ByRef i As Integer, Optional forColumn As Boolean = False) As String
            Dim name = AsciiLower(t(i).Text)
            If name = "dbo" AndAlso i + 2 < t.Count AndAlso t(i + 1).Text = "." Then i += 2 : name = AsciiLower(t(i).Text)
            i += 1
            Dim args As String = Nothing
            If i < t.Count AndAlso t(i).Text = "(" AndAlso t(i).Kind = TokKind.Op Then
                Dim e = CloseParen(t, i)
                args = String.Join("", t.Skip(i + 1).Take(e - i - 1).Select(Function(x) x.Text)).ToLowerInvariant()
                i = e + 1
            End If
            If name = "double" AndAlso i < t.Count AndAlso t(i).Is_("PRECISION") Then i += 1
            Dim ci = If(forColumn, " COLLATE ci", "")
            Select Case name
                Case "nvarchar", "varchar", "nchar", "char", "character", "sysname"
                    ' A missing length gives unbounded text here, unlike SQL Server, where it
                    ' means 1 in a declaration and 30 in CAST or CONVERT. char and nchar also lose
                    ' their blank padding by becoming varchar.
                    If args Is Nothing OrElse args = "max" Then Return "text" & ci
                    Return "varchar(" & args & ")" & ci
                ' xml becomes text, so content that is not well-formed XML is accepted, unlike SQL
                ' Server.
                Case "ntext", "text", "xml" : Return "text" & ci
                Case "int", "integer" : Return "integer"
                Case "bigint" : Return "bigint"
                ' tinyint becomes smallint, so values below 0 or above 255 are accepted, where SQL
                ' Server raises an overflow.
                Case "smallint", "tinyint" : Return "smallint"
                Case "bit" : Return "boolean"
                Case "decimal", "numeric" : Return If(args Is Nothing, "numeric(18,0)", "numeric(" & args & ")")
                Case "money", "smallmoney" : Return "numeric(19,4)"
                Case "float", "double" : Return "double precision"
                Case "real" : Return "real"
                ' datetime and smalldatetime keep microseconds here, while SQL Server rounds
                ' datetime to steps of about 3 milliseconds and smalldatetime to the minute.
                Case "datetime", "datetime2", "smalldatetime" : Return "timestamp"
                Case "date" : Return "date"
                Case "time" : Return "time"
                Case "datetimeoffset" : Return "timestamptz"
                ' uniqueidentifier becomes plain varchar(36): text that is not a GUID is stored,
                ' and values compare and sort as text, unlike SQL Server.
                Case "uniqueidentifier" : Return "varchar(36)" & ci
                ' rowversion and timestamp become a plain bytea column that nothing fills or
                ' changes, unlike SQL Server, which sets a new value on every insert and update.
                Case "varbinary", "binary", "image", "rowversion", "timestamp" : Return "bytea"
                Case Else : Return name & If(args Is Nothing, "", "(" & args & ")")
            End Select
        End Function

        Private Shared Function IsTextType(pg As String) As Boolean
            Return pg.StartsWith("text") OrElse pg.StartsWith("varchar")
        End Function

        ' ---------------------------------------------------------------- rendering

        Public Function Render(t As List(Of Tok)) As String
            Dim sb As New StringBuilder()
            For Each k In t
                If sb.Length > 0 Then sb.Append(" "c)
                Select Case k.Kind
                    Case TokKind.Word
                        If k.Text.StartsWith("#") Then
                            ' Every leading # is removed, so local #t and global ##t map to the
                            ' same tmp_ name, while SQL Server keeps them apart.
                            sb.Append("tmp_" & AsciiLower(k.Text.TrimStart("#"c)))
                        ElseIf PgOnlyReserved.Contains(k.Text) Then
                            sb.Append(""""c).Append(AsciiLower(k.Text)).Append(""""c)
                        Else
                            sb.Append(k.Text)
                        End If
                    Case TokKind.QName
                        sb.Append(""""c).Append(AsciiLower(k.Text).Replace("""", """""")).Append(""""c)
                    Case TokKind.Str
                        sb.Append("'"c).Append(k.Text.Replace("'", "''")).Append("'"c)
                    Case TokKind.Var
                        Dim v = AsciiLower(k.Text.Substring(1))
                        If TableVars.ContainsKey(v) Then
                            sb.Append(TableVars(v))
                        ElseIf PlpgsqlVars Then
                            sb.Append("""@").Append(v).Append(""""c)
                        Else
                            UsedVars.Add(v)
                            sb.Append("@").Append(v)
                        End If
                    Case Else
                        sb.Append(k.Text)
                End Select
            Next
            Return sb.ToString()
        End Function

        ''' <summary>Rewrites a whole statement to PostgreSQL text.</summary>
        Public Function Statement(t As List(Of Tok)) As String
            Return Render(RewriteStatementTokens(t))
        End Function

        Public Function RewriteStatementTokens(t0 As List(Of Tok)) As List(Of Tok)
            Dim t = StripDbo(t0)
            If t.Count = 0 Then Return t
            ' SELECT ... OPTION (MAXRECURSION n): PostgreSQL has no query hints and no recursion limit, so the clause goes.
            Dim iHint = If(t(0).Is_("SELECT", "WITH"), TopIndex(t, 1, t.Count, "OPTION"), -1)
            If iHint > 0 Then t = t.Take(iHint).ToList()
            If t(0).Is_("WITH") Then
                If SelfReferencing(t) Then t.Insert(1, W("RECURSIVE"))
                ' WITH cte AS (...) UPDATE/DELETE/INSERT ...: rewrite the main statement after the CTEs
                Dim mv = TopIndex(t, 1, t.Count, "SELECT", "INSERT", "UPDATE", "DELETE")
                If mv > 0 AndAlso Not t(mv).Is_("SELECT") Then
                    Dim head = RW(t, 0, mv)
                    head.AddRange(RewriteStatementTokens(t.Skip(mv).ToList()))
                    Return head
                End If
            End If
            Select Case t(0).Kw
                Case "UPDATE" : t = RestructureUpdate(t)
                Case "DELETE" : t = RestructureDelete(t)
                Case "INSERT"
                    If t.Count > 1 AndAlso Not t(1).Is_("INTO") Then t.Insert(1, W("INTO"))
                Case "TRUNCATE"
                    Return RW(t, 0, t.Count).Concat({W("RESTART"), W("IDENTITY")}).ToList()
            End Select
            Return RW(t, 0, t.Count)
        End Function

        ''' <summary>WITH a AS (...), b (cols) AS (...): True when a CTE names itself in its body (T-SQL recursion; PostgreSQL
        ''' takes it only as WITH RECURSIVE).</summary>
        Private Shared Function SelfReferencing(t As List(Of Tok)) As Boolean
            Dim i = 1
            While i + 2 < t.Count AndAlso (t(i).Kind = TokKind.Word OrElse t(i).Kind = TokKind.QName)
                Dim name = AsciiLower(t(i).Text)
                i += 1
                If t(i).Text = "(" Then i = CloseParen(t, i) + 1
                If i + 1 >= t.Count OrElse Not t(i).Is_("AS") OrElse t(i + 1).Text <> "(" Then Return False
                Dim e = CloseParen(t, i + 1)
                For j = i + 2 To e - 1
                    If (t(j).Kind = TokKind.Word OrElse t(j).Kind = TokKind.QName) AndAlso AsciiLower(t(j).Text) = name AndAlso t(j - 1).Text <> "." Then Return True
                Next
                i = e + 1
                If i >= t.Count OrElse t(i).Text <> "," Then Return False
                i += 1
            End While
            Return False
        End Function

        ''' <summary>Removes "dbo." and "db.dbo." prefixes (one schema in PostgreSQL).</summary>
        Public Shared Function StripDbo(t As List(Of Tok)) As List(Of Tok)
            Dim o As New List(Of Tok)
            Dim i = 0
            While i < t.Count
                If (t(i).Kind = TokKind.Word OrElse t(i).Kind = TokKind.QName) AndAlso i + 2 < t.Count AndAlso t(i + 1).Text = "." AndAlso t(i + 1).Kind = TokKind.Op Then
                    If AsciiLower(t(i).Text) = "dbo" Then
                        i += 2 : Continue While
                    End If
                    If i + 4 < t.Count AndAlso t(i + 3).Text = "." AndAlso AsciiLower(t(i + 2).Text) = "dbo" Then
                        i += 4 : Continue While
                    End If
                End If
                o.Add(t(i)) : i += 1
            End While
            Return o
        End Function

        ' ---------------------------------------------------------------- UPDATE / DELETE with joins

        Private Shared Function TopIndex(t As List(Of Tok), from As Integer, [to] As Integer, ParamArray kws As String()) As Integer
            Dim d = 0
            For i = from To [to] - 1
                If t(i).Kind = TokKind.Op Then
                    If t(i).Text = "(" Then d += 1
                    If t(i).Text = ")" Then d -= 1
                ElseIf d = 0 AndAlso t(i).Is_(kws) Then
                    Return i
                End If
            Next
            Return -1
        End Function

        ''' <summary>In the FROM list [a, b), finds the item that the target name x defines: returns (index of the table
        ''' token, index of its alias token or -1).</summary>
        Private Shared Function FindTarget(t As List(Of Tok), a As Integer, b As Integer, x As String) As Tuple(Of Integer, Integer)
            Dim d = 0
            For i = a To b - 1
                If t(i).Kind = TokKind.Op Then
                    If t(i).Text = "(" Then d += 1
                    If t(i).Text = ")" Then d -= 1
                    Continue For
                End If
                If d <> 0 OrElse Not AsciiLower(t(i).Text) = x Then Continue For
                If i + 1 < b AndAlso t(i + 1).Text = "." Then Continue For
                Dim p = If(i > a, t(i - 1), Nothing)
                ' alias after a table name: "T x" or "T AS x"
                If p IsNot Nothing AndAlso p.Is_("AS") AndAlso i - 2 >= a Then Return Tuple.Create(i - 2, i)
                If p IsNot Nothing AndAlso (p.Kind = TokKind.Word OrElse p.Kind = TokKind.QName) AndAlso Not p.Is_("FROM", "JOIN", "ON", "AND", "OR", "WHERE", "APPLY") AndAlso i - 1 >= a Then
                    Dim pp = If(i - 2 >= a, t(i - 2), Nothing)
                    If pp Is Nothing OrElse pp.Is_("FROM", "JOIN", ",") Then Return Tuple.Create(i - 1, i)
                End If
                ' the table itself without alias
                If p Is Nothing OrElse p.Is_("FROM", "JOIN", ",") Then
                    Dim nx = If(i + 1 < b, t(i + 1), Nothing)
                    If nx Is Nothing OrElse nx.Is_("JOIN", "INNER", "LEFT", "RIGHT", "FULL", "CROSS", "OUTER", "WHERE", ",", "ON", "WITH", ")") Then Return Tuple.Create(i, -1)
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>The FROM list [a, b) with the target's alias renamed to x__u (definition and "x." references).</summary>
        Private Shared Function RenameTarget(t As List(Of Tok), a As Integer, b As Integer, x As String, hit As Tuple(Of Integer, Integer)) As List(Of Tok)
            Dim o As New List(Of Tok)
            For i = a To b - 1
                If i = hit.Item2 Then
                    o.Add(W(x & "__u"))
                ElseIf i = hit.Item1 AndAlso hit.Item2 < 0 Then
                    o.Add(t(i)) : o.Add(W(x & "__u"))
                ElseIf (t(i).Kind = TokKind.Word OrElse t(i).Kind = TokKind.QName) AndAlso AsciiLower(t(i).Text) = x AndAlso i + 1 < b AndAlso t(i + 1).Text = "." AndAlso (i = a OrElse t(i - 1).Text <> ".") Then
                    o.Add(W(x & "__u"))
                Else
                    o.Add(t(i))
                End If
            Next
            Return o
        End Function

        Private Class FromItem
            Public Intro As New List(Of Tok)
            Public Item As New List(Of Tok)
            Public OnCond As New List(Of Tok)
            Public Inner As Boolean = True
            Public Function AliasName() As String
                If Item.Count = 1 Then Return AsciiLower(Item(0).Text)
                If Item.Count >= 2 AndAlso Item(0).Text <> "(" Then
                    Dim l = Item(Item.Count - 1)
                    If l.Kind = TokKind.Word OrElse l.Kind = TokKind.QName Then Return AsciiLower(l.Text)
                End If
                Return Nothing
            End Function
        End Class

        Private Shared Function ParseFrom(t As List(Of Tok), a As Integer, b As Integer) As List(Of FromItem)
            Dim r As New List(Of FromItem) From {New FromItem()}
            Dim d = 0, inOn = False
            Dim i = a
            While i < b
                Dim k = t(i)
                If k.Kind = TokKind.Op AndAlso k.Text = "(" Then d += 1
                If k.Kind = TokKind.Op AndAlso k.Text = ")" Then d -= 1
                If d = 0 AndAlso (k.Text = "," OrElse k.Is_("JOIN", "INNER", "LEFT", "RIGHT", "FULL", "CROSS", "OUTER")) Then
                    Dim it As New FromItem()
                    Do
                        it.Intro.Add(t(i))
                        If t(i).Is_("LEFT", "RIGHT", "FULL", "OUTER", "APPLY") Then it.Inner = False
                        If t(i).Text = "," OrElse t(i).Is_("JOIN", "APPLY") Then Exit Do
                        i += 1
                    Loop While i < b
                    r.Add(it) : inOn = False : i += 1 : Continue While
                End If
                If d = 0 AndAlso k.Is_("ON") Then inOn = True : i += 1 : Continue While
                If inOn Then r(r.Count - 1).OnCond.Add(k) Else r(r.Count - 1).Item.Add(k)
                i += 1
            End While
            Return r
        End Function

        ' UPDATE/DELETE whose FROM list has only inner joins: the target's item leaves the list and every ON condition
        ' goes to WHERE. False when the list has outer joins or APPLY.
        Private Shared Function InnerForm(items As List(Of FromItem), ByRef x As String, ByRef table As Tok, ByRef rest As List(Of Tok), ByRef conds As List(Of Tok)) As Boolean
            Dim xx = x
            Dim ti = items.FindIndex(Function(it) it.AliasName() = xx)
            If ti < 0 Then ti = items.FindIndex(Function(it) it.Item.Count > 0 AndAlso AsciiLower(it.Item(0).Text) = xx)
            If ti < 0 OrElse items.Any(Function(it) Not it.Inner) Then Return False
            table = items(ti).Item(0)
            x = items(ti).AliasName()
            rest = New List(Of Tok) : conds = New List(Of Tok)
            For j = 0 To items.Count - 1
                If items(j).OnCond.Count > 0 Then
                    If conds.Count > 0 Then conds.Add(W("AND"))
                    conds.Add(R("(")) : conds.AddRange(items(j).OnCond) : conds.Add(R(")"))
                End If
                If j = ti Then Continue For
                If rest.Count > 0 Then rest.Add(R(","))
                rest.AddRange(items(j).Item)
            Next
            Return True
        End Function

        Private Shared Sub AppendWhere(o As List(Of Tok), conds As List(Of Tok), t As List(Of Tok), iWhere As Integer, iEnd As Integer)
            Dim hasW = iWhere >= 0
            If conds.Count = 0 AndAlso Not hasW Then Return
            o.Add(W("WHERE"))
            o.AddRange(conds)
            If hasW Then
                If conds.Count > 0 Then o.Add(W("AND"))
                o.Add(R("(")) : o.AddRange(t.Skip(iWhere + 1).Take(iEnd - iWhere - 1)) : o.Add(R(")"))
            End If
        End Sub

        Private Function RestructureUpdate(t As List(Of Tok)) As List(Of Tok)
            Dim iSet = TopIndex(t, 1, t.Count, "SET")
            If iSet < 0 Then Return t
            Dim iFrom = TopIndex(t, iSet, t.Count, "FROM")
            Dim iWhere = TopIndex(t, If(iFrom < 0, iSet, iFrom), t.Count, "WHERE")
            Dim iEnd = t.Count
            Dim iOpt = TopIndex(t, iSet, t.Count, "OPTION")
            If iOpt > 0 Then iEnd = iOpt
            Dim target = t.Skip(1).Take(iSet - 1).ToList()
            ' SET a.col = ... -> SET col = ...
            Dim setEnd = If(iFrom >= 0, iFrom, If(iWhere >= 0, iWhere, iEnd))
            Dim assigns As New List(Of Tok)
            For Each part In SplitArgs(t, iSet + 1, setEnd)
                If assigns.Count > 0 Then assigns.Add(R(","))
                If part.Count > 2 AndAlso part(1).Text = "." AndAlso part(1).Kind = TokKind.Op Then part = part.Skip(2).ToList()
                If part.Count > 1 AndAlso (part(1).Text = "+" OrElse part(1).Text = "-") AndAlso part.Count > 2 AndAlso part(2).Text = "=" Then
                    ' col += x
                    part = {part(0), R("="), part(0), part(1), R("(")}.Concat(part.Skip(3)).Concat({R(")")}).ToList()
                ElseIf part.Count > 1 AndAlso (part(1).Text = "+=" OrElse part(1).Text = "-=") Then
                    part = {part(0), R("="), part(0), R(part(1).Text.Substring(0, 1)), R("(")}.Concat(part.Skip(2)).Concat({R(")")}).ToList()
                End If
                assigns.AddRange(part)
            Next
            Dim o As New List(Of Tok) From {t(0)}
            If iFrom < 0 OrElse target.Count <> 1 Then
                o.AddRange(target) : o.Add(t(iSet)) : o.AddRange(assigns)
                o.AddRange(t.Skip(setEnd).Take(iEnd - setEnd))
                Return o
            End If
            Dim x = AsciiLower(target(0).Text)
            Dim fromEnd = If(iWhere >= 0, iWhere, iEnd)
            Dim tb As Tok = Nothing, rest As List(Of Tok) = Nothing, conds As List(Of Tok) = Nothing
            If InnerForm(ParseFrom(t, iFrom + 1, fromEnd), x, tb, rest, conds) Then
                o.Add(tb) : o.Add(W("AS")) : o.Add(W(x)) : o.Add(t(iSet)) : o.AddRange(assigns)
                If rest.Count > 0 Then o.Add(W("FROM")) : o.AddRange(rest)
                AppendWhere(o, conds, t, iWhere, iEnd)
                Return o
            End If
            Dim hit = FindTarget(t, iFrom + 1, fromEnd, x)
            If hit Is Nothing Then
                o.AddRange(target) : o.Add(t(iSet)) : o.AddRange(assigns)
                o.AddRange(t.Skip(iFrom).Take(iEnd - iFrom))
                Return o
            End If
            ' UPDATE T AS x SET ... FROM (list with x renamed x__u) WHERE x.ctid = x__u.ctid AND (where)
            o.Add(t(hit.Item1)) : o.Add(W("AS")) : o.Add(W(x))
            o.Add(t(iSet)) : o.AddRange(assigns)
            o.Add(W("FROM"))
            o.AddRange(RenameTarget(t, iFrom + 1, fromEnd, x, hit))
            o.AddRange({W("WHERE"), W(x), R("."), W("ctid"), R("="), W(x & "__u"), R("."), W("ctid")})
            If iWhere >= 0 Then
                o.AddRange({W("AND"), R("(")}) : o.AddRange(t.Skip(iWhere + 1).Take(iEnd - iWhere - 1)) : o.Add(R(")"))
            End If
            Return o
        End Function

        Private Function RestructureDelete(t As List(Of Tok)) As List(Of Tok)
            Dim i = 1
            If i < t.Count AndAlso t(i).Is_("TOP") Then
                i += 1
                If i < t.Count AndAlso t(i).Text = "(" Then i = CloseParen(t, i) + 1 Else i += 1
            End If
            If i < t.Count AndAlso t(i).Is_("FROM") Then i += 1
            Dim iFrom = TopIndex(t, i, t.Count, "FROM")
            Dim iWhere = TopIndex(t, i, t.Count, "WHERE")
            Dim iOpt = TopIndex(t, i, t.Count, "OPTION")
            Dim iEnd = If(iOpt > 0, iOpt, t.Count)
            Dim targetEnd = {iFrom, iWhere, iEnd}.Where(Function(v) v >= 0).Min()
            Dim target = t.Skip(i).Take(targetEnd - i).ToList()
            Dim o As New List(Of Tok) From {t(0), W("FROM")}
            If iFrom < 0 OrElse (iWhere >= 0 AndAlso iWhere < iFrom) Then
                o.AddRange(t.Skip(i).Take(iEnd - i))
                Return o
            End If
            Dim fromEnd = If(iWhere >= 0, iWhere, iEnd)
            Dim x = If(target.Count = 1, AsciiLower(target(0).Text), "")
            Dim tb As Tok = Nothing, rest As List(Of Tok) = Nothing, conds As List(Of Tok) = Nothing
            If x <> "" AndAlso InnerForm(ParseFrom(t, iFrom + 1, fromEnd), x, tb, rest, conds) Then
                o.Add(tb) : o.Add(W("AS")) : o.Add(W(x))
                If rest.Count > 0 Then o.Add(W("USING")) : o.AddRange(rest)
                AppendWhere(o, conds, t, iWhere, iEnd)
                Return o
            End If
            Dim hit = If(x = "", Nothing, FindTarget(t, iFrom + 1, fromEnd, x))
            If hit Is Nothing Then
                o.AddRange(target) : o.Add(W("USING")) : o.AddRange(t.Skip(iFrom + 1).Take(iEnd - iFrom - 1))
                Return o
            End If
            o.Add(t(hit.Item1)) : o.Add(W("AS")) : o.Add(W(x)) : o.Add(W("USING"))
            o.AddRange(RenameTarget(t, iFrom + 1, fromEnd, x, hit))
            o.AddRange({W("WHERE"), W(x), R("."), W("ctid"), R("="), W(x & "__u"), R("."), W("ctid")})
            If iWhere >= 0 Then
                o.AddRange({W("AND"), R("(")}) : o.AddRange(t.Skip(iWhere + 1).Take(iEnd - iWhere - 1)) : o.Add(R(")"))
            End If
            Return o
        End Function

        ' ---------------------------------------------------------------- expressions and clauses

        ''' <summary>Rewrites tokens [a, b) of one parenthesis level (recursing into inner levels).</summary>
        Public Function RW(t As List(Of Tok), a As Integer, b As Integer) As List(Of Tok)
            Dim o As New List(Of Tok)
            ' (SELECT x FROM ... FOR XML PATH('')) -> string_agg
            Dim fx = TopIndex(t, a, b, "FOR")
            If fx >= 0 AndAlso fx + 1 < b AndAlso t(fx + 1).Is_("XML") AndAlso t(a).Is_("SELECT") Then Return ForXml(t, a, fx)
            Dim limit As List(Of Tok) = Nothing
            Dim pendingOnTrue = False
            Dim i = a
            While i < b
                Dim k = t(i)
                Dim kw = k.Kw
                Dim nextTok = If(i + 1 < b, t(i + 1), Nothing)
                Dim isCall = nextTok IsNot Nothing AndAlso nextTok.Kind = TokKind.Op AndAlso nextTok.Text = "(" AndAlso (k.Kind = TokKind.Word OrElse k.Kind = TokKind.QName)
                If pendingOnTrue AndAlso ((kw IsNot Nothing AndAlso {"JOIN", "INNER", "LEFT", "RIGHT", "FULL", "CROSS", "OUTER", "WHERE", "GROUP", "ORDER", "HAVING", "UNION", "EXCEPT", "INTERSECT"}.Contains(kw)) OrElse k.Text = ",") Then
                    o.Add(W("ON")) : o.Add(W("TRUE")) : pendingOnTrue = False
                End If
                If k.Kind = TokKind.Op AndAlso k.Text = "(" Then
                    Dim e = CloseParen(t, i)
                    ' old-style table hint "t (NOLOCK)"
                    If e = i + 2 AndAlso Hints.Contains(t(i + 1).Text) Then i = e + 1 : Continue While
                    Dim inner = RW(t, i + 1, Math.Min(e, b))
                    If o.Count > 0 AndAlso o(o.Count - 1).Is_("AS") Then TypeNulls(inner)
                    o.Add(R("(")) : o.AddRange(inner) : o.Add(R(")"))
                    i = e + 1
                    ' (...).value('.', 'nvarchar(max)') after FOR XML ... TYPE
                    If i + 2 < b AndAlso t(i).Text = "." AndAlso t(i + 1).Is_("VALUE", "QUERY") AndAlso t(i + 2).Text = "(" Then i = CloseParen(t, i + 2) + 1
                    Continue While
                End If
                If isCall AndAlso k.Kind = TokKind.Word Then
                    Dim e = CloseParen(t, i + 1)
                    Dim handled = RewriteCall(t, i, e, o)
                    If handled Then i = e + 1 : Continue While
                End If
                Select Case kw
                    Case "TOP"
                        Dim prev = If(o.Count > 0, o(o.Count - 1).Kw, Nothing)
                        If prev = "SELECT" OrElse prev = "DISTINCT" OrElse prev = "ALL" Then
                            If nextTok IsNot Nothing AndAlso nextTok.Text = "(" Then
                                Dim e = CloseParen(t, i + 1)
                                limit = RW(t, i + 2, e) : i = e + 1
                            Else
                                limit = New List(Of Tok) From {nextTok} : i += 2
                            End If
                            ' TOP ... PERCENT drops the limit, so every row comes back instead of
                            ' that percentage of the rows.
                            If i < b AndAlso t(i).Is_("PERCENT") Then i += 1 : limit = Nothing
                            ' WITH TIES is skipped, so LIMIT returns exactly n rows, while SQL
                            ' Server also returns the rows tied with the last one on the ORDER BY.
                            If i + 1 < b AndAlso t(i).Is_("WITH") AndAlso t(i + 1).Is_("TIES") Then i += 2
                            Continue While
                        End If
                    Case "WITH"
                        ' table hints WITH (NOLOCK, ...)
                        If nextTok IsNot Nothing AndAlso nextTok.Text = "(" AndAlso i + 2 < b AndAlso Hints.Contains(t(i + 2).Text) Then
                            i = CloseParen(t, i + 1) + 1 : Continue While
                        End If
                    Case "LIKE"
                        Dim at = o.Count
                        If at > 0 AndAlso o(at - 1).Kw = "NOT" Then at -= 1
                        ' LIKE becomes ILIKE, which ignores case whatever collation applies, where
                        ' SQL Server follows the column's collation. T-SQL bracket classes such as
                        ' [a-z] have no meaning in PostgreSQL patterns and match literally.
                        o.Insert(at, W("COLLATE ""default"""))
                        o.Add(R("ILIKE")) : i += 1 : Continue While
                    Case "CROSS", "OUTER"
                        If nextTok IsNot Nothing AndAlso nextTok.Is_("APPLY") Then
                            If kw = "CROSS" Then
                                o.AddRange({W("CROSS"), W("JOIN"), R("LATERAL")})
                            Else
                                o.AddRange({W("LEFT"), W("JOIN"), R("LATERAL")}) : pendingOnTrue = True
                            End If
                            i += 2 : Continue While
                        End If
                    Case "INTO"
                        If nextTok IsNot Nothing AndAlso nextTok.Kind = TokKind.Word AndAlso nextTok.Text.StartsWith("#") AndAlso o.Count > 0 AndAlso Not o(0).Is_("INSERT") Then
                            o.Add(k) : o.Add(W("TEMP")) : i += 1 : Continue While
                        End If
                    Case "COLLATE"
                        ' COLLATE and its collation name are dropped, so a comparison keeps the
                        ' collation of its operands instead of the one written.
                        i += 2 : Continue While
                    Case "AS"
                        ' AS 'Alias' -> AS "alias"
                        If nextTok IsNot Nothing AndAlso nextTok.Kind = TokKind.Str Then
                            o.Add(k) : o.Add(New Tok(TokKind.QName, nextTok.Text)) : i += 2 : Continue While
                        End If
                    Case "TABLE"
                        ' CREATE TABLE #t -> CREATE TEMP TABLE tmp_t
                        If nextTok IsNot Nothing AndAlso nextTok.Text.StartsWith("#") AndAlso o.Count > 0 AndAlso o(o.Count - 1).Is_("CREATE") Then o.Add(W("TEMP"))
                End Select
                If (kw = "INFORMATION_SCHEMA" OrElse kw = "SYS") AndAlso i + 2 < b AndAlso t(i + 1).Text = "." Then
                    Dim v = t(i + 2).Kw
                    Dim view = If(kw = "SYS", If(v = "TABLES" OrElse v = "OBJECTS", "tsql_sys_tables", Nothing), If(v = "COLUMNS", "tsql_is_columns", If(v = "TABLES", "tsql_is_tables", Nothing)))
                    If view IsNot Nothing Then o.Add(W(view)) : i += 3 : Continue While
                End If
                If k.Kind = TokKind.Var AndAlso k.Text.StartsWith("@@") Then
                    Select Case k.Text.ToUpperInvariant()
                        ' @@IDENTITY becomes the same scope_identity() call that SCOPE_IDENTITY()
                        ' reaches. In SQL Server, @@IDENTITY also sees identity values made by
                        ' triggers in other scopes.
                        Case "@@IDENTITY" : o.AddRange({W("scope_identity"), R("("), R(")")})
                        ' @@DATEFIRST is fixed at 7, whatever SET DATEFIRST or the session
                        ' language would give in SQL Server.
                        Case "@@DATEFIRST" : o.Add(New Tok(TokKind.Num, "7"))
                        ' @@ERROR is always 0, unlike SQL Server, where it gives the error number
                        ' of the last statement.
                        Case "@@ERROR" : o.Add(New Tok(TokKind.Num, "0"))
                        Case "@@SPID" : o.AddRange({W("pg_backend_pid"), R("("), R(")")})
                        Case "@@ROWCOUNT" : o.Add(New Tok(TokKind.Var, "@rowcount__"))
                        ' @@TRANCOUNT is always 0, even inside an open transaction.
                        Case "@@TRANCOUNT" : o.Add(New Tok(TokKind.Num, "0"))
                        Case Else : o.Add(k)
                    End Select
                    i += 1 : Continue While
                End If
                o.Add(k) : i += 1
            End While
            If pendingOnTrue Then o.Add(W("ON")) : o.Add(W("TRUE"))
            FixCaseTypes(o)
            FixUnionTypes(o)
            FixEmptyIntegers(o)
            If limit IsNot Nothing Then
                o.Add(R("LIMIT")) : o.AddRange(limit)
            End If
            Return o
        End Function


        ''' <summary>CASE mixing string literals with other values: T-SQL converts to the number type where PostgreSQL
        ''' fails on the literal ('' -> integer); the other branches are given as text instead.</summary>
        Private Shared Sub FixCaseTypes(o As List(Of Tok))
            For s = o.Count - 1 To 0 Step -1
                If Not o(s).Is_("CASE") Then Continue For
                Dim branches As New List(Of Tuple(Of Integer, Integer))
                Dim d = 0, nest = 0, start = -1, e = -1
                For j = s + 1 To o.Count - 1
                    Dim k = o(j)
                    If k.Kind = TokKind.Op AndAlso k.Text = "(" Then d += 1
                    If k.Kind = TokKind.Op AndAlso k.Text = ")" Then d -= 1
                    If d < 0 Then Exit For
                    If d > 0 Then Continue For
                    If k.Is_("CASE") Then nest += 1 : Continue For
                    If k.Is_("END") AndAlso nest > 0 Then nest -= 1 : Continue For
                    If nest > 0 Then Continue For
                    If k.Is_("WHEN", "ELSE", "END") AndAlso start >= 0 Then branches.Add(Tuple.Create(start, j)) : start = -1
                    If k.Is_("THEN", "ELSE") Then start = j + 1
                    If k.Is_("END") Then e = j : Exit For
                Next
                If e < 0 OrElse branches.Count < 2 Then Continue For
                Dim isStr = Function(b As Tuple(Of Integer, Integer)) b.Item2 - b.Item1 = 1 AndAlso o(b.Item1).Kind = TokKind.Str
                Dim isNull = Function(b As Tuple(Of Integer, Integer)) b.Item2 - b.Item1 = 1 AndAlso o(b.Item1).Is_("NULL")
                If Not branches.Any(isStr) OrElse branches.All(Function(b) isStr(b) OrElse isNull(b)) Then Continue For
                For Each b In branches.AsEnumerable().Reverse()
                    If isStr(b) OrElse isNull(b) Then Continue For
                    o.Insert(b.Item2, R(")")) : o.Insert(b.Item2 + 1, R("::")) : o.Insert(b.Item2 + 2, W("text"))
                    o.Insert(b.Item1, R("("))
                Next
            Next
        End Sub

        ''' <summary>An integer column compared with '' (or blanks): T-SQL converts the text to the column's type, '' to 0;
        ''' PostgreSQL fails on the literal, so it is written 0.</summary>
        Private Shared Sub FixEmptyIntegers(o As List(Of Tok))
            For j = 1 To o.Count - 2
                If o(j).Kind <> TokKind.Op OrElse Not {"=", "<>", "!=", "<", ">", "<=", ">="}.Contains(o(j).Text) Then Continue For
                Dim right = If(j + 3 < o.Count AndAlso o(j + 2).Text = ".", j + 3, j + 1)
                For Each p In {Tuple.Create(j + 1, j - 1), Tuple.Create(j - 1, right)}
                    If o(p.Item1).Kind = TokKind.Str AndAlso o(p.Item1).Text.Trim() = "" AndAlso {"int2", "int4", "int8"}.Contains(SchemaType(o(p.Item2))) Then o(p.Item1) = New Tok(TokKind.Num, "0")
                Next
            Next
        End Sub

        Private Shared Function SchemaType(k As Tok) As String
            Dim y As String = Nothing
            If k.Kind = TokKind.Word OrElse k.Kind = TokKind.QName Then
                SyncLock PgSetup.Types
                    PgSetup.Types.TryGetValue(AsciiLower(k.Text), y)
                End SyncLock
            End If
            Return y
        End Function

        ''' <summary>A CTE's "NULL alias" select item: T-SQL converts it in a later UNION to the other branch's type, PostgreSQL
        ''' makes it text (which fails there with a date or number); it is given the type that the schema gives the column of
        ''' that name.</summary>
        Private Shared Sub TypeNulls(o As List(Of Tok))
            For j = o.Count - 2 To 1 Step -1
                If Not o(j).Is_("NULL") OrElse Not (o(j - 1).Is_("SELECT", "DISTINCT") OrElse o(j - 1).Text = ",") Then Continue For
                Dim y = SchemaType(o(If(o(j + 1).Is_("AS") AndAlso j + 2 < o.Count, j + 2, j + 1)))
                If y IsNot Nothing AndAlso y <> "text" AndAlso y <> "varchar" Then o.InsertRange(j + 1, {R("::"), W(y)})
            Next
        End Sub

        ''' <summary>UNION (EXCEPT, INTERSECT) of a number literal with a BIT column at the same place of the select lists:
        ''' T-SQL makes it int, PostgreSQL can't match integer with boolean; the column is cast to integer.</summary>
        Private Shared Sub FixUnionTypes(o As List(Of Tok))
            Dim cuts As New List(Of Integer) From {-1}
            Dim d = 0
            For j = 0 To o.Count - 1
                If o(j).Kind = TokKind.Op AndAlso o(j).Text = "(" Then d += 1
                If o(j).Kind = TokKind.Op AndAlso o(j).Text = ")" Then d -= 1
                If d = 0 AndAlso o(j).Is_("UNION", "EXCEPT", "INTERSECT") Then cuts.Add(j)
            Next
            If cuts.Count = 1 Then Return
            cuts.Add(o.Count)
            Dim lists As New List(Of List(Of Tuple(Of Integer, Integer)))
            For c = 0 To cuts.Count - 2
                Dim s = cuts(c) + 1, e = cuts(c + 1)
                If s < e AndAlso o(s).Is_("ALL", "DISTINCT") Then s += 1
                If s < e AndAlso o(s).Text = "(" Then e = Math.Min(e, CloseParen(o, s) + 1)
                While s < e AndAlso o(s).Text = "(" AndAlso CloseParen(o, s) = e - 1
                    s += 1 : e -= 1
                End While
                Dim sel = TopIndex(o, s, e, "SELECT")
                If sel < 0 Then Continue For
                s = sel + 1
                If s < e AndAlso o(s).Is_("ALL", "DISTINCT") Then s += 1
                Dim f = TopIndex(o, s, e, "FROM", "INTO", "WHERE", "GROUP", "ORDER")
                If f >= 0 Then e = f
                Dim items As New List(Of Tuple(Of Integer, Integer))
                d = 0
                For j = s To e - 1
                    If o(j).Kind = TokKind.Op AndAlso o(j).Text = "(" Then d += 1
                    If o(j).Kind = TokKind.Op AndAlso o(j).Text = ")" Then d -= 1
                    If d = 0 AndAlso o(j).Kind = TokKind.Op AndAlso o(j).Text = "," Then items.Add(Tuple.Create(s, j)) : s = j + 1
                Next
                items.Add(Tuple.Create(s, e))
                lists.Add(items)
            Next
            If lists.Count = 0 Then Return
            Dim casts As New List(Of Tuple(Of Integer, Integer))
            For p = 0 To lists.Max(Function(l) l.Count) - 1
                Dim pp = p
                Dim isNum = Function(g As Tuple(Of Integer, Integer)) As Boolean
                                Dim k = g.Item1 + If(g.Item1 < g.Item2 AndAlso o(g.Item1).Text = "-", 1, 0)
                                Return k < g.Item2 AndAlso o(k).Kind = TokKind.Num AndAlso g.Item2 - k <= 3
                            End Function
                If Not lists.Any(Function(l) pp < l.Count AndAlso isNum(l(pp))) Then Continue For
                For Each l In lists.Where(Function(x) pp < x.Count AndAlso x(pp).Item2 > x(pp).Item1)
                    Dim g = l(p), n = g.Item2 - g.Item1
                    Dim col = If(n >= 3 AndAlso o(g.Item1 + 1).Text = ".", g.Item1 + 2, g.Item1)
                    Dim rest = g.Item2 - col - 1
                    If SchemaType(o(col)) = "bool" AndAlso (rest = 0 OrElse rest = 1 OrElse (rest = 2 AndAlso o(col + 1).Is_("AS"))) Then casts.Add(Tuple.Create(g.Item1, col + 1))
                Next
            Next
            For Each g In casts.OrderByDescending(Function(x) x.Item1)
                o.InsertRange(g.Item2, {W("AS"), W("integer"), R(")")})
                o.InsertRange(g.Item1, {W("CAST"), R("(")})
            Next
        End Sub

        ''' <summary>SELECT list FROM ... [ORDER BY] FOR XML PATH('') -> SELECT string_agg(v, '') FROM (SELECT list AS v FROM ...) q</summary>
        Private Function ForXml(t As List(Of Tok), a As Integer, fx As Integer) As List(Of Tok)
            Dim iFrom = TopIndex(t, a, fx, "FROM")
            Dim listEnd = If(iFrom < 0, fx, iFrom)
            Dim ls = a + 1
            Dim head As New List(Of Tok) From {t(a)}
            While ls < listEnd AndAlso t(ls).Is_("DISTINCT", "ALL")
                head.Add(t(ls)) : ls += 1
            End While
            If ls < listEnd AndAlso t(ls).Is_("TOP") Then
                head.Add(t(ls)) : ls += 1
                If t(ls).Text = "(" Then
                    Dim e = CloseParen(t, ls)
                    head.AddRange(t.Skip(ls).Take(e - ls + 1)) : ls = e + 1
                Else
                    head.Add(t(ls)) : ls += 1
                End If
            End If
            Dim lst = t.Skip(ls).Take(listEnd - ls).ToList()
            ' drop AS [text()] / [data()]
            If lst.Count >= 2 AndAlso lst(lst.Count - 1).Kind = TokKind.QName AndAlso lst(lst.Count - 1).Text.EndsWith("()") Then
                lst.RemoveAt(lst.Count - 1)
                If lst.Count > 0 AndAlso lst(lst.Count - 1).Is_("AS") Then lst.RemoveAt(lst.Count - 1)
            End If
            Dim inner As New List(Of Tok)(head)
            inner.Add(R("(")) : inner.AddRange(lst) : inner.Add(R(")")) : inner.Add(W("AS")) : inner.Add(W("v__x"))
            inner.AddRange(t.Skip(listEnd).Take(fx - listEnd))
            ' string_agg joins the raw text, while FOR XML PATH('') without TYPE in SQL Server
            ' escapes characters such as & and < as XML entities.
            Dim o As New List(Of Tok) From {W("SELECT"), W("string_agg"), R("("), W("q__x.v__x"), R("::"), W("text"), R(","), New Tok(TokKind.Str, ""), R(")"), W("FROM"), R("(")}
            o.AddRange(RW(inner, 0, inner.Count))
            o.Add(R(")")) : o.Add(W("q__x"))
            Return o
        End Function

        ''' <summary>Function calls that change form. t(i) is the name, t(i+1) "(", t(e) ")".</summary>
        Private Function RewriteCall(t As List(Of Tok), i As Integer, ByRef e As Integer, o As List(Of Tok)) As Boolean
            Dim name = t(i).Text.ToUpperInvariant()
            Dim args = SplitArgs(t, i + 2, e)
            Dim rwArg = Function(x As List(Of Tok)) RW(x, 0, x.Count)
            Select Case name
                Case "ISNULL"
                    ' T-SQL converts the replacement to the type of the first argument: ISNULL(varchar, 0), ISNULL(int, '')
                    Dim a1 = args(1)
                    Dim neg = a1.Count = 2 AndAlso a1(0).Text = "-" AndAlso a1(1).Kind = TokKind.Num
                    If (a1.Count = 1 AndAlso a1(0).Kind = TokKind.Num) OrElse neg Then
                        o.Add(W("isnull_num"))
                    ElseIf a1.Count = 1 AndAlso a1(0).Kind = TokKind.Str AndAlso a1(0).Text = "" Then
                        o.Add(W("isnull_str"))
                    Else
                        ' SQL Server's ISNULL keeps the type and length of its first argument.
                        ' COALESCE here resolves a common type from both arguments, so a longer
                        ' replacement is not cut to the first argument's length.
                        o.Add(W("COALESCE"))
                    End If
                    AddArgs(o, args.Select(rwArg))
                Case "IIF"
                    o.AddRange({R("("), W("CASE"), W("WHEN")}) : o.AddRange(rwArg(args(0))) : o.Add(W("THEN")) : o.AddRange(rwArg(args(1)))
                    o.Add(W("ELSE")) : o.AddRange(rwArg(args(2))) : o.Add(W("END")) : o.Add(R(")"))
                ' TRY_CONVERT becomes a plain CAST, so a value that cannot convert raises an error
                ' instead of giving NULL as in SQL Server.
                Case "CONVERT", "TRY_CONVERT"
                    Dim ti = 0
                    Dim pgType = MapType(args(0), ti)
                    Dim v = rwArg(args(1))
                    If args.Count > 2 Then
                        ' The style argument is used only for text, timestamp and date targets;
                        ' for other targets, such as float or binary, it is dropped.
                        Dim helper = If(IsTextType(pgType), "convert_style", If(pgType = "timestamp" OrElse pgType = "date", "parse_style", Nothing))
                        If helper IsNot Nothing Then
                            v = {W(helper), R("(")}.Concat(v).Concat({R(",")}).Concat(rwArg(args(2))).Concat({R(")")}).ToList()
                        End If
                    End If
                    If IsTextType(pgType) AndAlso args.Count = 2 Then v = {W("tsql_str"), R("(")}.Concat(v).Concat({R(")")}).ToList()
                    o.AddRange({W("CAST"), R("(")}) : o.AddRange(v) : o.Add(W("AS")) : o.Add(W(pgType)) : o.Add(R(")"))
                ' TRY_CAST also becomes a plain CAST, which fails instead of giving NULL on a
                ' value it cannot convert.
                Case "CAST", "TRY_CAST"
                    Dim inner = t.Skip(i + 2).Take(e - i - 2).ToList()
                    Dim asAt = TopIndex(inner, 0, inner.Count, "AS")
                    If asAt < 0 Then Return False
                    Dim ti = asAt + 1
                    Dim pgType = MapType(inner, ti)
                    Dim v = RW(inner, 0, asAt)
                    If IsTextType(pgType) Then v = {W("tsql_str"), R("(")}.Concat(v).Concat({R(")")}).ToList()
                    o.AddRange({W("CAST"), R("(")}) : o.AddRange(v) : o.Add(W("AS")) : o.Add(W(pgType)) : o.Add(R(")"))
                Case "DATEADD", "DATEDIFF", "DATEPART", "DATENAME", "DATEDIFF_BIG"
                    Dim part = New Tok(TokKind.Str, AsciiLower(args(0)(0).Text))
                    o.Add(W(If(name = "DATEDIFF_BIG", "datediff", name.ToLowerInvariant())))
                    AddArgs(o, {New List(Of Tok) From {part}}.Concat(args.Skip(1).Select(rwArg)))
                Case "GETDATE", "SYSDATETIME", "CURRENT_TIMESTAMP"
                    ' SYSDATETIME gives the same getdate() as GETDATE, while SQL Server returns
                    ' datetime2 with finer precision for it.
                    o.AddRange({W("getdate"), R("("), R(")")})
                Case "CONCAT"
                    o.Add(W("concat"))
                    AddArgs(o, args.Select(Function(x) {W("tsql_str"), R("(")}.Concat(rwArg(x)).Concat({R(")")}).ToList()))
                Case "STRING_AGG"
                    ' STRING_AGG(x, sep) [WITHIN GROUP (ORDER BY ...)]
                    Dim arg0 = {R("(")}.Concat(rwArg(args(0))).Concat({R(")"), R("::"), W("text")}).ToList()
                    o.Add(W("string_agg")) : o.Add(R("(")) : o.AddRange(arg0) : o.Add(R(",")) : o.AddRange(rwArg(args(1)))
                    If e + 3 < t.Count AndAlso t(e + 1).Is_("WITHIN") AndAlso t(e + 2).Is_("GROUP") AndAlso t(e + 3).Text = "(" Then
                        Dim ge = CloseParen(t, e + 3)
                        o.AddRange(RW(t, e + 4, ge))
                        o.Add(R(")")) : e = ge
                        Return True
                    End If
                    o.Add(R(")"))
                Case "CHAR", "NCHAR"
                    ' chr fails on 0, which SQL Server's CHAR turns into a character, and accepts
                    ' codes above 255, for which CHAR gives NULL.
                    o.Add(W("chr")) : AddArgs(o, args.Select(rwArg))
                Case "DATEFROMPARTS"
                    o.Add(W("make_date")) : AddArgs(o, args.Select(rwArg))
                Case "FORMAT"
                    o.Add(W("format_net")) : AddArgs(o, args.Select(rwArg))
                Case "UNICODE"
                    o.Add(W("ascii")) : AddArgs(o, args.Select(rwArg))
                Case "ISNUMERIC"
                    ' The pattern accepts only plain signed decimals, unlike SQL Server's
                    ' ISNUMERIC, which also returns 1 for forms such as 1e5, $12 or 1,000.
                    o.AddRange({R("("), W("CASE"), W("WHEN"), R("(")}) : o.AddRange(rwArg(args(0)))
                    o.AddRange({R(")"), R("::"), W("text"), W("~"), New Tok(TokKind.Str, "^\s*[-+]?[0-9]*\.?[0-9]+\s*$"), W("THEN"), New Tok(TokKind.Num, "1"), W("ELSE"), New Tok(TokKind.Num, "0"), W("END"), R(")")})
                Case Else
                    Return False
            End Select
            Return True
        End Function

        Private Shared Sub AddArgs(o As List(Of Tok), args As IEnumerable(Of List(Of Tok)))
            o.Add(R("("))
            Dim first = True
            For Each a In args
                If Not first Then o.Add(R(","))
                o.AddRange(a) : first = False
            Next
            o.Add(R(")"))
        End Sub

        ' ---------------------------------------------------------------- DDL

        ''' <summary>Column and constraint definitions of CREATE TABLE / DECLARE @t TABLE, tokens [a, b) inside the parentheses.</summary>
        Public Function ColumnDefs(t As List(Of Tok), a As Integer, b As Integer, names As List(Of String)) As String
            Dim items As New List(Of String)
            For Each it In SplitArgs(t, a, b)
                If it.Count = 0 Then Continue For
                If it(0).Is_("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK", "INDEX") Then
                    ' Inline INDEX definitions are dropped, so a UNIQUE index written there
                    ' enforces nothing here.
                    If it(0).Is_("INDEX") Then Continue For
                    items.Add(Render(RW(CleanConstraint(it), 0, CleanConstraint(it).Count)))
                    Continue For
                End If
                names?.Add(it(0).Text)
                Dim sb As New StringBuilder(Render({it(0)}.ToList()))
                Dim j = 1
                ' A computed column gets no value from its expression: it stays NULL unless
                ' written, while SQL Server computes it and rejects writes to it.
                If j < it.Count AndAlso it(j).Is_("AS") Then
                    ' computed column: keep as a plain generated column is not possible for T-SQL expressions; store as text
                    items.Add(sb.ToString() & " text") : Continue For
                End If
                sb.Append(" "c).Append(MapType(it, j, True))
                Dim rest As New List(Of Tok)
                While j < it.Count
                    If it(j).Is_("IDENTITY") Then
                        Dim st = "1", inc = "1"
                        If j + 1 < it.Count AndAlso it(j + 1).Text = "(" Then
                            Dim ce = CloseParen(it, j + 1)
                            Dim ia = SplitArgs(it, j + 2, ce)
                            st = String.Join("", ia(0).Select(Function(x) x.Text))
                            If ia.Count > 1 Then inc = String.Join("", ia(1).Select(Function(x) x.Text))
                            j = ce + 1
                        Else
                            j += 1
                        End If
                        ' GENERATED BY DEFAULT takes an explicit value in any insert and does not
                        ' advance the sequence past it. SQL Server needs IDENTITY_INSERT for
                        ' explicit values and moves the identity past a higher one.
                        rest.Add(W("GENERATED BY DEFAULT AS IDENTITY (START WITH " & st & " INCREMENT BY " & inc & ")"))
                    ElseIf it(j).Is_("CLUSTERED", "NONCLUSTERED", "ROWGUIDCOL", "SPARSE", "FILESTREAM") Then
                        j += 1
                    ElseIf it(j).Is_("COLLATE") Then
                        ' A column's COLLATE is dropped, so text columns keep the COLLATE ci that
                        ' MapType appends, whatever collation the T-SQL names.
                        j += 2
                    Else
                        rest.Add(it(j)) : j += 1
                    End If
                End While
                If rest.Count > 0 Then sb.Append(" "c).Append(Render(RW(rest, 0, rest.Count)))
                items.Add(sb.ToString())
            Next
            Return String.Join(", ", items)
        End Function

        ''' <summary>Drops CLUSTERED/NONCLUSTERED, ASC/DESC in key lists and WITH (...) / ON [PRIMARY] options.</summary>
        Public Shared Function CleanConstraint(it As List(Of Tok)) As List(Of Tok)
            Dim o As New List(Of Tok)
            Dim d = 0, j = 0
            While j < it.Count
                Dim k = it(j)
                If k.Text = "(" AndAlso k.Kind = TokKind.Op Then d += 1
                If k.Text = ")" AndAlso k.Kind = TokKind.Op Then d -= 1
                If k.Is_("CLUSTERED", "NONCLUSTERED") OrElse (d > 0 AndAlso k.Is_("ASC", "DESC") AndAlso Not o.Any(Function(x) x.Is_("CHECK"))) Then
                    j += 1 : Continue While
                End If
                If d = 0 AndAlso k.Is_("WITH") AndAlso j + 1 < it.Count AndAlso it(j + 1).Text = "(" Then
                    j = CloseParen(it, j + 1) + 1 : Continue While
                End If
                If d = 0 AndAlso k.Is_("ON", "TEXTIMAGE_ON") AndAlso j + 1 < it.Count AndAlso (it(j + 1).Kind = TokKind.QName OrElse it(j + 1).Is_("PRIMARY")) AndAlso Not o.Any(Function(x) x.Is_("REFERENCES")) Then
                    j += 2 : Continue While
                End If
                o.Add(k) : j += 1
            End While
            Return o
        End Function

    End Class

End Namespace
