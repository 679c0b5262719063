' Dialog that adds or edits one exam-organization record held in a DataRow and saves it through
' stored procedures. The constructor stores the row, and Load fills the lookups and copies the
' row's fields into the controls. An ID_thi above zero in that row switches the form into edit
' mode. Changing the semester or year lookup refills the registration-period lookup and copies
' both values into getGlobalHocKy and getGlobalNamHoc. Save calls the update procedure in edit
' mode, or else the insert procedure followed by one room row per requested room, and sets Tag to
' True only when no exception was raised.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports ESSConnect

Public Class lorlaVia_ToChucThiAddEdit
    ''' <summary>
    ''' Row given to the constructor; when it is Nothing every control keeps its default and save
    ''' runs the insert path with ID_dot_thi 0.
    ''' </summary>
    Dim mdr As DataRow
    ''' <summary>
    ''' True only when mdr's ID_thi is above zero; it selects the update path in save and decides
    ''' whether the room count is loaded.
    ''' </summary>
    Dim mEdit As Boolean = False
    Public Sub New(ByVal dr As DataRow)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mdr = dr

    End Sub

    Private Sub lorlaVia_ToChucThiAddEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Tag starts False and becomes True only after a successful save, so code reading it after
        ' the form closes can tell whether anything was written.
        Me.Tag = False
        ' Lookups are filled before any value is assigned so the assigned keys have rows to match.
        FillCombo()
        If IsNothing(mdr) = True Then
            Exit Sub
        End If
        ' CInt throws if ID_thi is empty or not numeric, so the row must carry a number there; 0
        ' or less means a new record.
        If CInt(mdr("ID_thi").ToString()) > 0 Then
            mEdit = True
        Else
            mEdit = False
        End If
        ' Each field is copied only when its text is not empty, so DBNull columns leave the
        ' control untouched. Setting semester and year here raises their EditValueChanged handler,
        ' which fills luKyDangKy before its value is set below.
        If mdr("Hoc_ky").ToString() <> "" Then
            luHocKy.EditValue = CInt(mdr("Hoc_ky").ToString())
        End If
        If mdr("Nam_hoc").ToString() <> "" Then
            ' The lookup key is the integer before the first dash, so a Nam_hoc of "5-6" gives 5.
            luNamHoc.EditValue = CInt(mdr("Nam_hoc").ToString().Split("-"c)(0))
        End If
        If mdr("Lan_thi").ToString() <> "" Then
            luLan.EditValue = CInt(mdr("Lan_thi").ToString())
        End If
        If mdr("Dot_thi").ToString() <> "" Then
            luDot.EditValue = CInt(mdr("Dot_thi").ToString())
        End If
        If mdr("ID_mon").ToString() <> "" Then
            luMon.EditValue = CInt(mdr("ID_mon").ToString())
        End If
        If mdr("Ky_dang_ky").ToString() <> "" Then
            luKyDangKy.EditValue = CInt(mdr("Ky_dang_ky").ToString())
        End If
        If mdr("Ngay_thi").ToString() <> "" Then
            dtpNgay_thi.Value = CDate(mdr("Ngay_thi").ToString())
        End If
        If mdr("Hinh_thuc_thi").ToString() <> "" Then
            luHinhThucThi.EditValue = CInt(mdr("Hinh_thuc_thi").ToString())
        End If
        If mdr("Ghi_chu").ToString() <> "" Then
            txtGhiChu.Text = mdr("Ghi_chu").ToString()
        End If
        ' The room count is loaded only in edit mode; for a new record the entered count decides
        ' how many room rows save creates.
        If mEdit AndAlso mdr("So_phong_thi").ToString() <> "" Then
            txtSoPhong.Value = CDec(mdr("So_phong_thi").ToString())
        End If

    End Sub


    ''' <summary>
    ''' Semester, year, batch and attempt lookups are filled by mdlCommon, with luLan reusing
    ''' FillLuDot; subjects and exam forms come from whole-table queries with the short cache
    ''' expiry.
    ''' </summary>
    Private Sub FillCombo()
        mdlCommon.FillLuHocKy(luHocKy)
        mdlCommon.FillLuNamHoc(luNamHoc)
        mdlCommon.FillLuDot(luDot)
        mdlCommon.FillLuDot(luLan)
        Dim db As DataTable
        Dim sSQL As String
        sSQL = "SELECT * FROM dmMonHoc"
        db = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.ShortTime)
        luMon.Properties.DataSource = db

        Dim dbHinhThuc As DataTable
        Dim sSQL2 As String
        sSQL2 = "SELECT * FROM dbo.dmHinhThucThi"
        dbHinhThuc = Connect.SelectTable(sSQL2, False, CacheConnect.CacheExpiryTime.ShortTime)
        luHinhThucThi.Properties.DataSource = dbHinhThuc
    End Sub

    Private Sub btnThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnLuu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLuu.Click
        Try

            ' Registration period and exam form default to 0 when their lookups hold no numeric
            ' value, for example after Delete cleared them.
            Dim iKyDangKy As Integer = 0
            Dim iHinhThucThi As Integer = 0
            dtpNgay_thi.Value = dtpNgay_thi.Value.Date ' Ngay_thi holds the date alone: the exam lists match it by date

            If IsNumeric(luKyDangKy.EditValue) Then
                iKyDangKy = luKyDangKy.EditValue
            End If

            If IsNumeric(luHinhThucThi.EditValue) Then
                iHinhThucThi = luHinhThucThi.EditValue
            End If

            ' Both paths send the same 25 parameters apart from slot 23, with fixed values for
            ' fields this form does not edit; Nam_hoc is sent as the lookup's display text, not
            ' its numeric key.
            If mEdit Then
                Dim params(24) As SqlClient.SqlParameter
                params(0) = New SqlClient.SqlParameter("@Hoc_ky", luHocKy.EditValue)
                params(1) = New SqlClient.SqlParameter("@Nam_hoc", luNamHoc.Text)
                params(2) = New SqlClient.SqlParameter("@ID_he", 0)
                params(3) = New SqlClient.SqlParameter("@ID_khoa", 0)
                params(4) = New SqlClient.SqlParameter("@ID_mon", luMon.EditValue)
                params(5) = New SqlClient.SqlParameter("@Lan_thi", luLan.EditValue)
                params(6) = New SqlClient.SqlParameter("@Dot_thi", luDot.EditValue)
                params(7) = New SqlClient.SqlParameter("@Ngay_thi", dtpNgay_thi.Value)
                params(8) = New SqlClient.SqlParameter("@Ca_thi", 1)
                params(9) = New SqlClient.SqlParameter("@Nhom_tiet", 1)
                params(10) = New SqlClient.SqlParameter("@Gio_thi", "")
                params(11) = New SqlClient.SqlParameter("@Ky_dang_ky", iKyDangKy)
                params(12) = New SqlClient.SqlParameter("@Locked", False)
                params(13) = New SqlClient.SqlParameter("@ID_mon_tc", 0)
                params(14) = New SqlClient.SqlParameter("@ID_lop_tcs", 0)
                params(15) = New SqlClient.SqlParameter("@Buoi_so", 0)
                params(16) = New SqlClient.SqlParameter("@So_phong_thi", txtSoPhong.Value)
                params(17) = New SqlClient.SqlParameter("@Hinh_thuc_thi", iHinhThucThi)
                params(18) = New SqlClient.SqlParameter("@So_sinh_vien", 0)
                params(19) = New SqlClient.SqlParameter("@Tien_to_tui", "")
                params(20) = New SqlClient.SqlParameter("@Can_bo_lap_phach", "")
                params(21) = New SqlClient.SqlParameter("@Ngay_dong_tui", DBNull.Value)
                params(22) = New SqlClient.SqlParameter("@Ngay_gia_han_nhap_diem", DBNull.Value)

                ' The update targets the record by the ID_thi of the row the form was opened with.
                params(23) = New SqlClient.SqlParameter("@ID_thi", mdr("ID_thi"))
                params(24) = New SqlClient.SqlParameter("@Ghi_chu", txtGhiChu.Text.Trim())
                Connect.ExecuteSP("TKB_MARK_TochucThi_TC_Update", params)

            Else
                Dim params(24) As SqlClient.SqlParameter
                params(0) = New SqlClient.SqlParameter("@Hoc_ky", luHocKy.EditValue)
                params(1) = New SqlClient.SqlParameter("@Nam_hoc", luNamHoc.Text)
                params(2) = New SqlClient.SqlParameter("@ID_he", 0)
                params(3) = New SqlClient.SqlParameter("@ID_khoa", 0)
                params(4) = New SqlClient.SqlParameter("@ID_mon", luMon.EditValue)
                params(5) = New SqlClient.SqlParameter("@Lan_thi", luLan.EditValue)
                params(6) = New SqlClient.SqlParameter("@Dot_thi", luDot.EditValue)
                params(7) = New SqlClient.SqlParameter("@Ngay_thi", dtpNgay_thi.Value)
                params(8) = New SqlClient.SqlParameter("@Ca_thi", 1)
                params(9) = New SqlClient.SqlParameter("@Nhom_tiet", 1)
                params(10) = New SqlClient.SqlParameter("@Gio_thi", "")
                params(11) = New SqlClient.SqlParameter("@Ky_dang_ky", iKyDangKy)
                params(12) = New SqlClient.SqlParameter("@Locked", False)
                params(13) = New SqlClient.SqlParameter("@ID_mon_tc", 0)
                params(14) = New SqlClient.SqlParameter("@ID_lop_tcs", 0)
                params(15) = New SqlClient.SqlParameter("@Buoi_so", 0)
                params(16) = New SqlClient.SqlParameter("@So_phong_thi", txtSoPhong.Value)
                params(17) = New SqlClient.SqlParameter("@Hinh_thuc_thi", iHinhThucThi)
                params(18) = New SqlClient.SqlParameter("@So_sinh_vien", 0)
                params(19) = New SqlClient.SqlParameter("@Tien_to_tui", "")
                params(20) = New SqlClient.SqlParameter("@Can_bo_lap_phach", "")
                params(21) = New SqlClient.SqlParameter("@Ngay_dong_tui", DBNull.Value)
                params(22) = New SqlClient.SqlParameter("@Ngay_gia_han_nhap_diem", DBNull.Value)
                ' ID_dot_thi falls back to 0 when there is no row or the column is empty.
                If IsNothing(mdr) OrElse String.IsNullOrEmpty(mdr("ID_dot_thi").ToString) Then
                    params(23) = New SqlClient.SqlParameter("@ID_dot_thi", 0)
                Else
                    params(23) = New SqlClient.SqlParameter("@ID_dot_thi", mdr("ID_dot_thi"))
                End If
                params(24) = New SqlClient.SqlParameter("@Ghi_chu", txtGhiChu.Text.Trim())
                ' The returned value becomes @ID_thi_main for each room, so rooms are created only
                ' when it is above zero.
                Dim result As Integer = Connect.ExecuteSP("TKB_MARK_TochucThi_TC_Insert", params)
                ' Convert.ToInt32 rounds the decimal count to the nearest integer with halves
                ' going to even, so 2.5 gives 2 and 3.5 gives 4.
                Dim mSo_phong_thi As Integer = Convert.ToInt32(txtSoPhong.Value)
                If result > 0 And mSo_phong_thi > 0 Then
                    For i As Integer = 0 To (mSo_phong_thi - 1)
                        Dim params_tochucthi(13) As SqlClient.SqlParameter
                        params_tochucthi(0) = New SqlClient.SqlParameter("@ID_thi_main", result)
                        params_tochucthi(1) = New SqlClient.SqlParameter("@ID_phong", 0)
                        ' Room numbers are zero-padded to the digit count of the total: 12 rooms
                        ' gives format D2 and names P 01 through P 12, while 9 rooms gives P 1
                        ' through P 9.
                        params_tochucthi(2) = New SqlClient.SqlParameter("@Ten_phong", "P " & (i + 1).ToString("D" & mSo_phong_thi.ToString.Length))
                        params_tochucthi(3) = New SqlClient.SqlParameter("@So_sv", 0)
                        ' The room's Dot_thi is the batch lookup's display text, not its key.
                        params_tochucthi(4) = New SqlClient.SqlParameter("@Dot_thi", luDot.Text)
                        params_tochucthi(5) = New SqlClient.SqlParameter("@Ngay_thi", dtpNgay_thi.Value)
                        params_tochucthi(6) = New SqlClient.SqlParameter("@Ca_thi", 1)
                        params_tochucthi(7) = New SqlClient.SqlParameter("@Nhom_tiet", 1)
                        params_tochucthi(8) = New SqlClient.SqlParameter("@Gio_thi", "")
                        params_tochucthi(9) = New SqlClient.SqlParameter("@ID_cb_coi_thi1", 0)
                        params_tochucthi(10) = New SqlClient.SqlParameter("@ID_cb_coi_thi2", 0)
                        params_tochucthi(11) = New SqlClient.SqlParameter("@Tu_tiet", 0)
                        params_tochucthi(12) = New SqlClient.SqlParameter("@So_tiet", 2)
                        params_tochucthi(13) = New SqlClient.SqlParameter("@Ghi_chu", "")
                        ' Each room is a separate call; if one fails, the catch shows the message,
                        ' the main record and earlier rooms stay inserted and Tag is not set.
                        Connect.ExecuteSP("TKB_MARK_ToChucThiPhong_TC_Insert", params_tochucthi)
                    Next
                End If

            End If
            mdlMsg.Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Me.Tag = True
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Refills luKyDangKy with registration periods for the selected semester and year, each with
    ''' an X flag for Ky_phu and Hoc_tu_nguyen and a Hien_thi label built from batch, semester, year
    ''' and the date range in dd/mm/yyyy form.
    ''' </summary>
    Private Sub FillDot()
        ' On error the list and the selection of luKyDangKy are cleared and the message is shown.
        Try
            Dim db As DataTable
            Dim strSQL As String
            strSQL = " SELECT CASE a.Ky_phu WHEN 1 THEN N'X' ELSE N'' END AS Ky_phu_hien_thi," &
                "CASE a.Hoc_tu_nguyen WHEN 1 THEN N'X' ELSE N'' END AS Hoc_tu_nguyen_hien_thi, " &
                "a.*, " & " CONCAT(N'Đợt:', a.Dot, N' Kỳ:', a.Hoc_ky, '/', a.Nam_hoc, N' Ngày:', " &
                "CONVERT(NVARCHAR(10), a.Tu_ngay, 103), ' - ', CONVERT(NVARCHAR(10), a.Den_ngay, 103)" &
                ") AS Hien_thi " &
                " FROM PLAN_HocKyDangKy_TC a JOIN  PLAN_KeHoachNam b ON b.Nam_hoc = a.Nam_hoc " &
                " WHERE 1=1 "
            ' The semester value is appended only when numeric; otherwise the filter becomes
            ' Hoc_ky = 0.
            If IsNumeric(luHocKy.EditValue) Then
                strSQL = strSQL + " AND a.Hoc_ky = " & luHocKy.EditValue
            Else
                strSQL += " AND a.Hoc_ky = 0 "
            End If

            ' The year filter uses the display text with single quotes doubled, and is skipped
            ' when no numeric year is selected, so then every year matches.
            If IsNumeric(luNamHoc.EditValue) Then
                strSQL += " AND a.Nam_hoc = '" & luNamHoc.Text.Replace("'", "''") & "'"
            End If

            ' Sorted by the first four characters of Nam_hoc, then semester and batch.
            strSQL += " ORDER BY LEFT(a.Nam_hoc,4), a.Hoc_ky, a.Dot"

            db = Connect.SelectTable(strSQL, False, CacheConnect.CacheExpiryTime.ShortTime)

            luKyDangKy.Properties.DataSource = db
        Catch ex As Exception
            luKyDangKy.Properties.DataSource = Nothing
            luKyDangKy.EditValue = Nothing
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Runs for both semester and year changes, including the assignments made in Load, so the
    ''' period list always follows the current pair.
    ''' </summary>
    Private Sub luChange_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles luHocKy.EditValueChanged, luNamHoc.EditValueChanged
        FillDot()
        ' The current selection is shared with other code through these globals each time either
        ' lookup changes.
        getGlobalHocKy = CInt(luHocKy.EditValue)
        getGlobalNamHoc = CStr(luNamHoc.EditValue)
    End Sub

    ''' <summary>
    ''' Delete clears the selection, so save then sends 0 for the registration period; any exception
    ''' is ignored.
    ''' </summary>
    Private Sub luKyDangKy_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles luKyDangKy.KeyDown
        Try
            If e.KeyCode = System.Windows.Forms.Keys.Delete Then
                luKyDangKy.EditValue = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Delete clears the subject selection; any exception is ignored.
    ''' </summary>
    Private Sub luMon_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles luMon.KeyDown
        Try
            If e.KeyCode = System.Windows.Forms.Keys.Delete Then
                luMon.EditValue = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Delete clears the exam form, which save then sends as 0; any exception is ignored.
    ''' </summary>
    Private Sub luHinhThucThi_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles luHinhThucThi.KeyDown
        Try
            If e.KeyCode = System.Windows.Forms.Keys.Delete Then
                luHinhThucThi.EditValue = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub


End Class
