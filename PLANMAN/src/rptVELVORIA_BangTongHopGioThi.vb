' Builds a DevExpress report from dt, adding one column per row of dtDotThi for each Hoc_ky value
' 1 and 2. The constructor binds fixed fields first, then splits dtDotThi by Hoc_ky. For each
' half, DrawHead fills the header and DrawValue fills the detail and group rows, so both must get
' the same table for the columns to line up. Heights from gOptionSettingReport then replace the
' designer heights when their option is active.
Imports DevExpress.XtraReports.UI
Public Class rptVELVORIA_BangTongHopGioThi

    Public Sub New(ByVal dt As DataTable, ByVal dtDotThi As DataTable)
        ' This call is required by the designer.
        InitializeComponent()

        DataSource = dt
        Binding()

        ' Rows keep dtDotThi's order, and that order decides the column order.
        Dim dtDotThiHK1 As DataTable = SelectToTable(dtDotThi, "Hoc_ky = 1")
        Dim dtDotThiHK2 As DataTable = SelectToTable(dtDotThi, "Hoc_ky = 2")
        DrawHead(dtDotThiHK1, rowHeaderHK1)
        DrawHead(dtDotThiHK2, rowHeaderHK2)

        DrawValue(dtDotThiHK1, rowDetailHK1, rowGroupHK1)
        DrawValue(dtDotThiHK2, rowDetailHK2, rowGroupHK2)
        If gOptionSettingReport.ActiveHeader = True And gOptionSettingReport.HighHeader <> Me.XrTable1.HeightF Then
            Me.XrTable1.HeightF = gOptionSettingReport.HighHeader
        End If
        If gOptionSettingReport.ActiveDetail = True And gOptionSettingReport.HighDetail <> Me.XRRowDetail.HeightF Then
            Me.XRRowDetail.HeightF = gOptionSettingReport.HighDetail
        End If
    End Sub
    Sub Binding()
        'Detail
        Ho_ten.DataBindings.Add("Text", DataSource, "Ho_ten")
        Tong_gio_ky1.DataBindings.Add("Text", DataSource, "Tong_gio_ky1")
        Tong_gio_ky2.DataBindings.Add("Text", DataSource, "Tong_gio_ky2")
        Tong_gio_ca_nam.DataBindings.Add("Text", DataSource, "Tong_gio_ca_nam")
        Tieu_de1.DataBindings.Add("Text", DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", DataSource, "Tieu_de2")
        Tieu_de3.DataBindings.Add("Text", DataSource, "Tieu_de3")
        Tieu_de_ten_bo.DataBindings.Add("Text", DataSource, "Tieu_de_ten_bo")
        Tieu_de_noi_ky.DataBindings.Add("Text", DataSource, "Ngay_thang_nam")
        Tieu_de_nguoi_ky1.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky1")
        Tieu_de_nguoi_ky2.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky2")
    End Sub

    ''' <summary>
    ''' The existing cell takes the last row's Mo_ta, and each earlier row gets a new cell inserted
    ''' at that cell's current index. Example: a 120-wide cell and 3 rows gives new cells of width
    ''' 40 for rows 0 and 1, placed in row order before the existing cell, which takes row 2.
    ''' </summary>
    Private Sub DrawHead(ByVal dt As DataTable, ByVal Ten_Cot As XRTableCell)
        Dim Width As Decimal = Ten_Cot.WidthF
        ' With no rows, the cell keeps its designer text and width.
        If dt.Rows.Count > 0 Then
            Ten_Cot.Text = dt.Rows(dt.Rows.Count - 1)("Mo_ta")

            Width = Width / dt.Rows.Count
        End If
        If dt.Rows.Count > 1 Then

            For i = 0 To dt.Rows.Count - 2
                Dim xrCell_Cú_Pháp As New XRTableCell
                xrCell_Cú_Pháp.Text = dt.Rows(i)("Mo_ta")
                With xrCell_Cú_Pháp
                    Me.RowHeader.InsertCell(xrCell_Cú_Pháp, Ten_Cot.Index)
                    .WidthF = System.Convert.ToSingle(Width)
                End With
            Next
        End If

    End Sub
    ''' <summary>
    ''' Each detail cell binds to a column named "D_" plus ID_dot_thi, so dt must contain one such
    ''' column for every row of this table.
    ''' </summary>
    Private Sub DrawValue(ByVal dt As DataTable, ByVal Ten_Cot As XRTableCell, ByVal grTen_Cot As XRTableCell)
        Dim Width As Decimal = Ten_Cot.WidthF
        If dt.Rows.Count > 0 Then
            Ten_Cot.Name = "D_" & dt.Rows(dt.Rows.Count - 1)("ID_dot_thi")
            Ten_Cot.DataBindings.Add("Text", DataSource, Ten_Cot.Name)
            grTen_Cot.Name = "ZD." & dt.Rows(dt.Rows.Count - 1)("ID_dot_thi")
            Dim xrSum As New XRSummary()
            xrSum.Running = SummaryRunning.Group
            ' The group cell shows the sum of that column, and the sum resets for each group.
            grTen_Cot.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", String.Format("sumSum([{0}])", "D_" & dt.Rows(dt.Rows.Count - 1)("ID_dot_thi")))})
            grTen_Cot.Summary = xrSum
            Width = Width / dt.Rows.Count
        End If
        If dt.Rows.Count > 1 Then

            ' The detail cell and the group cell for one row are inserted at the positions of the
            ' matching existing cells, so the two rows stay aligned column for column.
            For i = 0 To dt.Rows.Count - 2
                Dim xrCellGrouDetail As New XRTableCell
                xrCellGrouDetail.Name = "D_" & dt.Rows(i)("ID_dot_thi")
                Dim xrCellGroup As New XRTableCell
                xrCellGroup.Name = "D_" & dt.Rows(i)("ID_dot_thi")
                With xrCellGrouDetail
                    Me.RowDetail.InsertCell(xrCellGrouDetail, Ten_Cot.Index)
                    Me.RowGroup.InsertCell(xrCellGroup, grTen_Cot.Index)
                    .DataBindings.Add("Text", DataSource, .Name)
                    Dim xrSum As New XRSummary()
                    xrSum.Running = SummaryRunning.Group
                    xrCellGroup.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", String.Format("sumSum([{0}])", "D_" & dt.Rows(i)("ID_dot_thi")))})
                    xrCellGroup.Summary = xrSum
                    .WidthF = System.Convert.ToSingle(Width)
                    xrCellGroup.WidthF = System.Convert.ToSingle(Width)
                End With
            Next
        End If

    End Sub
End Class
