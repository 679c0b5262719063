' Runs a form where the user picks a year in cmbNamHoc, then an item from luDot, and sees the
' PLAN_LopTinChi_TC rows for that item that are not cancelled. For the focused one of those rows
' it lists PLAN_SukiensTinChi_TC rows, which the user can add, edit, update and delete. Control
' passes in a chain: a year change loads mdtDot and mdtTuan, a luDot change sets mKy_dang_ky and
' loads the class grid, and a class selection loads the event grid. Each write to the database
' then calls grvDanhSachLop_SelectionChanged to reload the event grid. The MouseDown, MouseMove
' and DragDrop handlers share downHitInfo, so a row dragged from the PLAN_GiaoVien or dmPhongHoc
' grid and dropped on an event cell writes its ID_cb or ID_phong.
Imports System.Data.SqlClient
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports ESS
Imports ESS.Bussines
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraGrid
Imports DevExpress.XtraSplashScreen
Imports ESS.Utils

Public Class lorlaVia_QuanLyLopVaLichMonBoSungKienThuc
    ''' <summary>
    ''' Set only as the last step of form Load, so the year handler ignores any SelectedIndexChanged
    ''' raised while Add_Namhoc fills the combo, before the lookup tables exist.
    ''' </summary>
    Private Load As Boolean = False
    ''' <summary>
    ''' Hit info from the last plain left-button press on a data row. MouseMove starts a drag only
    ''' while it is set. Each press clears it, and so does the start of a drag.
    ''' </summary>
    Private downHitInfo As GridHitInfo = Nothing
    ''' <summary>
    ''' Rows for the chosen year. The selected row in luDot supplies Tu_ngay, Den_ngay, Tu_tuan and
    ''' Den_tuan for new events.
    ''' </summary>
    Dim mdtDot As DataTable
    ''' <summary>
    ''' Rows with Tu_ngay, Den_ngay and Tuan_thu for the chosen year. FindTuanThu scans it to turn
    ''' an edited date into a week number. It stays Nothing until a year has been chosen.
    ''' </summary>
    Dim mdtTuan As DataTable
    ''' <summary>
    ''' Key of the selected luDot row. It stays 0 until one is picked, and btnTai does nothing while
    ''' it is not positive.
    ''' </summary>
    Private mKy_dang_ky As Integer
    ''' <summary>
    ''' Cached lookup tables that are bound to the two grids used as drag sources. Their ID_cb or
    ''' ID_phong columns are what a drop copies into an event row.
    ''' </summary>
    Private mDsGiaoVien As DataTable
    Private mDsPhongHoc As DataTable
    Private Sub lorlaVia_QuanLyLopVaLichMonBoSungKienThuc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Add_Namhoc(cmbNamHoc)
        ' Ca is aliased to Ca_hoc so the lookup's key column matches the Ca_hoc column of the
        ' event rows.
        luCaHoc.DataSource = ESSConnect.Connect.SelectTable("SELECT Ca AS Ca_hoc, pch.Ten_ca FROM dmCaHoc AS pch", False, ESSConnect.CacheConnect.CacheExpiryTime.Medium)
        mDsGiaoVien = ESSConnect.Connect.SelectTable("SELECT ID_cb, Ma_cb, Ho_ten, ID_bm FROM PLAN_GiaoVien", False, ESSConnect.CacheConnect.CacheExpiryTime.Medium)
        mDsPhongHoc = ESSConnect.Connect.SelectTable(" SELECT a.ID_phong, a.So_phong, a.ID_hinh_thuc, c.Ten_hinh_thuc, a.Suc_chua " &
        " FROM dmPhongHoc a" &
        " JOIN  dmCoSoDaoTao b ON b.ID_co_so = a.ID_co_so" &
        " LEFT JOIN  dmHinhThucThi c ON c.ID_hinh_thuc = a.ID_hinh_thuc " &
        " ORDER BY a.ID_co_so, a.ID_nha, a.ID_tang, a.So_phong", False, ESSConnect.CacheConnect.CacheExpiryTime.Medium)
        ' The staff and room grids only act as drag sources. Their rows reach the event grid
        ' through MouseMove and DragDrop.
        grcGiaoVien.DataSource = mDsGiaoVien
        grcPhongHoc.DataSource = mDsPhongHoc
        ' Must stay last: it lets the year handler run only after every lookup above is loaded.
        Load = True
    End Sub
    Private Sub cmbNamHoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNamHoc.SelectedIndexChanged
        Try
            If Load Then
                ' Only rows with Hoc_ky = 0 are listed. The two bit flags become "X" or blank for
                ' display, and Hien_thi joins the item number, year and both dates in style 103
                ' (dd/mm/yyyy) into one caption. Apostrophes in the year text are doubled so the
                ' quoted literal stays intact.
                Dim query As String = " SELECT CASE a.Ky_phu WHEN 1 THEN N'X' ELSE N'' END AS Ky_phu_hien_thi,CASE a.Hoc_tu_nguyen WHEN 1 THEN N'X' ELSE N'' END AS Hoc_tu_nguyen_hien_thi," &
                " a.*, " &
                " CONCAT(N'Đợt:', a.Dot,'/', a.Nam_hoc, N' Ngày:', CONVERT(NVARCHAR(10), a.Tu_ngay, 103), ' - ', CONVERT(NVARCHAR(10), a.Den_ngay, 103)) AS Hien_thi " &
                " FROM PLAN_HocKyDangKy_TC a" &
                " JOIN  PLAN_KeHoachNam b ON b.Nam_hoc = a.Nam_hoc " &
                " WHERE a.Hoc_ky = 0 AND a.Nam_hoc = '" & cmbNamHoc.Text.Replace("'", "''") & "'" &
                " ORDER BY a.Dot"
                mdtDot = ESSConnect.Connect.SelectTable(query, False, ESSConnect.CacheConnect.CacheExpiryTime.Medium)
                Me.luDot.Properties.DataSource = mdtDot
                ' Weeks are reached through the year plan's ID_kh. Their date ranges are what
                ' FindTuanThu compares against.
                query = " SELECT a.*" &
                        " FROM PLAN_KeHoachTuan a" &
                        " JOIN  PLAN_KeHoachNam b On b.ID_kh = a.ID_kh " &
                        " WHERE b.Nam_hoc = '" & cmbNamHoc.Text.Replace("'", "''") & "'"
                mdtTuan = ESSConnect.Connect.SelectTable(query, False, ESSConnect.CacheConnect.CacheExpiryTime.Medium)
            End If
        Catch ex As Exception
            ' On failure a message is shown and the tables from the previous year stay in place.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged
        Try
            ' CInt turns a cleared EditValue (Nothing) into 0, and LoadLop then filters on
            ' Ky_dang_ky = 0.
            mKy_dang_ky = CInt(luDot.EditValue)
            LoadLop()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the class list for the current luDot choice without picking it again.
    ''' </summary>
    Private Sub btnTai_Click(sender As Object, e As EventArgs) Handles btnTai.Click
        If mKy_dang_ky > 0 Then
            LoadLop()
        End If
    End Sub
    Private Sub LoadLop()
        Try
            ' Chon is a constant false bit column for a checkbox in the grid. Only rows with
            ' Huy_lop = 0 for the current mKy_dang_ky are returned.
            Dim strSQL As String = "SELECT CONVERT(BIT,0) AS Chon, a.ID_lop_tc,c.ID_mon, c.Ky_hieu, c.Ten_mon, b.So_tin_chi, a.Ten_lop_hp" &
            " FROM PLAN_LopTinChi_TC a" &
            " JOIN  PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc" &
            " JOIN  dmMonHoc c ON c.ID_mon = b.ID_mon" &
            " WHERE a.Huy_lop = 0 AND b.Ky_dang_ky = " & mKy_dang_ky
            Dim dt As DataTable = ESSConnect.Connect.SelectTable(strSQL, False, ESSConnect.CacheConnect.CacheExpiryTime.Medium)
            grcDanhSachLop.DataSource = dt
            ' The caption shows the row count: for example, 12 rows put "12" in the title.
            grvDanhSachLop.ViewCaption = "TỔNG SỐ " & dt.Rows.Count & " LỚP TRONG ĐỢT BỔ SUNG KIẾN THỨC NÀY"
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnXoaLop_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnXoaLop.ButtonClick
        Try
            Dim dr As DataRow

            ' With no focused row the handler returns without asking for confirmation.
            dr = grvDanhSachLop.GetFocusedDataRow
            If IsNothing(dr) Then Return

            If MessageBox.Show("Xác nhận, bạn muốn xóa lớp này khỏi hệ thống hay không ?", "Xác nhận xóa", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim _ID_lop_tc As Integer = dr("ID_lop_tc")

            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub grvDanhSachLop_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles grvDanhSachLop.SelectionChanged
        Try
            Dim dr As DataRow
            ' After a write this handler is called with Nothing arguments, so it always works from
            ' the class row that has focus, not from the event args.
            dr = grvDanhSachLop.GetFocusedDataRow
            If IsNothing(dr) Then Return
            Dim query As String = "SELECT CONVERT(BIT,0) AS Chon, a.ID, a.ID_lop_tc, a.ID_cb, a.ID_phong, d.Ma_cb, d.Ho_ten, c.So_phong, a.Tu_ngay, a.Den_ngay, a.Tu_tuan, a.Den_tuan, a.Ca_hoc, e.Ten_ca" &
            " FROM PLAN_SukiensTinChi_TC a" &
            " JOIN PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc" &
            " LEFT JOIN dmPhongHoc c ON c.ID_phong = a.ID_phong" &
            " LEFT JOIN Plan_GiaoVien d ON d.ID_cb = a.ID_cb" &
            " LEFT JOIN dmCaHoc e ON a.Ca_hoc = e.Ca" &
            " WHERE b.ID_lop_tc = " & dr("ID_lop_tc")
            Dim dt As DataTable = ESSConnect.Connect.SelectTable(query, False, ESSConnect.CacheConnect.CacheExpiryTime.Medium)
            ' A class with events shows them and their count. A class with none gets a single
            ' placeholder row instead.
            If dt.Rows.Count > 0 Then
                Me.grvDanhSachSuKien.ViewCaption = "LỚP NÀY CÓ " & dt.Rows.Count & " LỊCH HỌC"
            Else
                Dim drn As DataRow
                ' The placeholder uses the result table's own schema. Its ID of 0 is how the
                ' update, delete and drop code recognise it. It still carries ID_lop_tc, so the
                ' add button can create the first event from it.
                drn = dt.NewRow()
                drn("ID") = 0
                drn("ID_lop_tc") = dr("ID_lop_tc")
                drn("Ma_cb") = "Chưa có lịch"
                drn("Ho_ten") = "Chưa có lịch"
                drn("So_phong") = "Chưa có lịch"
                drn("Ten_ca") = "Chưa có lịch"
                dt.Rows.Add(drn)
                Me.grvDanhSachSuKien.ViewCaption = "LỚP NÀY CHƯA THIẾT LẬP LỊCH HỌC, HÃY THÊM SỰ KIỆN ĐẦU TIÊN"
            End If
            Me.grcDanhSachSuKien.DataSource = dt
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub btnCapNhatSuKien_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnCapNhatSuKien.ButtonPressed
        Try
            ' With no focused row, reading dr("ID") throws and the catch shows the message.
            Dim dr As DataRow = Me.grvDanhSachSuKien.GetFocusedDataRow
            Dim _id As Integer = dr("ID")
            ' Rows with ID 0 are placeholders and only produce a notice.
            If _id > 0 Then
                Dim su_kien As New Su_kienModel
                su_kien.ID = dr("ID")
                su_kien.ID_lop_tc = dr("ID_lop_tc")
                su_kien.isXep = False
                ' Every event written here gets 5 for So_tiet, -1 for Thu and Tiet, and Loai_tiet
                ' Tat_ca. Only the room, staff, dates, weeks and Ca_hoc come from the grid row.
                su_kien.So_tiet = 5
                ' An empty or non-numeric ID_phong is sent as 0, and so is Ca_hoc below. ID_cb is
                ' sent as text, with an empty value becoming "0".
                su_kien.ID_phong = CInt(IIf(IsNumeric(dr("ID_phong").ToString), dr("ID_phong").ToString, 0))
                su_kien.ID_cb = CStr(IIf(dr("ID_cb").ToString <> "", dr("ID_cb").ToString, 0))
                su_kien.Thu = -1
                su_kien.Tiet = -1
                su_kien.Tu_ngay = dr("Tu_ngay")
                su_kien.Den_ngay = dr("Den_ngay")
                su_kien.Tu_tuan = dr("Tu_tuan")
                su_kien.Den_tuan = dr("Den_tuan")
                su_kien.Loai_tiet = eLOAI_TIET.Tat_ca
                su_kien.Ca_hoc = CInt(IIf(IsNumeric(dr("Ca_hoc").ToString), dr("Ca_hoc").ToString, 0))
                ' 14 slots (0–13): the same 13 values the insert uses, plus @ID last to pick the
                ' row to update.
                Dim _param(13) As SqlParameter


                _param(0) = New SqlParameter("@ID_lop_tc", su_kien.ID_lop_tc)
                _param(1) = New SqlParameter("@Thu", su_kien.Thu)
                _param(2) = New SqlParameter("@Tiet", su_kien.Tiet)
                _param(3) = New SqlParameter("@ID_phong", su_kien.ID_phong)
                _param(4) = New SqlParameter("@So_tiet", su_kien.So_tiet)
                _param(5) = New SqlParameter("@Da_xep_lich", su_kien.isXep)
                _param(6) = New SqlParameter("@ID_cb", su_kien.ID_cb)
                _param(7) = New SqlParameter("@Loai_tiet", su_kien.Loai_tiet)
                _param(8) = New SqlParameter("@Tu_tuan", su_kien.Tu_tuan)
                _param(9) = New SqlParameter("@Den_tuan", su_kien.Den_tuan)
                _param(10) = New SqlParameter("@Tu_ngay", su_kien.Tu_ngay)
                _param(11) = New SqlParameter("@Den_ngay", su_kien.Den_ngay)
                _param(12) = New SqlParameter("@Ca_hoc", su_kien.Ca_hoc)
                _param(13) = New SqlParameter("@ID", su_kien.ID)

                ' Sends the grid's edited dates, weeks and Ca_hoc to the database. Until this
                ' runs, the edits made through CellValueChanged exist only in the grid.
                su_kien.ID = ESSConnect.Connect.ExecuteSP("PLAN_SuKienTinChi_BoSungKienThuc_Update", _param)
                ' Reloads the event grid from the database so it shows what was stored.
                grvDanhSachLop_SelectionChanged(Nothing, Nothing)
            Else
                mdlMsg.Thongbao("Đây là dòng hướng dẫn, hãy thêm lịch cho lớp này trước!!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub btnThemSuKien_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnThemSuKien.ButtonClick
        Try
            ' Any focused event row will do, placeholder included, because only its ID_lop_tc is
            ' read.
            Dim dr As DataRow = Me.grvDanhSachSuKien.GetFocusedDataRow()
            If MessageBox.Show("Xác nhận thêm lịch học cho lớp, lịch được tạo sẽ khởi tạo tự động từ ngày bắt đầu đến hết ngày của đợt", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Return
            End If
            Dim su_kien As New Su_kienModel
            su_kien.ID_lop_tc = dr("ID_lop_tc")
            su_kien.isXep = False
            su_kien.So_tiet = 5
            su_kien.ID_phong = 0
            su_kien.ID_cb = 0
            su_kien.Thu = -1
            su_kien.Tiet = -1
            ' The new event spans the whole selected luDot row: both dates and both week numbers
            ' come from its data row.
            su_kien.Tu_ngay = Me.luDot.GetSelectedDataRow()("Tu_ngay")
            su_kien.Den_ngay = Me.luDot.GetSelectedDataRow()("Den_ngay")
            su_kien.Tu_tuan = Me.luDot.GetSelectedDataRow()("Tu_tuan")
            su_kien.Den_tuan = Me.luDot.GetSelectedDataRow()("Den_tuan")
            su_kien.Loai_tiet = eLOAI_TIET.Tat_ca
            ' A new event starts with no room or staff (0) and Ca_hoc -1. These are filled in
            ' later by dragging or editing followed by the update button.
            su_kien.Ca_hoc = -1

            ' 13 parameters and no @ID: the procedure returns the new key.
            Dim _param(12) As SqlParameter



            _param(0) = New SqlParameter("@ID_lop_tc", su_kien.ID_lop_tc)
            _param(1) = New SqlParameter("@Thu", su_kien.Thu)
            _param(2) = New SqlParameter("@Tiet", su_kien.Tiet)
            _param(3) = New SqlParameter("@ID_phong", su_kien.ID_phong)
            _param(4) = New SqlParameter("@So_tiet", su_kien.So_tiet)
            _param(5) = New SqlParameter("@Da_xep_lich", su_kien.isXep)
            _param(6) = New SqlParameter("@ID_cb", su_kien.ID_cb)
            _param(7) = New SqlParameter("@Loai_tiet", su_kien.Loai_tiet)
            _param(8) = New SqlParameter("@Tu_tuan", su_kien.Tu_tuan)
            _param(9) = New SqlParameter("@Den_tuan", su_kien.Den_tuan)
            _param(10) = New SqlParameter("@Tu_ngay", su_kien.Tu_ngay)
            _param(11) = New SqlParameter("@Den_ngay", su_kien.Den_ngay)
            _param(12) = New SqlParameter("@Ca_hoc", su_kien.Ca_hoc)
            su_kien.ID = ESSConnect.Connect.ExecuteSP("PLAN_SuKienTinChi_BoSungKienThuc_Insert", _param)
            grvDanhSachLop_SelectionChanged(Nothing, Nothing)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    Private Sub btnXoaSuKien_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnXoaSuKien.ButtonClick
        Try
            Dim dr As DataRow = Me.grvDanhSachSuKien.GetFocusedDataRow
            Dim _id As Integer = dr("ID")
            ' Placeholder rows (ID 0) can't be deleted. Real rows are removed by key after
            ' confirmation.
            If _id > 0 Then
                If MessageBox.Show("Xác nhận xóa lịch học của lớp này", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Return
                End If
                ESSConnect.Connect.Execute("DELETE PLAN_SukiensTinChi_TC WHERE ID = " & _id)
                ' Reloading after the delete brings back the placeholder row if this was the
                ' class's last event.
                grvDanhSachLop_SelectionChanged(Nothing, Nothing)
            Else
                mdlMsg.Thongbao("Đây là dòng hướng dẫn, hãy thêm lịch cho lớp này trước!!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grvDanhSachSuKien_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles grvDanhSachSuKien.CellValueChanged
        Try
            ' Editing Tu_ngay recomputes Tu_tuan, and editing Den_ngay recomputes Den_tuan.
            ' Setting the week cell raises this event again, but for a different field name, so it
            ' doesn't loop.
            If e.Column.FieldName = "Tu_ngay" Then
                If IsDate(Me.grvDanhSachSuKien.GetFocusedDataRow()("Tu_ngay")) Then
                    Dim _tuan As Integer = FindTuanThu(Me.grvDanhSachSuKien.GetFocusedDataRow()("Tu_ngay"))
                    ' FindTuanThu returns 0 when the date falls in none of the year's weeks. The
                    ' week cell is then left as it was and a notice is shown.
                    If _tuan > 0 Then
                        Me.grvDanhSachSuKien.SetRowCellValue(Me.grvDanhSachSuKien.FocusedRowHandle, "Tu_tuan", _tuan)
                    Else
                        mdlMsg.Thongbao("Giá trị từ ngày không xác định trong khoảng thời gian cho phép, cần xem lại", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                Else
                    mdlMsg.Thongbao("Phát hiện giá trị ngày không hợp lệ, hãy kiểm tra lại", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
            If e.Column.FieldName = "Den_ngay" Then
                If IsDate(Me.grvDanhSachSuKien.GetFocusedDataRow()("Den_ngay")) Then
                    Dim _tuan As Integer = FindTuanThu(Me.grvDanhSachSuKien.GetFocusedDataRow()("Den_ngay"))
                    If _tuan > 0 Then
                        Me.grvDanhSachSuKien.SetRowCellValue(Me.grvDanhSachSuKien.FocusedRowHandle, "Den_tuan", _tuan)
                    Else
                        mdlMsg.Thongbao("Giá trị đến ngày không xác định trong khoảng thời gian cho phép, cần xem lại", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                Else
                    mdlMsg.Thongbao("Phát hiện giá trị ngày không hợp lệ, hãy kiểm tra lại", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Returns Tuan_thu of the last row in mdtTuan whose inclusive Tu_ngay–Den_ngay range contains
    ''' DateCheck, or 0 if no row matches. For example, if week 1 covers days 1–7 of a span and week
    ''' 2 covers days 8–14, a date on day 10 gives 2. Both bounds are read by parsing their text
    ''' with CDate, so parsing follows the current culture.
    ''' </summary>
    Private Function FindTuanThu(DateCheck As Date) As Integer
        Dim _tuan As Integer = 0
        For Each tuan As DataRow In mdtTuan.Rows
            If (CDate(tuan("Tu_ngay").ToString) <= DateCheck) And (CDate(tuan("Den_ngay").ToString) >= DateCheck) Then
                _tuan = tuan("Tuan_thu")
            Else
                Continue For
            End If
        Next
        Return _tuan
    End Function

    ''' <summary>
    ''' Shared by all three grids, but the Select below only acts when the drop target is
    ''' grcDanhSachSuKien. Drops on the staff or room grid match no case and do nothing.
    ''' </summary>
    Private Sub grcDanhSachSuKien_DragDrop(sender As Object, e As DragEventArgs) Handles grcPhongHoc.DragDrop, grcGiaoVien.DragDrop, grcDanhSachSuKien.DragDrop
        Try
            Dim objectType As Type = GetType(DataRow)

            If e.Data.GetDataPresent(objectType) Then
                ' Shown only for DataRow payloads. The Finally block closes it on every path,
                ' including the early Returns.
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)

                SplashScreenManager.Default.SetWaitFormDescription("Đang kiểm tra càng điều kiện...")

                Dim targetGrid As GridControl = TryCast(sender, GridControl)
                Dim targetData As DataTable = TryCast(targetGrid.DataSource, DataTable)
                Dim sourceRow As DataRow = TryCast(e.Data.GetData(objectType), DataRow)


                ' Kiem tra dung loai su kien
                Select Case targetGrid.Name

                    Case "grcDanhSachSuKien"
                        ' Nothing happens when an event row is dropped back onto its own table.
                        ' This keeps event rows, which also have ID_cb and ID_phong columns, from
                        ' being copied onto each other.
                        If sourceRow Is Nothing OrElse (targetData Is Nothing) OrElse (sourceRow.Table Is targetData) Then
                            Return
                        Else
                            ' The drop position arrives in screen coordinates and is converted to
                            ' the grid's client coordinates before hit-testing.
                            Dim hitInfo As GridHitInfo = grvDanhSachSuKien.CalcHitInfo(targetGrid.PointToClient(New Point(e.X, e.Y)))
                            Dim _hitID As Object = grvDanhSachSuKien.GetRowCellValue(hitInfo.RowHandle, "ID")
                            ' Drops outside a column, on the placeholder (ID 0), or where no row
                            ' is hit (ID not numeric) are ignored.
                            If hitInfo.Column Is Nothing OrElse Not IsNumeric(_hitID) OrElse CInt(_hitID) <= 0 Then Return
                            ' A row from the PLAN_GiaoVien grid dropped on Ho_ten or Ma_cb updates
                            ' the three grid cells and writes ID_cb to the database straight away,
                            ' with no update button needed.
                            If sourceRow.Table.Columns.Contains("ID_cb") And (hitInfo.Column.FieldName.ToString = "Ho_ten" Or hitInfo.Column.FieldName.ToString = "Ma_cb") Then
                                Dim _RowHandle As Integer = hitInfo.RowHandle
                                Dim _ID As Integer = grvDanhSachSuKien.GetRowCellValue(_RowHandle, "ID")
                                Me.grvDanhSachSuKien.SetRowCellValue(_RowHandle, "ID_cb", sourceRow("ID_cb"))
                                Me.grvDanhSachSuKien.SetRowCellValue(_RowHandle, "Ma_cb", sourceRow("Ma_cb"))
                                Me.grvDanhSachSuKien.SetRowCellValue(_RowHandle, "Ho_ten", sourceRow("Ho_ten"))
                                ESSConnect.Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET ID_cb = '" & sourceRow("ID_cb") & "' WHERE ID = " & _ID)
                            End If
                            ' A row from the dmPhongHoc grid dropped on So_phong updates the room
                            ' cells and writes ID_phong straight away, in the same way.
                            If sourceRow.Table.Columns.Contains("ID_phong") And hitInfo.Column.FieldName.ToString = "So_phong" Then
                                Dim _RowHandle As Integer = hitInfo.RowHandle
                                Dim _ID As Integer = grvDanhSachSuKien.GetRowCellValue(_RowHandle, "ID")
                                Me.grvDanhSachSuKien.SetRowCellValue(_RowHandle, "ID_phong", sourceRow("ID_phong"))
                                Me.grvDanhSachSuKien.SetRowCellValue(_RowHandle, "So_phong", sourceRow("So_phong"))
                                ESSConnect.Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET ID_phong = " & sourceRow("ID_phong") & "  WHERE ID = " & _ID)
                            End If
                        End If

                End Select

            End If


        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub


    Private Sub grvDanhSachSuKien_MouseDown(sender As Object, e As MouseEventArgs) Handles grvGiaoVien.MouseDown, grvPhongHoc.MouseDown, grvDanhSachSuKien.MouseDown
        ' Shared by the three views, so the view comes from sender. Every press clears the
        ' previous drag candidate.
        Dim view As GridView = TryCast(sender, GridView)
        downHitInfo = Nothing
        Dim hitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
        ' While Ctrl, Shift or Alt is held, no drag is armed, so those clicks work only as grid
        ' selection.
        If ModifierKeys <> 0 Then Return
        ' A drag is armed only by a left press on a data row. A negative RowHandle (not a data
        ' row) is excluded.
        If e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then
            downHitInfo = hitInfo
        End If
    End Sub

    Private Sub grvDanhSachSuKien_MouseMove(sender As Object, e As MouseEventArgs) Handles grvGiaoVien.MouseMove, grvPhongHoc.MouseMove, grvDanhSachSuKien.MouseMove
        Dim view As GridView = TryCast(sender, GridView)
        If e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            ' Builds a rectangle of the system drag size centred on the press point. With a 4×4
            ' drag size and a press at (100, 50) it spans 98–102 by 48–52, and the drag starts
            ' once the pointer leaves that area.
            Dim dragRect As New Rectangle(New Point(downHitInfo.HitPoint.X - dragSize.Width / 2, downHitInfo.HitPoint.Y - dragSize.Height / 2), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim row As DataRow = view.GetDataRow(downHitInfo.RowHandle)
                ' The DataRow itself is the drag payload, which is the type that DragOver and
                ' DragDrop test for.
                view.GridControl.DoDragDrop(row, DragDropEffects.Move)
                ' Cleared so each press starts at most one drag.
                downHitInfo = Nothing
                ' Marked handled so the grid does not also treat this move as a selection gesture.
                DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub

    Private Sub grcDanhSachSuKien_DragOver(sender As Object, e As DragEventArgs) Handles grcPhongHoc.DragOver, grcGiaoVien.DragOver, grcDanhSachSuKien.DragOver
        ' Only DataRow payloads get the Move effect. Anything else shows None, and DragDrop is
        ' never raised for it.
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub
End Class
