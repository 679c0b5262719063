' Runs the main timetable-scheduling form. On load it sets up four flex grids, applies access
' rights and fills the department, faculty, system and cohort combos. Opening a plan through a
' dialog sets the term, year and week IDs, then enables the form. The shared us4 object holds the
' week being edited, and week changes, closing, save, delete and the menu actions all act through
' it. Unsaved edits trigger a save prompt before the week changes or the form closes, and the menu
' actions turn week positions from range dialogs into IDs through ID_tuan_full.
Imports ESS.Bussines
Imports ESS.Utility
Imports ESS.Data.Core
Imports ESSConnect
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data

Partial Public Class frmThoiKhoaBieuMain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Plan ID returned by the open dialog; it stays 0 until a plan has been opened through
    ''' cmdOpen.
    ''' </summary>
    Dim mID_KH As Integer = 0

    Dim rptType As REPORT_TYPE = REPORT_TYPE.THEO_SUKIEN

    Dim src As my_Cell = New my_Cell, Hoc_ky As String, Nam_hoc As String

    ''' <summary>
    ''' Each array has 53 slots (indexes 0 to 52); the menu handlers turn combo positions from the
    ''' week-range dialogs into week IDs by indexing ID_tuan_full.
    ''' </summary>
    Dim ID_tuan(52) As Integer, ID_tuan_full(52) As Integer
    ''' <summary>
    ''' Stays False until the load handler has filled its combos, so cmbTuan_SelectedIndexChanged
    ''' ignores selection changes raised during setup; if setup throws before the flag is set, week
    ''' changes stay ignored.
    ''' </summary>
    Dim Load As Boolean = False

#Region "MAIN EVENTS"
    Private Sub frmThoiKhoaBieuMain_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
    ''' <summary>
    ''' Each grid is set up before its fixed region is formatted. SetControlForm(False) keeps the
    ''' controls disabled until cmdOpen enables them. After SetQuyenTruyCap has run, users without a
    ''' department (ID_Bomon 0 or less) get every action button switched on. Department users
    ''' instead have the department combo locked.
    ''' </summary>
    Private Sub frmTKB_Auto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Flexgrid_setup(fgSuKien)
            Format_fix_region(fgSuKien)
            Flexgrid_setup(fgLop)
            Format_fix_region(fgLop)
            Flexgrid_setup(fgGiaoVien)
            Format_fix_region(fgGiaoVien)
            Flexgrid_setup(fgPhong)
            Format_fix_region(fgPhong)
            SetControlForm(False)
            Doc_tham_so_he_thong()
            SetQuyenTruyCap(cmdSave, Nothing, cmdXep_TuDong, cmdDelete)
            SetQuyenTruyCap(cmdChucNangKhac, cmdXepGiaoVien, cmdSchedulingManual, Nothing)
            Dim dtsource As DataTable

            ' Bo mon
            Dim boMonBLL As DanhMuc_Bussines = New DanhMuc_Bussines
            dtsource = boMonBLL.LoadDanhMuc("SELECT ID_bm,Bo_mon FROM dmBoMon")
            FillCombo(cmbID_bo_mon, dtsource)

            'chuyen nganh
            dtsource = boMonBLL.LoadDanhMuc("SELECT ID_khoa,Ten_khoa FROM dmKhoa")
            FillCombo(cmbID_Khoa, dtsource)

            'he
            dtsource = boMonBLL.LoadDanhMuc("SELECT ID_he,Ten_he FROM dmHe")
            FillCombo(cmbID_he, dtsource)

            'khoas hoc
            Dim dtsoure As DataTable = Connect.SelectTable("SELECT DISTINCT Khoa_hoc,Khoa_hoc AS Khoa_hoc_show FROM STU_Lop ORDER BY Khoa_hoc", False, ESSConnect.CacheConnect.CacheExpiryTime.Week)
            FillCombo(cmbKhoa_hoc, dtsoure)

            Load = True
            ' Nếu bộ môn thì không tự chọn bộ môn mặc định, với admin thì chọn bộ môn mặc định đầu tiên
            If (gobjUser.ID_Bomon > 0) Then cmbID_bo_mon.Enabled = False
            ' Nếu không phải bộ môn thì mở các nút chức năng
            If Not (gobjUser.ID_Bomon > 0) Then
                cmdSave.Enabled = True
                cmdDelete.Enabled = True
                cmdXep_TuDong.Enabled = True
                cmdSchedulingManual.Enabled = True
                btnCheck.Enabled = True
                cmdChucNangKhac.Enabled = True
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Unsaved week edits (TKB_change) prompt a save on close; answering No closes without saving,
    ''' and the close itself is never cancelled.
    ''' </summary>
    Private Sub frmTKB_Auto_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not us4 Is Nothing Then
            If us4.TKB_change = True Then
                If Thongbao("Bạn có lưu lại thời khoá biểu của tuần này không?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                    If us4 Is Nothing Then Exit Sub
                    us4.SaveDB()
                    Call Thongbao("Ghi thành công !!!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Order matters here. Pending edits are offered for saving before tuan_no changes, because
    ''' SaveDB works on the week us4 was built for. Only then is the new week loaded, the department
    ''' view refreshed and the current tab redrawn.
    ''' </summary>
    Private Sub cmbTuan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTuan.SelectedIndexChanged
        Try
            If Load = False Then Exit Sub
            'Nếu file TKB đã edit, không lưu lại, đổi tuần thì hỏi
            If Not us4 Is Nothing Then
                If us4.TKB_change = True Then
                    If Thongbao("Bạn có lưu lại thời khoá biểu của tuần này không?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                        If us4 Is Nothing Then Exit Sub
                        us4.SaveDB()
                        Call Thongbao("Ghi thành công !!!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                End If
            End If
            tuan_no = cmbTuan.SelectedValue
            Reload()
            cmbID_bo_mon_SelectedIndexChanged(sender, e)
            Tab_Control_Load(TabControl1.SelectedIndex)

            ' Reads this user's lock flag for the selected week; the user and week values are
            ' concatenated straight into the SQL text.
            Dim strSQL As String = "SELECT Lock FROM PLAN_KeHoachTuan_Lock a INNER JOIN PLAN_KeHoachTuan b ON a.ID_kh_tuan=b.ID_kh_tuan WHERE UserID=" & gobjUser.UserID & " AND a.ID_kh_tuan=" & tuan_no

            Dim lockBLL As DanhMuc_Bussines = New DanhMuc_Bussines
            Dim datLock As DataTable = lockBLL.DanhMuc_Load(strSQL)

            ' The lock button is disabled only when a lock row exists and its Lock value is True.
            ' For example, no row, or a row with Lock False, leaves cmdLock enabled.
            If datLock.Rows.Count = 0 Then
                cmdLock.Enabled = True
            Else
                If datLock.Rows(0)("Lock") = False Then
                    cmdLock.Enabled = True
                Else
                    cmdLock.Enabled = False
                End If
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        Try
            Tab_Control_Load(sender.SelectedIndex.ToString())
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
#Region "MAIN BUTTON"
    ''' <summary>
    ''' Cancelling the dialog leaves the form unchanged. Otherwise the term plan is loaded, the week
    ''' IDs for the chosen term are read and the controls are enabled. Access rights are then
    ''' reapplied, since enabling the form would otherwise undo them.
    ''' </summary>
    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        Try
            Dim frm As New frmTKB_open
            frm.ShowDialog()
            If frm.OK_Click = False Then Exit Sub
            mID_KH = frm.ID_KH
            Hoc_ky = frm.Hoc_ky.ToString
            Nam_hoc = frm.lstNamhoc.SelectedValue.ToString()
            Dim plan_detail_bll As KehoachMonChiTiet_BLL = New KehoachMonChiTiet_BLL
            plan_detail_bll.Load_PLAN_KeHoachKy(Hoc_ky, Nam_hoc, Tu_tuan_Main, Den_tuan_Main)
            Load_ID_kh_tuan(frm.Hoc_ky)
            SetControlForm(True)
            SetQuyenTruyCap(cmdSave, Nothing, cmdXep_TuDong, cmdDelete)
            SetQuyenTruyCap(cmdChucNangKhac, cmdXepGiaoVien, cmdSchedulingManual, Nothing)

            ' Department users are pinned to their own department, matching the combo that was
            ' locked at load.
            If gobjUser.ID_Bomon > 0 Then cmbID_bo_mon.SelectedValue = gobjUser.ID_Bomon
            lblTieuDe.Text = "XẾP THỜI KHÓA BIỂU THEO HỌC KỲ " & Hoc_ky & " NĂM HỌC " & Nam_hoc

            ' Only the user named ADMIN, compared case-insensitively, gets the lock button after
            ' opening a plan; a later week change can enable it again through the lock query.
            If gobjUser.UserName.ToUpper = "ADMIN" Then
                cmdLock.Enabled = True
            Else
                cmdLock.Enabled = False
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If us4 Is Nothing Then Exit Sub
            us4.SaveDB()
            Thongbao("Đã ghi thành công !!!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' After saving, us4 is rebuilt for the same week, term and year, so later edits start
            ' from a fresh object for the current week.
            us4 = New Xep_ThoiKhoaBieu_BLL(tuan_no, Hoc_ky, Nam_hoc)
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Nothing happens when no week is loaded. After a confirmed delete, the week is reloaded and
    ''' the unscheduled-event list is refreshed.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If us4 Is Nothing Then Exit Sub
            If Thongbao("Chắc chắn bạn muốn xoá TKB của tuần này không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                us4.DeleteDB(tuan_no)
                Thongbao("Đã xoá thành công !!!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Reload()
                Update_SK_chua_xep_lich()
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdSchedulingAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXep_TuDong.Click
        Try
            Call Tudong()
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
#Region "MAIN MENU"
    ''' <summary>
    ''' The open week is saved first so its stored state is what gets copied. Cursor handling is
    ''' restored on the early exit, but an exception inside Save_as leaves the wait cursor set.
    ''' </summary>
    Private Sub mnuSave_as_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave_as.Click
        ' Save as tất cả các tuần
        Dim frm As New frmTKB_save_as
        frm.ShowDialog()
        If frm.OK_click = True Then
            ' Xu ly ca GUI
            Me.Cursor = Cursors.WaitCursor
            If us4 Is Nothing Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            us4.SaveDB()
            ' The dialog positions are shifted by the term's first week: with Tu_tuan_Main = 5 and
            ' position 7, the ID comes from ID_tuan_full(7 - 5 + 1) = ID_tuan_full(3).
            Dim tu_tuan As Object = ID_tuan_full(frm.cmbTu_tuan.SelectedIndex - Tu_tuan_Main + 1)
            Dim den_tuan As Object = ID_tuan_full(frm.cmbDen_tuan.SelectedIndex - Tu_tuan_Main + 1)
            Save_as(tu_tuan, den_tuan)
            Me.Cursor = Cursors.Default
            Thongbao("Đã ghi thành công !!!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub
    ''' <summary>
    ''' Requires a loaded week, and asks a second time after the range dialog before anything is
    ''' deleted.
    ''' </summary>
    Private Sub mnuDelete_as_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete_as.Click
        'Xóa file TKB của những tuần đã  tạo
        If us4 Is Nothing Then Exit Sub
        Dim frm As New frmTKB_save_as
        frm.Giao_dien_xoa()
        frm.ShowDialog()
        If frm.OK_click = True Then
            If Thongbao("Chắc chắn bạn muốn xoá tất cả những TKB của các tuần không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Dim tu_tuan As Integer, den_tuan As Integer
                ' Unlike save-as, the dialog positions index ID_tuan_full directly, with no
                ' Tu_tuan_Main offset.
                tu_tuan = ID_tuan_full(frm.cmbTu_tuan.SelectedIndex)
                den_tuan = ID_tuan_full(frm.cmbDen_tuan.SelectedIndex)
                ' The whole chosen range is cleared after one confirmation, and the open week is
                ' reloaded afterwards.
                Xoa_nhieu_tuan(tu_tuan, den_tuan)
                Thongbao("Đã xoá thành công !!!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Reload()
                Update_SK_chua_xep_lich()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs auto-scheduling over a range of weeks, with no loaded week required.
    ''' </summary>
    Private Sub mnuSchedulingAuto_as_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSchedulingAuto_as.Click
        'Xếp thời khóa biểu tự động cho nhiều tuần
        Dim frm As New frmTKB_sapxep_auto
        frm.ShowDialog()
        If frm.OK_click = True Then
            ' Xu ly ca GUI
            Me.Cursor = Cursors.WaitCursor
            Dim tu_tuan As Object
            Dim den_tuan As Object
            ' The raw dialog positions, not week IDs, are passed together with the whole
            ' ID_tuan_full array to TKB_sapxep_auto.
            tu_tuan = frm.cmbTu_tuan.SelectedIndex
            den_tuan = frm.cmbDen_tuan.SelectedIndex
            TKB_sapxep_auto(ID_tuan_full, tu_tuan, den_tuan)
            ' The cursor is reset only on success; an exception from TKB_sapxep_auto is not caught
            ' in this handler.
            Me.Cursor = Cursors.Default
            Thongbao("Đã sắp xếp xong TKB các tuần !!!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub
#End Region
End Class
