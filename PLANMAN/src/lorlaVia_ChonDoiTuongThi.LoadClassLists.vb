' Loads two grids for one exam batch (mID_dot_thi) in term mHoc_ky of mNam_hoc, and moves class
' sections between them. LoadChon fills grcDanhSachChon with the term's open class sections not
' yet saved in TCT_DotThi_Mon. LoadDaChon fills grcDanhSach with the sections already saved to
' this batch. btnXoa deletes one saved section's rows from the database and copies its values back
' into the candidate grid. Both loaders run only while mLoad is True, show a wait form, and close
' it in Finally.
Imports System.Data.OleDb
Imports ADODB
Imports Scripting
Imports System.Windows.Forms.Application
Imports ESS.Reports
Imports System.Drawing.Printing
Imports DevExpress.XtraCharts
Imports ESS.DBManager
Imports ESSConnect
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Partial Public Class lorlaVia_ChonDoiTuongThi
    Inherits System.Windows.Forms.Form

#Region "Khai báo biến chung:"
    'Declare that lop hoc phan

#End Region

#Region "Xử lý sự kiện trên form:"
    'load chon: het danh sach cua dot roi moi tinh != hay chua
    Private Sub LoadChon()
        Try
            ' Returning here still passes through Finally, so CloseForm is called even when no
            ' wait form was shown.
            If Not mLoad Then
                Exit Sub
            End If

            'Hiển thị thông báo đang load:
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            'Thuc hien load thong tin cas ky do:
            Dim str As String
            ' Builds one row per class section with Huy_lop = 0 in the chosen term. Chon starts as
            ' bit 0 and ID_dot_thi_mon as 0 because the row is not saved yet, while ID_dot_thi
            ' carries the current batch. Si_so counts students with Duyet = 1 and Huy_dang_ky = 0.
            ' Ho_ten is a TOP 1 lecturer with no ORDER BY, so which lecturer appears is not fixed.
            ' A section appears once for each matching PLAN_PhamViDangKy_TC row, and with no match
            ' Khoa_hocs is 0. Quotes in mNam_hoc are doubled so the value stays inside its string
            ' literal.
            str = "SELECT CONVERT(bit,0) as Chon, 0 as ID_dot_thi_mon, " & mID_dot_thi & " AS ID_dot_thi, " _
                & "(SELECT COUNT(dsl.ID_sv) FROM STU_DanhSachLopTinChi dsl JOIN STU_DanhSach ds ON dsl.ID_sv = ds.ID_sv WHERE Duyet = 1 AND Huy_dang_ky = 0 AND ID_lop_tc = a.ID_lop_tc) AS Si_so, " _
                & "a.Ten_lop_hp, a.ID_lop_tc, b.Ky_hieu_lop_tc, b.ID_mon_tc, b.ID_mon, d.Ky_hieu, d.Ten_mon, c.Dot, '' as Ngay_ket_thuc, " & vbNewLine _
                & "e.Bo_mon, f.Ten_khoa, g.ID_co_so, g.Ten_co_so, h.Ten_hinh_thuc, d.Ten_mon As _Ten_mon, a.isThuc_hanh, dbo.getTenLopHanhChinhByLopTinChi(a.ID_lop_tc) as Pham_vi, " _
                & "ISNULL(i.Khoa_hoc, 0) AS Khoa_hocs, b.So_tin_chi, " & vbNewLine _
              & "(SELECT TOP 1 gv.Ho_ten FROM PLAN_SukiensTinChi_TC sk JOIN " & vbNewLine _
              & "PLAN_GiaoVien gv On gv.ID_cb = sk.ID_cb " & vbNewLine _
              & "WHERE sk.ID_lop_tc = a.ID_lop_tc) AS Ho_ten" & vbNewLine _
                & "FROM PLAN_LopTinChi_TC a JOIN  " & vbNewLine _
        & "PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc LEFT JOIN  " & vbNewLine _
        & "PLAN_PhamViDangKy_TC i ON b.ID_mon_tc = i.ID_mon_tc JOIN  " & vbNewLine _
        & "PLAN_HocKyDangKy_TC c ON c.Ky_dang_ky = b.Ky_dang_ky JOIN  " & vbNewLine _
        & "dmMonHoc d ON d.ID_mon = b.ID_mon LEFT JOIN  " & vbNewLine _
        & "dmBoMon e ON e.ID_bm = d.ID_bm LEFT JOIN  " & vbNewLine _
        & "dmKhoa f ON f.ID_khoa = e.ID_khoa LEFT JOIN  " & vbNewLine _
        & "dmCoSoDaoTao g ON b.ID_co_so_dao_tao = g.ID_co_so LEFT JOIN  " & vbNewLine _
        & "dmHinhThucThi h ON d.ID_hinh_thuc_thi = h.ID_hinh_thuc " & vbNewLine _
                & "WHERE a.Huy_lop = 0 AND c.Hoc_ky = " & mHoc_ky & " AND c.Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' " & Chr(13) & Chr(10)
            ' When the toggle is checked, only sections already in this batch (source 0) are
            ' hidden, so sections saved to other batches stay listed. When it is unchecked, a
            ' section saved to any batch is hidden.
            If tgHienThiNhungMonDaToChuThi.Checked Then
                str &= String.Format(" AND NOT EXISTS (SELECT ID_lop_tc FROM TCT_DotThi_Mon WHERE ID_nguon_du_lieu = 0 AND ID_lop_tc = a.ID_lop_tc AND ID_dot_thi = {0}) ", mID_dot_thi)
            Else
                str &= " AND NOT EXISTS (SELECT ID_lop_tc FROM TCT_DotThi_Mon WHERE ID_nguon_du_lieu = 0 AND ID_lop_tc = a.ID_lop_tc) "
            End If
            ' Each lookup filter is added only when its value is numeric and above 0. For example,
            ' an EditValue of 0 or an empty value adds no Ky_dang_ky condition, so every
            ' registration round in the term is shown.
            If IsNumeric(luDot_chon.EditValue) Then
                If luDot_chon.EditValue > 0 Then
                    str = str & " AND c.Ky_dang_ky = " & luDot_chon.EditValue
                End If
            End If
            If IsNumeric(luID_co_so_chon.EditValue) Then
                If luID_co_so_chon.EditValue > 0 Then
                    str = str & " AND g.ID_co_so = " & luID_co_so_chon.EditValue
                End If
            End If
            ' mID_khoa_chon is placed as it stands inside IN (...), so it must already be a list
            ' of faculty ids, such as "3,7". An empty string means no faculty filter.
            If mID_khoa_chon <> "" Then
                str = str & " AND e.ID_khoa IN (" & mID_khoa_chon & ")"
            End If
            If IsNumeric(luID_bm_chon.EditValue) Then
                If luID_bm_chon.EditValue > 0 Then
                    str = str & " AND e.ID_bm = " & luID_bm_chon.EditValue
                End If
            End If
            ' Sorting by ID_mon keeps the sections of one subject next to each other in the grid.
            str = str & " ORDER BY b.ID_mon"

            ' The query is passed with the 300s cache expiry option, and the resulting table
            ' becomes the candidate grid's data source.
            Dim tbl As DataTable = Connect.SelectTable(str, False, CacheConnect.CacheExpiryTime._300s)
            grcDanhSachChon.DataSource = tbl

            grvDanhSachChon.ViewCaption = "DANH SÁCH CÁC LỚP HỌC PHẦN TRONG KÌ " & mHoc_ky & " NĂM HỌC " & mNam_hoc

            ' Runs after every candidate load that reaches this point. It fills ID_hinh_thuc from
            ' the subject's exam form on every TCT_DotThi_Mon row where the value is NULL or 0,
            ' across all batches. LoadDaChon joins dmHinhThucThi on that saved value, so the form
            ' name only shows there once this backfill has run.
            str = " UPDATE a SET " _
                 & "a.ID_hinh_thuc = b.ID_hinh_thuc_thi " _
                 & " FROM TCT_DotThi_Mon a JOIN  dmMonHoc b ON b.ID_mon = a.ID_mon  WHERE ISNULL(a.ID_hinh_thuc,0) = 0"
            Connect.Execute(str)

        Catch ex As Exception
            ' Errors are shown as a message and not rethrown. If the failure comes before the data
            ' source is set, the grid keeps its previous rows.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs on every path, including the early exit, so the wait form is never left open.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    'load da chon
    Private Sub LoadDaChon()
        Try
            If Not mLoad Then
                Exit Sub
            End If

            'Hiển thị thông báo đang load:
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            'Thuc hien load thong tin cas ky do:
            Dim str As String
            ' The inner join to TCT_DotThi_Mon limits rows to sections saved in this batch with
            ' ID_nguon_du_lieu = 0. ID_dot_thi_mon, Khoa_hocs and the exam form come from the
            ' saved row. isLock is 1 when any TCT_DotThi_DuKienMoPhong row for the same subject
            ' and batch has isLock = 1, and btnXoa reads that value.
            str = "SELECT Convert(bit,0) as Chon, e.ID_dot_thi_mon, e.ID_dot_thi, " _
                & "(SELECT COUNT(dsl.ID_sv) FROM STU_DanhSachLopTinChi dsl JOIN STU_DanhSach ds ON dsl.ID_sv = ds.ID_sv WHERE Duyet = 1 AND Huy_dang_ky = 0 AND ID_lop_tc = a.ID_lop_tc) AS Si_so, " _
                & "a.Ten_lop_hp, a.ID_lop_tc, b.Ky_hieu_lop_tc, b.ID_mon_tc, b.ID_mon, d.Ky_hieu, d.Ten_mon, c.Dot, " & vbNewLine _
                & "CONVERT(BIT,CASE WHEN (SELECT COUNT(*) FROM TCT_DotThi_DuKienMoPhong WHERE ID_mons = e.ID_mon And ID_dot_thi = e.ID_dot_thi And isLock =1) = 0 Then 0 Else 1 End) As isLock, " _
                & "'' as Ngay_ket_thuc, f.Bo_mon, g.Ten_khoa, h.ID_co_so, h.Ten_co_so, a.isThuc_hanh, d.Ten_mon AS _Ten_mon, " & vbNewLine _
                & "i.Ten_hinh_thuc, dbo.getTenLopHanhChinhByLopTinChi(a.ID_lop_tc) as Pham_vi, e.Khoa_hocs, b.So_tin_chi," & vbNewLine _
              & "(SELECT TOP 1 gv.Ho_ten FROM PLAN_SukiensTinChi_TC sk JOIN " & vbNewLine _
              & "PLAN_GiaoVien gv On gv.ID_cb = sk.ID_cb " & vbNewLine _
              & "WHERE sk.ID_lop_tc = a.ID_lop_tc) AS Ho_ten" & vbNewLine _
                & "FROM PLAN_LopTinChi_TC a JOIN " & vbNewLine _
        & "PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN " & vbNewLine _
        & "PLAN_HocKyDangKy_TC c ON c.Ky_dang_ky = b.Ky_dang_ky JOIN " & vbNewLine _
        & "dmMonHoc d ON d.ID_mon = b.ID_mon JOIN " & vbNewLine _
        & "TCT_DotThi_Mon e ON e.ID_lop_tc = a.ID_lop_tc LEFT JOIN " & vbNewLine _
        & "dmBoMon f ON f.ID_bm = d.ID_bm LEFT JOIN " & vbNewLine _
        & "dmKhoa g ON g.ID_khoa = f.ID_khoa LEFT JOIN " & vbNewLine _
        & "dmCoSoDaoTao h ON b.ID_co_so_dao_tao = h.ID_co_so LEFT JOIN " & vbNewLine _
        & "dmHinhThucThi i ON i.ID_hinh_thuc = e.ID_hinh_thuc " & vbNewLine _
                & "WHERE e.ID_nguon_du_lieu = 0 AND c.Hoc_ky = " & mHoc_ky & " AND c.Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' AND e.ID_dot_thi = " & mID_dot_thi
            ' Uses a second set of lookups (luDot, luID_co_so, luID_khoa, luID_bm) under the same
            ' rule of numeric and above 0. Here the faculty filter is a single equality, unlike
            ' the IN list in LoadChon.
            If IsNumeric(luDot.EditValue) Then
                If luDot.EditValue > 0 Then
                    str = str & " AND c.Ky_dang_ky = " & luDot.EditValue
                End If
            End If
            If IsNumeric(luID_co_so.EditValue) Then
                If luID_co_so.EditValue > 0 Then
                    str = str & " AND h.ID_co_so = " & luID_co_so.EditValue
                End If
            End If
            If IsNumeric(luID_khoa.EditValue) Then
                If luID_khoa.EditValue > 0 Then
                    str = str & " AND g.ID_khoa = " & luID_khoa.EditValue
                End If
            End If
            If IsNumeric(luID_bm.EditValue) Then
                If luID_bm.EditValue > 0 Then
                    str = str & " AND f.ID_bm = " & luID_bm.EditValue
                End If
            End If
            str = str & " ORDER BY b.ID_mon"

            Dim tbl As DataTable = Connect.SelectTable(str, False, CacheConnect.CacheExpiryTime._300s)
            grcDanhSach.DataSource = tbl

            grvDanhSach.ViewCaption = "DANH SÁCH CÁC LỚP HỌC PHẦN ĐÃ CHỌN ĐỂ TỔ CHỨC THI"

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    'btn xoa
    Private Sub btnXoa_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnXoa.ButtonClick
        Try
            ' A DBNull isLock converts to "", so the Boolean test is skipped for blank values. A
            ' locked row is refused before any confirmation or database change.
            If grvDanhSach.GetFocusedDataRow()!isLock.ToString <> "" Then
                If grvDanhSach.GetFocusedDataRow()!isLock Then
                    Thongbao("Môn này đã khóa, không thể xóa nữa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
            End If
            If MessageBox.Show("Xác nhận xóa lớp này ?", "Xác nhận thao tác", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Errors from the log and the deletes are shown and end the handler, so the row is
                ' moved back to the candidate grid only when the database rows were removed.
                Try
                    ' The log entry is written before the deletes, using the focused row's Ten_mon
                    ' in its text.
                    SaveLog(701037, LoaiSuKien.Xoa, gobjUser.FullName & " xóa môn " & grvDanhSach.GetFocusedDataRow()!Ten_mon & " khỏi đợt")
                    ' Removes the saved batch row for this section by its own key.
                    Connect.Execute("DELETE TCT_DotThi_Mon WHERE ID_dot_thi_mon = " & grvDanhSach.GetFocusedDataRow()!ID_dot_thi_mon)
                    ' Both deletes run as one command text. They are keyed by batch and ID_mon,
                    ' not by section, so the room rows and simulation rows of every section of
                    ' that subject in this batch are removed.
                    Connect.Execute(String.Format("DELETE TCT_DotThi_Phong WHERE ID_dot_thi = {0} AND ID_mons = {1}
DELETE TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = {0} AND ID_mons = {1}", grvDanhSach.GetFocusedDataRow()!ID_dot_thi, grvDanhSach.GetFocusedDataRow()!ID_mon))
                Catch ex As Exception
                    Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End Try
                ' Detaching the handler keeps AddNewRow and the cell writes below from running
                ' grvDanhSachChon_FocusedRowChanged. It is attached again after the copy.
                RemoveHandler grvDanhSachChon.FocusedRowChanged, AddressOf grvDanhSachChon_FocusedRowChanged
                ' The values go into the new item row through NewItemRowHandle. ID_dot_thi_mon and
                ' Chon are set to 0 to match the shape of LoadChon rows. Columns not copied here,
                ' such as Bo_mon, Ten_co_so and Ho_ten, stay empty until LoadChon runs again.
                grvDanhSachChon.AddNewRow()
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("ID_dot_thi_mon"), 0)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("ID_dot_thi"), grvDanhSach.GetFocusedDataRow()!ID_dot_thi)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("Si_so"), grvDanhSach.GetFocusedDataRow()!Si_so)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("Ten_lop_hp"), grvDanhSach.GetFocusedDataRow()!Ten_lop_hp)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("ID_lop_tc"), grvDanhSach.GetFocusedDataRow()!ID_lop_tc)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("ID_mon_tc"), grvDanhSach.GetFocusedDataRow()!ID_mon_tc)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("ID_mon"), grvDanhSach.GetFocusedDataRow()!ID_mon)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("Ky_hieu"), grvDanhSach.GetFocusedDataRow()!Ky_hieu)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("Ten_mon"), grvDanhSach.GetFocusedDataRow()!Ten_mon)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("Dot"), grvDanhSach.GetFocusedDataRow()!Dot)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("Ngay_ket_thuc"), grvDanhSach.GetFocusedDataRow()!Ngay_ket_thuc)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("Khoa_hocs"), grvDanhSach.GetFocusedDataRow()!Khoa_hocs)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("So_tin_chi"), grvDanhSach.GetFocusedDataRow()!So_tin_chi)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("Ky_hieu_lop_tc"), grvDanhSach.GetFocusedDataRow()!Ky_hieu_lop_tc)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("Chon"), 0)
                ' This only changes the view, because the database rows were already deleted
                ' above.
                grvDanhSach.DeleteSelectedRows()
                AddHandler grvDanhSachChon.FocusedRowChanged, AddressOf grvDanhSachChon_FocusedRowChanged
            End If
        Catch ex As Exception
            ' Covers failures outside the database step, such as a missing focused row or column.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

End Class
