' Drives the side panel of the exam-candidate selection form, which lists approved students from
' other sources for one subject and credit class. Focus changes in either subject grid pass the
' focused row's ID_mon and ID_lop_tc to one shared loader. That loader queries only while mLoad is
' set and the split container shows both panels; the up and down buttons switch that visibility.
' Two select-all check boxes set Chon only on rows the grid filter shows.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports ESSConnect

Partial Public Class lorlaVia_ChonDoiTuongThi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the selection list through LoadChon whenever the toggle flips; any error is
    ''' swallowed, so the grid keeps its previous content.
    ''' </summary>
    Private Sub tgHienThiNhungMonDaToChuThi_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles tgHienThiNhungMonDaToChuThi.CheckedChanged
        Try
            LoadChon()
        Catch ex As Exception
        End Try

    End Sub

#Region "Nguồn khác"
    Private Sub btnExportExcelDanhSachChon_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExportExcelDanhSachChon.ItemClick
        mdlCommon.ExportGirdControlToFile(grcDanhSachChon)
    End Sub
    Private Sub btnXuatExcel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXuatExcel.ItemClick
        mdlCommon.ExportGirdControlToFile(grcDanhSach)
    End Sub
    ''' <summary>
    ''' Showing only Panel1 also stops LoadDanhSachSinhVienNguonKhac, which needs both panels
    ''' visible before it queries.
    ''' </summary>
    Private Sub btnDownNguonKhac_Click(sender As Object, e As EventArgs) Handles btnDownNguonKhac.Click
        SplitDanhSachChiTietNguonKhac.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1
    End Sub
    Private Sub btnUpNguonKhac_Click(sender As Object, e As EventArgs) Handles btnUpNguonKhac.Click
        SplitDanhSachChiTietNguonKhac.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
        ' Puts the splitter at half the container height: a height of 600 gives 300.
        SplitDanhSachChiTietNguonKhac.SplitterPosition = CInt(SplitDanhSachChiTietNguonKhac.Height / 2)
    End Sub

    Private Sub LoadDanhSachSinhVienNguonKhac(ID_mon As Integer, ID_lop_tc As Integer)
        Try
            ' Skips the query while mLoad is off or the detail panel is hidden, so focus changes
            ' in that state make no database call.
            If Not mLoad Or SplitDanhSachChiTietNguonKhac.PanelVisibility <> DevExpress.XtraEditors.SplitPanelVisibility.Both Then Exit Sub
            ' Returns only approved rows (Duyet = 1) for this subject, credit class and the form's
            ' exam round mID_dot_thi. They are sorted by class, then by the first letter and value
            ' of dbo.getName on the full name, then by full name and student code.
            Dim sSQL As String = "SELECT c.Ma_sv, c.Ho_ten, c.Ngay_sinh, e.Ten_lop
FROM dmMonHoc a JOIN  
TCT_DsDoiTuongDuThi b On b.ID_mon = a.ID_mon JOIN  
STU_HoSoSinhVien c On c.ID_sv = b.ID_sv JOIN  
STU_DanhSach d On d.ID_sv = b.ID_sv JOIN  
STU_Lop e ON e.ID_lop  = d.ID_lop  
WHERE b.Duyet = 1 AND a.ID_mon = " & ID_mon & " AND b.ID_lop_tc = " & ID_lop_tc & " AND b.ID_dot_thi = " & mID_dot_thi & "
ORDER BY e.Ten_lop, LEFT(dbo.getName(c.Ho_ten),1),dbo.getName(c.Ho_ten), c.Ho_ten, c.Ma_sv "
            ' The table is requested with 300 cast to CacheExpiryTime as its cache expiry.
            Dim dt As DataTable = Connect.SelectTable(sSQL, False, CType(300, CacheConnect.CacheExpiryTime))
            Me.grcDanhSachChiTietNguonKhac.DataSource = dt
            Me.grvDanhSachChiTietNguonKhac.ViewCaption = "DANH SÁCH SINH VIÊN: " & dt.Rows.Count
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Both subject grids route to the same loader, so the detail panel follows whichever grid's
    ''' focus last moved.
    ''' </summary>
    Private Sub grvDanhSachMon_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvDanhSachMon.FocusedRowChanged
        Dim ID_mon As Integer = CInt(Me.grvDanhSachMon.GetFocusedRowCellValue("ID_mon"))
        Dim ID_lop_tc As Integer = CInt(Me.grvDanhSachMon.GetFocusedRowCellValue("ID_lop_tc"))
        LoadDanhSachSinhVienNguonKhac(ID_mon, ID_lop_tc)
    End Sub
    Private Sub grvDanhSachMonChon_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvDanhSachMonChon.FocusedRowChanged
        Dim ID_mon As Integer = CInt(Me.grvDanhSachMonChon.GetFocusedRowCellValue("ID_mon"))
        Dim ID_lop_tc As Integer = CInt(Me.grvDanhSachMonChon.GetFocusedRowCellValue("ID_lop_tc"))
        LoadDanhSachSinhVienNguonKhac(ID_mon, ID_lop_tc)
    End Sub
    Private Sub chkChonTatCaDoiTuongKhac_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCaDoiTuongKhac.CheckedChanged
        Try
            Dim mdtView As DataView = CType(Me.grvDanhSachMon.DataSource, DataView)
            Dim mdtViewFilter As DataTable = mdlCommon.GetFilteredGirdView(Me.grvDanhSachMon).ToTable
            ' Walks the whole underlying DataView and looks up each row in the filtered copy by
            ' ID_lop_tc and ID_mon. Only rows found there get Chon, so rows hidden by the grid
            ' filter keep their state: if the filter shows 3 of 10 rows, only those 3 change.
            For i As Integer = 0 To mdtView.Count - 1
                Dim mdrFilter() As DataRow = mdtViewFilter.Select(CStr("ID_lop_tc = " & mdtView(i)("ID_lop_tc") & " AND ID_mon = " & mdtView(i)("ID_mon")))
                If mdrFilter.Length > 0 Then
                    mdtView(i)("Chon") = chkChonTatCaDoiTuongKhac.Checked
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same filtered select-all, applied to the chosen-subjects grid.
    ''' </summary>
    Private Sub chkChonTatCaDoiTuongKhacChon_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCaDoiTuongKhacChon.CheckedChanged
        Try
            Dim mdtView As DataView = CType(Me.grvDanhSachMonChon.DataSource, DataView)
            Dim mdtViewFilter As DataTable = mdlCommon.GetFilteredGirdView(Me.grvDanhSachMonChon).ToTable
            For i As Integer = 0 To mdtView.Count - 1
                Dim mdrFilter() As DataRow = mdtViewFilter.Select(CStr("ID_lop_tc = " & mdtView(i)("ID_lop_tc") & " AND ID_mon = " & mdtView(i)("ID_mon")))
                If mdrFilter.Length > 0 Then
                    mdtView(i)("Chon") = chkChonTatCaDoiTuongKhacChon.Checked
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
#End Region
End Class
