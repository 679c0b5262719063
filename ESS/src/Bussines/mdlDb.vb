Imports System.Data.SqlClient
Imports ESSConnect

Namespace ESS.Bussines
    ' Short helpers shared by the business classes: every read and write goes through ESSConnect.Connect.
    Friend Module mdlDb
        Friend Function P(name As String, value As Object) As SqlParameter
            Return New SqlParameter(name, If(value Is Nothing, DBNull.Value, value))
        End Function

        Friend Function Q(sql As String, ParamArray ps() As SqlParameter) As DataTable
            Return Connect.SelectTable(sql, ps)
        End Function

        Friend Function X(sql As String, ParamArray ps() As SqlParameter) As Integer
            Return Connect.Execute(sql, ps)
        End Function

        Friend Function S(sql As String, ParamArray ps() As SqlParameter) As Object
            Return Connect.ExecuteScalar(sql, ps)
        End Function

        ' "1,2,3" -> "@p0,@p1,@p2" with one parameter each; an empty list gives "NULL" so that IN (NULL) matches nothing.
        Friend Function InList(prefix As String, ids As String, ps As List(Of SqlParameter)) As String
            Dim names As New List(Of String)
            For Each s As String In If(ids, "").Split(","c)
                If s.Trim = "" Then Continue For
                Dim n As String = "@" & prefix & names.Count
                ps.Add(New SqlParameter(n, s.Trim))
                names.Add(n)
            Next
            Return If(names.Count = 0, "NULL", String.Join(",", names))
        End Function

        Friend Function N(v As Object, Optional d As Integer = 0) As Integer
            If v Is Nothing OrElse IsDBNull(v) OrElse Not IsNumeric(v) Then Return d
            Return CInt(v)
        End Function

        Friend Function Str(v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return v.ToString
        End Function

        Friend Function D(v As Object) As Date
            If v Is Nothing OrElse IsDBNull(v) OrElse Not IsDate(v) Then Return Date.MinValue
            Return CDate(v)
        End Function

        ' A table name or column name put into SQL text (they can't be parameters): only letters, digits, _ and . pass.
        Friend Function Ident(name As String) As String
            If String.IsNullOrEmpty(name) OrElse Not System.Text.RegularExpressions.Regex.IsMatch(name, "^[A-Za-z_][A-Za-z0-9_.]*$") Then
                Throw New ArgumentException("Invalid name: " & name)
            End If
            Return name
        End Function
    End Module
End Namespace
