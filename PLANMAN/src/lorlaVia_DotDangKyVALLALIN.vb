' Form for creating or editing a registration period: a semester, school year, batch, week range,
' start and end dates, several flags and a description. On save, btnLuu_Click builds an
' ESSHocKyDangKy item and does one of three things: inserts it, updates an existing one after the
' user confirms, or updates the row passed to the constructor. It then writes Khoa_xep_TKB with a
' direct UPDATE. Choosing a semester and year looks up the semester plan, which selects the
' year-plan combos, refills the week combos and preselects the week bounds. Three Boolean flags
' stop these chained handlers from firing while combos are being filled.
Imports DevExpress.XtraEditors
Imports ESS.Bussines

Public Class lorlaVia_DotDangKyVALLALIN
    Private mcls As HocKyDangKy_Bussines
    ''' <summary>
    ''' Stays False until Load has bound the combos, so the semester/year handler ignores selection
    ''' events raised during the first fill.
    ''' </summary>
    Private mLoaderHocKyNamHoc As Boolean = False
    ''' <summary>
    ''' Turned off while the semester handler refills and preselects the week combos, so those
    ''' programmatic selections do not overwrite the date pickers.
    ''' </summary>
    Private mLoaderTuDenTuan As Boolean = False
    ''' <summary>
    ''' Row being edited; Nothing means the form creates a new record.
    ''' </summary>
    Private mdr As DataRow = Nothing
    ''' <summary>
    ''' Week bounds read from PLAN_KeHoachKy for the chosen semester, used to preselect the week
    ''' combos; 0 means no bound was found.
    ''' </summary>
    Private mTu_tuan As Integer = 0, mDen_tuan As Integer = 0
    Public Sub New()
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Edit mode: the row must contain the columns read in Load, and Ky_dang_ky is needed on save.
    ''' </summary>
    Public Sub New(dr As DataRow)
        InitializeComponent()
        mdr = dr
    End Sub

    Private Sub lorlaVia_DotDangKy_Load(sender As Object, e As EventArgs) Handles Me.Load
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
        Add_Dot(cmbDot)
        mdlCommon.FillCombo(cmbTuNam, "SELECT ID_kh, LEFT(Nam_hoc, 4) AS Nam FROM PLAN_KeHoachNam")
        mdlCommon.FillCombo(cmbDenNam, "SELECT ID_kh, LEFT(Nam_hoc, 4) AS Nam FROM PLAN_KeHoachNam")
        ' Enabled only after every combo is filled, so the explicit handler call below does real
        ' work.
        mLoaderHocKyNamHoc = True
        ' Tag 0 tells the caller nothing was saved; btnLuu_Click sets it to 1.
        Me.Tag = 0
        If mdr IsNot Nothing Then
            If mdr("Hoc_ky").ToString <> "" Then
                cmbHoc_ky.SelectedValue = mdr("Hoc_ky")
            End If
            ' Semester and year are locked in edit mode, so only the other fields of that record
            ' can change.
            cmbHoc_ky.Enabled = False
            If mdr("Nam_hoc").ToString <> "" Then
                cmbNam_hoc.Text = mdr("Nam_hoc")
            End If
            cmbNam_hoc.Enabled = False
            ' Called directly once both semester and year are set, so the year plans and week
            ' lists match them; the row's own values below then override those defaults.
            cmbHoc_ky_SelectedIndexChanged(Nothing, Nothing)
            If mdr("Tu_nam").ToString <> "" Then
                cmbTuNam.Text = mdr("Tu_nam")
            End If
            If mdr("Den_nam").ToString <> "" Then
                cmbDenNam.Text = mdr("Den_nam")
            End If
            If mdr("Dot").ToString <> "" Then
                cmbDot.SelectedValue = mdr("Dot")
            End If
            If mdr("Tu_tuan").ToString <> "" Then
                cmbTu_tuan.Text = mdr("Tu_tuan")
            End If
            If mdr("Den_tuan").ToString <> "" Then
                cmbDen_tuan.Text = mdr("Den_tuan")
            End If
            ' These three columns are assigned without a check, so they must hold Boolean values,
            ' not DBNull.
            chkChon_dang_ky.Checked = mdr("Chon_dang_ky")
            chkHoc_tu_nguyen.Checked = mdr("Hoc_tu_nguyen")
            chkKy_phu.Checked = mdr("Ky_phu")
            txtMo_ta_chi_tiet.Text = mdr("Mo_ta_chi_tiet").ToString
            If mdr.Table.Columns.Contains("Khoa_xep_TKB") Then
                ' The column is optional; its text ("True"/"False") is converted to a Boolean by
                ' VB.
                chkKhoaXepTKB.Checked = mdr("Khoa_xep_TKB").ToString
            End If
        End If
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            If CheckData() Then
                mcls = New HocKyDangKy_Bussines
                Dim item As New ESS.Objects.ESSHocKyDangKy
                ' CheckData only rejects empty text, so non-numeric text makes CInt throw, and the
                ' outer Catch shows the message.
                item.Dot = CInt(cmbDot.Text)
                item.Hoc_ky = CInt(cmbHoc_ky.Text)
                item.Nam_hoc = cmbNam_hoc.Text
                item.Tu_ngay = dtpTu_ngay.Value
                item.Den_ngay = dtpDen_ngay.Value
                item.Ky_phu = chkKy_phu.Checked
                item.Tu_tuan = CInt(cmbTu_tuan.Text)
                item.Den_tuan = CInt(cmbDen_tuan.Text)
                item.Ky_phu = chkKy_phu.Checked
                item.Hoc_tu_nguyen = chkHoc_tu_nguyen.Checked
                item.Chon_dang_ky = chkChon_dang_ky.Checked
                item.Khoa_xep_TKB = chkKhoaXepTKB.Checked
                item.Mo_ta_chi_tiet = txtMo_ta_chi_tiet.Text.Trim
                item.Tu_nam = CInt(cmbTuNam.Text)
                item.Den_nam = CInt(cmbDenNam.Text)
                Dim ky_dang_ky As Integer = 0
                ' New records are checked for an existing semester entry first; edit mode always
                ' updates using the row's key.
                If mdr Is Nothing Then
                    If mcls.KiemTra_HocKyDangKy(item) = True Then
                        Dim hoi As MsgBoxResult
                        hoi = mdlMsg.Thongbao("Thời gian học kỳ này đã tồn tại bạn có muốn cập nhật thời gian học cho học kỳ này không ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Thông báo")
                        If hoi = MsgBoxResult.Yes Then
                            mcls.CapNhat_ESSHocKyDangKyVALLALIN(item)
                        Else
                            ' Declining leaves the form open with Tag still 0.
                            Exit Sub
                        End If
                    Else
                        ' Insert returns the new key, which the Khoa_xep_TKB update below needs.
                        ky_dang_ky = mcls.ThemMoi_ESSHocKyDangKyVALLALIN(item)
                    End If
                Else
                    ky_dang_ky = mdr("Ky_dang_ky")
                    item.Ky_dang_ky = ky_dang_ky
                    mcls.CapNhat_ESSHocKyDangKyVALLALIN(item)
                End If
                Try
                    ' For example, checked with key 15 gives "UPDATE PLAN_HocKyDangKy_TC SET
                    ' Khoa_xep_TKB = 1 WHERE Ky_dang_ky = 15". Errors here are swallowed, so the
                    ' form still closes as saved.
                    Dim strUpdate As String = "UPDATE PLAN_HocKyDangKy_TC SET Khoa_xep_TKB = " & IIf(chkKhoaXepTKB.Checked, 1, 0) & " WHERE Ky_dang_ky = " & ky_dang_ky
                    ESSConnect.Connect.Execute(strUpdate)
                Catch ex As Exception
                End Try
                ' Signals a successful save to the caller.
                Me.Tag = 1
                Me.Close()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    ''' <summary>
    ''' Marks every empty or inconsistent field and keeps the first failing control for focus;
    ''' returns True only when nothing failed.
    ''' </summary>
    Private Function CheckData() As Boolean
        Dim ctl As Control = Nothing
        ' Disposing the provider drops marks left by an earlier attempt before checking again.
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()
        If cmbHoc_ky.Text.Trim = "" Then
            SetErrPro(cmbHoc_ky, ErrorProvider1, "Bạn hãy chọn học kỳ !", System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = cmbHoc_ky
        End If
        If cmbNam_hoc.Text.Trim = "" Then
            SetErrPro(cmbNam_hoc, ErrorProvider1, "Bạn hãy chọn năm học !", System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = cmbNam_hoc
        End If
        If cmbDot.Text.Trim = "" Then
            SetErrPro(cmbDot, ErrorProvider1, "Bạn hãy chọn đợt đăng ký !", System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = cmbDot
        End If
        If cmbTu_tuan.Text.Trim = "" Then
            SetErrPro(cmbTu_tuan, ErrorProvider1, "Bạn hãy chọn từ tuần !", System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = cmbTu_tuan
        End If
        If cmbDen_tuan.Text.Trim = "" Then
            SetErrPro(cmbDen_tuan, ErrorProvider1, "Bạn hãy chọn đến tuần !", System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = cmbDen_tuan
        End If
        ' An unchecked picker counts as a missing date.
        If dtpTu_ngay.Checked = False Then
            SetErrPro(dtpTu_ngay, ErrorProvider1, "Bạn hãy chọn ngày bắt đầu !", System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = dtpTu_ngay
        End If
        If dtpDen_ngay.Checked = False Then
            SetErrPro(dtpDen_ngay, ErrorProvider1, "Bạn hãy chọn ngày kết thúc !", System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
            If ctl Is Nothing Then ctl = dtpDen_ngay
        End If
        ' The order is compared only when both dates are set; both pickers are marked. For
        ' example, 10th to 5th marks both and focuses the start date if nothing earlier failed.
        If dtpDen_ngay.Checked And dtpTu_ngay.Checked Then
            If dtpDen_ngay.Value < dtpTu_ngay.Value Then
                SetErrPro(dtpTu_ngay, ErrorProvider1, "Bạn hãy chọn ngày bắt đầu trước ngày kết thúc !", System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
                If ctl Is Nothing Then ctl = dtpTu_ngay
                SetErrPro(dtpDen_ngay, ErrorProvider1, "Bạn hãy chọn ngày kết thúc phải sau ngày bắt đầu !", System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
                If ctl Is Nothing Then ctl = dtpDen_ngay
            End If
        End If

        If ctl IsNot Nothing Then
            Beep()
            mdlMsg.Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo")
            ' Assigning to the function name sets the False result; execution continues so focus
            ' can move.
            CheckData = False
            ctl.Focus()
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Shared by both combos, so changing either semester or year reloads the dependent lists.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        If mLoaderHocKyNamHoc = True Then
            ' Nothing to look up until both are chosen.
            If cmbNam_hoc.Text.Trim = "" Or cmbHoc_ky.Text.Trim = "" Then Return
            ' Publishes the current choice through module-level properties.
            mdlCommon.getGlobalHocKy = cmbHoc_ky.SelectedValue
            mdlCommon.getGlobalNamHoc = cmbNam_hoc.SelectedValue
            Dim _cmdTuan As String = " SELECT ID_kh_tuan,Tuan_thu,a.Tu_ngay,a.Den_ngay FROM PLAN_KeHoachTuan a INNER JOIN PLAN_KeHoachNam b ON a.ID_kh=b.ID_kh " & _
                " INNER JOIN PLAN_KeHoachKy c ON b.Nam_hoc=c.Nam_hoc AND Tuan_thu>=Tu_tuan AND Tuan_thu<=Den_tuan " & _
                " AND c.Nam_hoc='" & cmbNam_hoc.Text.Replace("'", "''") & "' AND Hoc_ky=" & CInt(cmbHoc_ky.Text) & ""
            Dim _dt As DataTable = ESSConnect.Connect.SelectTable(_cmdTuan, False, 300)
            mLoaderTuDenTuan = False
            If cmbHoc_ky.Text <> "" And cmbNam_hoc.Text <> "" Then
                ' The first matching semester plan supplies the year-plan key and the week bounds.
                Dim tempStr As String = " SELECT * FROM PLAN_KeHoachKy a JOIN  PLAN_KeHoachNam b ON b.Nam_hoc = a.Nam_hoc " & _
                                        " WHERE a.Hoc_ky = " & CInt(cmbHoc_ky.Text) & " AND a.Nam_hoc = '" & cmbNam_hoc.Text.Replace("'", "''") & "'"
                Dim _dtTu As DataTable = ESSConnect.Connect.SelectTable(tempStr, False, 300)
                If _dtTu.Rows.Count > 0 Then
                    ' Both year combos point at the same plan, so start and end weeks come from
                    ' one year.
                    cmbTuNam.SelectedValue = _dtTu.Rows(0)("ID_kh")
                    cmbDenNam.SelectedValue = _dtTu.Rows(0)("ID_kh")
                    mTu_tuan = _dtTu.Rows(0)("Tu_tuan")
                    mDen_tuan = _dtTu.Rows(0)("Den_tuan")
                    ' Lets the two direct calls below refill the week combos.
                    loader = True
                    ' Called explicitly because setting SelectedValue to an unchanged value may
                    ' not raise the event.
                    cmbTuNam_SelectedIndexChanged(Nothing, Nothing)
                    cmbDenNam_SelectedIndexChanged(Nothing, Nothing)
                End If
            End If
            mLoaderTuDenTuan = True
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen week's start date into the start picker; SelectedItem is a row that has a
    ''' Tu_ngay column.
    ''' </summary>
    Private Sub cmbTu_tuan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTu_tuan.SelectedIndexChanged
        If mLoaderTuDenTuan = False Then Return
        If IsNothing(cmbTu_tuan.SelectedValue) Then Return
        dtpTu_ngay.Value = cmbTu_tuan.SelectedItem("Tu_ngay")
    End Sub

    ''' <summary>
    ''' Same as above, but copies the week's end date into the end picker.
    ''' </summary>
    Private Sub cmbDen_tuan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDen_tuan.SelectedIndexChanged
        If mLoaderTuDenTuan = False Then Return
        If IsNothing(cmbDen_tuan.SelectedValue) Then Return
        dtpDen_ngay.Value = cmbDen_tuan.SelectedItem("Den_ngay")
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        ' Closing without saving leaves Tag at 0.
        Me.Tag = 0
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts False, so the year-plan handlers do nothing until the semester handler sets it. It is
    ''' cleared during FillCombo so events raised by the refill are ignored.
    ''' </summary>
    Dim loader As Boolean = False

    Private Sub cmbTuNam_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTuNam.SelectedIndexChanged
        Try
            If IsNothing(cmbTuNam.SelectedValue) Then Return
            If loader Then
                loader = False
                ' For example, plan 3 lists its weeks with Tuan_thu as the value; mTu_tuan is then
                ' selected if positive.
                mdlCommon.FillCombo(cmbTu_tuan, "SELECT Tuan_thu AS ID, Tuan_thu, Tu_ngay, Den_ngay FROM PLAN_KeHoachTuan WHERE ID_kh = " & cmbTuNam.SelectedValue)
                loader = True
                If mTu_tuan > 0 Then
                    cmbTu_tuan.SelectedValue = mTu_tuan
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbDenNam_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDenNam.SelectedIndexChanged
        Try
            ' Mirrors the start-year handler for the end week, preselecting mDen_tuan; errors are
            ' swallowed and the list keeps its last state.
            If IsNothing(cmbDenNam.SelectedValue) Then Return
            If loader Then
                loader = False
                mdlCommon.FillCombo(cmbDen_tuan, "SELECT Tuan_thu AS ID, Tuan_thu, Tu_ngay, Den_ngay FROM PLAN_KeHoachTuan WHERE ID_kh = " & cmbDenNam.SelectedValue)
                loader = True
                If mDen_tuan > 0 Then
                    cmbDen_tuan.SelectedValue = mDen_tuan
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
