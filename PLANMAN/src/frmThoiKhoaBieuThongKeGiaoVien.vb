''' <summary>
''' Shows per-teacher period counts for morning, afternoon, evening and total in a grid, using the
''' DataTable handed to the constructor and bound on Load. Load numbers the rows, sets captions and
''' widths, then paints red any count above its limit. The table must have columns Ten_giaovien,
''' Sang, Chieu, Toi and Tong, since they are looked up by name.
''' </summary>
Public Class frmThoiKhoaBieuThongKeGiaoVien
    Dim mdt As DataTable
    Public Sub New(ByVal dt As DataTable)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        mdt = dt
    End Sub

    Private Sub frmThoiKhoaBieuThongKeGiaoVien_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Style As C1.Win.C1FlexGrid.CellStyle
        Dim i, n As Integer
        fg.DataSource = mdt
        fg.Rows.Fixed = 1
        fg.Cols.Fixed = 1
        Flexgrid_setup(fg)
        fonction.Format_fix_region(fg)
        Format_fix_region(Me.fg)

        ' Column 0 is the fixed column and gets running numbers 1..n, one per data row, while row
        ' 0 stays the header.
        n = fg.Rows.Count - 1
        For i = 1 To n
            fg(i, 0) = i.ToString
        Next

        fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        fg.Cols(0).Width = 60
        fg.Cols("Ten_giaovien").Width = 200
        fg.Cols("Sang").Width = 70
        fg.Cols("Chieu").Width = 70
        fg.Cols("Toi").Width = 70
        fg.Cols("Tong").Width = 70
        fg(0, 0) = "STT"
        fg.Cols("Ten_giaovien").Caption = "Họ và tên"
        fg.Cols("Sang").Caption = "Sáng"
        fg.Cols("Chieu").Caption = "Chiều"
        fg.Cols("Toi").Caption = "Tối"
        fg.Cols("Tong").Caption = "Tổng số tiết"
        fg.Cols("Sang").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols("Chieu").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols("Toi").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols("Tong").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        Style = fg.Styles.Add("StyleGiao_vien")
        Style.BackColor = Color.Red
        For i = 1 To fg.Rows.Count - 1
            ' Prefixing "0" turns an empty or null cell into 0 without changing a number: "25"
            ' becomes "025", which is 25. If the limit product is 20, then 25 turns red and 20
            ' does not. Styles are set by index, so Sang to Tong must be grid columns 2 to 5.
            If CInt("0" & fg(i, "Sang").ToString) > So_tiet_ca_NC * Ngay_tuan Then fg.SetCellStyle(i, 2, fg.Styles("StyleGiao_vien"))
            If CInt("0" & fg(i, "Chieu").ToString) > So_tiet_ca_NC * Ngay_tuan Then fg.SetCellStyle(i, 3, fg.Styles("StyleGiao_vien"))
            If CInt("0" & fg(i, "Toi").ToString) > So_tiet_ca_NC * Ngay_tuan Then fg.SetCellStyle(i, 4, fg.Styles("StyleGiao_vien"))
            If CInt("0" & fg(i, "Tong").ToString) > So_tiet_ngay * Ngay_tuan Then fg.SetCellStyle(i, 5, fg.Styles("StyleGiao_vien"))
        Next
    End Sub

    ''' <summary>
    ''' Applies the grid's Fixed_Style entry to every cell of the fixed header row and the fixed
    ''' number column, so that style must already exist in fg.Styles.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim i, j As Integer
        For i = 0 To fg.Rows.Fixed - 1
            For j = 0 To fg.Cols.Count - 1
                fg.SetCellStyle(i, j, fg.Styles("Fixed_Style"))
            Next
        Next

        For i = 0 To fg.Rows.Count - 1
            For j = 0 To fg.Cols.Fixed - 1
                fg.SetCellStyle(i, j, fg.Styles("Fixed_Style"))
            Next
        Next
    End Sub
End Class
