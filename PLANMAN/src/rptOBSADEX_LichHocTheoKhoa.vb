''' <summary>
''' Prints a class schedule report whose rows come from the schedule table and whose class columns
''' are built at run time from a second table. The constructor must set DataSource before the
''' binding calls, since every binding reads Me.DataSource. DrawHead fills header cells with class
''' names and DrawValue fills detail cells bound by class ID. Both walk the class table in the same
''' order, so each header lines up with its values.
''' </summary>
Public Class rptOBSADEX_LichHocTheoKhoa

    Public Sub New(ByVal dt As DataTable, ByVal dtLop As DataTable)
        InitializeComponent()
        Me.DataSource = dt
        Binding()

        DrawHead(dtLop, rowHeaderLop)
        DrawValue(dtLop, rowValueLop)

    End Sub

    Private Sub Binding()

        Tieu_de_ten_bo.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_bo")
        Tieu_de_ten_truong.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_truong")
        Noi_ky.DataBindings.Add("Text", Me.DataSource, "Ngay_thang_nam")
        Tieu_de_nguoi_ky1.DataBindings.Add("Text", Me.DataSource, "Tieu_de_nguoi_ky1")
        Tieu_de_nguoi_ky2.DataBindings.Add("Text", Me.DataSource, "Tieu_de_nguoi_ky2")
        Tieu_de1.DataBindings.Add("Text", Me.DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", Me.DataSource, "Tieu_de2")

        Tuan.DataBindings.Add("Text", Me.DataSource, "Tuan")
        Thu.DataBindings.Add("Text", Me.DataSource, "Thu")
        Buoi.DataBindings.Add("Text", Me.DataSource, "Buoi")
        Tiet.DataBindings.Add("Text", Me.DataSource, "Tiet")

    End Sub

    Private Sub DrawHead(ByVal dt As DataTable, ByVal Ten_Cot As DevExpress.XtraReports.UI.XRTableCell)
        Dim Cot_vt As Decimal
        Dim Rong As Decimal

        Cot_vt = Ten_Cot.WidthF
        Rong = Cot_vt

        If dt.Rows.Count > 0 Then
            ' The template cell takes the last class, and the loop adds cells for the earlier
            ' ones.
            Ten_Cot.Text = dt.Rows(dt.Rows.Count - 1)!Ten_lop
            ' Width is split evenly, e.g. a template width of 300 with 3 classes gives 100 per
            ' cell.
            Rong = Rong / (dt.Rows.Count)
        End If
        If dt.Rows.Count > 1 Then

            For i As Integer = 0 To dt.Rows.Count - 2
                Dim newCell = New DevExpress.XtraReports.UI.XRTableCell()
                newCell.Text = dt.Rows(i)!Ten_lop
                ' Each new cell goes in just before the template, so the cells keep the table's
                ' class order with the template last.
                RowHeader.InsertCell(newCell, Ten_Cot.Index)
                newCell.WidthF = Rong
            Next
        End If
    End Sub

    Private Sub DrawValue(ByVal dt As DataTable, ByVal Ten_Cot As DevExpress.XtraReports.UI.XRTableCell)
        Dim Cot_vt As Decimal
        Dim Rong As Decimal

        Cot_vt = Ten_Cot.WidthF
        Rong = Cot_vt

        If dt.Rows.Count > 0 Then
            ' The report data must have a column named "L." plus the class ID, e.g. "L.7", for
            ' this binding to find a value.
            Ten_Cot.Name = "L." & dt.Rows(dt.Rows.Count - 1)!ID_lop

            Ten_Cot.DataBindings.Add("Text", Me.DataSource, Ten_Cot.Name)

            Rong = Rong / (dt.Rows.Count)
        End If
        If dt.Rows.Count > 1 Then

            For i As Integer = 0 To dt.Rows.Count - 2
                Dim newCell = New DevExpress.XtraReports.UI.XRTableCell()
                newCell.Name = "L." & dt.Rows(i)!ID_lop

                RowDetail.InsertCell(newCell, Ten_Cot.Index)

                newCell.DataBindings.Add("Text", Me.DataSource, newCell.Name)

                newCell.WidthF = Rong
            Next
        End If
    End Sub
End Class
