' Shows, adds, edits and deletes rows of PLAN_SuKienKhacPhongTinChi_TC that belong to one ID_kh,
' chosen through the cmbHoc_ky and cmbNam_hoc combos. Changing either combo looks up the matching
' Tuan_thu rows, sets mID_kh from them and reloads the grid. Picking a Tuan_thu limits dtpNgay to
' that row's Tu_ngay to Den_ngay range. cmdAdd or cmdEdit must come before cmdSave, because the
' mEdit flag they set decides whether Save writes an INSERT or an UPDATE.
Imports ESSConnect
Imports ESSConnect.Connect
Public Class lorlaVia_QuanLyPhongBan
    ''' <summary>
    ''' True after cmdEdit and False after cmdAdd; cmdSave reads it to choose UPDATE over INSERT.
    ''' </summary>
    Dim mEdit As Boolean = False
    ''' <summary>
    ''' Stays 0 until a term/year lookup returns rows; Load and both SQL writes use it as the ID_kh
    ''' value.
    ''' </summary>
    Dim mID_kh As Integer = 0
    ''' <summary>
    ''' Holds the last Tuan_thu lookup, which fills cmbTuan_thu and supplies Tu_ngay/Den_ngay for
    ''' the date limits.
    ''' </summary>
    Dim mdtTuan_thu As DataTable
    ''' <summary>
    ''' Blocks the date-range handler while cmbTuan_thu is being refilled, and stays False when the
    ''' lookup finds no rows.
    ''' </summary>
    Dim mLoadTuanThu As Boolean = False

    Private Sub lorlaVia_QuanLyNgayBan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)

        ' The query returns ID_phong first, then Ten_co_so and So_phong joined with ' | ', ordered
        ' by ID_co_so and then So_phong.
        FillCombo(cmbID_phong, " SELECT a.ID_phong, CONCAT(b.Ten_co_so,' | ', a.So_phong) FROM dmPhongHoc a JOIN " +
                               " dmCoSoDaoTao b ON b.ID_co_so = a.ID_co_so " +
                               " ORDER BY a.ID_co_so, a.So_phong")
        Load()
    End Sub

    Private Sub Load()
        Try
            Dim dt As DataTable
            ' Filters on mID_kh, so with mID_kh = 0 the grid shows only rows stored with ID_kh 0.
            dt = Connect.SelectTable(" Select a.*, b.So_phong, c.Ten_co_so FROM PLAN_SuKienKhacPhongTinChi_TC a" +
                                     " JOIN  dmPhongHoc b On b.ID_phong = a.ID_phong" +
                                     " JOIN  dmCoSoDaoTao c On c.ID_co_so = b.ID_co_so " +
                                     " WHERE a.ID_kh = " & mID_kh, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            grcDanhSach.DataSource = dt
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Try
            Clear_Control()
            Visible_Button(False)
            Enabled_Control(True)
            mEdit = False
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        Try
            Enabled_Control(True)
            Visible_Button(False)
            mEdit = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdXoa_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        Try
            If Thongbao("Bạn có muốn xóa không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then
                Exit Sub
            End If
            ' If no grid row is focused, GetFocusedDataRow returns Nothing and the exception is
            ' reported by the Catch below.
            Dim mID As Integer = grvDanhSach.GetFocusedDataRow.Item("ID")
            If mID > 0 Then
                Execute("DELETE PLAN_SuKienKhacPhongTinChi_TC WHERE ID = " & mID)
                Load()
                Thongbao("Bạn đã xóa thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            ' CheckInputData covers only week, room and content; Tu_tiet and Den_tiet are sent as
            ' they stand, including 0.
            If CheckInputData() = False Then Exit Sub
            Dim mTuan_thu As String = cmbTuan_thu.SelectedValue
            Dim mID_phong As String = cmbID_phong.SelectedValue
            ' The fixed yyyy-MM-dd format keeps the date text the same whatever the machine's
            ' culture is.
            Dim mNgay As String = dtpNgay.Value.ToString("yyyy-MM-dd")
            ' Doubling single quotes lets the text sit inside the N'...' literal; for example,
            ' "it's" becomes "it''s".
            Dim mNoi_dung As String = txtNoi_dung.Text.Replace("'", "''")
            Dim mTu_tiet As String = txtTu_tiet.Value
            Dim mDen_tiet As String = txtDen_tiet.Value
            If mEdit Then
                ' In edit mode the row updated is the one focused in the grid when Save is
                ' pressed, not necessarily the one chosen when Edit was pressed.
                Dim ID As Integer = grvDanhSach.GetFocusedDataRow.Item("ID")
                If ID > 0 Then
                    Execute("UPDATE PLAN_SuKienKhacPhongTinChi_TC Set ID_kh = " & mID_kh & ", Tuan_thu = " & mTuan_thu & ", Ngay = '" & mNgay &
                            "', Noi_dung = N'" & mNoi_dung & "', Tu_tiet = " & mTu_tiet & ", Den_tiet = " & mDen_tiet & ", ID_phong = " & mID_phong & " WHERE ID = " & ID)
                End If
            Else
                Execute("INSERT INTO PLAN_SuKienKhacPhongTinChi_TC(ID_kh, Tuan_thu, Ngay, Noi_dung, Tu_tiet, Den_tiet, ID_phong) VALUES (" & mID_kh &
                        ", " & mTuan_thu & ", '" & mNgay & "', N'" & mNoi_dung & "', " & mTu_tiet & ", " & mDen_tiet & ", " & mID_phong & ")")
            End If
            ' Returns the buttons and inputs to browse mode only after the write succeeds; on
            ' error the form stays in edit mode.
            Visible_Button(True)
            Enabled_Control(False)
            Load()
            Thongbao("Thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Try
            Visible_Button(True)
            Enabled_Control(False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    Private Function CheckInputData() As Boolean
        Dim ObjFocus As Control = Nothing
        ' Disposing the provider clears the error marks left by an earlier check before new ones
        ' are set.
        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()
        If cmbTuan_thu.Text.Trim = "" Then
            SetErrPro(cmbTuan_thu, ErrorProvider1, "Bạn hãy nhập!", ErrorIconAlignment.MiddleLeft)
            ' Only the first failing control is kept, so the check order decides which control
            ' gets focus.
            If ObjFocus Is Nothing Then ObjFocus = cmbTuan_thu
        End If
        If cmbID_phong.Text.Trim = "" Then
            SetErrPro(cmbID_phong, ErrorProvider1, "Bạn hãy nhập!", ErrorIconAlignment.MiddleLeft)
            If ObjFocus Is Nothing Then ObjFocus = cmbID_phong
        End If
        If txtNoi_dung.Text.Trim = "" Then
            SetErrPro(txtNoi_dung, ErrorProvider1, "Bạn hãy nhập!", ErrorIconAlignment.MiddleLeft)
            If ObjFocus Is Nothing Then ObjFocus = txtNoi_dung
        End If

        If ObjFocus Is Nothing Then
            Return True
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ' Assigning to the function name sets the return value; control then reaches End
            ' Function and returns False.
            CheckInputData = False
            ObjFocus.Focus()
        End If
    End Function

    ''' <summary>
    ''' dtpNgay is not toggled here, so it stays usable in browse mode.
    ''' </summary>
    Private Sub Enabled_Control(ByVal f As Boolean)
        cmbTuan_thu.Enabled = f
        cmbID_phong.Enabled = f
        txtNoi_dung.Enabled = f
        txtTu_tiet.Enabled = f
        txtDen_tiet.Enabled = f
    End Sub

    ''' <summary>
    ''' Add/Edit/Delete and Save/Cancel are always shown in opposite states, so only one set is
    ''' visible at a time.
    ''' </summary>
    Private Sub Visible_Button(ByVal f As Boolean)
        cmdAdd.Visible = f
        cmdEdit.Visible = f
        cmdDelete.Visible = f
        cmdCancel.Visible = Not f
        cmdSave.Visible = Not f
    End Sub

    Private Sub Clear_Control()
        cmbTuan_thu.SelectedIndex = -1
        cmbID_phong.SelectedIndex = -1
        txtNoi_dung.Text = ""
        txtTu_tiet.Value = 0
        txtDen_tiet.Value = 0
    End Sub

    ''' <summary>
    ''' Copies the focused row into the editors; any failure, such as no focused row after a reload,
    ''' is ignored.
    ''' </summary>
    Private Sub grvDanhSach_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles grvDanhSach.SelectionChanged
        Try
            cmbTuan_thu.SelectedValue = grvDanhSach.GetFocusedDataRow.Item("Tuan_thu").ToString
            cmbID_phong.SelectedValue = grvDanhSach.GetFocusedDataRow.Item("ID_phong").ToString
            txtNoi_dung.Text = grvDanhSach.GetFocusedDataRow.Item("Noi_dung").ToString
            txtTu_tiet.Value = grvDanhSach.GetFocusedDataRow.Item("Tu_tiet").ToString
            txtDen_tiet.Value = grvDanhSach.GetFocusedDataRow.Item("Den_tiet").ToString
            dtpNgay.Value = CDate(grvDanhSach.GetFocusedDataRow.Item("Ngay"))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Handles both combos. mLoadTuanThu and mID_kh are reset first so the week handler ignores the
    ''' combo refill below.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            mLoadTuanThu = False
            mID_kh = 0
            Dim mHoc_ky As Integer = 0
            Dim mNam_hoc As String = ""
            If cmbHoc_ky.Text <> "" Then mHoc_ky = cmbHoc_ky.SelectedValue
            If cmbNam_hoc.Text <> "" Then mNam_hoc = cmbNam_hoc.Text.Replace("'", "''")
            ' Only Tuan_thu values between the term's Tu_tuan and Den_tuan are returned; for
            ' example, Tu_tuan 1 and Den_tuan 20 keep weeks 1 to 20.
            mdtTuan_thu = SelectTable(" SELECT c.Tuan_thu as Value, c.Tuan_thu, a.ID_kh, c.Tu_ngay, c.Den_ngay FROM PLAN_KeHoachNam a" +
                                                                " JOIN  PLAN_KeHoachKy b ON b.Nam_hoc = a.Nam_hoc" +
                                                                " JOIN  PLAN_KeHoachTuan c ON c.ID_kh = a.ID_kh AND c.Tuan_thu >= b.Tu_tuan AND c.Tuan_thu <= b.Den_tuan " +
                                                                " WHERE a.Nam_hoc = '" & mNam_hoc & "' AND b.Hoc_ky = " & mHoc_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            If mdtTuan_thu.Rows.Count > 0 Then
                ' mID_kh is taken from the first returned row.
                mID_kh = mdtTuan_thu.Rows(0).Item("ID_kh")
                FillCombo(cmbTuan_thu, mdtTuan_thu)
                mLoadTuanThu = True
            Else
                ' An empty result still refills the combo, which removes the previous term's
                ' weeks, and mID_kh stays 0.
                FillCombo(cmbTuan_thu, mdtTuan_thu)
            End If
            Load()
            ' Stores the current term and year in the global variables after the grid reload.
            getGlobalHocKy = cmbHoc_ky.SelectedValue
            getGlobalNamHoc = cmbNam_hoc.SelectedValue
        Catch ex As Exception
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Also fires on room changes, which reapplies the same week's date range.
    ''' </summary>
    Private Sub cmbTuan_thu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTuan_thu.SelectedIndexChanged, cmbID_phong.SelectedIndexChanged
        Try
            If mLoadTuanThu And mID_kh > 0 Then
                Dim mTuan_thu As Integer = cmbTuan_thu.SelectedValue
                Dim mRow As DataRow() = mdtTuan_thu.Select("Tuan_thu = " & mTuan_thu)
                If mRow.Length > 0 Then
                    ' Widening both limits first stops a DateTimePicker error that occurs when
                    ' MaxDate would fall below the old MinDate. For example, moving from a later
                    ' week to an earlier one would otherwise set the new Den_ngay below the old
                    ' Tu_ngay.
                    dtpNgay.MaxDate = DateTime.Now.AddYears(2)
                    dtpNgay.MinDate = CDate("1970-01-01")
                    dtpNgay.MaxDate = mRow(0)("Den_ngay")
                    ' MinDate is set after MaxDate, so the new Tu_ngay is checked against the new
                    ' Den_ngay and not against an old limit.
                    dtpNgay.MinDate = mRow(0)("Tu_ngay")
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
