' Reads an Excel sheet into a typed table and checks each kept row against the database, so that
' it carries the ids it resolves to and a Loi text listing its problems. Choosing a file fills the
' grid and enables Nhập only when rows were read. Nhập then inserts only the rows whose Loi is
' empty and reports how many it wrote. DocTep and Nhap are shared and take or return the table, so
' they can run without the form.
Imports ESSConnect
Imports System.Data.SqlClient
Imports OfficeOpenXml
''' <summary>
''' Imports a credit-class timetable from an Excel sheet into PLAN_SukiensTinChi_TC. The first row names the
''' columns: ID_lop_tc (or Ten_lop_hp), Thu, Tiet, So_tiet, So_phong, Ma_cb, Tu_ngay, Den_ngay (room, lecturer
''' and dates optional). The rows are shown with what each resolves to; Nhập writes the rows without an error.
''' </summary>
Public Class frmImportTKB
    Inherits Form

    Private ReadOnly grd As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
    Private ReadOnly btnNhap As New Button With {.Text = "Nhập", .Enabled = False}
    Private mdt As DataTable

    Public Sub New()
        Text = "Nhập thời khóa biểu từ Excel"
        Size = New Size(900, 500)
        StartPosition = FormStartPosition.CenterParent
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 36}
        Dim btnChon As New Button With {.Text = "Chọn tệp...", .AutoSize = True}
        Dim btnThoat As New Button With {.Text = "Thoát", .DialogResult = DialogResult.Cancel}
        pnl.Controls.AddRange({btnChon, btnNhap, btnThoat})
        Controls.Add(grd)
        Controls.Add(pnl)
        CancelButton = btnThoat
        AddHandler btnChon.Click, AddressOf btnChon_Click
        AddHandler btnNhap.Click, AddressOf btnNhap_Click
    End Sub

    Private Sub btnChon_Click(sender As Object, e As EventArgs)
        Using dlg As New OpenFileDialog With {.Filter = "Excel Files (*.xlsx)|*.xlsx"}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Try
                mdt = DocTep(dlg.FileName)
                grd.DataSource = mdt
                ' A file with no data rows leaves Nhập disabled.
                btnNhap.Enabled = mdt.Rows.Count > 0
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End Using
    End Sub

    ''' <summary>Reads the first sheet and resolves each row's class, room and lecturer.</summary>
    Public Shared Function DocTep(ByVal fileName As String) As DataTable
        Dim dt As New DataTable
        For Each c In {"Dong", "ID_lop_tc", "Ten_lop_hp", "Thu", "Tiet", "So_tiet", "So_phong", "ID_phong", "Ma_cb", "ID_cb", "Tu_ngay", "Den_ngay", "Loi"}
            ' Counters and ids are Integer, columns ending in ngay are Date and the rest are
            ' String, so missing numbers and dates stay DBNull rather than zero.
            dt.Columns.Add(c, If(c = "Dong" OrElse c = "ID_lop_tc" OrElse c = "ID_phong" OrElse c = "Thu" OrElse c = "Tiet" OrElse c = "So_tiet", GetType(Integer), If(c.EndsWith("ngay"), GetType(Date), GetType(String))))
        Next
        Using pkg As New ExcelPackage(New IO.FileInfo(fileName))
            Dim ws As ExcelWorksheet = pkg.Workbook.Worksheets(1)
            ' An empty sheet has no dimension and yields the empty table with its columns.
            If ws.Dimension Is Nothing Then Return dt
            ' Maps header text to column number, ignoring case; when a header repeats the first
            ' column keeps it, and blank headers are skipped.
            Dim cot As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
            For c As Integer = 1 To ws.Dimension.End.Column
                Dim h As String = ws.Cells(1, c).Text.Trim
                If h <> "" AndAlso Not cot.ContainsKey(h) Then cot(h) = c
            Next
            ' Returns Nothing for a column absent from the header, so a missing optional column
            ' reads as blank on every row.
            Dim o = Function(r As Integer, name As String) If(cot.ContainsKey(name), ws.Cells(r, cot(name)).Value, Nothing)
            For r As Integer = 2 To ws.Dimension.End.Row
                Dim row As DataRow = dt.NewRow
                row("Dong") = r
                For Each c In {"ID_lop_tc", "Thu", "Tiet", "So_tiet"}
                    ' Non-numeric cells stay DBNull, which GiaiNghia reports as an error for Thu,
                    ' Tiet and So_tiet.
                    If IsNumeric(o(r, c)) Then row(c) = CInt(o(r, c))
                Next
                For Each c In {"Ten_lop_hp", "So_phong", "Ma_cb"}
                    row(c) = If(o(r, c), "").ToString().Trim
                Next
                For Each c In {"Tu_ngay", "Den_ngay"}
                    Dim v = o(r, c)
                    ' A date cell is used directly, a number is taken as an Excel serial date, and
                    ' text is parsed; anything else leaves the date empty.
                    If TypeOf v Is Date Then row(c) = v Else If IsNumeric(v) Then row(c) = Date.FromOADate(CDbl(v)) Else If IsDate(v) Then row(c) = CDate(v)
                Next
                ' A row with no class id, no class name and no day is taken as blank and dropped.
                If IsDBNull(row("ID_lop_tc")) AndAlso row("Ten_lop_hp").ToString() = "" AndAlso IsDBNull(row("Thu")) Then Continue For
                GiaiNghia(row)
                dt.Rows.Add(row)
            Next
        End Using
        Return dt
    End Function

    Private Shared Sub GiaiNghia(ByVal row As DataRow)
        Dim loi As New List(Of String)
        ' A given ID_lop_tc is only checked to exist, and the name is then ignored; otherwise the
        ' first class with exactly that name is used.
        Dim id As Object = If(IsDBNull(row("ID_lop_tc")),
            Connect.ExecuteScalar("SELECT TOP 1 ID_lop_tc FROM PLAN_LopTinChi_TC WHERE Ten_lop_hp = @Ten", New SqlParameter("@Ten", row("Ten_lop_hp").ToString())),
            Connect.ExecuteScalar("SELECT ID_lop_tc FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = @ID", New SqlParameter("@ID", row("ID_lop_tc"))))
        If id Is Nothing OrElse IsDBNull(id) Then loi.Add("không có lớp tín chỉ") Else row("ID_lop_tc") = CInt(id)
        ' Days run from 2 to 8, and Nhap stores them shifted down by 2.
        If IsDBNull(row("Thu")) OrElse CInt(row("Thu")) < 2 OrElse CInt(row("Thu")) > 8 Then loi.Add("thứ phải từ 2 đến 8")
        If IsDBNull(row("Tiet")) OrElse CInt(row("Tiet")) < 1 Then loi.Add("thiếu tiết bắt đầu")
        If IsDBNull(row("So_tiet")) OrElse CInt(row("So_tiet")) < 1 Then loi.Add("thiếu số tiết")
        ' Room and lecturer are optional: blank codes add no error and leave the ids DBNull.
        If row("So_phong").ToString() <> "" Then
            Dim p = Connect.ExecuteScalar("SELECT TOP 1 ID_phong FROM dmPhongHoc WHERE So_phong = @So", New SqlParameter("@So", row("So_phong").ToString()))
            If p Is Nothing OrElse IsDBNull(p) Then loi.Add("không có phòng " & row("So_phong").ToString()) Else row("ID_phong") = CInt(p)
        End If
        If row("Ma_cb").ToString() <> "" Then
            Dim g = Connect.ExecuteScalar("SELECT TOP 1 ID_cb FROM PLAN_GiaoVien WHERE Ma_cb = @Ma", New SqlParameter("@Ma", row("Ma_cb").ToString()))
            If g Is Nothing OrElse IsDBNull(g) Then loi.Add("không có cán bộ " & row("Ma_cb").ToString()) Else row("ID_cb") = g.ToString()
        End If
        ' Errors are joined with "; ", so Thu 9 with an empty Tiet gives "thứ phải từ 2 đến 8;
        ' thiếu tiết bắt đầu"; an empty Loi marks the row as ready to write.
        row("Loi") = String.Join("; ", loi)
    End Sub

    ''' <summary>Writes the rows without an error; returns how many were written.</summary>
    Public Shared Function Nhap(ByVal dt As DataTable) As Integer
        Dim n As Integer = 0
        For Each r As DataRow In dt.Rows
            ' Rows with any error are skipped, so the returned count can be lower than the number
            ' of rows shown to the user.
            If r("Loi").ToString() <> "" Then Continue For
            ' Thu and Tiet are stored zero-based, so Thu 2 and Tiet 1 both become 0; the room and
            ' lecturer flags are true only when those ids resolved.
            Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, ID_phong, ID_cb, Tu_ngay, Den_ngay, Loai_tiet, Da_xep_lich, isDa_xep_lich, isDa_xep_phong, isDa_xep_gv) " &
                            "VALUES (@ID_lop_tc, @Thu, @Tiet, @So_tiet, @ID_phong, @ID_cb, @Tu_ngay, @Den_ngay, 0, 1, 1, @Co_phong, @Co_gv)",
                            New SqlParameter("@ID_lop_tc", r("ID_lop_tc")), New SqlParameter("@Thu", r("Thu") - 2), New SqlParameter("@Tiet", r("Tiet") - 1),
                            New SqlParameter("@So_tiet", r("So_tiet")), New SqlParameter("@ID_phong", r("ID_phong")), New SqlParameter("@ID_cb", r("ID_cb")),
                            New SqlParameter("@Tu_ngay", r("Tu_ngay")), New SqlParameter("@Den_ngay", r("Den_ngay")),
                            New SqlParameter("@Co_phong", Not IsDBNull(r("ID_phong"))), New SqlParameter("@Co_gv", Not IsDBNull(r("ID_cb"))))
            n += 1
        Next
        Return n
    End Function

    Private Sub btnNhap_Click(sender As Object, e As EventArgs)
        Try
            Dim n As Integer = Nhap(mdt)
            Thongbao("Đã nhập " & n & "/" & mdt.Rows.Count & " dòng", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' Disabled after a write so that pressing again cannot insert the same rows twice.
            If n > 0 Then btnNhap.Enabled = False
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
