' Maintains the rows of PLAN_SuKienKhacGiaoVienTinChi_TC that belong to one plan ID held in
' mID_kh. That ID is resolved from the selected semester and school year. Changing either combo
' queries that plan's weeks into mdtTuan_thu, takes mID_kh from the first row, refills the week
' combo and reloads the grid. Add and Edit unlock the inputs and swap the button sets. Save then
' validates the inputs, runs an INSERT or an UPDATE built as SQL text, locks the inputs again and
' reloads. Picking a grid row copies its values into the inputs, and picking a week limits the
' date picker to that week's dates.
Imports ESS.Objects
Imports ESSConnect
Imports ESSUtility
Imports ESS.Business
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.Repository
Imports System.Data.DataTable

Public Class lorlaVia_QuanLyGiaoVienBan
    ''' <summary>
    ''' Set by cmdAdd_Click (False) or cmdEdit_Click (True), and read by cmdSave_Click to choose
    ''' between UPDATE and INSERT.
    ''' </summary>
    Dim mEdit As Boolean = False
    ''' <summary>
    ''' Stays 0 until a week query returns rows. Load filters on it, so while it is 0 the grid only
    ''' shows rows whose ID_kh is 0.
    ''' </summary>
    Dim mID_kh As Integer = 0
    ''' <summary>
    ''' Week rows with their Tu_ngay and Den_ngay. They are kept so a week selection can look up its
    ''' date range without another query.
    ''' </summary>
    Dim mdtTuan_thu As DataTable
    ''' <summary>
    ''' True only when the last week query returned rows. It blocks the date-range handler while the
    ''' week combo is being emptied or refilled.
    ''' </summary>
    Dim mLoadTuanThu As Boolean = False
    Private Sub lorlaVia_QuanLyNgayBan_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        mdlCommon.Add_Hocky(cmbHoc_ky)
        mdlCommon.Add_Namhoc(cmbNam_hoc)
        ' Teachers with the codes ADMIN and QUAVEREX are left out of the selectable list.
        mdlCommon.FillCombo(cmbID_cb, " SELECT ID_cb, CONCAT(Ma_cb, ' | ', Ho_ten) FROM PLAN_GiaoVien WHERE Ma_cb NOT IN ('ADMIN','QUAVEREX')")
        ' Uses whatever mID_kh is set at this point. It is 0 unless filling the combos above
        ' already raised the semester/year handler.
        Load()
    End Sub

    Private Sub Load()
        Try
            Dim sSQl As String
            sSQl = " SELECT a.*, b.Ma_cb, b.Ho_ten " & _
                    "FROM PLAN_SuKienKhacGiaoVienTinChi_TC a JOIN " & _
                    " PLAN_GiaoVien b ON b.ID_cb = a.ID_cb " & _
                    " WHERE a.ID_kh = " & mID_kh
            ' The query passes a five-minute cache expiry setting to Connect.SelectTable.
            grcDanhSach.DataSource = Connect.SelectTable(sSQl, False, CacheConnect.CacheExpiryTime.FiveMinutes)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ' Add starts from empty inputs. mEdit = False makes the next Save insert a new row.
            Clear_Control()
            Visible_Button(False)
            Enabled_Control(True)
            mEdit = False
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' Edit keeps the values that the grid selection handler already copied into the
            ' inputs.
            Enabled_Control(True)
            Visible_Button(False)
            mEdit = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdXoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If Thongbao("Bạn có muốn xóa không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub
            Dim nId As Integer
            ' If no row is focused, this indexer throws. The error is caught below and shown as a
            ' message.
            nId = grvDanhSach.GetFocusedDataRow()("ID")
            ' A row ID that is not positive is skipped without any message.
            If nId > 0 Then
                Connect.Execute("DELETE PLAN_SuKienKhacGiaoVienTinChi_TC WHERE ID = " & nId)
                Load()
                Thongbao("Bạn đã xóa thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Not CheckInputData() Then Exit Sub
            ' Every value becomes text because it is joined straight into the SQL string.
            Dim Tuan_thu As String = cmbTuan_thu.SelectedValue
            Dim ID_cb As String = cmbID_cb.SelectedValue
            ' The date is written as ISO text, so a picker value of 5 March 2024 becomes
            ' '2024-03-05' whatever the UI culture is.
            Dim Ngay As String = dtpNgay.Value.ToString("yyyy-MM-dd")
            ' Single quotes are doubled so text such as O'Neil reaches the N'...' literal as
            ' O''Neil and stays inside it.
            Dim Noi_dung As String = txtNoi_dung.Text.Replace("'", "''")
            Dim Tu_tiet As String = txtTu_tiet.Value
            Dim Den_tiet As String = txtDen_tiet.Value
            If mEdit Then
                Dim nId_ngay As Integer
                Dim sSQL As String
                ' The update targets the row focused when Save is clicked, not necessarily the row
                ' that was focused when Edit was clicked.
                nId_ngay = grvDanhSach.GetFocusedDataRow()("ID")
                If nId_ngay > 0 Then
                    sSQL = "UPDATE PLAN_SuKienKhacGiaoVienTinChi_TC Set ID_kh = " & mID_kh & ", " & _
                                                                    "Tuan_thu = " & Tuan_thu & ", " & _
                                                                    "Ngay = '" & Ngay & "', " & _
                                                                    "Noi_dung = N'" & Noi_dung & "', " & _
                                                                    "Tu_tiet = " & Tu_tiet & ", " & _
                                                                    "Den_tiet = " & Den_tiet & ", " & _
                                                                    "ID_cb = '" & ID_cb & "' WHERE ID = " & nId_ngay
                    Connect.Execute(sSQL)

                End If

            Else
                Dim sSQL As String
                sSQL = "INSERT INTO PLAN_SuKienKhacGiaoVienTinChi_TC(ID_kh, Tuan_thu, Ngay, Noi_dung, Tu_tiet, Den_tiet, ID_cb) " & _
                            "VALUES (" & mID_kh & ", " & Tuan_thu & ", '" & Ngay & "', N'" & Noi_dung & "', " & Tu_tiet & ", " & Den_tiet & ", '" & ID_cb & "')"
                Connect.Execute(sSQL)
            End If
            ' Returns the form to browse mode only after the write succeeds. On an error the
            ' inputs stay open for correction.
            Visible_Button(True)
            Enabled_Control(False)
            Load()
            Thongbao("Thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            Visible_Button(True)
            Enabled_Control(False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub


    ''' <summary>
    ''' Only the week, teacher and content fields are required. The period numbers and the date are
    ''' not checked here. obj keeps the first failing control, in top-to-bottom order, so focus
    ''' lands on the topmost problem.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim obj As Control = Nothing
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()
        If cmbTuan_thu.Text.Trim = "" Then
            SetErrPro(cmbTuan_thu, ErrorProvider1, "Bạn hãy nhập!", ErrorIconAlignment.MiddleLeft)
            If obj Is Nothing Then obj = cmbTuan_thu
        End If
        If cmbID_cb.Text.Trim = "" Then
            SetErrPro(cmbID_cb, ErrorProvider1, "Bạn hãy nhập!", ErrorIconAlignment.MiddleLeft)
            If obj Is Nothing Then obj = cmbID_cb
        End If
        If txtNoi_dung.Text.Trim = "" Then
            SetErrPro(txtNoi_dung, ErrorProvider1, "Bạn hãy nhập!", ErrorIconAlignment.MiddleLeft)
            If obj Is Nothing Then obj = txtNoi_dung
        End If

        If obj Is Nothing Then
            Return True
        End If
        Beep()
        Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        obj.Focus()
        Return False
    End Function


    ''' <summary>
    ''' dtpNgay is not toggled here, so the date picker stays editable in both modes.
    ''' </summary>
    Private Sub Enabled_Control(ByVal f As Boolean)
        cmbTuan_thu.Enabled = f
        cmbID_cb.Enabled = f
        txtNoi_dung.Enabled = f
        txtTu_tiet.Enabled = f
        txtDen_tiet.Enabled = f
    End Sub

    ''' <summary>
    ''' True means browse mode with Add/Edit/Delete shown. False means edit mode with only Save and
    ''' Cancel shown.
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
        cmbID_cb.SelectedIndex = -1
        txtNoi_dung.Text = ""
        txtTu_tiet.Value = 0
        txtDen_tiet.Value = 0
    End Sub


    Private Sub grvDanhSach_SelectionChanged(ByVal sender As Object, ByVal e As DevExpress.Data.SelectionChangedEventArgs) _
    Handles grvDanhSach.SelectionChanged
        Try
            ' The assignments run in order, so a failure skips all later fields, the date
            ' included. The empty Catch then leaves the inputs partly updated.
            cmbTuan_thu.SelectedValue = grvDanhSach.GetFocusedDataRow()("Tuan_thu").ToString
            cmbID_cb.SelectedValue = grvDanhSach.GetFocusedDataRow()("ID_cb").ToString
            txtNoi_dung.Text = grvDanhSach.GetFocusedDataRow()("Noi_dung").ToString
            ' A DBNull period becomes an empty string here, and CDec("") throws.
            txtTu_tiet.Value = CDec(grvDanhSach.GetFocusedDataRow()("Tu_tiet").ToString)
            txtDen_tiet.Value = CDec(grvDanhSach.GetFocusedDataRow()("Den_tiet").ToString)
            dtpNgay.Value = CDate(grvDanhSach.GetFocusedDataRow()("Ngay"))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' One handler serves both the semester and year combos. The flags are reset first so the week
    ''' handler ignores the events raised while the week combo is refilled.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            mLoadTuanThu = False
            mID_kh = 0
            Dim nHocKy As Integer = 0
            Dim sNam_hoc As String = ""
            'LOAD COMBO TUẦN THỨ
            If cmbHoc_ky.Text <> "" Then
                nHocKy = cmbHoc_ky.SelectedValue
            End If
            If cmbNam_hoc.Text <> "" Then
                sNam_hoc = cmbNam_hoc.Text.Replace("'", "''")
            End If
            Dim sSQL As String
            ' Keeps only weeks inside the semester's Tu_tuan–Den_tuan span. For example, a
            ' semester with weeks 1–20 keeps only rows with Tuan_thu from 1 to 20.
            sSQL = " SELECT c.Tuan_thu as Value, c.Tuan_thu, a.ID_kh, c.Tu_ngay, c.Den_ngay " & _
                    "FROM PLAN_KeHoachNam a JOIN " & _
                    " PLAN_KeHoachKy b ON b.Nam_hoc = a.Nam_hoc JOIN " & _
                    " PLAN_KeHoachTuan c ON c.ID_kh = a.ID_kh AND c.Tuan_thu >= b.Tu_tuan AND c.Tuan_thu <= b.Den_tuan " & _
                    " WHERE a.Nam_hoc = '" & sNam_hoc & "' AND b.Hoc_ky = " & nHocKy
            mdtTuan_thu = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            If mdtTuan_thu.Rows.Count > 0 Then
                ' The plan ID is taken from the first returned row.
                mID_kh = mdtTuan_thu.Rows(0)("ID_kh")
                mdlCommon.FillCombo(cmbTuan_thu, mdtTuan_thu)
                mLoadTuanThu = True
            Else
                ' An empty result still refills the combo, clearing the old weeks, and leaves
                ' mID_kh at 0.
                mdlCommon.FillCombo(cmbTuan_thu, mdtTuan_thu)
            End If
            Load()
            'GÁN LẠI VÀO BIẾN MODULE
            getGlobalHocKy = cmbHoc_ky.SelectedValue
            getGlobalNamHoc = cmbNam_hoc.SelectedValue
        Catch ex As Exception

        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Also fires when the teacher combo changes, so the date range is reapplied from the currently
    ''' selected week.
    ''' </summary>
    Private Sub cmbTuan_thu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTuan_thu.SelectedIndexChanged, cmbID_cb.SelectedIndexChanged
        Try
            If mLoadTuanThu And mID_kh > 0 Then
                Dim nTuanThu As Integer = cmbTuan_thu.SelectedValue
                Dim dr() As DataRow
                dr = mdtTuan_thu.Select("Tuan_thu = " & nTuanThu)
                If dr.Length > 0 Then
                    ' The limits are widened before the new ones are set because DateTimePicker
                    ' throws when MinDate would exceed MaxDate. For example, going from week Jan
                    ' 1–7 to Mar 3–9, setting MinDate to Mar 3 while MaxDate is still Jan 7 would
                    ' fail. Widening first lets MaxDate = Mar 9 and then MinDate = Mar 3 go
                    ' through in turn.
                    dtpNgay.MaxDate = DateTime.Now.AddYears(2)
                    dtpNgay.MinDate = "1970-01-01"
                    dtpNgay.MaxDate = dr(0)("Den_ngay")
                    dtpNgay.MinDate = dr(0)("Tu_ngay")
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
