''' <summary>
''' A dialog for entering or editing one QuyDinhSoTinChi record: credit limits for the bt and yeu
''' groups, two registration date windows, a staff date window, a debt check and a description. The
''' caller passes a DataRow and an edit flag; on load the lookups are filled, and in edit mode the
''' row's values are copied into the controls while groupPhamVi is hidden. Save runs ValidForm and,
''' only if it passes, builds the object with getValueFromUI, stores it in objQuyDinhSoTinChi, sets
''' Thoat to False and closes. The caller must therefore read Thoat after the dialog closes and use
''' objQuyDinhSoTinChi only when Thoat is False, since it stays Nothing on every other exit.
''' </summary>
Public Class lorlaVia_ThietLapThamSo_DangKyTinChiItem
    ''' <summary>
    ''' Starts True, so any close other than a successful save, including the window's own close
    ''' box, reports as not saved; only cmdSave_Click sets it to False.
    ''' </summary>
    Dim mThoat As Boolean = True
    ''' <summary>
    ''' Chosen once in the constructor; Load uses it to decide between showing groupPhamVi and
    ''' restoring values from mdr.
    ''' </summary>
    Dim mEdit As Boolean = False
    ''' <summary>
    ''' Source row for edit mode, read only by setValueToUI; it may be Nothing, in which case
    ''' nothing is restored.
    ''' </summary>
    Dim mdr As DataRow
    ''' <summary>
    ''' Guard flag set at the end of LoadCombox so the three lookups are filled at most once per
    ''' form instance.
    ''' </summary>
    Dim LoaderCombobox As Boolean = False

#Region "Khoi tao"
    ''' <summary>
    ''' Only stores the arguments; nothing is read from dr until Load, when the lookup controls
    ''' already exist and have been filled.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow, Optional Edit As Boolean = False)
        ' This call is required by the designer.
        InitializeComponent()
        mEdit = Edit
        mdr = dr
        ' Add any initialization after the InitializeComponent() call.
    End Sub
#End Region

    ''' <summary>
    ''' Holds the result of a successful save; it is assigned only in cmdSave_Click after validation
    ''' passes.
    ''' </summary>
    Dim mobjQuyDinhSoTinChi As ESS.Objects.QuyDinhSoTinChi
    Public Property objQuyDinhSoTinChi() As ESS.Objects.QuyDinhSoTinChi
        Get
            Return mobjQuyDinhSoTinChi
        End Get
        Set(ByVal Value As ESS.Objects.QuyDinhSoTinChi)
            mobjQuyDinhSoTinChi = Value
        End Set
    End Property
    ''' <summary>
    ''' Read by the caller after closing: True means cancelled or closed, False means
    ''' objQuyDinhSoTinChi holds the new values.
    ''' </summary>
    Public Property Thoat() As Boolean
        Get
            Return mThoat
        End Get
        Set(ByVal Value As Boolean)
            mThoat = Value
        End Set
    End Property
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Thoat = True
        Me.Close()
    End Sub

    Private Sub lorlaVia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lookups are filled before setValueToUI so the restored state is applied to loaded
        ' controls.
        LoadCombox()
        If mEdit Then
            groupPhamVi.Visible = False
            ' The edit layout is 53 pixels shorter (504 against 557) because groupPhamVi is hidden
            ' in that mode.
            Me.Height = 504
            setValueToUI()
        Else
            groupPhamVi.Visible = True
            Me.Height = 557
        End If
        ' Runs after the layout is chosen, so it applies to cmdSave in both modes.
        mdlCommon.SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
    End Sub
    Private Sub lorlaVia_ThietLapDangKyTinChi_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim b As Brush
        ' An angle of 90 runs the gradient vertically over the full client size, from gBgColor1 to
        ' gBgColor2; the brush is disposed straight after filling because each repaint creates a
        ' new one.
        b = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub

#Region "Functions"

    ''' <summary>
    ''' Builds a fresh object from the controls on each call. Any conversion error is caught and
    ''' shown, and the object is still returned with only the fields assigned before the error.
    ''' </summary>
    Public Function getValueFromUI() As ESS.Objects.QuyDinhSoTinChi
        Dim objQuyDinhSoTinChi As New ESS.Objects.QuyDinhSoTinChi
        Try
            objQuyDinhSoTinChi.KiemTra_So_hoc_trinh_max_bt = chkSo_hoc_trinh_toi_da_bt.Checked
            objQuyDinhSoTinChi.KiemTra_So_hoc_trinh_max_yeu = chkSo_hoc_trinh_toi_da_yeu.Checked
            objQuyDinhSoTinChi.KiemTra_So_hoc_trinh_min_bt = chkSo_hoc_trinh_toi_thieu_bt.Checked
            objQuyDinhSoTinChi.KiemTra_So_hoc_trinh_min_yeu = chkSo_hoc_trinh_toi_thieu_yeu.Checked
            ' For each date picker an unchecked box means no date, so the property is set to
            ' Nothing instead of the picker's displayed value.
            If dtpTu_ngay1.Checked Then
                objQuyDinhSoTinChi.Tu_ngay1 = dtpTu_ngay1.Value
            Else
                objQuyDinhSoTinChi.Tu_ngay1 = Nothing
            End If
            If dtpTu_ngay2.Checked Then
                objQuyDinhSoTinChi.Tu_ngay2 = dtpTu_ngay2.Value
            Else
                objQuyDinhSoTinChi.Tu_ngay2 = Nothing
            End If
            If dtpDen_ngay1.Checked Then
                objQuyDinhSoTinChi.Den_ngay1 = dtpDen_ngay1.Value
            Else
                objQuyDinhSoTinChi.Den_ngay1 = Nothing
            End If
            If dtpDen_ngay2.Checked Then
                objQuyDinhSoTinChi.Den_ngay2 = dtpDen_ngay2.Value
            Else
                objQuyDinhSoTinChi.Den_ngay2 = Nothing
            End If

            If dtpCan_bo_dang_ky_tu_ngay.Checked Then
                objQuyDinhSoTinChi.Can_bo_dang_ky_tu_ngay = dtpCan_bo_dang_ky_tu_ngay.Value
            Else
                objQuyDinhSoTinChi.Can_bo_dang_ky_tu_ngay = Nothing
            End If
            If dtpCan_bo_dang_ky_den_ngay.Checked Then
                objQuyDinhSoTinChi.Can_bo_dang_ky_den_ngay = dtpCan_bo_dang_ky_den_ngay.Value
            Else
                objQuyDinhSoTinChi.Can_bo_dang_ky_den_ngay = Nothing
            End If

            ' The combo values are copied as they are, while Khoa_hoc is converted through a
            ' string to an integer, so an empty Khoa_hoc selection stops the method at that line.
            objQuyDinhSoTinChi.ID_he = cmbID_he.EditValue
            objQuyDinhSoTinChi.ID_khoa = cmbID_khoa.EditValue
            objQuyDinhSoTinChi.Khoa_hoc = CInt(CStr(cmbKhoa_hoc.EditValue))

            ' The four limit fields are converted with no default; ValidForm has already required
            ' them to be filled and numeric before Save calls this.
            objQuyDinhSoTinChi.So_hoc_trinh_max_bt = CInt(txtSo_tc_max_bt.Text)
            objQuyDinhSoTinChi.So_hoc_trinh_max_yeu = CInt(txtSo_tc_max_yeu.Text)
            objQuyDinhSoTinChi.So_hoc_trinh_min_bt = CInt(txtSo_tc_min_bt.Text)
            objQuyDinhSoTinChi.So_hoc_trinh_min_yeu = CInt(txtSo_tc_min_yeu.Text)
            ' The optional extra fields get "0" prefixed so that empty text converts to 0, and "5"
            ' becomes "05", which is 5.
            objQuyDinhSoTinChi.So_hoc_trinh_option_bt = CInt("0" + txtSo_hoc_trinh_them_bt.Text)
            objQuyDinhSoTinChi.So_hoc_trinh_option_yeu = CInt("0" + txtSo_hoc_trinh_them_yeu.Text)
            objQuyDinhSoTinChi.Check_tai_chinh = chkCheck_tai_chinh.Checked
            ' The numeric control's value is converted to an integer, so a fractional amount is
            ' rounded by CInt.
            objQuyDinhSoTinChi.So_tien_no_toi_da = CInt(nrSo_tien_no_toi_da.Value)
            objQuyDinhSoTinChi.Mo_ta = txtMoTa.Text.Trim()
            objQuyDinhSoTinChi.Cho_phep_can_bo_dang_ky = chkCho_phep_can_bo_dang_ky.Checked
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Return objQuyDinhSoTinChi
    End Function

    ''' <summary>
    ''' Copies the edit row into the controls column by column. A column that is missing from the
    ''' table, or whose value prints as empty (as a database null does), leaves that control as it
    ''' was.
    ''' </summary>
    Public Sub setValueToUI()
        Try
            ' An edit form opened without a row keeps the designer defaults.
            If IsNothing(mdr) Then
                Return
            End If
            ' CBool on the column text accepts "True"/"False" as well as numeric text, where any
            ' non-zero value gives True.
            If mdr.Table.Columns.Contains("Check_so_hoc_trinh_min_bt") Then
                If Not String.IsNullOrEmpty(mdr("Check_so_hoc_trinh_min_bt").ToString()) Then
                    chkSo_hoc_trinh_toi_thieu_bt.Checked = CBool(mdr("Check_so_hoc_trinh_min_bt").ToString())
                End If
            End If
            If mdr.Table.Columns.Contains("Check_so_hoc_trinh_max_bt") Then
                If Not String.IsNullOrEmpty(mdr("Check_so_hoc_trinh_max_bt").ToString()) Then
                    chkSo_hoc_trinh_toi_da_bt.Checked = CBool(mdr("Check_so_hoc_trinh_max_bt").ToString())
                End If
            End If
            If mdr.Table.Columns.Contains("Check_so_hoc_trinh_min_yeu") Then
                If Not String.IsNullOrEmpty(mdr("Check_so_hoc_trinh_min_yeu").ToString()) Then
                    chkSo_hoc_trinh_toi_thieu_yeu.Checked = CBool(mdr("Check_so_hoc_trinh_min_yeu").ToString())
                End If
            End If
            If mdr.Table.Columns.Contains("Check_so_hoc_trinh_max_yeu") Then
                If Not String.IsNullOrEmpty(mdr("Check_so_hoc_trinh_max_yeu").ToString()) Then
                    chkSo_hoc_trinh_toi_da_yeu.Checked = CBool(mdr("Check_so_hoc_trinh_max_yeu").ToString())
                End If
            End If

            ' Unlike the other fields, the date pickers are actively unchecked when the column is
            ' empty, so getValueFromUI later reads them back as Nothing.
            If mdr.Table.Columns.Contains("Tu_ngay1") Then
                If Not String.IsNullOrEmpty(mdr("Tu_ngay1").ToString()) Then
                    dtpTu_ngay1.Value = CDate(mdr("Tu_ngay1").ToString)
                    dtpTu_ngay1.Checked = True
                Else
                    dtpTu_ngay1.Checked = False
                End If
            End If
            If mdr.Table.Columns.Contains("Den_ngay1") Then
                If Not String.IsNullOrEmpty(mdr("Den_ngay1").ToString()) Then
                    dtpDen_ngay1.Value = CDate(mdr("Den_ngay1").ToString)
                    dtpDen_ngay1.Checked = True
                Else
                    dtpDen_ngay1.Checked = False
                End If
            End If

            If mdr.Table.Columns.Contains("Tu_ngay2") Then
                If Not String.IsNullOrEmpty(mdr("Tu_ngay2").ToString()) Then
                    dtpTu_ngay2.Value = CDate(mdr("Tu_ngay2").ToString)
                    dtpTu_ngay2.Checked = True
                Else
                    dtpTu_ngay2.Checked = False
                End If
            End If
            If mdr.Table.Columns.Contains("Den_ngay2") Then
                If Not String.IsNullOrEmpty(mdr("Den_ngay2").ToString()) Then
                    dtpDen_ngay2.Value = CDate(mdr("Den_ngay2").ToString)
                    dtpDen_ngay2.Checked = True
                Else
                    dtpDen_ngay2.Checked = False
                End If
            End If


            ' The numeric values go through CInt before being shown, so stored text such as "12.0"
            ' appears as 12.
            If mdr.Table.Columns.Contains("So_hoc_trinh_min_bt") Then
                If Not String.IsNullOrEmpty(mdr("So_hoc_trinh_min_bt").ToString()) Then
                    txtSo_tc_min_bt.Text = CInt(mdr("So_hoc_trinh_min_bt").ToString())
                End If
            End If
            If mdr.Table.Columns.Contains("So_hoc_trinh_max_bt") Then
                If Not String.IsNullOrEmpty(mdr("So_hoc_trinh_max_bt").ToString()) Then
                    txtSo_tc_max_bt.Text = CInt(mdr("So_hoc_trinh_max_bt").ToString())
                End If
            End If

            If mdr.Table.Columns.Contains("So_hoc_trinh_min_yeu") Then
                If Not String.IsNullOrEmpty(mdr("So_hoc_trinh_min_yeu").ToString()) Then
                    txtSo_tc_min_yeu.Text = CInt(mdr("So_hoc_trinh_min_yeu").ToString())
                End If
            End If
            If mdr.Table.Columns.Contains("So_hoc_trinh_max_yeu") Then
                If Not String.IsNullOrEmpty(mdr("So_hoc_trinh_max_yeu").ToString()) Then
                    txtSo_tc_max_yeu.Text = CInt(mdr("So_hoc_trinh_max_yeu").ToString())
                End If
            End If
            If mdr.Table.Columns.Contains("So_hoc_trinh_option_bt") Then
                If Not String.IsNullOrEmpty(mdr("So_hoc_trinh_option_bt").ToString()) Then
                    txtSo_hoc_trinh_them_bt.Text = CInt(mdr("So_hoc_trinh_option_bt").ToString())
                End If
            End If
            If mdr.Table.Columns.Contains("So_hoc_trinh_option_yeu") Then
                If Not String.IsNullOrEmpty(mdr("So_hoc_trinh_option_yeu").ToString()) Then
                    txtSo_hoc_trinh_them_yeu.Text = CInt(mdr("So_hoc_trinh_option_yeu").ToString())
                End If
            End If
            If mdr.Table.Columns.Contains("Check_tai_chinh") Then
                If Not String.IsNullOrEmpty(mdr("Check_tai_chinh").ToString()) Then
                    chkCheck_tai_chinh.Checked = CBool(mdr("Check_tai_chinh").ToString())
                End If
            End If

            ' Assigning Value to the numeric control can throw if the stored amount is outside the
            ' control's range; the Catch below then skips the description.
            If mdr.Table.Columns.Contains("So_tien_no_toi_da") Then
                If Not String.IsNullOrEmpty(mdr("So_tien_no_toi_da").ToString()) Then
                    nrSo_tien_no_toi_da.Value = CInt(mdr("So_tien_no_toi_da").ToString())
                End If
            End If
            If mdr.Table.Columns.Contains("Mo_ta") Then
                If Not String.IsNullOrEmpty(mdr("Mo_ta").ToString()) Then
                    txtMoTa.Text = mdr("Mo_ta").ToString()
                End If
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Called from Load. Kind and faculty are both passed as 0 here; the EditValueChanged handlers
    ''' later refill the dependent lists with the real selections.
    ''' </summary>
    Sub LoadCombox()
        If LoaderCombobox Then
            Return
        End If
        mdlCommon.FillLuHe(cmbID_he)
        mdlCommon.FillLuKhoa(cmbID_khoa, 0, 0)
        mdlCommon.FillLuKhoahoc(cmbKhoa_hoc, 0, 0)
        LoaderCombobox = True
    End Sub
#End Region


    ''' <summary>
    ''' Runs every check without stopping at the first failure, so all faulty controls are marked at
    ''' once; focus ends on the last control that failed, and the result is False if any check
    ''' failed.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim msg1 As String = ""
        Dim b As Boolean = True
        ErrorProvider1.Dispose()
        ' The bt and yeu limits are mandatory, while the two extra-credit fields are optional and
        ' are only checked when they are filled.
        If Trim(txtSo_tc_max_bt.Text) = "" Then
            ErrorProvider1.SetError(txtSo_tc_max_bt, "Không được để trống!")
            txtSo_tc_max_bt.Focus()
            b = False
        End If
        If Trim(txtSo_tc_min_bt.Text) = "" Then
            ErrorProvider1.SetError(txtSo_tc_min_bt, "Không được để trống!")
            txtSo_tc_min_bt.Focus()
            b = False
        End If
        ' The first registration window must have both dates.
        If dtpTu_ngay1.Checked = False Then
            ErrorProvider1.SetError(dtpTu_ngay1, "Phải nhập ngày bắt đầu đăng ký !")
            dtpTu_ngay1.Focus()
            b = False
        End If
        If dtpDen_ngay1.Checked = False Then
            ErrorProvider1.SetError(dtpDen_ngay1, "Phải nhập ngày kết thúc đăng ký !")
            dtpDen_ngay1.Focus()
            b = False
        End If
        ' The comparison is strict, so a window that starts and ends on the same day passes.
        If dtpTu_ngay1.Value > dtpDen_ngay1.Value Then
            ErrorProvider1.SetError(dtpDen_ngay1, "Phải nhập ngày kết thúc lớn hơn ngày bắt đầu đăng ký !")
            dtpDen_ngay1.Focus()
            b = False
        End If

        ' The second window is optional but must be all or nothing: exactly one checked date marks
        ' the missing one, and focus goes to the end date either way.
        If dtpTu_ngay2.Checked <> dtpDen_ngay2.Checked Then
            If dtpTu_ngay2.Checked Then
                ErrorProvider1.SetError(dtpDen_ngay2, "Phải nhập ngày kết thúc đăng ký !")
            End If
            If dtpDen_ngay2.Checked Then
                ErrorProvider1.SetError(dtpTu_ngay2, "Phải nhập ngày bắt đầu đăng ký !")
            End If
            dtpDen_ngay2.Focus()
            b = False
        End If
        ' The order of the second window is checked only when both dates are set.
        If dtpTu_ngay2.Checked And dtpDen_ngay2.Checked Then
            If dtpTu_ngay2.Value > dtpDen_ngay2.Value Then
                ErrorProvider1.SetError(dtpDen_ngay2, "Phải nhập ngày kết thúc lớn hơn ngày bắt đầu đăng ký !")
                dtpDen_ngay2.Focus()
                b = False
            End If
        End If

        Dim checkmax As Boolean
        ' checkmax and checkmin become True only for a non-empty, numeric, non-negative value, and
        ' the max/min comparison below runs only when both are True.
        If txtSo_tc_max_bt.Text = "" Then
            checkmax = False
        Else
            If IsNumeric(txtSo_tc_max_bt.Text) = False Then
                ErrorProvider1.SetError(txtSo_tc_max_bt, "Phải nhập đúng kiểu số !")
                txtSo_tc_max_bt.Focus()
                b = False
            Else
                If Val(CLng(txtSo_tc_max_bt.Text)) < 0 Then
                    ErrorProvider1.SetError(txtSo_tc_max_bt, "Số không được âm!")
                    txtSo_tc_max_bt.Focus()
                    b = False
                Else
                    checkmax = True
                End If
            End If
        End If
        Dim checkmin As Boolean = False
        If txtSo_tc_min_bt.Text = "" Then
            checkmin = False
        Else
            If IsNumeric(txtSo_tc_min_bt.Text) = False Then
                ErrorProvider1.SetError(txtSo_tc_min_bt, "Phải nhập đúng kiểu số !")
                txtSo_tc_min_bt.Focus()
                b = False
            Else
                If Val(CLng(txtSo_tc_min_bt.Text)) < 0 Then
                    ErrorProvider1.SetError(txtSo_tc_min_bt, "Số không được âm!")
                    txtSo_tc_min_bt.Focus()
                    b = False
                Else
                    checkmin = True
                End If
            End If
        End If

        ' Max must be strictly greater than min: max 24 with min 12 passes, while max 20 with min
        ' 20 fails on the max field.
        If checkmax And checkmin Then
            If CInt(txtSo_tc_max_bt.Text) <= CInt(txtSo_tc_min_bt.Text) Then
                ErrorProvider1.SetError(txtSo_tc_max_bt, "Số tín chỉ tối thiểu phải nhỏ hơn số tín chỉ tối đa!")
                txtSo_tc_max_bt.Focus()
                b = False
            End If
        End If
        ' An empty extra field is accepted here and becomes 0 through the "0" prefix in
        ' getValueFromUI.
        If txtSo_hoc_trinh_them_bt.Text <> "" Then
            If IsNumeric(txtSo_hoc_trinh_them_bt.Text) = False Then
                ErrorProvider1.SetError(txtSo_hoc_trinh_them_bt, "Phải nhập đúng kiểu số !")
                txtSo_hoc_trinh_them_bt.Focus()
                b = False
            Else
                If Val(CLng(txtSo_hoc_trinh_them_bt.Text)) < 0 Then
                    ErrorProvider1.SetError(txtSo_hoc_trinh_them_bt, "Số không được âm!")
                    txtSo_hoc_trinh_them_bt.Focus()
                    b = False
                End If
            End If
        End If

        ' The yeu group repeats the bt rules: required, numeric, non-negative, and max strictly
        ' above min.
        If Trim(txtSo_tc_max_yeu.Text) = "" Then
            ErrorProvider1.SetError(txtSo_tc_max_yeu, "Không được để trống!")
            txtSo_tc_max_yeu.Focus()
            b = False
        End If
        If Trim(txtSo_tc_min_yeu.Text) = "" Then
            ErrorProvider1.SetError(txtSo_tc_min_yeu, "Không được để trống!")
            txtSo_tc_min_yeu.Focus()
            b = False
        End If
        Dim checkmax_yeu As Boolean = False
        If txtSo_tc_max_yeu.Text = "" Then
            checkmax_yeu = False
        Else
            If IsNumeric(txtSo_tc_max_yeu.Text) = False Then
                ErrorProvider1.SetError(txtSo_tc_max_yeu, "Phải nhập đúng kiểu số !")
                txtSo_tc_max_yeu.Focus()
                b = False
            Else
                If Val(CLng(txtSo_tc_max_yeu.Text)) < 0 Then
                    ErrorProvider1.SetError(txtSo_tc_max_yeu, "Số không được âm!")
                    txtSo_tc_max_yeu.Focus()
                    b = False
                Else
                    checkmax_yeu = True
                End If
            End If
        End If
        Dim checkmin_yeu As Boolean = False
        If txtSo_tc_min_yeu.Text = "" Then
            checkmin_yeu = False
        Else
            If IsNumeric(txtSo_tc_min_yeu.Text) = False Then
                ErrorProvider1.SetError(txtSo_tc_min_yeu, "Phải nhập đúng kiểu số !")
                txtSo_tc_min_yeu.Focus()
                b = False
            Else
                If Val(CLng(txtSo_tc_min_yeu.Text)) < 0 Then
                    ErrorProvider1.SetError(txtSo_tc_min_yeu, "Số không được âm!")
                    txtSo_tc_min_yeu.Focus()
                    b = False
                Else
                    checkmin_yeu = True
                End If
            End If
        End If

        If checkmax_yeu And checkmin_yeu Then
            If CInt(txtSo_tc_max_yeu.Text) <= CInt(txtSo_tc_min_yeu.Text) Then
                ErrorProvider1.SetError(txtSo_tc_max_yeu, "Số tín chỉ tối thiểu phải nhỏ hơn số tín chỉ tối đa!")
                txtSo_tc_max_yeu.Focus()
                b = False
            End If
        End If
        If txtSo_hoc_trinh_them_yeu.Text <> "" Then
            If IsNumeric(txtSo_hoc_trinh_them_yeu.Text) = False Then
                ErrorProvider1.SetError(txtSo_hoc_trinh_them_yeu, "Phải nhập đúng kiểu số !")
                txtSo_hoc_trinh_them_yeu.Focus()
                b = False
            Else
                If Val(CLng(txtSo_hoc_trinh_them_yeu.Text)) < 0 Then
                    ErrorProvider1.SetError(txtSo_hoc_trinh_them_yeu, "Số không được âm!")
                    txtSo_hoc_trinh_them_yeu.Focus()
                    b = False
                End If
            End If
        End If
        ' The description is required, and getValueFromUI trims it before storing it.
        If Trim(txtMoTa.Text) = "" Then
            ErrorProvider1.SetError(txtMoTa, "Không được để trống!")
            txtMoTa.Focus()
            b = False
        End If
        Return b
    End Function

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' The result is built only after validation, so objQuyDinhSoTinChi and Thoat = False are
        ' always set together.
        If ValidForm() Then
            mobjQuyDinhSoTinChi = getValueFromUI()
            Me.Thoat = False
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Changing the kind reloads the faculty list for that kind, which in turn fires
    ''' cmbID_khoa_EditValueChanged; errors are silently ignored.
    ''' </summary>
    Private Sub cmbID_he_EditValueChanged(sender As Object, e As EventArgs) Handles cmbID_he.EditValueChanged
        Try
            Dim ID_he As Integer = 0
            If IsNumeric(cmbID_he.EditValue) Then
                ID_he = CInt(cmbID_he.EditValue)
            End If
            mdlCommon.FillLuKhoa(cmbID_khoa, CInt(cmbID_he.EditValue), 0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reloads the Khoa_hoc list for the current kind and faculty; a value that is not numeric,
    ''' including a cleared selection, is passed as 0.
    ''' </summary>
    Private Sub cmbID_khoa_EditValueChanged(sender As Object, e As EventArgs) Handles cmbID_khoa.EditValueChanged
        Try
            Dim ID_he As Integer = 0
            Dim ID_khoa As Integer = 0
            If IsNumeric(cmbID_he.EditValue) Then
                ID_he = CInt(cmbID_he.EditValue)
            End If
            If IsNumeric(cmbID_khoa.EditValue) Then
                ID_khoa = CInt(cmbID_khoa.EditValue)
            End If
            mdlCommon.FillLuKhoahoc(cmbKhoa_hoc, ID_he, ID_khoa)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Delete clears the selection; for cmbID_he and cmbID_khoa this raises EditValueChanged, so
    ''' the dependent lists are reloaded.
    ''' </summary>
    Private Sub cmbID_he_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbID_he.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                cmbID_he.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmbID_khoa_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbID_khoa.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                cmbID_khoa.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmbKhoa_hoc_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbKhoa_hoc.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                cmbKhoa_hoc.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
