' Stand-in for the DevExpress report expression language as the program's reports write it: [Field], ?param,
' literals, arithmetic, comparisons, And/Or/Not, Iif and string/number functions, and the summaries
' (sumSum([F]), sumCount, sumRecordNumber(), Sum([F]), ...). It compiles an expression into a function of a row context.
Imports System.Globalization

Namespace DevExpress.XtraReports.UI
    ''' <summary>What an expression reads: fields of the current row, parameters, and aggregates over a range.</summary>
    Friend MustInherit Class ExprContext
        Public MustOverride Function Field(name As String) As Object
        Public MustOverride Function Param(name As String) As Object
        Public MustOverride Function Aggregate(func As String, arg As Func(Of ExprContext, Object)) As Object
    End Class

    Friend Class ExprCompiler
        Private ReadOnly src As String
        Private pos As Integer
        Private Shared ReadOnly cache As New Dictionary(Of String, Func(Of ExprContext, Object))

        Private Sub New(s As String)
            src = s
        End Sub

        Public Shared Function Compile(expression As String) As Func(Of ExprContext, Object)
            If expression Is Nothing Then expression = ""
            SyncLock cache
                Dim f As Func(Of ExprContext, Object) = Nothing
                If cache.TryGetValue(expression, f) Then Return f
                Dim c As New ExprCompiler(expression)
                If expression.Trim() = "" Then
                    f = Function(x) Nothing
                Else
                    f = c.ParseOr()
                    c.Skip()
                    If c.pos < c.src.Length Then Throw New FormatException("Unexpected text in expression: " & expression.Substring(c.pos))
                End If
                cache(expression) = f
                Return f
            End SyncLock
        End Function

        Public Shared Function Evaluate(expression As String, ctx As ExprContext) As Object
            Return Compile(expression)(ctx)
        End Function

        Private Sub Skip()
            While pos < src.Length AndAlso Char.IsWhiteSpace(src(pos))
                pos += 1
            End While
        End Sub
        Private Function Peek(s As String) As Boolean
            Skip()
            Return String.Compare(src, pos, s, 0, s.Length, StringComparison.OrdinalIgnoreCase) = 0
        End Function
        Private Function PeekWord(w As String) As Boolean
            If Not Peek(w) Then Return False
            Dim e = pos + w.Length
            Return e >= src.Length OrElse Not (Char.IsLetterOrDigit(src(e)) OrElse src(e) = "_"c)
        End Function
        Private Function Accept(s As String) As Boolean
            If Peek(s) Then pos += s.Length : Return True
            Return False
        End Function
        Private Sub Expect(s As String)
            If Not Accept(s) Then Throw New FormatException("Expected " & s & " in expression: " & src)
        End Sub

        Private Function ParseOr() As Func(Of ExprContext, Object)
            Dim l = ParseAnd()
            While PeekWord("or") OrElse Peek("||")
                pos += If(Peek("||"), 2, 2)
                Dim a = l, b = ParseAnd()
                l = Function(c) Truth(a(c)) OrElse Truth(b(c))
            End While
            Return l
        End Function
        Private Function ParseAnd() As Func(Of ExprContext, Object)
            Dim l = ParseNot()
            While PeekWord("and") OrElse Peek("&&")
                pos += If(Peek("&&"), 2, 3)
                Dim a = l, b = ParseNot()
                l = Function(c) Truth(a(c)) AndAlso Truth(b(c))
            End While
            Return l
        End Function
        Private Function ParseNot() As Func(Of ExprContext, Object)
            If PeekWord("not") Then
                pos += 3
                Dim a = ParseNot()
                Return Function(c) Not Truth(a(c))
            End If
            If Peek("!") AndAlso Not Peek("!=") Then
                pos += 1
                Dim a = ParseNot()
                Return Function(c) Not Truth(a(c))
            End If
            Return ParseCompare()
        End Function
        Private Function ParseCompare() As Func(Of ExprContext, Object)
            Dim l = ParseAdd()
            For Each op In {"<>", "!=", "==", "<=", ">=", "=", "<", ">"}
                If Accept(op) Then
                    Dim a = l, b = ParseAdd(), o = op
                    Return Function(c)
                               Dim r = Compare(a(c), b(c))
                               Select Case o
                                   Case "<>", "!=" : Return r <> 0
                                   Case "=", "==" : Return r = 0
                                   Case "<" : Return r < 0
                                   Case ">" : Return r > 0
                                   Case "<=" : Return r <= 0
                                   Case Else : Return r >= 0
                               End Select
                           End Function
                End If
            Next
            If PeekWord("is") Then
                pos += 2
                Dim neg = False
                If PeekWord("not") Then pos += 3 : neg = True
                If Not PeekWord("null") Then Throw New FormatException("Expected Null: " & src)
                pos += 4
                Dim a = l
                Return Function(c) IsNullValue(a(c)) Xor neg
            End If
            Return l
        End Function
        Private Function ParseAdd() As Func(Of ExprContext, Object)
            Dim l = ParseMul()
            Do
                If Accept("+") Then
                    Dim a = l, b = ParseMul()
                    l = Function(c) Add(a(c), b(c))
                ElseIf Peek("-") Then
                    pos += 1
                    Dim a = l, b = ParseMul()
                    l = Function(c) Arith(a(c), b(c), "-"c)
                Else
                    Return l
                End If
            Loop
        End Function
        Private Function ParseMul() As Func(Of ExprContext, Object)
            Dim l = ParseUnary()
            Do
                Skip()
                If pos < src.Length AndAlso "*/%".IndexOf(src(pos)) >= 0 Then
                    Dim o = src(pos)
                    pos += 1
                    Dim a = l, b = ParseUnary()
                    l = Function(c) Arith(a(c), b(c), o)
                Else
                    Return l
                End If
            Loop
        End Function
        Private Function ParseUnary() As Func(Of ExprContext, Object)
            If Accept("-") Then
                Dim a = ParseUnary()
                Return Function(c) Arith(0, a(c), "-"c)
            End If
            If Accept("+") Then Return ParseUnary()
            Return ParsePostfix()
        End Function
        Private Function ParsePostfix() As Func(Of ExprContext, Object)
            Dim p = ParsePrimary()
            ' [Collection].Sum([Field]) aggregates over the range like Sum([Field]).
            While Peek(".")
                pos += 1
                Dim name = ReadIdent()
                p = MakeCall(name, ParseArgs())
            End While
            Return p
        End Function

        Private Function ReadIdent() As String
            Skip()
            Dim st = pos
            While pos < src.Length AndAlso (Char.IsLetterOrDigit(src(pos)) OrElse src(pos) = "_"c)
                pos += 1
            End While
            If pos = st Then Throw New FormatException("Unexpected character in expression: " & src)
            Return src.Substring(st, pos - st)
        End Function
        Private Function ParseArgs() As List(Of Func(Of ExprContext, Object))
            Dim args As New List(Of Func(Of ExprContext, Object))
            Expect("(")
            If Not Accept(")") Then
                Do
                    args.Add(ParseOr())
                Loop While Accept(",")
                Expect(")")
            End If
            Return args
        End Function

        Private Function ParsePrimary() As Func(Of ExprContext, Object)
            Skip()
            If pos >= src.Length Then Throw New FormatException("Unexpected end of expression: " & src)
            Dim ch = src(pos)
            If ch = "("c Then
                pos += 1
                Dim e = ParseOr()
                Expect(")")
                Return e
            End If
            If ch = "["c Then
                Dim e = src.IndexOf("]"c, pos)
                If e < 0 Then Throw New FormatException("Missing ] in expression: " & src)
                Dim name = src.Substring(pos + 1, e - pos - 1)
                pos = e + 1
                If name.StartsWith("Parameters.", StringComparison.OrdinalIgnoreCase) Then
                    Dim pn = name.Substring(11)
                    Return Function(c) c.Param(pn)
                End If
                Return Function(c) c.Field(name)
            End If
            If ch = "?"c Then
                pos += 1
                Dim pn = ReadIdent()
                Return Function(c) c.Param(pn)
            End If
            If ch = "'"c Then
                Dim sb As New System.Text.StringBuilder()
                pos += 1
                Do
                    If pos >= src.Length Then Throw New FormatException("Missing ' in expression: " & src)
                    If src(pos) = "'"c Then
                        If pos + 1 < src.Length AndAlso src(pos + 1) = "'"c Then sb.Append("'"c) : pos += 2 : Continue Do
                        pos += 1
                        Exit Do
                    End If
                    sb.Append(src(pos))
                    pos += 1
                Loop
                Dim s = sb.ToString()
                Return Function(c) s
            End If
            If ch = "#"c Then
                Dim e = src.IndexOf("#"c, pos + 1)
                Dim d = Date.Parse(src.Substring(pos + 1, e - pos - 1), CultureInfo.InvariantCulture)
                pos = e + 1
                Return Function(c) d
            End If
            If Char.IsDigit(ch) OrElse ch = "."c Then
                Dim st = pos
                While pos < src.Length AndAlso (Char.IsDigit(src(pos)) OrElse src(pos) = "."c)
                    pos += 1
                End While
                Dim text = src.Substring(st, pos - st)
                ' A type suffix is only skipped, so 1.5m still yields a Double and 2m an Integer,
                ' whereas the DevExpress criteria language gives a suffixed literal the suffix's
                ' type, such as Decimal for m.
                If pos < src.Length AndAlso "mMfFdD".IndexOf(src(pos)) >= 0 Then pos += 1
                Dim v As Object
                If text.Contains(".") Then v = Double.Parse(text, CultureInfo.InvariantCulture) Else v = Long.Parse(text, CultureInfo.InvariantCulture)
                If TypeOf v Is Long AndAlso CLng(v) <= Integer.MaxValue Then v = CInt(v)
                Return Function(c) v
            End If
            Dim ident = ReadIdent()
            Select Case ident.ToLowerInvariant()
                Case "true" : Return Function(c) True
                Case "false" : Return Function(c) False
                Case "null", "nothing" : Return Function(c) Nothing
            End Select
            If Peek("(") Then Return MakeCall(ident, ParseArgs())
            Return Function(c) c.Field(ident)
        End Function

        Private Shared ReadOnly AggregateNames As String() = {"sum", "count", "avg", "min", "max", "recordnumber", "runningsum", "dcount", "dsum", "davg", "percentage"}

        Private Function MakeCall(name As String, a As List(Of Func(Of ExprContext, Object))) As Func(Of ExprContext, Object)
            Dim n = name.ToLowerInvariant()
            Dim agg = If(n.StartsWith("sum") AndAlso n.Length > 3 AndAlso AggregateNames.Contains(n.Substring(3)), n.Substring(3), n)
            If AggregateNames.Contains(agg) AndAlso (n <> agg OrElse a.Count <= 1) Then
                Dim arg = If(a.Count > 0, a(0), Nothing)
                Return Function(c) c.Aggregate(agg, arg)
            End If
            Dim A0 = If(a.Count > 0, a(0), Nothing)
            Select Case n
                Case "iif"
                    Return Function(c)
                               Dim i = 0
                               While i + 1 < a.Count
                                   If Truth(a(i)(c)) Then Return a(i + 1)(c)
                                   i += 2
                               End While
                               Return If(i < a.Count, a(i)(c), Nothing)
                           End Function
                Case "isnull"
                    If a.Count = 2 Then Return Function(c) If(IsNullValue(a(0)(c)), a(1)(c), a(0)(c))
                    Return Function(c) IsNullValue(A0(c))
                Case "isnullorempty" : Return Function(c) IsNullValue(A0(c)) OrElse Str(A0(c)) = ""
                Case "len" : Return Function(c) Str(A0(c)).Length
                Case "trim" : Return Function(c) Str(A0(c)).Trim()
                Case "upper" : Return Function(c) Str(A0(c)).ToUpper()
                Case "lower" : Return Function(c) Str(A0(c)).ToLower()
                Case "tostr" : Return Function(c) Str(A0(c))
                Case "concat" : Return Function(c) String.Concat(a.Select(Function(x) Str(x(c))))
                Case "substring"
                    Return Function(c)
                               Dim s = Str(a(0)(c))
                               Dim st = Math.Min(s.Length, CInt(Num(a(1)(c))))
                               If a.Count > 2 Then Return s.Substring(st, Math.Min(s.Length - st, CInt(Num(a(2)(c)))))
                               Return s.Substring(st)
                           End Function
                Case "replace" : Return Function(c) Str(a(0)(c)).Replace(Str(a(1)(c)), Str(a(2)(c)))
                Case "contains" : Return Function(c) Str(a(0)(c)).Contains(Str(a(1)(c)))
                Case "startswith" : Return Function(c) Str(a(0)(c)).StartsWith(Str(a(1)(c)))
                Case "endswith" : Return Function(c) Str(a(0)(c)).EndsWith(Str(a(1)(c)))
                Case "charindex" : Return Function(c) Str(a(1)(c)).IndexOf(Str(a(0)(c)))
                Case "toint", "tolong" : Return Function(c) CLng(Math.Truncate(Num(A0(c))))
                Case "todouble", "tofloat" : Return Function(c) Num(A0(c))
                Case "todecimal" : Return Function(c) CDec(Num(A0(c)))
                Case "round" : Return Function(c) Math.Round(Num(a(0)(c)), If(a.Count > 1, CInt(Num(a(1)(c))), 0), MidpointRounding.AwayFromZero)
                Case "abs" : Return Function(c) Math.Abs(Num(A0(c)))
                Case "floor" : Return Function(c) Math.Floor(Num(A0(c)))
                Case "ceiling" : Return Function(c) Math.Ceiling(Num(A0(c)))
                Case "formatstring"
                    Return Function(c) String.Format(Str(a(0)(c)), a.Skip(1).Select(Function(x) x(c)).ToArray())
                Case "now" : Return Function(c) Date.Now
                Case "today", "localdatetimetoday" : Return Function(c) Date.Today
                Case "getyear" : Return Function(c) CDate(A0(c)).Year
                Case "getmonth" : Return Function(c) CDate(A0(c)).Month
                Case "getday" : Return Function(c) CDate(A0(c)).Day
                Case "getdate" : Return Function(c) CDate(A0(c)).Date
                Case "adddays" : Return Function(c) CDate(a(0)(c)).AddDays(Num(a(1)(c)))
                Case "max" : Return Function(c) If(Compare(a(0)(c), a(1)(c)) >= 0, a(0)(c), a(1)(c))
                Case "min" : Return Function(c) If(Compare(a(0)(c), a(1)(c)) <= 0, a(0)(c), a(1)(c))
            End Select
            ' Only the names in the Select above and the summaries in AggregateNames are
            ' understood here, and any other name throws FormatException. The DevExpress
            ' expression language also has functions such as AddMonths, GetHour, PadLeft and Sqrt,
            ' which compile there but fail here.
            Throw New FormatException("Unknown function " & name & " in expression: " & src)
        End Function

        ' ---- value helpers ----
        Friend Shared Function IsNullValue(v As Object) As Boolean
            Return v Is Nothing OrElse IsDBNull(v)
        End Function
        Friend Shared Function Str(v As Object) As String
            If IsNullValue(v) Then Return ""
            Return Convert.ToString(v)
        End Function
        Friend Shared Function IsNumber(v As Object) As Boolean
            Return TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Double OrElse TypeOf v Is Decimal OrElse
                TypeOf v Is Single OrElse TypeOf v Is Short OrElse TypeOf v Is Byte OrElse TypeOf v Is UInteger OrElse TypeOf v Is ULong
        End Function
        Friend Shared Function Num(v As Object) As Double
            If IsNullValue(v) Then Return 0
            If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
            If IsNumber(v) Then Return Convert.ToDouble(v)
            Dim d As Double
            If Double.TryParse(Convert.ToString(v), NumberStyles.Any, CultureInfo.CurrentCulture, d) Then Return d
            If Double.TryParse(Convert.ToString(v), NumberStyles.Any, CultureInfo.InvariantCulture, d) Then Return d
            Return 0
        End Function
        Friend Shared Function Truth(v As Object) As Boolean
            If IsNullValue(v) Then Return False
            If TypeOf v Is Boolean Then Return CBool(v)
            If IsNumber(v) Then Return Num(v) <> 0
            Dim s = Convert.ToString(v)
            Return s.Length > 0 AndAlso Not s.Equals("false", StringComparison.OrdinalIgnoreCase) AndAlso s <> "0"
        End Function
        Friend Shared Function Compare(x As Object, y As Object) As Integer
            Dim nx = IsNullValue(x), ny = IsNullValue(y)
            If nx OrElse ny Then Return If(nx AndAlso ny, 0, If(nx, -1, 1))
            If (IsNumber(x) OrElse TypeOf x Is Boolean) AndAlso (IsNumber(y) OrElse TypeOf y Is Boolean) Then Return Num(x).CompareTo(Num(y))
            If IsNumber(x) OrElse IsNumber(y) Then
                Dim d As Double
                If Double.TryParse(Str(If(IsNumber(x), y, x)), d) Then Return Num(x).CompareTo(Num(y))
            End If
            If TypeOf x Is Date AndAlso TypeOf y Is Date Then Return CDate(x).CompareTo(CDate(y))
            If TypeOf x Is IComparable AndAlso x.GetType() Is y.GetType() AndAlso Not TypeOf x Is String Then Return CType(x, IComparable).CompareTo(y)
            Return String.Compare(Str(x), Str(y), StringComparison.CurrentCultureIgnoreCase)
        End Function
        Private Shared Function Add(x As Object, y As Object) As Object
            If TypeOf x Is String OrElse TypeOf y Is String Then Return Str(x) & Str(y)
            Return Arith(x, y, "+"c)
        End Function
        Private Shared Function Arith(x As Object, y As Object, op As Char) As Object
            If IsNullValue(x) OrElse IsNullValue(y) Then Return Nothing
            Dim bothInt = (TypeOf x Is Integer OrElse TypeOf x Is Long) AndAlso (TypeOf y Is Integer OrElse TypeOf y Is Long)
            Dim dec = TypeOf x Is Decimal OrElse TypeOf y Is Decimal
            Dim a = Num(x), b = Num(y)
            Dim r As Double
            Select Case op
                Case "+"c : r = a + b
                Case "-"c : r = a - b
                Case "*"c : r = a * b
                Case "/"c
                    If b = 0 Then Return Nothing
                    If bothInt Then Return CLng(Math.Truncate(a / b))
                    r = a / b
                Case Else
                    If b = 0 Then Return Nothing
                    r = a Mod b
            End Select
            If bothInt Then Return CLng(r)
            If dec Then Return CDec(r)
            Return r
        End Function
    End Class
End Namespace
