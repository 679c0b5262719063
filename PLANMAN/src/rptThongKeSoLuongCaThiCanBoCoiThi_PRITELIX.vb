' Builds a report whose fixed cells bind to columns of the first table, then adds one header and
' value column per row of the second table. The last row reuses the designer cells, and earlier
' rows get new cells inserted before them. Each value cell binds to the column named "T." plus
' that row's Tiet.
Imports DevExpress.XtraReports.UI

Public Class rptThongKeSoLuongCaThiCanBoCoiThi_PRITELIX
    Public Sub New(ByVal dt As DataTable, ByVal dtTiet As DataTable)
        ' This call is required by the report designer.
        InitializeComponent()
        Me.DataSource = dt
        ' Binding passes Me.DataSource to every binding, so it must run after DataSource is set.
        Call Binding()

        ''' Vẽ lại tiêu đề
        DrawHead(dtTiet, Header)
        ''' Vẽ lại Minh họa cột
        DrawValue(dtTiet, Cell)
    End Sub
    Sub Binding()
        Me.Tieu_de1.DataBindings.Add("Text", Me.DataSource, "Tieu_de1")
        Me.Tieu_de2.DataBindings.Add("Text", Me.DataSource, "Tieu_de2")
        Me.Tieu_de3.DataBindings.Add("Text", Me.DataSource, "Tieu_de3")
        Me.Ma_cb.DataBindings.Add("Text", Me.DataSource, "Ma_cb")
        Me.Ho_ten.DataBindings.Add("Text", Me.DataSource, "Ho_ten")
        Me.Ten_dv.DataBindings.Add("Text", Me.DataSource, "Ten_dv")
        Me.Tong.DataBindings.Add("Text", Me.DataSource, "Tong")
        Me.Tieu_de_ten_truong.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_truong")
    End Sub
    Private Sub DrawHead(ByVal dt As DataTable, Ten_Cot As XRTableCell)
        Dim _Width As Decimal
        _Width = Ten_Cot.WidthF
        ' With no rows, the designer cell keeps its text and the width is not divided.
        If dt.Rows.Count > 0 Then
            Ten_Cot.Text = dt.Rows(dt.Rows.Count - 1).Item("Gio_bat_dau_h")
            ' Each new cell gets an equal share, e.g. 120 wide over 3 rows gives 40.
            _Width = _Width / dt.Rows.Count
        End If
        If dt.Rows.Count > 1 Then
            For i As Integer = 0 To dt.Rows.Count - 2
                Dim _Cell As XRTableCell
                _Cell = New DevExpress.XtraReports.UI.XRTableCell()
                _Cell.Text = dt.Rows(i).Item("Gio_bat_dau_h")
                ' The designer cell's index moves right after each insert, so new cells stay in
                ' table-row order ahead of it.
                RowHead.InsertCell(_Cell, Ten_Cot.Index)
                _Cell.WidthF = _Width
            Next
        End If
    End Sub
    Private Sub DrawValue(ByVal dt As DataTable, Ten_Cot As XRTableCell)
        Dim _Width As Decimal = Ten_Cot.WidthF
        If dt.Rows.Count > 0 Then
            '''' Gán Thuộc tính
            Ten_Cot.Name = "T." & dt.Rows(dt.Rows.Count - 1).Item("Tiet")
            ' The bound column name comes from the Tiet value, so dt's columns must include each
            ' such "T." name.
            Ten_Cot.DataBindings.Add("Text", Me.DataSource, Ten_Cot.Name)
            _Width = _Width / dt.Rows.Count
        End If

        If dt.Rows.Count > 1 Then
            For i As Integer = 0 To dt.Rows.Count - 2
                Dim _Cell As New XRTableCell
                _Cell.Name = "T." & dt.Rows(i).Item("Tiet")
                RowValue.InsertCell(_Cell, Ten_Cot.Index)
                _Cell.DataBindings.Add("Text", Me.DataSource, _Cell.Name)
                _Cell.WidthF = _Width
            Next
        End If
    End Sub
End Class
