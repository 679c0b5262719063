' Implements several actions of the credit-class planning form: moving selected classes to another
' campus, filling class scopes automatically, splitting one class into its own subject offering,
' and rescanning registrations to correct Hoc_lai and Tinh_chat_mon. Each action takes its input
' from the grid bgrvDanhSach, either the checked rows returned by GetChonGirdView or the focused
' row. It then writes directly to the database through Connect, using SQL text or stored
' procedures. Statements are issued one at a time, so an error partway through leaves the earlier
' ones applied. Several actions finish by calling btnReload_Click to refresh the grid, while the
' campus move asks the user to reload instead.
Imports System.Windows.Forms
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports ESSConnect
Partial Public Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the selected credit classes to another campus by cloning each affected subject
    ''' offering under the chosen campus and then repointing the classes at the clone. The original
    ''' offering keeps any classes that were not selected. Example: three selected classes, two
    ''' under offering 10 and one under offering 11, each offering with one campus, give two rows in
    ''' dtLopUnique, two inserted offering copies and three class updates.
    ''' </summary>
    Private Sub btnChuyenCoSoChoLop_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnChuyenCoSoChoLop.ItemClick
        Try

            '--Lấy bảng ghi được chọn
            Dim dtChon As DataTable = GetChonGirdView(bgrvDanhSach)

            'Kiểm tra
            If dtChon.Rows.Count = 0 Then
                Thongbao("Bạn chưa chọn lớp nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            'Chọn ra lớp unique để chuyển cơ sở
            Dim dtLopUnique As DataTable = dtChon.DefaultView.ToTable(True, "ID_mon_tc", "ID_co_so")

            'Gọi form chọn cơ sở
            Dim frmChonCoSo As New lorlaVia_ChonCoSo
            frmChonCoSo.StartPosition = FormStartPosition.CenterScreen
            ' The dialog is modal and reports its outcome through Tag. CBool on a Tag left as
            ' Nothing gives False, so closing the dialog without choosing skips every change.
            frmChonCoSo.ShowDialog()

            '--Chạy Update nếu được chọn
            If CBool(frmChonCoSo.Tag) Then
                ' One campus applies to every offering in this run.
                Dim ID_co_so As Integer = frmChonCoSo.mID_co_so
                For i As Integer = 0 To dtLopUnique.Rows.Count - 1
                    ' A failure inside one offering stops the run and is reported. Steps already
                    ' run for that offering and for earlier offerings stay applied.
                    Try
                        ' Copies all listed columns of the source offering and replaces the campus
                        ' with the chosen ID_co_so. The trailing SELECT @@IDENTITY returns the key
                        ' generated for the copy, which is read from the first cell of the result.
                        Dim ID_mon_tc_copy As Integer = Connect.SelectTable("INSERT INTO PLAN_MonTinChi_TC([Ky_dang_ky],[Ky_hieu_lop_tc],[ID_mon],[So_tin_chi],[He_so],[So_tien],[Ly_thuyet],[Thuc_hanh],[Bai_tap],[Bai_tap_lon],[Locked],[Elearning],[Ghi_chu],[Ngay_dang_ky],[ID_co_so_dao_tao]) " &
                                                                            "SELECT [Ky_dang_ky],[Ky_hieu_lop_tc],[ID_mon],[So_tin_chi],[He_so],[So_tien],[Ly_thuyet],[Thuc_hanh],[Bai_tap],[Bai_tap_lon],[Locked],[Elearning],[Ghi_chu],[Ngay_dang_ky]," & ID_co_so & " AS [ID_co_so_dao_tao] " &
                                                                            "FROM PLAN_MonTinChi_TC a " &
                                                                            "WHERE a.ID_mon_tc = " & dtLopUnique.Rows(i)("ID_mon_tc") &
                                                                            "SELECT @@IDENTITY", False, CacheConnect.CacheExpiryTime.Default).Rows(0)(0)

                        'Copy sang điều kiện
                        Try
                            ' Duplicates the registration scope rows of the source offering onto
                            ' the copy. Any error here is swallowed, so a copy can end up with no
                            ' scope rows while its classes are still moved below.
                            Connect.Execute("INSERT INTO PLAN_PhamViDangKy_TC(ID_mon_tc,ID_he,ID_khoa,Khoa_hoc,ID_nganh,ID_chuyen_nganh) " &
                                            "SELECT " & ID_mon_tc_copy & " As ID_mon_tc, ID_he, ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh " &
                                            "FROM PLAN_PhamViDangKy_TC " &
                                            "WHERE ID_mon_tc = " & dtLopUnique.Rows(i)("ID_mon_tc"))
                        Catch ex As Exception

                        End Try

                        'Chuyển các lớp trong môn đó
                        Dim dt = dtChon.Select("ID_mon_tc = " & dtLopUnique.Rows(i)("ID_mon_tc"))
                        ' Only the selected classes of this offering are moved; unselected classes
                        ' stay on the original offering.
                        For j As Integer = 0 To dt.Length - 1
                            Connect.Execute("UPDATE PLAN_LopTinChi_TC SET ID_mon_tc = " & ID_mon_tc_copy & " WHERE ID_lop_tc = " & dt(j)("ID_lop_tc"))
                        Next
                    Catch ex As Exception
                        Throw
                    End Try
                Next
                ' Shown only when every offering succeeded. The grid is not refreshed
                ' here.
                Thongbao("Thành công, hãy tải lại dữ liệu để kiểm tra lại thông tin đã cập nhật", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            ' Errors from the selection, the dialog or the loop all surface here as an information
            ' message.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Each click flips the current visibility of the display-settings panel.
    ''' </summary>
    Private Sub btnCaiDatHienThi_Click(sender As Object, e As EventArgs) Handles btnCaiDatHienThi.Click
        Try
            If panelCaiDatHienThi.Visible = True Then
                panelCaiDatHienThi.Visible = False
            Else
                panelCaiDatHienThi.Visible = True
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub



    ''' <summary>
    ''' Opens frmKhoaHocCaHoc modally; any error while opening it is swallowed without a message.
    ''' </summary>
    Private Sub mnPhanCaTheoKhoaHoc_Click(sender As Object, e As EventArgs) Handles mnPhanCaTheoKhoaHoc.Click
        Try
            Dim frm As frmKhoaHocCaHoc = New frmKhoaHocCaHoc()
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Fills ID_dts and ID_lops of credit classes automatically. This happens only for subjects
    ''' where the number of credit classes in the grid equals the number of administrative class
    ''' rows for that subject in dtMon_LopHanhChinh_DaoTao.
    ''' </summary>
    Private Sub mnPhanPhamViTuDong_Click(sender As Object, e As EventArgs) Handles mnPhanPhamViTuDong.Click
        Try
            If DialogResult.No = MessageBox.Show("Bạn có muốn phân tự động phạm vi cho các lớp tín chỉ, hệ thống sẽ phân tự động cho các môn tín chỉ có số lượng lớp bằng số lượng lớp hành chính phải  học theo chương trình đào tạo ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then Exit Sub

            ' dtMon_LopHanhChinh_DaoTao must already be loaded. If it is Nothing, the next line
            ' throws, the Catch shows the error, and nothing is assigned.
            Dim dtMon_LopHanhChinh = dtMon_LopHanhChinh_DaoTao
            Dim dvMon_LopHanhChinh = dtMon_LopHanhChinh_DaoTao.DefaultView
            ' Credit classes come from the grid's bound DataTable, so only classes currently
            ' loaded in the grid are considered.
            Dim dtLopTinChi = CType(Me.grcDanhSach.DataSource, DataTable)

            ' Distinct subject IDs drive the loop, so each subject is handled once even when it
            ' has many administrative class rows.
            Dim dtMonTinChi = dtMon_LopHanhChinh.DefaultView.ToTable(True, "ID_mon")
            Dim listID_lop_tc As New List(Of Integer)
            For i = 0 To dtMonTinChi.Rows.Count - 1
                Dim ID_mon As Integer = dtMonTinChi.Rows(i)("ID_mon")
                Dim drLopTinChi = dtLopTinChi.Select("ID_mon='" & ID_mon & "'")
                Dim drLopHanhChinh = dtMon_LopHanhChinh.Select("ID_mon='" & ID_mon & "'")
                ' Counts must match exactly. A subject with 3 credit classes and 3 administrative
                ' class rows gets all three paired, while 3 against 2 is skipped entirely and
                ' those classes keep their current values.
                If drLopHanhChinh.Length = drLopTinChi.Length Then
                    ' Pairing is by position in the two Select results: credit class j receives
                    ' the program and administrative class of row j. The order follows each
                    ' table's row order, not any shared key.
                    For j As Integer = 0 To drLopTinChi.Length - 1
                        Dim ID_lop_tc As Integer = drLopTinChi(j)("ID_lop_tc")
                        Dim ID_dt As Integer = drLopHanhChinh(j)("ID_dt")
                        Dim ID_lop As Integer = drLopHanhChinh(j)("ID_lop")
                        ' Each class is written in its own statement. A failure mid-loop leaves
                        ' earlier classes updated and jumps to the Catch, which skips the reload.
                        Dim sql As String = "Update PLAN_LopTinChi_TC set ID_dts='" & ID_dt & "', ID_lops='" & ID_lop & "' where ID_lop_tc=" & ID_lop_tc
                        Connect.Execute(sql)
                    Next
                End If
            Next

            ' Refreshes the grid so the new values appear; this runs only when every update
            ' succeeded.
            btnReload_Click(Nothing, Nothing)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Splits the focused class off its subject offering. One stored procedure clones the offering,
    ''' a second moves the focused class onto the clone, and the move is then logged as a user
    ''' event. This lets the class carry its own credit count or coefficient without affecting the
    ''' other classes of the subject.
    ''' </summary>
    Private Sub mnTachLop_Click(sender As Object, e As EventArgs) Handles mnTachLop.Click
        Try
            If DialogResult.Yes = MessageBox.Show("Bạn có muốn tách lớp này để thay đổi các thuộc tính như số tc, hệ số,.. khác với các lớp còn lại trong cùng môn ?", " Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                Dim ID_mon_tc As Object = bgrvDanhSach.GetFocusedRowCellValue("ID_mon_tc")
                Dim ParamArr(0) As SqlClient.SqlParameter
                ParamArr(0) = New SqlClient.SqlParameter("@ID_mon_tc", ID_mon_tc)
                ' The clone's key is read from column ID_mon_tc_paste of the first row. An empty
                ' result silently ends the action with no move, no log and no message.
                Dim dt As DataTable = Connect.SelectTableSP("PLAN_MonTinChi_TC_Coppy", ParamArr, False, CacheConnect.CacheExpiryTime.Default)
                If dt.Rows.Count > 0 Then
                    Dim ID_mon_tc_paste As Integer = dt.Rows(0)("ID_mon_tc_paste")
                    Dim ID_lop_tc As Integer = bgrvDanhSach.GetFocusedRowCellValue("ID_lop_tc")
                    'Chuyển lớp tín chỉ theo môn mới tách
                    Dim ParamArr1(1) As SqlClient.SqlParameter
                    ParamArr1(0) = New SqlClient.SqlParameter("@ID_mon_tc_paste", ID_mon_tc_paste)
                    ParamArr1(1) = New SqlClient.SqlParameter("@ID_lop_tc", ID_lop_tc)
                    Connect.ExecuteSP("PLAN_LopTinChi_TC_ChuyenMonTinChi", ParamArr1)

                    'Lưu sự kiện
                    Dim su_kien_persistent = New ESS.Bussines.SuKienNguoiDung_Bussines
                    Dim su_kien = New ESS.Objects.SuKienNguoiDung()
                    su_kien.Chuc_nang = "Thiết lập thông tin lớp tín chỉ"
                    su_kien.ID_phan_he = 13
                    su_kien.Noi_dung = "Chuyển ID_lop_tc từ ID_mon_tc=" & ID_mon_tc & " sang ID_mon_tc=" & ID_mon_tc_paste
                    su_kien.Su_kien = 2
                    su_kien.Thoi_diem = DateTime.Now
                    su_kien_persistent.ThemMoi_SuKienNguoiDung(su_kien)
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    ' The reload runs only after the log entry is saved. The outer Catch swallows
                    ' every error without a message, so a failure at any step gives no visible
                    ' sign, though steps already done stay applied.
                    btnReload_Click(Nothing, Nothing)
                End If



            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rescans the active registrations of each selected class and corrects two per-registration
    ''' fields. Hoc_lai is derived from the student's best earlier grade in the subject, and
    ''' Tinh_chat_mon from where the subject sits in the student's main and second-major programs. A
    ''' row is written only when the computed value differs from the stored one.
    ''' </summary>
    Private Sub btnQuetTinhChatMonHoc_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnQuetTinhChatMonHoc.ItemClick
        ' The outer Try exists for its Finally, which closes the wait form on every exit path,
        ' including after the inner Catch has shown an error.
        Try
            Try
                Dim dtChon As DataTable = GetChonGirdView(bgrvDanhSach)

                Dim dtTinhChat As DataTable = Connect.SelectTable("SELECT * FROM PLAN_TinhChatMon", False, CacheConnect.CacheExpiryTime.Default)

                If dtChon.Rows.Count > 0 Then

                    SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)

                    For i As Integer = 0 To dtChon.Rows.Count - 1
                        ' The progress caption shows the class counter, e.g. "Lớp: 2 / 5" for the
                        ' second of five selected classes; the description tracks students within
                        ' that class.
                        SplashScreenManager.Default.SetWaitFormCaption("Lớp: " & (i + 1) & " / " & dtChon.Rows.Count)

                        Dim drChon = dtChon.Rows(i)
                        Dim ID_mon As Integer = drChon("ID_mon")
                        ' Only active registrations are read, with cancelled and withdrawn ones
                        ' excluded. ID_dt is the program of the student's administrative class,
                        ' and ID_dt2 is the second-major program, or 0 when the student has none.
                        Dim dt As DataTable = Connect.SelectTable("SELECT a.ID, a.ID_sv, a.Hoc_lai, a.Tinh_chat_mon, c.ID_dt, ISNULL(d.ID_dt,0) AS ID_dt2 " &
                                                                          "FROM STU_DanhSachLopTinChi a JOIN " &
                                                                          "STU_DanhSach b ON b.ID_sv = a.ID_sv JOIN " &
                                                                          "STU_Lop c ON c.ID_lop = b.ID_lop LEFT JOIN " &
                                                                          "STU_DanhSachNganh2 d ON d.ID_sv = b.ID_sv " &
                                                                          "WHERE a.Huy_dang_ky = 0 AND a.Rut_bot_hoc_phan = 0 AND a.ID_lop_tc = " & drChon("ID_lop_tc"), False, CacheConnect.CacheExpiryTime.Default)

                        ' Fetches, for each student in this class, the single best grade row for
                        ' this subject: ROW_NUMBER ordered by TBCMH descending keeps row_num 1.
                        ' Only earlier exams count, meaning an earlier academic year, or the same
                        ' year with a semester up to the selected one. Example: "2023-2024" and
                        ' semester 1 admit exams from years starting below 2023, plus 2023 exams
                        ' in semester 1. Non-numeric leading year or semester text throws here and
                        ' aborts the scan.
                        Dim dtDiem As DataTable = Connect.SelectTable("WITH RankedRecords AS ( " & vbCrLf &
                                                                          "   SELECT a.ID_sv, a.ID_mon, b.Hoc_ky_thi, b.Nam_hoc_thi, b.Diem_thi, b.TBCMH, b.Diem_chu, ROW_NUMBER() OVER (PARTITION BY a.ID_sv ORDER BY b.TBCMH DESC) AS row_num " & vbCrLf &
                                                                          "   FROM dbo.MARK_Diem_TC a JOIN " & vbCrLf &
                                                                          "   dbo.MARK_DiemThi_TC b ON b.ID_diem = a.ID_diem JOIN " & vbCrLf &
                                                                          "   dbo.STU_DanhSachLopTinChi c ON c.ID_sv = a.ID_sv " & vbCrLf &
                                                                          String.Format("   WHERE a.ID_mon = {0} AND c.ID_lop_tc = {1} AND ((LEFT(b.Nam_hoc_thi,4) < {2}) OR (LEFT(b.Nam_hoc_thi,4) = {3}) AND b.Hoc_ky_thi <= {4})", ID_mon, CInt(drChon("ID_lop_tc")), CInt(cmbNamHoc.Text.Substring(0, 4)), CInt(cmbNamHoc.Text.Substring(0, 4)), CInt(cmbHocKy.Text)) &
                                                                        vbCrLf & ") " & vbCrLf &
                                                                        "SELECT * " & vbCrLf &
                                                                        "FROM RankedRecords " & vbCrLf &
                                                                        "WHERE row_num = 1", False, CacheConnect.CacheExpiryTime.Default)
                        'Quét sinh viên
                        For j As Integer = 0 To dt.Rows.Count - 1
                            SplashScreenManager.Default.SetWaitFormDescription("Sinh viên: " & (j + 1) & " / " & dt.Rows.Count)

                            Dim dr = dt.Rows(j)

                            'Lấy bảng điểm quá khứ 
                            'Check tính chất học
                            Try
                                ' Finds this student's best earlier grade; a student with no grade
                                ' row gets Nothing.
                                Dim drDiem = dtDiem.Select(String.Format("ID_sv = '{0}'", dr("ID_sv").ToString)).FirstOrDefault
                                Dim Hoc_lai = 0
                                ' Hoc_lai defaults to 0, and only a non-empty letter grade can
                                ' change it. The checks are substring tests against the comma
                                ' lists: "F" or "F+" gives 1, "B+" or "D" gives 2, and anything
                                ' found in neither list leaves 0.
                                If Not IsNothing(drDiem) AndAlso drDiem("Diem_chu").ToString <> "" Then
                                    'Học lại
                                    If "F,F+".Contains(drDiem("Diem_chu").ToString.ToUpper()) Then
                                        Hoc_lai = 1
                                    End If

                                    'Học cải thiện
                                    If "A,B,B+,C,C+,D,D+".Contains(drDiem("Diem_chu").ToString.ToUpper()) Then
                                        Hoc_lai = 2
                                    End If
                                End If

                                ' Writes only on a difference, so a rerun over unchanged data
                                ' performs no updates for this field. Errors for one student are
                                ' swallowed and the scan moves on.
                                If CInt(dr("Hoc_lai").ToString) <> Hoc_lai Then
                                    UpdateTinhChatDangKy(dr("ID"), Hoc_lai)
                                End If
                            Catch ex As Exception

                            End Try

                            ' Builds the student's subject list from four unioned parts: the
                            ' subjects of the main program (isChuyenNganhChinh 1) and their
                            ' equivalents (isMonTuongDuong 1), then the same two parts for the
                            ' second-major program ID_dt2 (isChuyenNganhChinh 0). In equivalent
                            ' rows, ID_mon holds the equivalent subject and ID_mon_goc the program
                            ' subject. The query runs once per student.
                            Dim dtCheckMon = Connect.SelectTable("(SELECT 1 AS isChuyenNganhChinh, 0 AS isMonTuongDuong , a.ID_dt, a.ID_mon AS ID_mon_goc, a.ID_mon, b.Ky_hieu, b.Ten_mon, '' AS Ten_mon_tuong_duong, a.So_hoc_trinh, a.Ky_thu, c.Ten_kien_thuc, a.Nhom_tu_chon " & vbNewLine &
                                                                          "FROM PLAN_ChuongTrinhDaoTaoChiTiet a JOIN " & vbNewLine &
                                                                          "dmMonHoc b ON b.ID_mon = a.ID_mon LEFT JOIN " & vbNewLine &
                                                                          "PLAN_ChuongTrinhDaoTaoKienThuc c ON a.Kien_thuc = c.ID_kien_thuc " & vbNewLine &
                                                                          "WHERE ID_dt = " & dr("ID_dt") & " ) " &
                                                                          vbNewLine &
                                                                          "UNION " &
                                                                          vbNewLine &
                                                                          "( " &
                                                                          vbNewLine &
                                                                          "SELECT 1 AS isChuyenNganhChinh, 1 AS isMonTuongDuong, b.ID_dt, a.ID_mon1 AS ID_mon_goc, a.ID_mon_tuong_duong1 AS ID_mon, c.Ky_hieu, c.Ten_mon, d.Ten_mon AS Ten_mon_tuong_duong, b.So_hoc_trinh, b.Ky_thu, '' Ten_kien_thuc, 0 AS Nhom_tu_chon " &
                                                                          vbNewLine &
                                                                          "FROM dmMonHocTuongDuong a JOIN " &
                                                                          vbNewLine &
                                                                          "PLAN_ChuongTrinhDaoTaoChiTiet b ON a.ID_mon1 = b.ID_mon JOIN " &
                                                                          vbNewLine &
                                                                          "dmMonHoc c ON a.ID_mon_tuong_duong1 = c.ID_mon JOIN " &
                                                                          vbNewLine &
                                                                          "dmMonHoc d ON b.ID_mon = d.ID_mon " &
                                                                          vbNewLine &
                                                                          "WHERE b.ID_dt = " & dr("ID_dt") & " " &
                                                                          vbNewLine &
                                                                          ") " &
                                                                          vbNewLine &
                                                                          "UNION " &
                                                                          vbNewLine &
                                                                          "(SELECT 0 AS isChuyenNganhChinh, 0 AS isMonTuongDuong, a.ID_dt, a.ID_mon AS ID_mon_goc, a.ID_mon, b.Ky_hieu, b.Ten_mon, '' AS Ten_mon_tuong_duong, a.So_hoc_trinh, a.Ky_thu, c.Ten_kien_thuc, a.Nhom_tu_chon " &
                                                                          vbNewLine &
                                                                          "FROM PLAN_ChuongTrinhDaoTaoChiTiet a JOIN " &
                                                                          vbNewLine &
                                                                          "dmMonHoc b ON b.ID_mon = a.ID_mon LEFT JOIN " &
                                                                          vbNewLine &
                                                                          "PLAN_ChuongTrinhDaoTaoKienThuc c ON a.Kien_thuc = c.ID_kien_thuc " &
                                                                          vbNewLine &
                                                                          "WHERE ID_dt = " & dr("ID_dt2") & " ) " &
                                                                          vbNewLine &
                                                                          "UNION " &
                                                                          vbNewLine &
                                                                          "( " &
                                                                          vbNewLine &
                                                                          "SELECT 0 AS isChuyenNganhChinh, 1 AS isMonTuongDuong, b.ID_dt, a.ID_mon1 AS ID_mon_goc, a.ID_mon_tuong_duong1 AS ID_mon, c.Ky_hieu, c.Ten_mon, d.Ten_mon AS Ten_mon_tuong_duong, b.So_hoc_trinh, b.Ky_thu, '' Ten_kien_thuc, 0 AS Nhom_tu_chon " &
                                                                          vbNewLine &
                                                                          "FROM dmMonHocTuongDuong a JOIN " &
                                                                          vbNewLine &
                                                                          "PLAN_ChuongTrinhDaoTaoChiTiet b ON a.ID_mon1 = b.ID_mon JOIN " &
                                                                          vbNewLine &
                                                                          "dmMonHoc c ON a.ID_mon_tuong_duong1 = c.ID_mon JOIN " &
                                                                          vbNewLine &
                                                                          "dmMonHoc d ON b.ID_mon = d.ID_mon " &
                                                                          vbNewLine &
                                                                          "WHERE b.ID_dt = " & dr("ID_dt2") & " " &
                                                                          vbNewLine &
                                                                          ")", False, CacheConnect.CacheExpiryTime.Default)

                            'Check tính chất môn
                            Dim Tinh_chat_mon = 0

                            ' Only the first row matching the class's subject is consulted in the
                            ' branches below.
                            Dim drCheckMon = dtCheckMon.Select("ID_mon = " & ID_mon)

                            'Nếu là môn tương đương và chuyên ngành
                            If drCheckMon.Length > 0 AndAlso (drCheckMon(0)("isMonTuongDuong") = 1 And drCheckMon(0)("isChuyenNganhChinh") = 1) Then
                                Tinh_chat_mon = 2

                            'Nếu là môn tương đương và chưa xác định được chuyên ngành
                            ElseIf drCheckMon.Length > 0 AndAlso (drCheckMon(0)("isMonTuongDuong") = 1 And drCheckMon(0)("isChuyenNganhChinh") = 0) Then
                                Tinh_chat_mon = 3
                            Else
                                ' Otherwise the subject is looked up as a program subject itself.
                                ' Nhom_tu_chon 0 gives 0 for the main program and 1 for the second
                                ' major, while a non-zero Nhom_tu_chon gives 4 and 5 respectively.
                                ' Example: a main-program subject with Nhom_tu_chon 2 yields 4.
                                Dim drCheckMonGoc = dtCheckMon.Select("ID_mon_goc = " & ID_mon)

                                If drCheckMonGoc.Length > 0 Then
                                    If drCheckMon(0)("Nhom_tu_chon") = 0 Then
                                        If drCheckMon(0)("isChuyenNganhChinh") = 1 Then
                                            Tinh_chat_mon = 0
                                        Else
                                            Tinh_chat_mon = 1
                                        End If
                                    Else
                                        If drCheckMon(0)("isChuyenNganhChinh") = 1 Then
                                            Tinh_chat_mon = 4
                                        Else
                                            Tinh_chat_mon = 5
                                        End If
                                    End If

                                ElseIf drCheckMon.Length = 0 Then
                                    ' A subject found neither as a program subject nor as an
                                    ' equivalent gives 6.
                                    Tinh_chat_mon = 6
                                End If
                            End If

                            'Nếu tính chất môn chưa đúng
                            If CInt(dr("Tinh_chat_mon").ToString) <> Tinh_chat_mon Then
                                ' The same write-only-on-difference rule applies as for Hoc_lai.
                                ' Unlike that step, an error in the query or the branches here is
                                ' not caught per student, so it ends the whole scan through the
                                ' outer Catch.
                                UpdateTinhChatMon(dr("ID"), Tinh_chat_mon)
                            End If
                        Next
                    Next
                    ' The wait form is closed before the completion box, and the Finally calls
                    ' CloseForm again on this path too.
                    SplashScreenManager.CloseForm(False)
                    MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Else
                    Thongbao("Bạn chưa chọn lớp nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Tinh_chat_mon of one registration row, selected by its ID. Errors are swallowed, so a
    ''' failed write keeps the old value and the calling scan continues without notice.
    ''' </summary>
    Private Sub UpdateTinhChatMon(ID As Integer, Tinh_chat_mon As Integer)
        Try
            Connect.Execute("UPDATE STU_DanhSachLopTinChi SET Tinh_chat_mon = " & Tinh_chat_mon & " WHERE ID = " & ID)
        Catch ex As Exception

        End Try
    End Sub
End Class
