' The teaching notice ("giấy báo giảng dạy") of the credit classes listed on lorlaVia_KeHoachGiangDay_LopTinCHi:
' the school's heading, the title and unit, one table row per class of the grid's view, and the signatures.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI

''' <summary>
''' The report builds its bands in code: a header with the headings, title and a caption table, a
''' detail band with one bound table row per record, and a footer with the place and date and four
''' signature columns.
''' </summary>
Public Class Kehoachgiangday
    Inherits XtraReport

    ' Columns of the grid's view shown in the table, with their captions and widths.
    Private Shared ReadOnly Cot() As String = {"Ky_hieu", "Ten_mon", "So_hoc_trinh", "Ten_lop_tc", "Tong_tiet", "So_tiet_tuan", "Thoi_gian", "Phong_hoc", "Giao_vien"}
    ''' <summary>
    ''' TieuDeCot and RongCot are matched to Cot by index, so all three must keep the same length
    ''' and order; BangMoi loops over RongCot's length.
    ''' </summary>
    Private Shared ReadOnly TieuDeCot() As String = {"Mã HP", "Tên học phần", "Số TC", "Lớp học phần", "Tổng tiết", "Tiết/tuần", "Thời gian", "Phòng", "Giảng viên"}
    ''' <summary>
    ''' The widths add up to 790, which is the width of each table and the basis for the title and
    ''' signature positions.
    ''' </summary>
    Private Shared ReadOnly RongCot() As Single = {70, 170, 40, 120, 50, 50, 110, 60, 120}

    Public Sub New(ByVal DataSource As Object, ByVal Tieu_de_ten_bo As String, ByVal Tieu_de_ten_truong As String,
                   ByVal Chuc_danh1 As String, ByVal Chuc_danh2 As String, ByVal Chuc_danh3 As String, ByVal Chuc_danh4 As String,
                   ByVal Nguoi_ky1 As String, ByVal Nguoi_ky2 As String, ByVal Nguoi_ky3 As String, ByVal Nguoi_ky4 As String,
                   ByVal Noi_ky As String, ByVal Noi_dung As String, ByVal Ten_khoa As String)
        ' DataSource is set before BangMoi runs, because the detail cells bind to it.
        Me.DataSource = DataSource
        Landscape = True
        Dim fnt As New Font("Times New Roman", 10)
        Dim fntDam As New Font("Times New Roman", 10, FontStyle.Bold)
        Dim tong As Single = RongCot.Sum()

        ' Layout in the 150-high header: headings at y 0, 20 and 40 in a 300-wide column, the
        ' title across the full width at 75, and the caption table at 125.
        Dim header As New ReportHeaderBand With {.HeightF = 150}
        header.Controls.AddRange(New XRControl() {
            NhanMoi(Tieu_de_ten_bo, 0, 0, 300, fnt, TextAlignment.MiddleCenter),
            NhanMoi(Tieu_de_ten_truong, 0, 20, 300, fntDam, TextAlignment.MiddleCenter),
            NhanMoi(Ten_khoa, 0, 40, 300, fnt, TextAlignment.MiddleCenter),
            NhanMoi(Noi_dung, 0, 75, tong, New Font("Times New Roman", 13, FontStyle.Bold), TextAlignment.MiddleCenter),
            BangMoi(TieuDeCot, 125, fntDam, Nothing)})
        Dim detail As New DetailBand With {.HeightF = 25}
        detail.Controls.Add(BangMoi(Nothing, 0, fnt, Cot))
        Dim footer As New ReportFooterBand With {.HeightF = 130}
        Dim chucDanh() As String = {Chuc_danh1, Chuc_danh2, Chuc_danh3, Chuc_danh4}
        Dim nguoiKy() As String = {Nguoi_ky1, Nguoi_ky2, Nguoi_ky3, Nguoi_ky4}
        ' The place and today's date end at the table's right edge: x = 790 - 300 = 490.
        footer.Controls.Add(NhanMoi(Noi_ky & ", ngày " & Now.Day & " tháng " & Now.Month & " năm " & Now.Year, tong - 300, 5, 300, fnt, TextAlignment.MiddleCenter))
        For i As Integer = 0 To 3
            ' Four equal columns 790 / 4 = 197.5 wide, so the third starts at 395; titles sit at y
            ' 30 and names at 105, which leaves room for the signatures.
            footer.Controls.Add(NhanMoi(chucDanh(i), i * tong / 4, 30, tong / 4, fntDam, TextAlignment.MiddleCenter))
            footer.Controls.Add(NhanMoi(nguoiKy(i), i * tong / 4, 105, tong / 4, fntDam, TextAlignment.MiddleCenter))
        Next
        Bands.AddRange(New Band() {header, detail, footer})
    End Sub

    Private Shared Function NhanMoi(text As String, x As Single, y As Single, w As Single, f As Font, a As TextAlignment) As XRLabel
        ' A Nothing text becomes "", and each label is 20 high.
        Return New XRLabel With {.Text = If(text, ""), .LocationFloat = New DevExpress.Utils.PointFloat(x, y), .SizeF = New SizeF(w, 20), .Font = f, .TextAlignment = a}
    End Function

    ''' <summary>A one-row table: the captions (header) or the cells bound to the view's columns (detail).</summary>
    Private Function BangMoi(captions() As String, y As Single, f As Font, fields() As String) As XRTable
        Dim tbl As New XRTable With {.LocationFloat = New DevExpress.Utils.PointFloat(0, y), .SizeF = New SizeF(RongCot.Sum(), 25), .Font = f,
                                     .Borders = BorderSide.All}
        Dim row As New XRTableRow()
        For i As Integer = 0 To RongCot.Length - 1
            ' Weight equals the width, so the cells keep the set proportions within the table.
            Dim cell As New XRTableCell With {.WidthF = RongCot(i), .Weight = RongCot(i), .TextAlignment = TextAlignment.MiddleCenter}
            ' The header passes captions and the detail passes fields; when fields is Nothing,
            ' captions must have one entry per column.
            If fields Is Nothing Then
                cell.Text = captions(i)
            Else
                ' Each cell's Text is bound to the named column of DataSource, so the detail band
                ' repeats this row for every record.
                cell.DataBindings.Add("Text", DataSource, fields(i))
            End If
            row.Cells.Add(cell)
        Next
        tbl.Rows.Add(row)
        Return tbl
    End Function
End Class
