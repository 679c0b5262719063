' Two bulk actions and two tools for the credit classes ticked in the form's list grid, driven by
' toolbar and button clicks. Bulk delete skips classes that already have enrolled students, and
' bulk event creation builds one week range from user input for each class. A report prints every
' credit class of the current registration term with its hours, lecturers and headcount. Another
' action resets each chosen subject's theory and practice hours from the training programme. All
' of them read the term from mKy_dang_ky and the selection from bgrvDanhSach, and show any
' exception through Thongbao.
Imports DevExpress.XtraTreeList.Nodes
Imports ESSConnect
Imports ESS.Bussines
Imports ESS.Objects
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraTreeList.Menu
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.Parameters
Imports System.Drawing.Printing
Imports DevExpress.XtraSplashScreen
Imports ESS.Utility

Partial Public Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

#Region "Declar"


#End Region

    Private Sub btnXoaNhieuLop_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXoaNhieuLop.ItemClick


        Try
            ' The term lock is checked first, so a locked term allows no deletion at all.
            If GetLockKyDangKy(mKy_dang_ky) Then
                Thongbao("Dữ liệu đang được khóa, bạn không thể chỉnh sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The grid's DataView is copied to a new table, so removing rows here never touches
            ' the grid itself.
            Dim dtChon As DataTable = CType(bgrvDanhSach.DataSource, DataView).ToTable

            ' The loop runs backwards so that removing row i does not shift the rows not yet
            ' visited.
            For i As Integer = dtChon.Rows.Count - 1 To 0 Step -1
                If Not dtChon.Rows(i).Item("Chon") Then
                    dtChon.Rows.Remove(dtChon.Rows(i))
                Else
                    '15/04/2024 Kiểm tra nếu có lớp tín chỉ bị khóa thì không cho xóa
                    If Not String.IsNullOrEmpty(dtChon.Rows(i).Item("Lock_lop_tc").ToString()) Then
                        ' The lock column's text is converted to Boolean, so "True" aborts here.
                        ' One locked class among the ticked ones stops the whole deletion before
                        ' anything is deleted.
                        If dtChon.Rows(i).Item("Lock_lop_tc").ToString() Then
                            MessageBox.Show("Có lớp tín chỉ này đã khóa, bạn không thể chỉnh sửa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    End If
                End If
            Next
            ' After filtering, dtChon holds only the ticked rows, so zero rows means nothing was
            ' ticked.
            If dtChon.Rows.Count > 0 Then
                If DialogResult.Yes = MessageBox.Show("Bạn có chắc chắn muốn xóa những lớp tín chỉ này ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
                    Dim bFlag As Boolean = False
                    For i As Integer = 0 To dtChon.Rows.Count - 1
                        Dim ID_lop_tc As Integer = dtChon.Rows(i).Item("ID_lop_tc")

                        Dim strSQL = "Select COUNT(ID_sv) AS SL FROM STU_DanhSachLopTinChi WHERE ID_lop_tc=" & ID_lop_tc
                        ' The student count is read with a five-minute cache expiry. If the query
                        ' returns no row or a non-numeric SL, the class is passed over without a
                        ' message.
                        Dim dt = Connect.SelectTable(strSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)

                        'Kiểm tra nếu đã có sinh viên đăng ký thì không cho xóa
                        If dt.Rows.Count > 0 Then
                            If IsNumeric(dt.Rows(0)("SL")) Then
                                If dt.Rows(0)("SL") > 0 Then
                                    ' Yes skips only this class and goes on to the next one. No
                                    ' leaves the loop, but classes already deleted in earlier
                                    ' passes stay deleted.
                                    If DialogResult.Yes = MessageBox.Show("Lớp " & dtChon.Rows(i).Item("Ten_lop_tc") & " này đã có sinh viên đăng ký, không thể xóa lớp này?, nhấn Yes để tiếp tục xóa các lớp còn lại, nhấn No để thoát tiến trình xóa!", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
                                        Continue For
                                    End If
                                    Exit For
                                Else
                                    Dim orPLANCTDM As ESS.Bussines.MonTinChi_Bussines = New ESS.Bussines.MonTinChi_Bussines
                                    ' Only a class with zero registered students reaches this
                                    ' delete, and each delete is logged under event code 70103
                                    ' with the class name and ID.
                                    orPLANCTDM.Xoa_ESSLopTinChi(ID_lop_tc)
                                    SaveLog(70103, LoaiSuKien.Xoa, gobjUser.UserName & " xóa lớp tín chỉ " & dtChon.Rows(i).Item("Ten_lop_tc") & " ID_lop_tc: " & ID_lop_tc)
                                    bFlag = True
                                End If
                            End If
                        End If
                    Next
                    ' The grid is reloaded and success is shown only if at least one class was
                    ' actually deleted in this run.
                    If bFlag Then
                        btnReload_Click(Nothing, Nothing)
                        MessageBox.Show("Thành công", "Thành công", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            Else
                Thongbao("Bạn chưa chọn lớp nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try

    End Sub

    Private Sub btnDanhSachLopTinChiKemTheoGio_Click(sender As Object, e As EventArgs) Handles btnDanhSachLopTinChiKemTheoGio.Click
        Try
            ' A term must be chosen, because the query filters on mKy_dang_ky.
            If mKy_dang_ky > 0 Then
                ' The class names come from splitting the comma-separated ID_lops and joining the
                ' matching Ten_lop values with FOR XML PATH, and STUFF drops the leading comma.
                ' Si_so counts only registrations that are not cancelled and are approved. The
                ' lecturer is matched by comparing ID_cb with the text form of g.ID_cb.
                Dim dtLopTinChi = Connect.SelectTable(" SELECT a.Ten_lop_hp,d.Ten_mon,d.Ky_hieu,a.STT_lop,b.So_tin_chi," &
                              "(SELECT STUFF((SELECT ','+ Ten_lop FROM STU_Lop WHERE ID_lop IN ( SELECT ID_ FROM dbo.SplitString(a.ID_lops,',')) FOR XML PATH('')),1,1,'')) AS Ten_lops, " &
                              " g.Ma_cb, g.Ho_ten, f.Ma_khoa, (SELECT COUNT(ID_sv) FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = a.ID_lop_tc And Huy_dang_ky = 0 And Duyet = 1) As Si_so," &
                              " e.Ma_bo_mon, b.Ly_thuyet, b.Thuc_hanh " &
                              " FROM PLAN_LopTinChi_TC a JOIN " &
                              " PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN " &
                              " PLAN_HocKyDangKy_TC c ON c.Ky_dang_ky = b.Ky_dang_ky LEFT JOIN " &
                              " dmMonHoc d ON d.ID_mon = b.ID_mon LEFT JOIN " &
                              " dmBoMon e ON e.ID_bm = d.ID_bm LEFT JOIN " &
                              " dmKhoa f ON f.ID_khoa = e.ID_khoa LEFT JOIN " &
                              " PLAN_GiaoVien g ON a.ID_cb = CONVERT(NVARCHAR(36),g.ID_cb) " &
                              " WHERE c.Ky_dang_ky = " & mKy_dang_ky & " ORDER BY b.ID_mon", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' The report title is built from the text shown in the term and school-year
                ' combos.
                Dim rpt = New rptDanhSachCacLopTinChiGioGiang(dtLopTinChi, "HỌC KỲ " & cmbHocKy.Text & " NĂM HỌC " & cmbNamHoc.Text)
                PrintXtraReport(rpt)
            Else
                Thongbao("Hãy chọn đợt", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub btnKiemTraTinhDungDanTongTietVoiChuongTrinhDaoTao_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKiemTraTinhDungDanTongTietVoiChuongTrinhDaoTao.ItemClick
        Dim dtChon As DataTable = Nothing
        Try
            ' GetChonGirdView supplies the ticked rows of the list grid.
            dtChon = GetChonGirdView(bgrvDanhSach)
            If dtChon.Rows.Count = 0 Then
                MessageBox.Show("Bạn chưa tích chọn lớp nào!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim msg = MessageBox.Show(String.Format("Thao tác này sẽ {0} lớp đang chọn và cập nhật lại tổng tiết của môn so với môn trên chương trình đào tạo?", dtChon.Rows.Count), "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If msg = Windows.Forms.DialogResult.No Then Exit Sub
            ' A wait form stays up during the per-row queries and is closed in Finally whether the
            ' loop ends or throws.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang xử lý ....")
            Dim ok As Integer = 0, nok As Integer = 0
            For Each dr As DataRow In dtChon.Rows
                Dim ST As Double = IIf(IsNumeric(dr("So_hoc_trinh")), dr("So_hoc_trinh"), 1)
                ' Each ticked row is worked on through its subject, so two ticked classes of the
                ' same subject update the same subject row twice and count twice in ok.
                Dim ID_mon_tc As Integer = dr("ID_mon_tc")
                Dim ID_lop_tc As Integer = dr("ID_lop_tc")
                Dim ListID_lops As String = ""
                ' The first source for the class list is the concatenated ID_lops of every credit
                ' class of this subject, with empty values excluded. The result is a
                ' comma-separated ID list fed into an IN clause below.
                Dim dtLops = Connect.SelectTable("SELECT STUFF((SELECT ','+ a.ID_lops FROM (" &
                                                 "     SELECT DISTINCT b.ID_lops FROM PLAN_MonTinChi_TC a JOIN " &
                                                 "    PLAN_LopTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc " &
                                                 "    WHERE a.ID_mon_tc = " & ID_mon_tc & " AND b.ID_lops <> '' ) a FOR XML PATH('')),1,1,'') AS Full__", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                If dtLops.Rows(0).Item(0).ToString <> "" Then
                    ListID_lops = dtLops.Rows(0).Item(0).ToString
                Else
                    ' When no credit class carries ID_lops, the list falls back to the
                    ' administrative classes of students registered in any credit class of the
                    ' subject.
                    dtLops = Connect.SelectTable(" SELECT STUFF((SELECT ',' + CONVERT(NVARCHAR(50), a.ID_lop) FROM " &
                                                 " ( " &
                                                 "     SELECT DISTINCT c.ID_lop FROM STU_DanhSachLopTinChi a JOIN " &
                                                 "     STU_DanhSach b ON b.ID_sv = a.ID_sv JOIN " &
                                                 "     STU_Lop c ON c.ID_lop = b.ID_lop JOIN " &
                                                 "     PLAN_LopTinChi_TC d ON d.ID_lop_tc = a.ID_lop_tc JOIN " &
                                                 "     PLAN_MonTinChi_TC e ON e.ID_mon_tc = d.ID_mon_tc " &
                                                 "     WHERE e.ID_mon_tc = " & ID_mon_tc & " ) a " &
                                                 " FOR XML PATH('')),1,1,'') AS Full__  ", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    If dtLops.Rows(0).Item(0).ToString <> "" Then
                        ListID_lops = dtLops.Rows(0).Item(0).ToString
                    End If
                End If
                ' A subject with neither source gives an empty list and is skipped, counted in
                ' neither ok nor nok.
                If ListID_lops.Length > 0 Then
                    ' DISTINCT collapses the curricula of the listed classes to their distinct
                    ' hour pairs for this subject, with NULL read as 0.
                    Dim dtTong = Connect.SelectTable("SELECT DISTINCT ISNULL(b.Ly_thuyet,0) AS Ly_thuyet, ISNULL(b.Thuc_hanh,0) AS Thuc_hanh " &
                                                     "FROM PLAN_ChuongTrinhDaoTao a JOIN " &
                                                     "PLAN_ChuongTrinhDaoTaoChiTiet b ON b.ID_dt = a.ID_dt JOIN " &
                                                     "STU_Lop c ON c.ID_dt = b.ID_dt WHERE c.ID_lop IN (" & ListID_lops & ") " &
                                                     "AND b.ID_mon = (SELECT ID_mon FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & ID_mon_tc & " )", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    ' The update runs only when every curriculum agrees. For example, classes 12
                    ' and 15 both at 30 theory and 15 practice give one row, and the update is
                    ' made. If class 15's programme has 45 and 0 instead, two rows come back and
                    ' the subject is left unchanged and uncounted.
                    If dtTong.Rows.Count = 1 Then
                        Try
                            Dim TongLythuyet As Integer = dtTong.Rows(0).Item("Ly_thuyet")
                            Dim TongThuchanh As Integer = dtTong.Rows(0).Item("Thuc_hanh")
                            Connect.Execute("UPDATE PLAN_MonTinChi_TC SET Ly_thuyet = " & TongLythuyet & ", Thuc_hanh = " & TongThuchanh & " " &
                                            "WHERE ID_mon_tc =" & ID_mon_tc)
                            ok += 1
                        Catch ex As Exception
                            ' Only a failure in reading or writing the hours counts as nok; the
                            ' other rows keep going.
                            nok += 1
                        End Try

                    End If
                End If
            Next
            ' The grid is not reloaded here, so the new hours appear only after a manual reload.
            MessageBox.Show("Thành công: " & ok & vbCrLf & "Thất bại: " & nok & vbCrLf & "Vui lòng load lại để kiểm tra!!", "Thông báo", MessageBoxButtons.OK)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub


    Private Sub btnThemSuKienChungChoNhieuLopTinChi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnThemSuKienChungChoNhieuLopTinChi.ItemClick
        Try
            Dim DT = CType(bgrvDanhSach.DataSource, DataView).ToTable
            ' Unticked rows are dropped backwards from a copy of the grid data, the same way as in
            ' the bulk delete.
            For i As Integer = DT.Rows.Count - 1 To 0 Step -1
                If Not DT.Rows(i).Item("Chon") Then
                    DT.Rows.Remove(DT.Rows(i))
                End If
            Next
            If DT.Rows.Count > 0 Then
                If MessageBox.Show("Bạn có muốn thêm sự kiện cho lớp này không ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' The default week range is built from mTu_tuan and mDen_tuan joined by "- ".
                    ' A cancelled dialog returns an empty string and fails the format check below.
                    Dim tu_den = InputBox("Nhập từ tuần đến tuần", "Nhập", mTu_tuan & "- " & mDen_tuan)
                    ' The two counts are converted implicitly from the input text, so an empty or
                    ' non-numeric entry throws and ends in the outer Catch before any event is
                    ' created.
                    Dim so_tiet As Integer = InputBox("Nhập số tiết / tuần", "Nhập", "5")
                    Dim so_buoi As Integer = InputBox("Nhập số buổi / tuần", "Nhập", "1")
                    For i As Integer = 0 To DT.Rows.Count - 1
                        Dim Row = DT.Rows(i)
                        Dim id_lop_tc = CInt(Row.Item("ID_lop_tc"))
                        ' The room ID is read as an Integer, so a row without a room raises an
                        ' exception, and classes already handled keep their events.
                        Dim id_phong As Integer = Row.Item("ID_phong")
                        Dim id_cb = Row.Item("ID_cb").ToString
                        Dim objPLAN As ESS.Bussines.MonTinChi_Bussines = New ESS.Bussines.MonTinChi_Bussines
                        ' The format check is made on the first pass, so bad input stops the
                        ' action before any class gets events. For example, "1- 15" splits into
                        ' "1" and " 15", which become the start and end weeks.
                        If tu_den.Length > 0 And tu_den.Contains("-") Then
                            Dim dsGiaiDoan As New List(Of Giai_doan) From {
                                    New Giai_doan(tu_den.Split("-"c)(0), tu_den.Split("-"c)(1), String.Empty)
                            }

                            ' Each class receives a single phase covering the entered weeks, with
                            ' its own room and lecturer and the shared periods-per-week and
                            ' sessions-per-week.
                            objPLAN.SinhSuKienTuDongTuLopTinChi(id_lop_tc, dsGiaiDoan, so_tiet, so_buoi, id_phong, id_cb)

                        Else
                            Thongbao("Dữ liệu nhập không đúng định dạng", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            Exit Sub
                        End If
                    Next

                    ' Success is reported once after all ticked classes have been processed.
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn chưa chọn lớp tín chỉ nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try


    End Sub

End Class
