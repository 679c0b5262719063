''' <summary>
''' A report that sets the title and total fields from the data table, then builds faculty columns
''' from the second table. The designer cells Header and Cell take the last faculty row, and one new
''' cell is inserted before each of them for every other row. Each value cell binds to a data field
''' named "K." plus that row's ID_khoa.
''' </summary>
Public Class rptThongKeSoLuongThi_PRITELIX
    Public Sub New(dt As DataTable, dtKhoa As DataTable)

        ' This call is required by the report designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.DataSource = dt
        ' DataSource must be assigned before this, because Binding and DrawValue pass it to every
        ' binding they add.
        Binding()
        DrawHead(dtKhoa, Header)
        DrawValue(dtKhoa, Cell)
    End Sub
    Sub Binding()

        Tieu_de1.DataBindings.Add("Text", DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", DataSource, "Tieu_de2")

        Noi_dung_thong_ke.DataBindings.Add("Text", DataSource, "Noi_dung_thong_ke")
        Tong.DataBindings.Add("Text", DataSource, "Tong")
        Tieu_de_ten_truong.DataBindings.Add("Text", DataSource, "Tieu_de_ten_truong")
    End Sub


    Private Sub DrawHead(dt As DataTable, Ten_Cot As DevExpress.XtraReports.UI.XRTableCell)
        Dim Width_Total As Decimal = Ten_Cot.WidthF
        If dt.Rows.Count > 0 Then
            Ten_Cot.Text = dt.Rows(dt.Rows.Count - 1).Item("Ten_khoa")
            ' For example, a 300-wide cell and 3 faculty rows give each inserted cell a width of
            ' 100.
            Width_Total /= (dt.Rows.Count)

        End If
        If dt.Rows.Count > 1 Then
            For i = 0 To dt.Rows.Count - 2
                Dim Cell As New DevExpress.XtraReports.UI.XRTableCell
                Cell.Text = dt.Rows(i).Item("Ten_khoa")
                ' Each insert goes at the template's current index, which pushes the template
                ' right, so rows 0 to n-2 end up in order before the last row's cell.
                Me.RowHead.InsertCell(Cell, Ten_Cot.Index)
                Cell.WidthF = Width_Total
            Next
        End If

    End Sub
    Private Sub DrawValue(dt As DataTable, Ten_Cot As DevExpress.XtraReports.UI.XRTableCell)
        Dim Width_Total As Decimal = Ten_Cot.WidthF
        If dt.Rows.Count > 0 Then
            ' For an ID_khoa of 5 this gives "K.5", so the data table needs a column with exactly
            ' that name.
            Ten_Cot.Name = "K." & dt.Rows(dt.Rows.Count - 1).Item("ID_khoa")
            Ten_Cot.DataBindings.Add("Text", DataSource, Ten_Cot.Name)
            Width_Total /= dt.Rows.Count
        End If
        If dt.Rows.Count > 1 Then
            For i = 0 To dt.Rows.Count - 2
                Dim Cell As New DevExpress.XtraReports.UI.XRTableCell
                Cell.Name = "K." & dt.Rows(i).Item("ID_khoa")
                ' Cells are inserted in the same order as in DrawHead, so each value sits under
                ' its faculty heading.
                Me.RowValue.InsertCell(Cell, Ten_Cot.Index)
                Cell.DataBindings.Add("Text", DataSource, Cell.Name)
                Cell.WidthF = Width_Total
            Next
        End If
    End Sub
End Class
