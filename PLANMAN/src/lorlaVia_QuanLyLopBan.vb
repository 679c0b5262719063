' Lists, adds, edits and deletes rows of PLAN_SuKienKhacLopTinChi_TC for one yearly plan (mID_kh),
' which is picked by choosing a semester and a school year. Changing either combo loads the
' semester's weeks into mdtTuan_thu, takes mID_kh from them, fills the week combo and reloads the
' grid through Load. Picking a week narrows dtpNgay to that week's dates. Add or Edit puts the
' form in edit mode and sets mEdit, and Save then runs an INSERT or an UPDATE. Visible_Button and
' Enabled_Control always switch together between browse mode and edit mode.
Imports System.Data.SqlClient
Imports ESSConnect
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid


Public Class lorlaVia_QuanLyLopBan
    ''' <summary>
    ''' Set only by the Add and Edit buttons; Save reads it to choose between UPDATE (true) and
    ''' INSERT (false).
    ''' </summary>
    Private mEdit As Boolean = False
    ''' <summary>
    ''' Stays 0 when no weeks match the chosen semester and year, so Load then filters the grid on
    ''' ID_kh = 0.
    ''' </summary>
    Private mID_kh As Integer = 0
    ''' <summary>
    ''' Week rows with Tu_ngay and Den_ngay, used by the week-change handler to bound the date
    ''' picker.
    ''' </summary>
    Dim mdtTuan_thu As DataTable
    ''' <summary>
    ''' True only after a week query returned rows, so the week handler does nothing while the week
    ''' combo is empty or being refilled.
    ''' </summary>
    Dim mLoadTuanThu As Boolean = False

#Region "Form Events..."

    Private Sub lorlaVia_QuanLyNgayBan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mdlCommon.Add_Hocky(cmbHoc_ky)
        mdlCommon.Add_Namhoc(cmbNam_hoc)
        mdlCommon.FillCombo(cmbID_lop, " SELECT ID_lop, Ten_lop FROM STU_Lop WHERE Ra_truong = 0")
        ' Runs with whatever mID_kh holds after the combos are filled.
        Load()
    End Sub

    Private Sub Load()
        Try
            Dim sSQL As String = ""
            ' Joins STU_Lop only to show the class name in the grid.
            sSQL = " SELECT a.*, b.Ten_lop FROM PLAN_SuKienKhacLopTinChi_TC a JOIN " & _
                    " STU_Lop b ON b.ID_lop = a.ID_lop " & _
                    " WHERE a.ID_kh = " & mID_kh

            Dim dt As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.Fast)

            ' If the query throws, the empty Catch leaves the grid showing its previous rows.
            grcDanhSach.DataSource = dt

        Catch ex As Exception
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

            'Hỏi trước khi xóa
            If Thongbao("Bạn có muốn xóa không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub

            Dim iID As Integer = 0

            ' With no focused row, this line throws and the Catch shows the message.
            iID = CInt(grvDanhSach.GetFocusedDataRow().Item("ID"))

            ' Only a positive ID is deleted, and only then is the grid reloaded and success shown.
            If iID > 0 Then
                Connect.Execute("DELETE PLAN_SuKienKhacLopTinChi_TC WHERE ID = " & iID)
                Load()
                Thongbao("Bạn đã xóa thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            If Not CheckInputData() Then Exit Sub

            ' These values are joined straight into the SQL text, so they must already be in SQL
            ' literal form; only Noi_dung has its apostrophes doubled for the N'' literal.
            Dim iTuan_thu As String = cmbTuan_thu.SelectedValue
            Dim iID_lop As String = cmbID_lop.SelectedValue
            ' Formatted year-month-day so the date string does not depend on the machine's
            ' culture.
            Dim sNgay As String = dtpNgay.Value.ToString("yyyy-MM-dd")
            Dim sNoi_dung As String = txtNoi_dung.Text.Replace("'", "''")
            Dim iTu_tiet As String = txtTu_tiet.Value
            Dim iDen_tiet As String = txtDen_tiet.Value

            If mEdit Then
                ' The row to update is whichever grid row has focus when Save is pressed, not
                ' necessarily the one that was focused when Edit was pressed.
                Dim iID As Integer = CInt(grvDanhSach.GetFocusedDataRow().Item("ID"))
                If iID > 0 Then

                    Connect.Execute("UPDATE PLAN_SuKienKhacLopTinChi_TC Set ID_kh = " & mID_kh & ", Tuan_thu = " & iTuan_thu & ", Ngay = '" & sNgay & "', Noi_dung = N'" & sNoi_dung & "'," & _
                                    " Tu_tiet = " & iTu_tiet & ", Den_tiet = " & iDen_tiet & ", ID_lop = " & iID_lop & " WHERE ID = " & iID)
                End If
            Else
                Connect.Execute("INSERT INTO PLAN_SuKienKhacLopTinChi_TC(ID_kh, Tuan_thu, Ngay, Noi_dung, Tu_tiet, Den_tiet, ID_lop)" & _
                                         " VALUES (" & mID_kh & ", " & iTuan_thu & ", '" & sNgay & "', N'" & sNoi_dung & "', " & iTu_tiet & ", " & iDen_tiet & ", " & iID_lop & ")")
            End If

            ' Browse mode comes back only on success; after an exception the form stays in edit
            ' mode so the user can correct the input and save again.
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
        Me.Close()
    End Sub

#End Region

#Region "Function..."

    ''' <summary>
    ''' Checks every required field before returning, so all empty ones are marked, and focus goes
    ''' to the first one in order (week, class, content).
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim ctrFocus As Control = Nothing

        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()

        If cmbTuan_thu.Text.Trim = "" Then
            SetErrPro(cmbTuan_thu, ErrorProvider1, "Bạn hãy nhập!", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = cmbTuan_thu
        End If

        If cmbID_lop.Text.Trim = "" Then
            SetErrPro(cmbID_lop, ErrorProvider1, "Bạn hãy nhập!", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = cmbID_lop
        End If

        If txtNoi_dung.Text.Trim = "" Then
            SetErrPro(txtNoi_dung, ErrorProvider1, "Bạn hãy nhập!", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = txtNoi_dung
        End If

        If ctrFocus IsNot Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ctrFocus.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' dtpNgay is not in this list, so the date picker stays usable in browse mode too.
    ''' </summary>
    Private Sub Enabled_Control(ByVal f As Boolean)
        cmbTuan_thu.Enabled = f
        cmbID_lop.Enabled = f
        txtNoi_dung.Enabled = f
        txtTu_tiet.Enabled = f
        txtDen_tiet.Enabled = f

    End Sub

    ''' <summary>
    ''' true gives browse mode (Add, Edit and Delete shown); false gives edit mode (only Save and
    ''' Cancel shown).
    ''' </summary>
    Private Sub Visible_Button(ByVal f As Boolean)
        cmdAdd.Visible = f
        cmdEdit.Visible = f
        cmdDelete.Visible = f
        cmdCancel.Visible = Not f
        cmdSave.Visible = Not f
    End Sub

    ''' <summary>
    ''' Resets the period boxes to 0 but leaves the date as it was.
    ''' </summary>
    Private Sub Clear_Control()
        cmbTuan_thu.SelectedIndex = -1
        cmbID_lop.SelectedIndex = -1
        txtNoi_dung.Text = ""
        txtTu_tiet.Value = 0
        txtDen_tiet.Value = 0

    End Sub

#End Region

    ''' <summary>
    ''' Copies the focused row into the editors. Setting cmbTuan_thu first runs its change handler,
    ''' which bounds dtpNgay to that week, so the date is assigned last. Errors, such as an empty
    ''' grid, are ignored.
    ''' </summary>
    Private Sub grvDanhSach_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles grvDanhSach.SelectionChanged
        Try

            cmbTuan_thu.SelectedValue = grvDanhSach.GetFocusedDataRow()("Tuan_thu").ToString()
            cmbID_lop.SelectedValue = grvDanhSach.GetFocusedDataRow()("ID_lop").ToString()
            txtNoi_dung.Text = grvDanhSach.GetFocusedDataRow()("Noi_dung").ToString()
            txtTu_tiet.Value = grvDanhSach.GetFocusedDataRow()("Tu_tiet").ToString
            txtDen_tiet.Value = grvDanhSach.GetFocusedDataRow()("Den_tiet").ToString
            dtpNgay.Value = CDate(grvDanhSach.GetFocusedDataRow()("Ngay"))

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shared by the semester and year combos, so a change to either one reloads the weeks and the
    ''' grid.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            mLoadTuanThu = False


            Dim iHoc_ky As Integer = 0
            Dim sNam_hoc As String = ""

            If cmbHoc_ky.Text <> "" Then
                iHoc_ky = cmbHoc_ky.SelectedValue
            End If
            If cmbNam_hoc.Text <> "" Then
                sNam_hoc = cmbNam_hoc.Text
            End If

            ' Returns the weeks of the year plan that fall inside the semester's Tu_tuan..Den_tuan
            ' range; for example, a semester covering weeks 1 to 20 gives 20 rows. Value repeats
            ' Tuan_thu so FillCombo can use it as the item value.
            Dim sSQL As String = " SELECT c.Tuan_thu as Value, c.Tuan_thu, a.ID_kh, c.Tu_ngay, c.Den_ngay" & _
                    " FROM PLAN_KeHoachNam a" & _
                    " JOIN  PLAN_KeHoachKy b ON b.Nam_hoc = a.Nam_hoc" & _
                    " JOIN  PLAN_KeHoachTuan c ON c.ID_kh = a.ID_kh AND c.Tuan_thu >= b.Tu_tuan AND c.Tuan_thu <= b.Den_tuan " & _
                    " WHERE a.Nam_hoc = '" & sNam_hoc.Replace("'", "''") & "' AND b.Hoc_ky = " & iHoc_ky

            mdtTuan_thu = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.Fast)
            If mdtTuan_thu.Rows.Count > 0 Then
                ' Taken from the first row returned.
                mID_kh = mdtTuan_thu.Rows(0).Item("ID_kh")
                FillCombo(cmbTuan_thu, mdtTuan_thu)
                mLoadTuanThu = True
            Else
                mID_kh = 0
                ' The combo is still refilled with the empty table so weeks from the previous
                ' selection do not remain.
                FillCombo(cmbTuan_thu, mdtTuan_thu)
            End If

            Load()

            ' Saves the current choice in the shared globals getGlobalHocKy and getGlobalNamHoc.
            getGlobalHocKy = cmbHoc_ky.SelectedValue
            getGlobalNamHoc = cmbNam_hoc.SelectedValue

        Catch ex As Exception

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Also runs on a class change, which re-applies the same week bounds.
    ''' </summary>
    Private Sub cmbTuan_thu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTuan_thu.SelectedIndexChanged, cmbID_lop.SelectedIndexChanged
        Try

            If mLoadTuanThu And mID_kh > 0 Then
                Dim iValue As Integer = CInt(cmbTuan_thu.SelectedValue)

                Dim drTuan_thu() As DataRow = mdtTuan_thu.Select("Tuan_thu = " & iValue)

                If drTuan_thu.Length > 0 Then
                    ' The picker is widened first because DateTimePicker throws when MaxDate is
                    ' set below the current MinDate. Example: going from week 5 to week 2 would
                    ' set MaxDate to the end of week 2 while MinDate is still the start of week 5,
                    ' which throws. With MinDate at 1970 that cannot happen, and setting MaxDate
                    ' before MinDate keeps the new range valid.
                    dtpNgay.MaxDate = Date.Now.AddYears(2)
                    dtpNgay.MinDate = CDate("1970-01-01")
                    dtpNgay.MaxDate = CDate(drTuan_thu(0).Item("Den_ngay"))
                    dtpNgay.MinDate = CDate(drTuan_thu(0).Item("Tu_ngay"))

                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
