' A form that lists, adds, edits and deletes rows of PLAN_SuKienKhacTinChi_TC belonging to one
' ID_kh. Picking a term and year runs a query that fills cmbTuan_thu with that term's weeks and
' sets mID_kh from the first row; the grid then reloads for that mID_kh. Choosing a week limits
' dtpNgay to that week's Tu_ngay–Den_ngay range. Add and Edit switch the form into entry mode and
' set mEdit, which Save reads to choose between UPDATE and INSERT. Save and Cancel return the form
' to browse mode.
Imports ESS.Business
Imports ESSConnect
Imports ESS.Objects

Public Class lorlaVia_QuanLyNgayBan
    ''' <summary>
    ''' Set to False by Add and True by Edit; Save reads it to choose UPDATE on the focused row or
    ''' INSERT of a new row.
    ''' </summary>
    Private mEdit As Boolean = False
    ''' <summary>
    ''' Stays 0 until a term/year query returns weeks; with 0, Load filters the grid on ID_kh = 0
    ''' and Save writes 0 as ID_kh.
    ''' </summary>
    Private mID_kh As Integer = 0
    ''' <summary>
    ''' The week rows from the last term/year query, kept so the week handler can look up each
    ''' week's date range without querying again.
    ''' </summary>
    Private mdtTuan_thu As DataTable
    ''' <summary>
    ''' Keeps cmbTuan_thu_SelectedIndexChanged idle while the week list is being rebound, and while
    ''' no weeks were found.
    ''' </summary>
    Private mLoadTuanThu As Boolean = False

    Private Sub lorlaVia_QuanLyNgayBan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
        ' Runs after both combos are filled, using whatever mID_kh their change handler has set by
        ' then.
        Load()
    End Sub

    Private Sub Load()
        Try
            Dim dt As DataTable = Connect.SelectTable("SELECT * FROM PLAN_SuKienKhacTinChi_TC WHERE ID_kh = " & mID_kh, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            grcDanhSach.DataSource = dt
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Try
            ' dtpNgay is not cleared, so a new row starts on the date last shown.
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
            ' Fields are not reloaded here; editing starts from the values SelectionChanged last
            ' copied from the focused row.
            Enabled_Control(True)
            Visible_Button(False)

            mEdit = True

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdXoa_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        Try
            If (Thongbao("Bạn có muốn xóa không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter)) = MsgBoxResult.No Then Exit Sub

            ' If no row is focused, reading the ID fails, and the Catch shows the error instead of
            ' deleting anything.
            Dim ID As Integer = CInt(grvDanhSach.GetFocusedDataRow().Item("ID"))
            If ID > 0 Then
                Connect.Execute("DELETE PLAN_SuKienKhacTinChi_TC WHERE ID = " & ID)

                Load()

                Thongbao("Bạn đã xóa thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            If CheckInputData() = False Then Exit Sub

            ' These values are joined straight into the SQL text. Single quotes in Noi_dung are
            ' doubled and the N prefix keeps Unicode text. The fixed yyyy-MM-dd format keeps the
            ' date independent of the machine's culture.
            Dim Tuan_thu As String = cmbTuan_thu.SelectedValue
            Dim Ngay As String = dtpNgay.Value.ToString("yyyy-MM-dd")
            Dim Noi_dung As String = txtNoi_dung.Text.Replace("'", "''")
            Dim Tu_tiet As String = txtTu_tiet.Value
            Dim Den_tiet As String = txtDen_tiet.Value

            If mEdit Then
                ' The row updated is the one focused when Save is clicked, not necessarily the one
                ' focused when Edit was clicked.
                Dim ID As Integer = CInt(grvDanhSach.GetFocusedDataRow().Item("ID"))
                If ID > 0 Then
                    Connect.Execute("UPDATE PLAN_SuKienKhacTinChi_TC SET ID_kh = " & mID_kh & ", Tuan_thu = " & Tuan_thu & ", Ngay = '" & Ngay & "', Noi_dung = N'" & Noi_dung & "', Tu_tiet = " & Tu_tiet & ", Den_tiet = " & Den_tiet & " WHERE ID = " & ID)
                End If
            Else
                Connect.Execute("INSERT INTO PLAN_SuKienKhacTinChi_TC(ID_kh, Tuan_thu, Ngay, Noi_dung, Tu_tiet, Den_tiet) VALUES (" & mID_kh & ", " & Tuan_thu & ", '" & Ngay & "', N'" & Noi_dung & "', " & Tu_tiet & ", " & Den_tiet & ")")
            End If

            ' Browse mode comes back only after a successful write; if the SQL fails, the Catch
            ' leaves the form in entry mode so the input can be corrected.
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

    ''' <summary>
    ''' Checks every rule before returning, so each bad field gets an error icon, and focus goes to
    ''' the first one found. For example, if both fields are empty, both get icons and txtNoi_dung
    ''' gets focus.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim frm As Control
        frm = Nothing
        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()

        If txtNoi_dung.Text.Trim() = "" Then
            SetErrPro(txtNoi_dung, ErrorProvider1, "Bạn hãy nhập loại quỹ học bổng !", ErrorIconAlignment.MiddleLeft)
            If frm Is Nothing Then frm = txtNoi_dung
        End If

        If cmbTuan_thu.SelectedIndex = -1 Then
            SetErrPro(cmbTuan_thu, ErrorProvider1, "Bạn hãy chọn tuần thứ !", ErrorIconAlignment.MiddleLeft)
            If frm Is Nothing Then frm = cmbTuan_thu
        End If

        If Not frm Is Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData = False
            frm.Focus()
        Else
            CheckInputData = True
        End If
    End Function

    ''' <summary>
    ''' dtpNgay is left out here, so the date stays editable in both modes.
    ''' </summary>
    Private Sub Enabled_Control(f As Boolean)
        cmbTuan_thu.Enabled = f
        txtNoi_dung.Enabled = f
        txtTu_tiet.Enabled = f
        txtDen_tiet.Enabled = f
    End Sub

    ''' <summary>
    ''' Visible_Button(True) is browse mode: Add, Edit and Delete are shown, and Save and Cancel are
    ''' hidden. False reverses this.
    ''' </summary>
    Private Sub Visible_Button(f As Boolean)
        cmdAdd.Visible = f
        cmdEdit.Visible = f
        cmdDelete.Visible = f
        cmdCancel.Visible = Not f
        cmdSave.Visible = Not f
    End Sub

    Private Sub Clear_Control()
        cmbTuan_thu.SelectedIndex = -1
        txtNoi_dung.Text = ""
        txtTu_tiet.Value = 0
        txtDen_tiet.Value = 0
    End Sub

    ''' <summary>
    ''' Copies the focused row into the editor. Any error, for example when no row is focused, is
    ''' ignored and the fields keep their old values.
    ''' </summary>
    Private Sub grvDanhSach_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles grvDanhSach.SelectionChanged
        Try
            cmbTuan_thu.SelectedValue = grvDanhSach.GetFocusedDataRow().Item("Tuan_thu").ToString()
            txtNoi_dung.Text = grvDanhSach.GetFocusedDataRow().Item("Noi_dung").ToString()
            txtTu_tiet.Value = CDec(grvDanhSach.GetFocusedDataRow().Item("Tu_tiet").ToString())
            txtDen_tiet.Value = CDec(grvDanhSach.GetFocusedDataRow().Item("Den_tiet").ToString())
            dtpNgay.Value = CDate(grvDanhSach.GetFocusedDataRow().Item("Ngay"))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbHoc_ky_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            ' Cleared before FillCombo rebinds the week combo, so the week handler does not act on
            ' a half-loaded list.
            mLoadTuanThu = False

            Dim Hoc_ky As Integer = 0
            Dim Nam_hoc = ""
            If cmbHoc_ky.Text <> "" Then Hoc_ky = cmbHoc_ky.SelectedValue
            If cmbNam_hoc.Text <> "" Then Nam_hoc = cmbNam_hoc.Text

            mdtTuan_thu = Connect.SelectTable(" SELECT c.Tuan_thu as Value, c.Tuan_thu, a.ID_kh, c.Tu_ngay, c.Den_ngay" &
                                            " FROM PLAN_KeHoachNam a" &
                                            " JOIN  PLAN_KeHoachKy b ON b.Nam_hoc = a.Nam_hoc" &
                                            " JOIN  PLAN_KeHoachTuan c ON c.ID_kh = a.ID_kh AND c.Tuan_thu >= b.Tu_tuan AND c.Tuan_thu <= b.Den_tuan" &
                                            "  WHERE a.Nam_hoc = '" & Nam_hoc.Replace("'", "''") & "' AND b.Hoc_ky = " & Hoc_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            If mdtTuan_thu.Rows.Count > 0 Then
                ' mID_kh comes from the first returned row, and the grid is reloaded for it below.
                mID_kh = mdtTuan_thu.Rows(0).Item("ID_kh")
                FillCombo(cmbTuan_thu, mdtTuan_thu)
                mLoadTuanThu = True
            Else
                mID_kh = 0
                cmbTuan_thu.DataSource = Nothing
            End If

            Load()
            ' Stores the current term and year in mdlCommon's shared properties for the rest of
            ' the program.
            mdlCommon.getGlobalHocKy = cmbHoc_ky.SelectedValue
            mdlCommon.getGlobalNamHoc = cmbNam_hoc.SelectedValue
        Catch ex As Exception

        Finally
        End Try
    End Sub

    Private Sub cmbTuan_thu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTuan_thu.SelectedIndexChanged
        Try
            If mLoadTuanThu And mID_kh > 0 Then
                Dim Tuan_thu As Integer = cmbTuan_thu.SelectedValue
                Dim FillterData As DataRow() = mdtTuan_thu.Select("Tuan_thu = " & Tuan_thu)
                If FillterData.Length > 0 Then
                    ' The range is first widened because DateTimePicker rejects a MaxDate below
                    ' the current MinDate. For example, moving from a week of 10–16 Mar to one of
                    ' 1–7 Mar would fail when MaxDate is set to 7 Mar while MinDate is still 10
                    ' Mar. After widening, setting MaxDate first and then MinDate works in both
                    ' directions.
                    dtpNgay.MaxDate = Date.Now.AddYears(2)
                    dtpNgay.MinDate = CDate("1970-01-01")

                    dtpNgay.MaxDate = FillterData(0).Item("Den_ngay")
                    dtpNgay.MinDate = FillterData(0).Item("Tu_ngay")
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
