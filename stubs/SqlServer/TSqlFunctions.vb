' Stand-in for SQL Server (T-SQL) on PostgreSQL: CREATE FUNCTION. A scalar function becomes a plpgsql function
' (@variables are plpgsql variables named "@x"); an inline table-valued function (RETURNS TABLE AS RETURN SELECT)
' becomes an SQL function whose result columns are found by probing the SELECT as a temporary view.
Imports System.Text

Namespace SqlServerStandIn

    Friend Module TSqlFunctions

        Private Class FParam
            Public Name As String
            Public PgType As String
        End Class

        Public Sub Create(b As TSqlBatch, t0 As List(Of Tok), i As Integer)
            Dim t = TSqlRewriter.StripDbo(t0.Skip(i).ToList())
            Dim name = TSqlRewriter.AsciiLower(t(0).Text)
            Dim open = 1
            Dim close = CloseParen(t, open)
            Dim ps As New List(Of FParam)
            For Each it In SplitArgs(t, open + 1, close)
                If it.Count = 0 OrElse it(0).Kind <> TokKind.Var Then Continue For
                Dim j = 1
                If j < it.Count AndAlso it(j).Is_("AS") Then j += 1
                ' Only each parameter's name and type are kept. A default value written after the
                ' type is dropped, unlike SQL Server, which lets callers leave out that argument.
                ps.Add(New FParam With {.Name = TSqlRewriter.AsciiLower(it(0).Text.Substring(1)), .PgType = TSqlRewriter.MapType(it, j)})
            Next
            Dim k = close + 1
            If Not t(k).Is_("RETURNS") Then Throw New SqlServerException("CREATE FUNCTION " & name & ": RETURNS expected", Nothing)
            k += 1
            Dim sig = String.Join(", ", ps.Select(Function(p) """@" & p.Name & """ " & p.PgType))
            ' drop every earlier overload
            Dim olds = b.RunPg("SELECT p.oid::regprocedure::text FROM pg_proc p JOIN pg_namespace n ON n.oid = p.pronamespace WHERE n.nspname = 'public' AND p.proname = '" & name & "'", Nothing)
            For Each r As DataRow In olds.Rows
                b.RunPg("DROP FUNCTION " & CStr(r(0)), Nothing)
            Next
            Dim rw As New TSqlRewriter With {.PlpgsqlVars = True}
            If t(k).Is_("TABLE") Then
                k += 1
                If k < t.Count AndAlso t(k).Is_("WITH") Then k += 2
                If t(k).Is_("AS") Then k += 1
                If t(k).Is_("RETURN") Then k += 1
                Dim body = t.Skip(k).ToList()
                If body.Count > 0 AndAlso body(0).Text = "(" AndAlso CloseParen(body, 0) = body.Count - 1 Then body = body.Skip(1).Take(body.Count - 2).ToList()
                ' probe the result columns: parameters replaced by typed NULLs
                Dim probe As New List(Of Tok)
                For Each x In body
                    Dim p = If(x.Kind = TokKind.Var, ps.FirstOrDefault(Function(q) "@" & q.Name = TSqlRewriter.AsciiLower(x.Text)), Nothing)
                    If p IsNot Nothing Then
                        probe.AddRange({New Tok(TokKind.Word, "CAST"), New Tok(TokKind.Op, "("), New Tok(TokKind.Word, "NULL"), New Tok(TokKind.Word, "AS"), New Tok(TokKind.Word, p.PgType), New Tok(TokKind.Op, ")")})
                    Else
                        probe.Add(x)
                    End If
                Next
                b.RunPg("CREATE OR REPLACE TEMP VIEW tvf_probe__ AS " & rw.Statement(probe), Nothing)
                Dim cols = b.RunPg("SELECT attname, format_type(atttypid, atttypmod) FROM pg_attribute WHERE attrelid = 'tvf_probe__'::regclass AND attnum > 0 ORDER BY attnum", Nothing)
                b.RunPg("DROP VIEW tvf_probe__", Nothing)
                Dim outCols = String.Join(", ", cols.Rows.Cast(Of DataRow)().Select(Function(r) """" & CStr(r(0)) & """ " & CStr(r(1))))
                b.RunPg("CREATE FUNCTION " & name & "(" & sig & ") RETURNS TABLE(" & outCols & ") LANGUAGE sql STABLE AS $tvf$ " & rw.Statement(body) & " $tvf$", Nothing)
                AddConvertingOverloads(b, name, ps, "TABLE(" & outCols & ")", "SELECT * FROM " & name)
                PgSetup.AddNames(b.ConnectionForNames, body.Where(Function(x) x.Kind = TokKind.Word OrElse x.Kind = TokKind.QName).Select(Function(x) x.Text))
                Return
            End If
            Dim retType = TSqlRewriter.MapType(t, k)
            If k < t.Count AndAlso t(k).Is_("WITH") Then k += 2
            If k < t.Count AndAlso t(k).Is_("AS") Then k += 1
            Dim decl As New StringBuilder()
            Dim code As New StringBuilder()
            Dim stmts = TSqlBatch.ParseList(t, k, False)
            For Each s In stmts
                Gen(s, rw, decl, code)
            Next
            ' A body that runs past its last statement gives NULL here, unlike SQL Server, which
            ' rejects a function whose last statement is not RETURN.
            b.RunPg("CREATE FUNCTION " & name & "(" & sig & ") RETURNS " & retType & " LANGUAGE plpgsql STABLE AS $fn$ DECLARE " & decl.ToString() & " BEGIN " & code.ToString() & " RETURN NULL; END $fn$", Nothing)
            AddConvertingOverloads(b, name, ps, retType, "SELECT " & name)
        End Sub

        ''' <summary>SQL Server converts arguments between text and numbers: overloads where number parameters take text
        ''' and text parameters take numbers (every combination, up to 4 parameters) call the function with the casts.</summary>
        Private Sub AddConvertingOverloads(b As TSqlBatch, name As String, ps As List(Of FParam), returns As String, head As String)
            Dim isNum = Function(t As String) t = "integer" OrElse t = "bigint" OrElse t = "smallint" OrElse t.StartsWith("numeric") OrElse t = "double precision"
            Dim isText = Function(t As String) t.StartsWith("varchar") OrElse t.StartsWith("text")
            If ps.Count = 0 OrElse ps.Count > 4 Then Return
            ' Argument conversion is imitated only between number and text types, and only for one
            ' to four parameters. SQL Server converts arguments of other types and for any
            ' parameter count.
            For mask = 1 To (1 << ps.Count) - 1
                Dim m = mask
                Dim types = ps.Select(Function(p, n) If((m And (1 << n)) = 0, p.PgType, If(isNum(p.PgType), "text", If(isText(p.PgType), "numeric", Nothing)))).ToList()
                If types.Contains(Nothing) Then Continue For
                Dim args = String.Join(", ", ps.Select(Function(p, n) "$" & (n + 1) & "::" & p.PgType))
                b.RunPg("CREATE FUNCTION " & name & "(" & String.Join(", ", types) & ") RETURNS " & returns & " LANGUAGE sql STABLE AS $fn$ " & head & "(" & args & ") $fn$", Nothing)
            Next
        End Sub

        Private Function Expr(rw As TSqlRewriter, toks As IEnumerable(Of Tok)) As String
            Dim l = TSqlRewriter.StripDbo(toks.ToList())
            Return rw.Render(rw.RW(l, 0, l.Count))
        End Function

        Private Sub Gen(s As Stmt, rw As TSqlRewriter, decl As StringBuilder, code As StringBuilder)
            Select Case s.Kind
                Case "NOOP", "PRINT"
                Case "BLOCK"
                    For Each x In s.Body : Gen(x, rw, decl, code) : Next
                Case "BREAK" : code.Append(" EXIT;")
                Case "CONTINUE" : code.Append(" CONTINUE;")
                Case "IF"
                    code.Append(" IF " & Expr(rw, s.Toks) & " THEN")
                    Gen(s.ThenS, rw, decl, code)
                    If s.ElseS IsNot Nothing Then
                        code.Append(" ELSE")
                        Gen(s.ElseS, rw, decl, code)
                    End If
                    code.Append(" END IF;")
                Case "WHILE"
                    code.Append(" WHILE " & Expr(rw, s.Toks) & " LOOP")
                    Gen(s.ThenS, rw, decl, code)
                    code.Append(" END LOOP;")
                Case "DECLARE"
                    For Each it In SplitArgs(s.Toks, 1, s.Toks.Count)
                        If it.Count = 0 OrElse it(0).Kind <> TokKind.Var Then Continue For
                        Dim j = 1
                        If j < it.Count AndAlso it(j).Is_("AS") Then j += 1
                        Dim v = """@" & TSqlRewriter.AsciiLower(it(0).Text.Substring(1)) & """"
                        decl.Append(v & " " & TSqlRewriter.MapType(it, j) & ";")
                        If j < it.Count AndAlso it(j).Text = "=" Then code.Append(" " & v & " := " & Expr(rw, it.Skip(j + 1)) & ";")
                    Next
                Case "SET"
                    If s.Toks.Count > 3 AndAlso s.Toks(1).Kind = TokKind.Var Then
                        Dim v = """@" & TSqlRewriter.AsciiLower(s.Toks(1).Text.Substring(1)) & """"
                        Dim op = s.Toks(2).Text
                        Dim e = Expr(rw, s.Toks.Skip(3))
                        If op = "+=" OrElse op = "-=" Then e = v & " " & op.Substring(0, 1) & " (" & e & ")"
                        code.Append(" " & v & " := " & e & ";")
                    End If
                Case "RETURN"
                    code.Append(" RETURN " & If(s.Toks.Count > 1, Expr(rw, s.Toks.Skip(1)), "NULL") & ";")
                Case Else
                    Dim t = s.Toks
                    ' SELECT @v = ... becomes SELECT ... INTO. With several rows PL/pgSQL keeps
                    ' the first row, and with no row it sets the variable to NULL. SQL Server
                    ' keeps the last row and leaves the variable unchanged when no row comes.
                    If t(0).Is_("SELECT") AndAlso t.Count > 2 AndAlso t(1).Kind = TokKind.Var AndAlso t(2).Text = "=" Then
                        Dim iFrom = -1, d = 0
                        For j = 1 To t.Count - 1
                            If t(j).Text = "(" AndAlso t(j).Kind = TokKind.Op Then d += 1
                            If t(j).Text = ")" AndAlso t(j).Kind = TokKind.Op Then d -= 1
                            If d = 0 AndAlso t(j).Is_("FROM", "WHERE", "ORDER", "GROUP") Then iFrom = j : Exit For
                        Next
                        If iFrom < 0 Then iFrom = t.Count
                        Dim targets As New List(Of String), q As New List(Of Tok) From {t(0)}
                        For Each part In SplitArgs(t, 1, iFrom)
                            targets.Add("""@" & TSqlRewriter.AsciiLower(part(0).Text.Substring(1)) & """")
                            If q.Count > 1 Then q.Add(New Tok(TokKind.Op, ","))
                            q.AddRange(part.Skip(2))
                        Next
                        q.Add(New Tok(TokKind.Word, "INTO " & String.Join(", ", targets)))
                        q.AddRange(t.Skip(iFrom))
                        code.Append(" " & rw.Statement(q) & ";")
                    Else
                        code.Append(" " & rw.Statement(t) & ";")
                    End If
            End Select
        End Sub

    End Module

End Namespace
