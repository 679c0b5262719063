''' <summary>
''' Builds a timetable report with one column per class, created at run time from the class table.
''' The constructor sets the main table as the data source first, because every binding below refers
''' to it. The fixed header labels are then bound, and the header rows and the value row are
''' widened. In each row, the designer cell takes the last class, and a new cell is inserted before
''' it for each earlier class.
''' </summary>
Public Class rptRENLANOR_ThoiKhoaBieuTheoKhoaHoc
    Public Sub New(dt As DataTable, dtLop As DataTable)
        ' This call is required by the designer.
        InitializeComponent()
        DataSource = dt
        Binding()
        DrawHead(dtLop)
        DrawValue(dtLop)
    End Sub

    Public Sub Binding()
        Thu.DataBindings.Add("Text", Me.DataSource, "Thu")
        Ca.DataBindings.Add("Text", Me.DataSource, "Ca")

        Tieu_de1.DataBindings.Add("Text", Me.DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", Me.DataSource, "Tieu_de2")
        Tieu_de3.DataBindings.Add("Text", Me.DataSource, "Tieu_de3")
        Tieu_de_chuc_danh1.DataBindings.Add("Text", Me.DataSource, "Tieu_de_chuc_danh1")
        Tieu_de_chuc_danh2.DataBindings.Add("Text", Me.DataSource, "Tieu_de_chuc_danh2")
        Tieu_de_nguoi_ky2.DataBindings.Add("Text", Me.DataSource, "Tieu_de_nguoi_ky2")
        Ngay_thang_nam.DataBindings.Add("Text", Me.DataSource, "Ngay_thang_nam")

        Tieu_de_ten_bo.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_bo")
        Tieu_de_ten_truong.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_truong")
    End Sub

    Private Sub DrawHead(dt As DataTable)
        ' The designer cell's width is shared evenly by all classes; for example, width 300 with 3
        ' rows gives 100 per inserted cell.
        Dim dTotalWidth As Decimal = Ten_lop.WidthF
        If dt.Rows.Count > 0 Then
            Ten_lop.Text = dt.Rows(dt.Rows.Count - 1)("Ten_lop").ToString
            So_phong.Text = dt.Rows(dt.Rows.Count - 1)("So_phong").ToString
            dTotalWidth = dTotalWidth / dt.Rows.Count
        End If

        ' Only the classes before the last need new cells; with a single row nothing is inserted.
        If dt.Rows.Count > 1 Then
            For i = 0 To dt.Rows.Count - 2
                Dim spanCell = New DevExpress.XtraReports.UI.XRTableCell

                spanCell.Text = dt.Rows(i)("Ten_lop").ToString
                Dim cell As DevExpress.XtraReports.UI.XRTableCell = spanCell

                ' The designer cell's index grows after each insert, so the new cells keep the
                ' table's row order to its left.
                RowHead.InsertCell(cell, Ten_lop.Index)

                Dim spanCell_sub = New DevExpress.XtraReports.UI.XRTableCell
                spanCell_sub.Text = dt.Rows(i)("So_phong").ToString
                Dim cell2 As DevExpress.XtraReports.UI.XRTableCell = spanCell_sub

                RowHeadSub.InsertCell(cell2, So_phong.Index)

                cell.WidthF = Convert.ToSingle(dTotalWidth)
                cell2.WidthF = Convert.ToSingle(dTotalWidth)
            Next
        End If
    End Sub

    Private Sub DrawValue(dt As DataTable)
        Dim dTotalWidth As Decimal = Su_kien.WidthF
        If dt.Rows.Count > 0 Then
            ' The name "L." plus the class ID is also used as the data column holding that class's
            ' entries.
            Su_kien.Name = "L." & dt.Rows(dt.Rows.Count - 1)("ID_lop")
            Su_kien.DataBindings.Add("Text", Me.DataSource, Su_kien.Name)
            dTotalWidth = dTotalWidth / dt.Rows.Count
        End If

        If dt.Rows.Count > 1 Then
            For i = 0 To dt.Rows.Count - 2
                Dim spanCell = New DevExpress.XtraReports.UI.XRTableCell

                spanCell.Name = "L." & dt.Rows(i)("ID_lop")
                Dim cell As DevExpress.XtraReports.UI.XRTableCell = spanCell

                RowValue.InsertCell(cell, Su_kien.Index)
                cell.DataBindings.Add("Text", Me.DataSource, cell.Name)

                Dim rText As DevExpress.XtraReports.UI.XRLabel = cell

                ' Lets an entry with line breaks show on several lines.
                rText.Multiline = True

                cell.WidthF = Convert.ToSingle(dTotalWidth)
            Next
        End If
    End Sub
End Class
