Imports ESSConnect

Namespace ESS.Bussines
    ' Catalogue reads and writes: the screens hand in their own SQL text or a table with its key and name columns.
    Public Class DanhMuc_Bussines
        Public Function LoadDanhMuc(sSQL As String) As DataTable
            Return Connect.SelectTable(sSQL)
        End Function

        Public Function Execute(sSQL As String) As Integer
            Return Connect.Execute(sSQL)
        End Function

        Public Function DanhMuc_Load(sSQL As String) As DataTable
            Return Connect.SelectTable(sSQL)
        End Function

        ' Key and name of every row of a catalogue table, ordered by name.
        Public Function DanhMuc_Load(TableName As String, FieldID As String, FieldName As String) As DataTable
            Return Connect.SelectTable("SELECT " & Ident(FieldID) & ", " & Ident(FieldName) & " FROM " & Ident(TableName) & " ORDER BY " & Ident(FieldName))
        End Function

        ' The same, only the rows whose FieldParent equals ValueParent.
        Public Function DanhMuc_Load(TableName As String, FieldID As String, FieldName As String, FieldParent As String, ValueParent As Object) As DataTable
            Return Q("SELECT " & Ident(FieldID) & ", " & Ident(FieldName) & " FROM " & Ident(TableName) & " WHERE " & Ident(FieldParent) & " = @v ORDER BY " & Ident(FieldName), P("@v", ValueParent))
        End Function

        ' Tidies a comma list: drops empty entries and the commas around it (",3,15,," -> "3,15").
        Public Function CatChuoi_string(s As String) As String
            Return String.Join(",", If(s, "").Split(","c).Select(Function(x) x.Trim).Where(Function(x) x <> ""))
        End Function

        Public Function DanhMuc_Insert(TableName As String, F1 As String, V1 As Object, F2 As String, V2 As Object, F3 As String, V3 As Object, F4 As String, V4 As Object) As Integer
            Return X("INSERT INTO " & Ident(TableName) & " (" & Ident(F1) & ", " & Ident(F2) & ", " & Ident(F3) & ", " & Ident(F4) & ") VALUES (@v1, @v2, @v3, @v4)",
                     P("@v1", V1), P("@v2", V2), P("@v3", V3), P("@v4", V4))
        End Function

        Public Function DanhMuc_Update(TableName As String, FieldID As String, ValueID As Object, F1 As String, V1 As Object, F2 As String, V2 As Object, F3 As String, V3 As Object, F4 As String, V4 As Object) As Integer
            Return X("UPDATE " & Ident(TableName) & " SET " & Ident(F1) & " = @v1, " & Ident(F2) & " = @v2, " & Ident(F3) & " = @v3, " & Ident(F4) & " = @v4 WHERE " & Ident(FieldID) & " = @id",
                     P("@v1", V1), P("@v2", V2), P("@v3", V3), P("@v4", V4), P("@id", ValueID))
        End Function

        Public Function DanhMuc_Delete(TableName As String, FieldID As String, ValueID As Object) As Integer
            Return X("DELETE FROM " & Ident(TableName) & " WHERE " & Ident(FieldID) & " = @id", P("@id", ValueID))
        End Function
    End Class
End Namespace
