' A dialog that creates or edits one registration period, opened empty or with an existing
' DataRow. Load fills the lookups and, for an existing row, copies its values in and locks
' semester, school year and batch. In automatic mode, picking a date looks up the matching plan
' year and week, and those lookups cascade into the custom start and end dates. Save validates
' with CheckData, then inserts or updates depending on whether a row was passed in. Tag is False
' until a save succeeds, and it is set to True just before closing.
Imports DevExpress.XtraEditors
Public Class lorlaVia_DotDangKyNew
    Private mcls As ESS.Bussines.HocKyDangKy_Bussines
    ''' <summary>
    ''' The row being edited. Nothing means a new record, which decides both whether Load prefills
    ''' the form and whether save inserts or updates.
    ''' </summary>
    Private mdr As DataRow = Nothing
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Edit mode: the row is kept so Load can prefill from it and save can take its Ky_dang_ky key.
    ''' </summary>
    Public Sub New(dr As DataRow)
        ' This call is required by the designer.
        InitializeComponent()
        mdr = dr
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' The lookups are filled before any EditValue is assigned, so the keys copied from the row
    ''' have items to match.
    ''' </summary>
    Private Sub lorlaVia_DotDangKy_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Tag = False
            FillLuHocKy(luHocKy)
            FillLuNamHoc(luNamHoc)
            FillLuDot(luDot)
            FillLuNam(luTuNam)
            FillLuNam(luDenNam)

            ' Only active classifications are listed, and the result is cached for five minutes.
            Dim dtPhanLoai = ESSConnect.Connect.SelectTable("SELECT ID_phan_loai, Ten_phan_loai from dmPhanLoaiKyDangKy WHERE isActive = 1", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            luID_phan_loai.Properties.DataSource = dtPhanLoai

            If mdr IsNot Nothing Then
                If mdr("Hoc_ky").ToString <> "" Then
                    luHocKy.EditValue = CInt(mdr("Hoc_ky"))
                    luHocKy.Enabled = False
                End If
                If mdr("Nam_hoc").ToString <> "" Then
                    ' For a value such as "2023-2024", splitting on "-" keeps 2023 as the lookup
                    ' key.
                    luNamHoc.EditValue = CInt(mdr("Nam_hoc").ToString.Split("-"c)(0))
                    luNamHoc.Enabled = False
                End If
                If mdr("Dot").ToString <> "" Then
                    luDot.EditValue = CInt(mdr("Dot"))
                    luDot.Enabled = False
                End If
                ' Setting the automatic pickers fires their ValueChanged handlers, so the stored
                ' dates are turned into year and week selections and from there into the custom
                ' dates.
                If mdr("Tu_ngay").ToString <> "" Then dtpTuNgayAuto.Value = CDate(mdr("Tu_ngay").ToString)
                If mdr("Den_ngay").ToString <> "" Then dtpDenNgayAuto.Value = CDate(mdr("Den_ngay").ToString)
                ' These flags are not guarded for empty values. A failed conversion goes to the
                ' Catch, leaving the later fields unset.
                chkChon_dang_ky.Checked = CBool(mdr("Chon_dang_ky").ToString)
                chkHoc_tu_nguyen.Checked = CBool(mdr("Hoc_tu_nguyen"))
                chkKy_phu.Checked = CBool(mdr("Ky_phu"))
                txtMo_ta_chi_tiet.Text = mdr("Mo_ta_chi_tiet").ToString
                ' These columns are read only when the source table has them.
                If mdr.Table.Columns.Contains("Khoa_xep_TKB") Then chkKhoaXepTKB.Checked = CBool(mdr("Khoa_xep_TKB").ToString)
                If mdr.Table.Columns.Contains("ID_phan_loai") Then luID_phan_loai.EditValue = CInt(mdr("ID_phan_loai"))
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Only rdAuto's change is handled. SetControl reads both radios' states itself.
    ''' </summary>
    Private Sub rdAuto_CheckedChanged(sender As Object, e As EventArgs) Handles rdAuto.CheckedChanged
        SetControl()
    End Sub
    ''' <summary>
    ''' Automatic mode enables only the two automatic pickers, and custom mode enables the year and
    ''' week lookups and date pickers. If neither radio is checked, all of them are disabled.
    ''' </summary>
    Private Sub SetControl()
        dtpTuNgayAuto.Enabled = rdAuto.Checked
        dtpDenNgayAuto.Enabled = rdAuto.Checked

        luTuNam.Enabled = rdTuyChinh.Checked
        luTuTuan.Enabled = rdTuyChinh.Checked
        luDenNam.Enabled = rdTuyChinh.Checked
        luDenTuan.Enabled = rdTuyChinh.Checked
        dtpTuNgay.Enabled = rdTuyChinh.Checked
        dtpDenNgay.Enabled = rdTuyChinh.Checked
    End Sub
    ''' <summary>
    ''' Choosing a year reloads that year's weeks and clears the week. Clearing it runs the week
    ''' handler's fallback, so year 2024 puts dtpTuNgay at 2024-01-01.
    ''' </summary>
    Private Sub luTuNam_EditValueChanged(sender As Object, e As EventArgs) Handles luTuNam.EditValueChanged
        Try
            If IsNumeric(luTuNam.EditValue) Then
                FillLuTuanThu(luTuTuan, luTuNam.EditValue.ToString)
                luTuTuan.EditValue = Nothing
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub luTuTuan_EditValueChanged(sender As Object, e As EventArgs) Handles luTuTuan.EditValueChanged
        Try
            If IsNumeric(luTuTuan.EditValue) Then
                ' The start date comes from the Tu_ngay column of the chosen week's data row.
                dtpTuNgay.Value = CDate(luTuTuan.GetSelectedDataRow()("Tu_ngay").ToString)
            Else
                dtpTuNgay.Value = CDate(luTuNam.EditValue & "-01-01")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors the start side for the end year and week.
    ''' </summary>
    Private Sub luDenNam_EditValueChanged(sender As Object, e As EventArgs) Handles luDenNam.EditValueChanged
        Try
            If IsNumeric(luDenNam.EditValue) Then
                FillLuTuanThu(luDenTuan, luDenNam.EditValue.ToString)
                luDenTuan.EditValue = Nothing
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub luDenTuan_EditValueChanged(sender As Object, e As EventArgs) Handles luDenTuan.EditValueChanged
        Try
            If IsNumeric(luDenTuan.EditValue) Then
                ' The end date comes from the chosen week's Den_ngay. Without a week it falls back
                ' to January 1 of the end year, as on the start side.
                dtpDenNgay.Value = CDate(luDenTuan.GetSelectedDataRow()("Den_ngay").ToString)
            Else
                dtpDenNgay.Value = CDate(luDenNam.EditValue & "-01-01")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub dtpTuNgayAuto_ValueChanged(sender As Object, e As EventArgs) Handles dtpTuNgayAuto.ValueChanged
        Try
            GetValueAuto(dtpTuNgayAuto.Value, luTuNam, luTuTuan)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub dtpDenNgayAuto_ValueChanged(sender As Object, e As EventArgs) Handles dtpDenNgayAuto.ValueChanged
        Try
            GetValueAuto(dtpDenNgayAuto.Value, luDenNam, luDenTuan)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Finds one week-plan row whose range, compared as dates, contains Ngay. The year comes from
    ''' the first four characters of the plan's Nam_hoc. The year is assigned before the week
    ''' because the year handler clears the week; the week assignment then fires its handler, which
    ''' sets the custom date.
    ''' </summary>
    Private Sub GetValueAuto(Ngay As Date, luNam As LookUpEdit, luTuan As LookUpEdit)
        Try
            Dim dt = ESSConnect.Connect.SelectTable("SELECT TOP 1 LEFT(a.Nam_hoc,4) AS Nam, b.* FROM PLAN_KeHoachNam a JOIN PLAN_KeHoachTuan b ON b.ID_kh = a.ID_kh WHERE '" & ConvertDateToStringSql(CStr(Ngay)) & "' BETWEEN CONVERT(date,b.Tu_ngay) AND Convert(date, b.Den_ngay)", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            If dt.Rows.Count > 0 Then
                luNam.EditValue = dt.Rows(0)("Nam")
                luTuan.EditValue = dt.Rows(0)("Tuan_thu")
            Else
                ' No matching week: only a message is shown, and both lookups keep their previous
                ' values.
                Thongbao("Giá trị ngày không phù hợp dữ liệu tiến độ đã có trong hệ thống, hãy chắc chắn ngày bạn nhập là chính xác", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The saved dates and weeks are read from the custom controls, not the automatic pickers.
    ''' Automatic mode reaches them only through the cascade.
    ''' </summary>
    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            If CheckData() = True Then
                mcls = New ESS.Bussines.HocKyDangKy_Bussines
                Dim obj = New ESS.Objects.ESSHocKyDangKy
                obj.Dot = CInt(luDot.EditValue)
                ' An empty semester is saved as 0.
                If IsNumeric(luHocKy.EditValue) Then obj.Hoc_ky = CInt(luHocKy.EditValue) Else obj.Hoc_ky = 0
                ' The school year is saved as the lookup's display text, not its key.
                obj.Nam_hoc = luNamHoc.Text
                obj.Tu_ngay = dtpTuNgay.Value
                obj.Den_ngay = dtpDenNgay.Value
                obj.Ky_phu = chkKy_phu.Checked
                ' An empty week or year lookup holds Nothing, which CInt turns into 0.
                obj.Tu_tuan = CInt(luTuTuan.EditValue)
                obj.Den_tuan = CInt(luDenTuan.EditValue)
                obj.Ky_phu = chkKy_phu.Checked
                obj.Hoc_tu_nguyen = chkHoc_tu_nguyen.Checked
                obj.Hoc_tu_nguyen = chkHoc_tu_nguyen.Checked
                obj.Chon_dang_ky = chkChon_dang_ky.Checked
                obj.Khoa_xep_TKB = chkKhoaXepTKB.Checked
                obj.Mo_ta_chi_tiet = txtMo_ta_chi_tiet.Text.Trim
                obj.Tu_nam = CInt(luTuNam.EditValue)
                obj.Den_nam = CInt(luDenNam.EditValue)
                ' With no classification chosen, ID_phan_loai keeps the object's default.
                If IsNumeric(luID_phan_loai.EditValue) Then obj.ID_phan_loai = CInt(luID_phan_loai.EditValue)

                Dim ret As Integer = 0
                ' New records are inserted. Existing ones are updated using the key taken from the
                ' original row.
                If mdr Is Nothing Then
                    ret = mcls.ThemMoi_ESSHocKyDangKyVALLALIN(obj)
                Else
                    obj.Ky_dang_ky = CInt(mdr("Ky_dang_ky"))
                    mcls.CapNhat_ESSHocKyDangKyVALLALIN(obj)
                End If
                ' Tag becomes True only on this success path. Any exception above leaves it False
                ' and the form open.
                Me.Tag = True
                Me.Close()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Checks every rule instead of stopping at the first failure, marking each invalid control
    ''' through SetErrPro. It remembers the first failing control for focus and returns True only
    ''' when none failed.
    ''' </summary>
    Private Function CheckData() As Boolean
        Dim _control As Control = Nothing

        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()

        If luNamHoc.Text.Trim = "" Then
            SetErrPro(luNamHoc, ErrorProvider1, "Bạn hãy chọn năm học !", ErrorIconAlignment.MiddleLeft)
            If _control Is Nothing Then _control = luNamHoc
        End If

        If luDot.Text.Trim = "" Then
            SetErrPro(luDot, ErrorProvider1, "Bạn hãy chọn đợt đăng ký !", ErrorIconAlignment.MiddleLeft)
            If _control Is Nothing Then _control = luDot
        End If

        If IsDate(dtpTuNgay.Value) = False Then
            SetErrPro(dtpTuNgay, ErrorProvider1, "Bạn hãy chọn ngày bắt đầu !", ErrorIconAlignment.MiddleLeft)
            If _control Is Nothing Then _control = dtpTuNgay
        End If

        If IsDate(dtpDenNgay.Value) = False Then
            SetErrPro(dtpDenNgay, ErrorProvider1, "Bạn hãy chọn ngày kết thúc !", ErrorIconAlignment.MiddleLeft)
            If _control Is Nothing Then _control = dtpDenNgay
        End If

        ' For example, a start of 10 March and an end of 1 March marks both pickers, and focus
        ' goes to the start picker unless an earlier check already failed.
        If IsDate(dtpTuNgay.Value) And IsDate(dtpDenNgay.Value) Then
            If dtpTuNgay.Value > dtpDenNgay.Value Then
                SetErrPro(dtpTuNgay, ErrorProvider1, "Bạn hãy chọn ngày bắt đầu trước ngày kết thúc !", ErrorIconAlignment.MiddleLeft)
                If _control Is Nothing Then _control = dtpTuNgay

                SetErrPro(dtpDenNgay, ErrorProvider1, "Bạn hãy chọn ngày kết thúc phải sau ngày bắt đầu !", ErrorIconAlignment.MiddleLeft)
                If _control Is Nothing Then _control = dtpDenNgay
            End If
        End If

        If _control Is Nothing Then Return True

        ' Reached only when at least one check failed. The user is alerted, and focus moves to the
        ' first bad control.
        Beep()
        mdlMsg.Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        _control.Focus()
        Return False
    End Function

    ''' <summary>
    ''' Delete clears the semester lookup, and an empty semester is then saved as 0.
    ''' </summary>
    Private Sub luHocKy_KeyDown(sender As Object, e As KeyEventArgs) Handles luHocKy.KeyDown
        If e.KeyCode = Keys.Delete Then luHocKy.EditValue = Nothing
    End Sub

    ''' <summary>
    ''' Delete clears the school year, which then fails the check in CheckData.
    ''' </summary>
    Private Sub luNamHoc_KeyDown(sender As Object, e As KeyEventArgs) Handles luNamHoc.KeyDown
        If e.KeyCode = Keys.Delete Then luNamHoc.EditValue = Nothing
    End Sub

    ''' <summary>
    ''' Delete clears the batch, which then fails CheckData's batch check.
    ''' </summary>
    Private Sub luDot_KeyDown(sender As Object, e As KeyEventArgs) Handles luDot.KeyDown
        If e.KeyCode = Keys.Delete Then luDot.EditValue = Nothing
    End Sub
End Class
