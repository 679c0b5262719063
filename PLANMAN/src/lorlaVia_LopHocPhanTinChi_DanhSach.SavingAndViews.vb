' Holds the credit-class list form's handlers for saving edited class rows, deleting a course,
' opening registration-scope dialogs and timetable views, and recomputing free seats. The two save
' handlers read the theory and practice grids' DataViews and check each row's dates against the
' batch range held in clsMonTC. They write each row through MonTinChi_Bussines as soon as it
' passes, then refresh both timetables and the course data, and finally rerun the free-seat
' update. The delete handler and four of the dialog and view openers first require mKy_dang_ky
' above zero, and every message goes through Thongbao.
Imports System.Data.SqlClient
Imports DevExpress.Utils

Imports ESS.Utility
Imports ESS.Data
Imports ESS.Data.CoreDB
Imports ESS.Objects
Imports ESS.Data.Objects
Imports ESS.Objects.Business
Imports ESS.Bussines
Imports ESS.Utils
Partial Public Class lorlaVia_LopHocPhanTinChi_DanhSach
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves every theory-class row, then every practice-class row, of the course being edited, and
    ''' then rebuilds the derived timetable and seat data. Nothing happens unless a theory-grid row
    ''' has focus.
    ''' </summary>
    Private Sub cmdCapNhat_LopTinCHi_Click(sender As Object, e As EventArgs) Handles cmdCapNhat_LopTinCHi.Click
        Try
            If grvLopTinChiLT_List.GetFocusedDataRow Is Nothing Then
                Return
            End If
            Dim dt_ly_thuyet As DataView = grvLopTinChiLT_List.DataSource
            Dim dt_thuc_hanh As DataView = grvLopTinChiTH_List.DataSource
            Dim objMonTC As New MonTinChi_Bussines
            ' Practice rows are reached only inside this block, so they are never saved when the
            ' theory view is missing or has no rows.
            If dt_ly_thuyet IsNot Nothing Then
                If dt_ly_thuyet.Count > 0 Then
                    For irow As Integer = 0 To dt_ly_thuyet.Count - 1
                        Dim objLopTC As New ESSLopTinChi
                        Dim id_lop As Integer = 0
                        ' A DBNull in this or any cell read below makes CType throw, and the Catch
                        ' at the end shows the exception message.
                        id_lop = CType(dt_ly_thuyet.Item(irow)("ID_lop_tc"), Integer)
                        objLopTC.STT_lop = CType(dt_ly_thuyet.Item(irow)("STT_lop"), Integer)
                        ' ID_lop_lt takes the row's own ID_lop_tc, and the same ID is passed
                        ' separately to the edit call below.
                        objLopTC.ID_lop_lt = id_lop
                        objLopTC.So_sv_min = CType(dt_ly_thuyet.Item(irow)("So_sv_min"), Integer)
                        objLopTC.So_sv_max = CType(dt_ly_thuyet.Item(irow)("So_sv_max"), Integer)
                        objLopTC.Tu_ngay = CType(dt_ly_thuyet.Item(irow)("Tu_ngay"), Date)
                        objLopTC.Den_ngay = CType(dt_ly_thuyet.Item(irow)("Den_ngay"), Date)
                        objLopTC.ID_phong = CType(dt_ly_thuyet.Item(irow)("ID_phong"), Integer)
                        objLopTC.ID_cb = CType(dt_ly_thuyet.Item(irow)("ID_cb"), String)
                        ' Both ends of the batch are cut to midnight by .Date, but the class dates
                        ' are not. A class starting one day before the batch's first day fails
                        ' here. An end date that carries a time on the batch's last day fails the
                        ' end check below.
                        If objLopTC.Tu_ngay < clsMonTC.Tu_ngay.Date Or objLopTC.Tu_ngay > clsMonTC.Den_ngay.Date Then
                            Thongbao("Bạn phải nhập ngày bắt đầu trong phạm vi của đợt học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            ' Exit Sub skips every later row and the refresh steps. Rows already
                            ' handled by CapNhat_ESSLopTinChiEdit in earlier passes stay written.
                            Exit Sub
                        End If
                        If objLopTC.Den_ngay < clsMonTC.Tu_ngay.Date Or objLopTC.Den_ngay > clsMonTC.Den_ngay.Date Then
                            Thongbao("Bạn phải nhập ngày kết thúc trong phạm vi của đợt học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            Exit Sub
                        End If
                        objLopTC.Ca_hoc = CType(dt_ly_thuyet.Item(irow)("CaID"), Integer)
                        objLopTC.So_tiet_tuan = CType(dt_ly_thuyet.Item(irow)("So_tiet_tuan"), Integer)
                        ' Each row is written here, one at a time, before the next row is read or
                        ' checked.
                        objMonTC.CapNhat_ESSLopTinChiEdit(objLopTC, id_lop)
                    Next
                    ' The practice grid needs no focused row. A Nothing DataSource only skips this
                    ' loop.
                    If dt_thuc_hanh IsNot Nothing Then
                        For irow As Integer = 0 To dt_thuc_hanh.Count - 1
                            Dim objLopTC As New ESSLopTinChi
                            Dim id_lop As Integer = 0
                            ' Practice rows go through the same field mapping and date checks as
                            ' theory rows.
                            id_lop = CType(dt_thuc_hanh.Item(irow)("ID_lop_tc"), Integer)
                            objLopTC.STT_lop = CType(dt_thuc_hanh.Item(irow)("STT_lop"), Integer)
                            objLopTC.ID_lop_lt = id_lop
                            objLopTC.So_sv_min = CType(dt_thuc_hanh.Item(irow)("So_sv_min"), Integer)
                            objLopTC.So_sv_max = CType(dt_thuc_hanh.Item(irow)("So_sv_max"), Integer)
                            objLopTC.Tu_ngay = CType(dt_thuc_hanh.Item(irow)("Tu_ngay"), Date)
                            objLopTC.Den_ngay = CType(dt_thuc_hanh.Item(irow)("Den_ngay"), Date)
                            objLopTC.ID_phong = CType(dt_thuc_hanh.Item(irow)("ID_phong"), Integer)
                            objLopTC.ID_cb = CType(dt_thuc_hanh.Item(irow)("ID_cb"), String)
                            If objLopTC.Tu_ngay < clsMonTC.Tu_ngay.Date Or objLopTC.Tu_ngay > clsMonTC.Den_ngay.Date Then
                                Thongbao("Bạn phải nhập ngày bắt đầu trong phạm vi của đợt học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                Exit Sub
                            End If
                            If objLopTC.Den_ngay < clsMonTC.Tu_ngay.Date Or objLopTC.Den_ngay > clsMonTC.Den_ngay.Date Then
                                Thongbao("Bạn phải nhập ngày kết thúc trong phạm vi của đợt học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                Exit Sub
                            End If
                            objLopTC.Ca_hoc = CType(dt_thuc_hanh.Item(irow)("CaID"), Integer)
                            objLopTC.So_tiet_tuan = CType(dt_thuc_hanh.Item(irow)("So_tiet_tuan"), Integer)
                            objMonTC.CapNhat_ESSLopTinChiEdit(objLopTC, id_lop)
                        Next
                    End If
                    ' Runs only after every row has passed its checks and been written. The
                    ' timetables are rebuilt first and the course data reloaded next, then the
                    ' seat counts are recomputed.
                    CapNhat_ESSTKB_lop_tin_chi_ly_thuyet()
                    CapNhat_ESSTKB_lop_tin_chi_thuc_hanh()
                    HienThi_ESSData_MonTinChi()
                    ' The seat update is called directly with Nothing arguments. It ignores both
                    ' arguments and only needs mKy_dang_ky.
                    Save_ChoTrong_KeHoachKy_Click(Nothing, Nothing)
                    Thongbao("Cập nhật thành công!", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            ' An exception from any step, including a bad cast or a failed write, lands here. Rows
            ' saved before it stay written, and the refresh steps are skipped.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Performs exactly the same save, check and refresh sequence as cmdCapNhat_LopTinCHi_Click, so
    ''' any change to one handler has to be mirrored in the other.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            If grvLopTinChiLT_List.GetFocusedDataRow Is Nothing Then
                Return
            End If
            Dim dt_ly_thuyet As DataView = grvLopTinChiLT_List.DataSource
            Dim dt_thuc_hanh As DataView = grvLopTinChiTH_List.DataSource
            Dim objMonTC As New MonTinChi_Bussines
            If dt_ly_thuyet IsNot Nothing Then
                If dt_ly_thuyet.Count > 0 Then
                    For irow As Integer = 0 To dt_ly_thuyet.Count - 1
                        Dim objLopTC As New ESSLopTinChi
                        Dim id_lop As Integer = 0
                        id_lop = CType(dt_ly_thuyet.Item(irow)("ID_lop_tc"), Integer)
                        objLopTC.STT_lop = CType(dt_ly_thuyet.Item(irow)("STT_lop"), Integer)
                        objLopTC.ID_lop_lt = id_lop
                        objLopTC.So_sv_min = CType(dt_ly_thuyet.Item(irow)("So_sv_min"), Integer)
                        objLopTC.So_sv_max = CType(dt_ly_thuyet.Item(irow)("So_sv_max"), Integer)
                        objLopTC.Tu_ngay = CType(dt_ly_thuyet.Item(irow)("Tu_ngay"), Date)
                        objLopTC.Den_ngay = CType(dt_ly_thuyet.Item(irow)("Den_ngay"), Date)
                        objLopTC.ID_phong = CType(dt_ly_thuyet.Item(irow)("ID_phong"), Integer)
                        objLopTC.ID_cb = CType(dt_ly_thuyet.Item(irow)("ID_cb"), String)
                        If objLopTC.Tu_ngay < clsMonTC.Tu_ngay.Date Or objLopTC.Tu_ngay > clsMonTC.Den_ngay.Date Then
                            Thongbao("Bạn phải nhập ngày bắt đầu trong phạm vi của đợt học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            Exit Sub
                        End If
                        If objLopTC.Den_ngay < clsMonTC.Tu_ngay.Date Or objLopTC.Den_ngay > clsMonTC.Den_ngay.Date Then
                            Thongbao("Bạn phải nhập ngày kết thúc trong phạm vi của đợt học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            Exit Sub
                        End If
                        objLopTC.Ca_hoc = CType(dt_ly_thuyet.Item(irow)("CaID"), Integer)
                        objLopTC.So_tiet_tuan = CType(dt_ly_thuyet.Item(irow)("So_tiet_tuan"), Integer)
                        objMonTC.CapNhat_ESSLopTinChiEdit(objLopTC, id_lop)
                    Next
                    If dt_thuc_hanh IsNot Nothing Then
                        For irow As Integer = 0 To dt_thuc_hanh.Count - 1
                            Dim objLopTC As New ESSLopTinChi
                            Dim id_lop As Integer = 0
                            id_lop = CType(dt_thuc_hanh.Item(irow)("ID_lop_tc"), Integer)
                            objLopTC.STT_lop = CType(dt_thuc_hanh.Item(irow)("STT_lop"), Integer)
                            objLopTC.ID_lop_lt = id_lop
                            objLopTC.So_sv_min = CType(dt_thuc_hanh.Item(irow)("So_sv_min"), Integer)
                            objLopTC.So_sv_max = CType(dt_thuc_hanh.Item(irow)("So_sv_max"), Integer)
                            objLopTC.Tu_ngay = CType(dt_thuc_hanh.Item(irow)("Tu_ngay"), Date)
                            objLopTC.Den_ngay = CType(dt_thuc_hanh.Item(irow)("Den_ngay"), Date)
                            objLopTC.ID_phong = CType(dt_thuc_hanh.Item(irow)("ID_phong"), Integer)
                            objLopTC.ID_cb = CType(dt_thuc_hanh.Item(irow)("ID_cb"), String)
                            If objLopTC.Tu_ngay < clsMonTC.Tu_ngay.Date Or objLopTC.Tu_ngay > clsMonTC.Den_ngay.Date Then
                                Thongbao("Bạn phải nhập ngày bắt đầu trong phạm vi của đợt học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                Exit Sub
                            End If
                            If objLopTC.Den_ngay < clsMonTC.Tu_ngay.Date Or objLopTC.Den_ngay > clsMonTC.Den_ngay.Date Then
                                Thongbao("Bạn phải nhập ngày kết thúc trong phạm vi của đợt học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                Exit Sub
                            End If
                            objLopTC.Ca_hoc = CType(dt_thuc_hanh.Item(irow)("CaID"), Integer)
                            objLopTC.So_tiet_tuan = CType(dt_thuc_hanh.Item(irow)("So_tiet_tuan"), Integer)
                            objMonTC.CapNhat_ESSLopTinChiEdit(objLopTC, id_lop)
                        Next
                    End If
                    CapNhat_ESSTKB_lop_tin_chi_ly_thuyet()
                    CapNhat_ESSTKB_lop_tin_chi_thuc_hanh()
                    HienThi_ESSData_MonTinChi()
                    Save_ChoTrong_KeHoachKy_Click(Nothing, Nothing)
                    Thongbao("Cập nhật thành công!", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the focused course with all its credit classes and its registration scope, in the
    ''' database and in the in-memory collection clsMonTC.
    ''' </summary>
    Private Sub Del_HocPhan_Click(sender As Object, e As EventArgs) Handles Del_HocPhan.Click
        Try
            Dim idx_mon As Integer
            If mKy_dang_ky > 0 Then
                If Thongbao("Chắc chắn muốn xoá học phần này không?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                    ' The focused-row check comes after the confirmation, so with no row focused
                    ' the user is asked first and nothing is deleted.
                    If grvHocPhanTC.FocusedRowHandle < 0 Then Exit Sub
                    Dim dt_mon_tc As DataView
                    dt_mon_tc = grvHocPhanTC.DataSource
                    If dt_mon_tc.Count > 0 Then
                        ' idx_mon is a position in clsMonTC, not a database ID. A negative value
                        ' skips the deletion without any message.
                        idx_mon = CType(grvHocPhanTC.GetFocusedDataRow.Item("idx_mon"), Integer)
                        If idx_mon >= 0 Then
                            ' The loop bound is read once, from the class count at the time the
                            ' loop starts.
                            For irow As Integer = 0 To clsMonTC.get_ESSMonTinChi(idx_mon).dsLopTinChi.Count - 1
                                clsMonTC.Xoa_ESSLopTinChi(clsMonTC.get_ESSMonTinChi(idx_mon).dsLopTinChi.get_ESSLopTinChi(irow).ID_lop_tc)
                            Next
                            ' Classes go first, then the registration scope, then the course row,
                            ' and the in-memory entry is removed last. That way
                            ' get_ESSMonTinChi(idx_mon) still finds the course for each delete
                            ' call.
                            clsMonTC.Xoa_ESSPhamViDangKy(clsMonTC.get_ESSMonTinChi(idx_mon).ID_mon_tc)
                            clsMonTC.Xoa_ESSMonTinChi(clsMonTC.get_ESSMonTinChi(idx_mon).ID_mon_tc)
                            clsMonTC.Remove(idx_mon)
                            ' The timetable is reloaded first and then the course grid, so both
                            ' show the state after the removal.
                            Load_TKB()
                            HienThi_ESSMon_Tin_chi()
                        End If
                    Else
                        Thongbao("Chưa có thông tin cần xoá !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                End If
            Else
                Thongbao("Hãy chọn kỳ đăng ký !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a modal dialog for assigning credit classes by class group in the selected term.
    ''' mKy_dang_ky is set on the dialog before it is shown.
    ''' </summary>
    Private Sub cmdPhanBoLopTinChi_TheoLop_Click(sender As Object, e As EventArgs) Handles cmdPhanBoLopTinChi_TheoLop.Click
        If mKy_dang_ky > 0 Then
            Dim frm As New lorlaVia_PhamViDangKyLop()
            frm.mKy_dang_ky = mKy_dang_ky
            frm.ShowDialog()
        Else
            Thongbao("Bạn phải mở kỳ đăng ký ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    ''' <summary>
    ''' Opens the registration scope of the focused course's theory classes (the classes listed below it).
    ''' </summary>
    Private Sub cmdPhamVi_Click(sender As Object, e As EventArgs) Handles cmdPhamVi.Click
        If grvHocPhanTC.GetFocusedDataRow IsNot Nothing Then
            ' The theory grid's current DataSource is passed along with the focused course's
            ' ID_mon_tc.
            Dim frm As New lorlaVia_PhanPhamViDangKyLop(grvHocPhanTC.GetFocusedDataRow("ID_mon_tc"), grvLopTinChiLT_List.DataSource)
            frm.ShowDialog()
        End If
    End Sub

    Private Sub XemTheoPhòngHọcToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles XemTheoPhòngHọcToolStripMenuItem.Click
        If mKy_dang_ky > 0 Then
            ' Each view opens as a maximized, non-modal child of lorlaVia_Main, so several views
            ' can stay open at once. The room view receives both plan and the term.
            Dim frm As New lorlaVia_XemThoiKhoaBieuPhongHoc(plan, mKy_dang_ky)
            frm.MdiParent = lorlaVia_Main
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.WindowState = FormWindowState.Maximized
            frm.Show()
        Else
            Thongbao("Bạn chọn kỳ đăng ký !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    Private Sub XemTheoGiảngViênToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles XemTheoGiảngViênToolStripMenuItem.Click
        If mKy_dang_ky > 0 Then
            ' Only plan is passed here. The term check above decides whether the window opens at
            ' all.
            Dim frm As New lorlaVia_XemThoiKhoaBieuGiaoVien(plan)
            frm.MdiParent = lorlaVia_Main
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.WindowState = FormWindowState.Maximized
            frm.Show()
        Else
            Thongbao("Bạn chọn kỳ đăng ký !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    Private Sub XemTheoLớpHọcPhầnTínChỉToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles XemTheoLớpHọcPhầnTínChỉToolStripMenuItem.Click
        If mKy_dang_ky > 0 Then
            Dim dt_mon_tc As DataView
            dt_mon_tc = grvHocPhanTC.DataSource
            ' Receives the course grid's DataView as it stands, with its current filter and sort.
            Dim frm As New lorlaVia_XemThoiKhoaBieuLopTinChi(plan, dt_mon_tc, "")
            frm.MdiParent = lorlaVia_Main
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.WindowState = FormWindowState.Maximized
            frm.Show()
        Else
            Thongbao("Bạn chọn kỳ đăng ký !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    ''' <summary>
    ''' Cho_trong of the term's credit classes becomes So_sv_max less the registrations still held
    ''' (not cancelled, not withdrawn), as the registration lists count them.
    ''' </summary>
    Private Sub Save_ChoTrong_KeHoachKy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Save_ChoTrong_KeHoachKy.Click
        ' The free-seat count is computed per class by a correlated count of that class's
        ' registration rows, and only classes whose course belongs to mKy_dang_ky are updated. A
        ' null So_sv_max counts as 0, so the result can go negative. For example, with So_sv_max
        ' 40 and 35 active registrations, Cho_trong becomes 5, and registrations flagged as
        ' withdrawn or cancelled are ignored. COUNT(d.ID_sv) also skips rows whose ID_sv is null.
        ESSConnect.Connect.Execute("UPDATE PLAN_LopTinChi_TC SET Cho_trong = ISNULL(So_sv_max, 0) - (SELECT COUNT(d.ID_sv) FROM STU_DanhSachLopTinChi d " &
            "WHERE d.ID_lop_tc = PLAN_LopTinChi_TC.ID_lop_tc AND d.Rut_bot_hoc_phan = 0 AND d.Huy_dang_ky = 0) " &
            "WHERE ID_mon_tc IN (SELECT ID_mon_tc FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = @Ky_dang_ky)", New SqlParameter("@Ky_dang_ky", mKy_dang_ky))
    End Sub

End Class
