' Builds a per-course registration report. Fixed subject fields bind to the main table. Each
' course row in the second table then gets a header column, split into CLC and "Đại trà"
' sub-columns whose detail cells bind to main-table columns named "CLC.<course>" and "T.<course>".
Imports DevExpress.XtraReports.UI

Public Class rptBELTAREX_ThongKeDangKyHocHe
    Public Sub New(ByVal dt As DataTable, dtLop As DataTable)
        InitializeComponent()
        ' DataSource must be set first, because Binding and DrawValue bind against it.
        Me.DataSource = dt
        Binding()
        DrawHead(dtLop)
        DrawValue(dtLop, ValueLop)
    End Sub
    Private Sub Binding()
        Tieu_de1.DataBindings.Add("Text", DataSource, "Tieu_de1")
        Ky_hieu.DataBindings.Add("Text", DataSource, "Ky_hieu")
        Ten_mon.DataBindings.Add("Text", DataSource, "Ten_mon")
        So_hoc_trinh.DataBindings.Add("Text", DataSource, "So_hoc_trinh")
        Tong_so.DataBindings.Add("Text", DataSource, "Tong_so")
    End Sub
    Private Sub DrawHead(dt As DataTable)
        Dim WidthHeader As Decimal = Me.HeaderKhoa.WidthF
        Dim WidthSubHeader As Decimal = Me.HeaderKhoa.WidthF
        If dt.Rows.Count > 0 Then
            Me.HeaderKhoa.Text = dt.Rows(dt.Rows.Count - 1).Item("Khoa_hoc")
            Me.HeaderLop.Text = "Đại trà"
            ' The designer width is shared among all courses; with 3 courses each header gets a
            ' third and each sub-header a sixth.
            WidthHeader = WidthHeader / dt.Rows.Count
            WidthSubHeader = WidthSubHeader / (dt.Rows.Count * 2)
        End If
        If dt.Rows.Count > 1 Then
            For i As Integer = 0 To dt.Rows.Count - 2
                Dim nc As New XRTableCell
                nc.Text = dt.Rows(i).Item("Khoa_hoc")
                ' Inserting at HeaderKhoa's current index puts each new cell just before it, so
                ' courses keep table order and the last course stays in HeaderKhoa.
                Me.RowHeader.InsertCell(nc, Me.HeaderKhoa.Index)
                nc.WidthF = WidthHeader
            Next
            For i As Integer = 0 To dt.Rows.Count * 2 - 2
                Dim nc As New XRTableCell
                ' Even i gives CLC and odd gives "Đại trà"; 2n-1 new cells plus HeaderLop make n
                ' pairs.
                If i Mod 2 Then
                    nc.Text = "Đại trà"
                Else
                    nc.Text = "CLC"
                End If
                Me.RowHeaderSub.InsertCell(nc, Me.HeaderLop.Index)
                nc.WidthF = WidthSubHeader
            Next
        End If
    End Sub
    Private Sub DrawValue(dt As DataTable, Ten_Cot As XRTableCell)
        Dim WidthCLC As Decimal = Ten_Cot.WidthF
        If dt.Rows.Count > 0 Then
            Ten_Cot.Name = "T." & dt.Rows(dt.Rows.Count - 1).Item("Khoa_hoc")
            Ten_Cot.DataBindings.Add("Text", DataSource, Ten_Cot.Name)
            WidthCLC = WidthCLC / (dt.Rows.Count * 2)
        End If
        If dt.Rows.Count > 1 Then
            For i As Integer = 0 To dt.Rows.Count * 2 - 2
                Dim nc As New XRTableCell
                If i Mod 2 Then
                    ' i \ 2 maps each pair to its course; with 3 courses, i=4 gives row 2 and the
                    ' name "CLC.<course>".
                    nc.Name = "T." & dt.Rows(i \ 2).Item("Khoa_hoc")
                Else
                    nc.Name = "CLC." & dt.Rows(i \ 2).Item("Khoa_hoc")
                End If
                Me.RowDetail.InsertCell(nc, Ten_Cot.Index)
                nc.DataBindings.Add("Text", DataSource, nc.Name)
                nc.WidthF = WidthCLC
            Next
        End If
    End Sub
End Class
