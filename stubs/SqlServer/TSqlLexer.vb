' Stand-in for SQL Server (T-SQL) on PostgreSQL: the tokenizer of T-SQL text.
Imports System.Text

Namespace SqlServerStandIn

    Public Enum TokKind
        Word        ' identifier or keyword, #temp names included
        QName       ' [bracketed] or "quoted" identifier (Text holds the bare name)
        Str         ' string literal (Text holds the value, unescaped)
        Num
        Var         ' @name or @@name
        Op          ' punctuation / operator
    End Enum

    Public Class Tok
        Public Kind As TokKind
        Public Text As String
        Public Sub New(k As TokKind, t As String)
            Kind = k : Text = t
        End Sub
        ''' <summary>Upper-case text of a Word (keyword test), else Nothing.</summary>
        Public ReadOnly Property Kw As String
            Get
                Return If(Kind = TokKind.Word, Text.ToUpperInvariant(), Nothing)
            End Get
        End Property
        Public Function Is_(ParamArray kws As String()) As Boolean
            If Kind = TokKind.Word Then Return kws.Contains(Text.ToUpperInvariant())
            If Kind = TokKind.Op Then Return kws.Contains(Text)
            Return False
        End Function
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Module TSqlLexer

        Public Function Tokenize(sql As String) As List(Of Tok)
            Dim r As New List(Of Tok)
            Dim i = 0, n = sql.Length
            While i < n
                Dim c = sql(i)
                If Char.IsWhiteSpace(c) Then
                    i += 1
                ElseIf c = "-"c AndAlso i + 1 < n AndAlso sql(i + 1) = "-"c Then
                    While i < n AndAlso sql(i) <> ControlChars.Lf : i += 1 : End While
                ElseIf c = "/"c AndAlso i + 1 < n AndAlso sql(i + 1) = "*"c Then
                    Dim e = sql.IndexOf("*/", i + 2)
                    i = If(e < 0, n, e + 2)
                ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso sql(i + 1) = "'"c) Then
                    If c <> "'"c Then i += 1
                    Dim sb As New StringBuilder()
                    i += 1
                    While i < n
                        If sql(i) = "'"c Then
                            If i + 1 < n AndAlso sql(i + 1) = "'"c Then
                                sb.Append("'"c) : i += 2
                            Else
                                i += 1 : Exit While
                            End If
                        Else
                            sb.Append(sql(i)) : i += 1
                        End If
                    End While
                    r.Add(New Tok(TokKind.Str, sb.ToString()))
                ElseIf c = "["c Then
                    Dim sb As New StringBuilder()
                    i += 1
                    While i < n
                        If sql(i) = "]"c Then
                            If i + 1 < n AndAlso sql(i + 1) = "]"c Then
                                sb.Append("]"c) : i += 2
                            Else
                                i += 1 : Exit While
                            End If
                        Else
                            sb.Append(sql(i)) : i += 1
                        End If
                    End While
                    r.Add(New Tok(TokKind.QName, sb.ToString()))
                ElseIf c = """"c Then
                    ' A doubled quote inside a double-quoted name is not read as one quote, unlike
                    ' SQL Server; the name ends at the next quote.
                    Dim e = sql.IndexOf(""""c, i + 1)
                    If e < 0 Then e = n
                    r.Add(New Tok(TokKind.QName, sql.Substring(i + 1, e - i - 1)))
                    i = e + 1
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
                    Dim s = i
                    While i < n AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c) : i += 1 : End While
                    If i < n AndAlso (sql(i) = "e"c OrElse sql(i) = "E"c) AndAlso i + 1 < n AndAlso (Char.IsDigit(sql(i + 1)) OrElse sql(i + 1) = "-"c OrElse sql(i + 1) = "+"c) Then
                        i += 2
                        While i < n AndAlso Char.IsDigit(sql(i)) : i += 1 : End While
                    End If
                    r.Add(New Tok(TokKind.Num, sql.Substring(s, i - s)))
                ElseIf c = "@"c OrElse Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                    Dim s = i
                    i += 1
                    While i < n AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse sql(i) = "_"c OrElse sql(i) = "@"c OrElse sql(i) = "#"c OrElse sql(i) = "$"c) : i += 1 : End While
                    r.Add(New Tok(If(c = "@"c, TokKind.Var, TokKind.Word), sql.Substring(s, i - s)))
                Else
                    Dim two = If(i + 1 < n, sql.Substring(i, 2), "")
                    If two = "<>" OrElse two = "<=" OrElse two = ">=" OrElse two = "!=" OrElse two = "+=" OrElse two = "-=" OrElse two = "::" OrElse two = "||" Then
                        r.Add(New Tok(TokKind.Op, two)) : i += 2
                    Else
                        r.Add(New Tok(TokKind.Op, c.ToString())) : i += 1
                    End If
                End If
            End While
            ' "> =", "< =", "! =", "< >" written with a blank are one operator in T-SQL
            For j = r.Count - 1 To 1 Step -1
                If r(j).Kind = TokKind.Op AndAlso r(j - 1).Kind = TokKind.Op AndAlso
                   ((r(j).Text = "=" AndAlso (r(j - 1).Text = "<" OrElse r(j - 1).Text = ">" OrElse r(j - 1).Text = "!")) OrElse (r(j).Text = ">" AndAlso r(j - 1).Text = "<")) Then
                    r(j - 1) = New Tok(TokKind.Op, r(j - 1).Text & r(j).Text)
                    r.RemoveAt(j)
                End If
            Next
            Return r
        End Function

        ''' <summary>Index of the token that closes the parenthesis opened at open (or the list end).</summary>
        Public Function CloseParen(t As List(Of Tok), open As Integer) As Integer
            Dim d = 0
            For i = open To t.Count - 1
                If t(i).Kind = TokKind.Op Then
                    If t(i).Text = "(" Then d += 1
                    If t(i).Text = ")" Then
                        d -= 1
                        If d = 0 Then Return i
                    End If
                End If
            Next
            Return t.Count - 1
        End Function

        ''' <summary>Splits the tokens between from and [to) at top-level commas.</summary>
        Public Function SplitArgs(t As List(Of Tok), from As Integer, [to] As Integer) As List(Of List(Of Tok))
            Dim r As New List(Of List(Of Tok)), cur As New List(Of Tok), d = 0
            For i = from To [to] - 1
                Dim k = t(i)
                If k.Kind = TokKind.Op Then
                    If k.Text = "(" Then d += 1
                    If k.Text = ")" Then d -= 1
                    If k.Text = "," AndAlso d = 0 Then
                        r.Add(cur) : cur = New List(Of Tok) : Continue For
                    End If
                End If
                cur.Add(k)
            Next
            r.Add(cur)
            Return r
        End Function

    End Module

End Namespace
