' A dialog for editing one QuyDinhSoTinChi record: the registration period, two from/to date
' windows, minimum, maximum and extra counts for the _bt and _yeu groups, and a financial check
' with a debt ceiling. A caller can push an existing record in with setValueToUI, show the dialog,
' and pull the edited values out with getValueFromUI. Thoat stays True unless Save passes
' ValidForm, so it tells the caller whether the user confirmed. LoadCombox fills every list once,
' and its LoaderCombobox flag also keeps the filter handler from rebuilding cmbKy_dang_ky while
' loading is still in progress.
Imports ESS.Bussines
Public Class lorlaVia_ThietLapThamSo_DangKyTinChi

    ''' <summary>
    ''' When Edit is True, setValueToUI later locks cmbID_he, cmbID_khoa and cmbKhoa_hoc, so an
    ''' existing record keeps its key fields.
    ''' </summary>
    Public Sub New(Optional ByVal Edit As Boolean = False)
        InitializeComponent()
        mEdit = Edit
    End Sub
    ''' <summary>
    ''' Passing True hides GroupBox1, which also turns off ValidForm's required check on cmbID_he.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal Bo_chon_pham_vi As Boolean)
        If Bo_chon_pham_vi Then GroupBox1.Visible = False
        MyBase.ShowDialog()
    End Sub
    ''' <summary>
    ''' Starts True and only cmdSave_Click sets it False, so any other way of closing the form
    ''' reports a cancel.
    ''' </summary>
    Private mThoat As Boolean = True
    Public Property Thoat() As Boolean
        Get
            Return mThoat
        End Get
        Set(ByVal value As Boolean)
            mThoat = value
        End Set
    End Property

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Thoat = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' LoadCombox returns at once if setValueToUI already filled the lists, so records pushed in
    ''' before showing are not overwritten by a reload.
    ''' </summary>
    Private Sub lorlaVia__Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadCombox()
        SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Fills the whole client area with a vertical gradient (90 degrees) from gBgColor1 to
    ''' gBgColor2, and frees the brush after every paint.
    ''' </summary>
    Private Sub lorlaVia_ThietLapDangKyTinChi_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim B As System.Drawing.Brush
        B = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(B, 0, 0, Me.Width, Me.Height)
        B.Dispose()
    End Sub
    ''' <summary>
    ''' Builds a fresh object from the controls. If a conversion throws, the message is shown and
    ''' the partly filled object is still returned, with every field after the failing one left at
    ''' its default.
    ''' </summary>
    Public Function getValueFromUI() As ESS.Objects.QuyDinhSoTinChi
        Dim obj As New ESS.Objects.QuyDinhSoTinChi
        Try
            obj.KiemTra_So_hoc_trinh_max_bt = chkSo_hoc_trinh_toi_da_bt.Checked
            obj.KiemTra_So_hoc_trinh_max_yeu = chkSo_hoc_trinh_toi_da_yeu.Checked
            obj.KiemTra_So_hoc_trinh_min_bt = chkSo_hoc_trinh_toi_thieu_bt.Checked
            obj.KiemTra_So_hoc_trinh_min_yeu = chkSo_hoc_trinh_toi_thieu_yeu.Checked
            ' An unchecked date picker means "no date" and maps to Nothing. setValueToUI reverses
            ' this by unchecking the picker.
            If dtpDen_ngay1.Checked = True Then obj.Den_ngay1 = dtpDen_ngay1.Value Else obj.Den_ngay1 = Nothing
            If dtpDen_ngay2.Checked = True Then obj.Den_ngay2 = dtpDen_ngay2.Value Else obj.Den_ngay2 = Nothing
            obj.Ky_dang_ky = cmbKy_dang_ky.SelectedValue
            obj.ID_he = cmbID_he.SelectedValue
            obj.ID_khoa = cmbID_khoa.SelectedValue
            obj.Khoa_hoc = CStr(cmbKhoa_hoc.SelectedValue)
            ' These four boxes are parsed with a plain CInt, so they must be non-empty numbers,
            ' which ValidForm enforces.
            obj.So_hoc_trinh_max_bt = CInt(txtSo_tc_max_bt.Text)
            obj.So_hoc_trinh_max_yeu = CInt(txtSo_tc_max_yeu.Text)
            obj.So_hoc_trinh_min_bt = CInt(txtSo_tc_min_bt.Text)
            obj.So_hoc_trinh_min_yeu = CInt(txtSo_tc_min_yeu.Text)
            ' The optional extra counts may be blank: the "0" prefix turns "" into "0" (value 0)
            ' and "3" into "03" (value 3).
            obj.So_hoc_trinh_option_bt = CInt("0" & txtSo_hoc_trinh_them_bt.Text)
            obj.So_hoc_trinh_option_yeu = CInt("0" & txtSo_hoc_trinh_them_yeu.Text)
            If dtpTu_ngay1.Checked = True Then obj.Tu_ngay1 = dtpTu_ngay1.Value Else obj.Tu_ngay1 = Nothing
            If dtpTu_ngay2.Checked = True Then obj.Tu_ngay2 = dtpTu_ngay2.Value Else obj.Tu_ngay2 = Nothing
            obj.Check_tai_chinh = chkCheck_tai_chinh.Checked
            obj.So_tien_no_toi_da = nrSo_tien_no_toi_da.Value
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Return obj
    End Function
    ''' <summary>
    ''' Lists are loaded first so that the SelectedValue assignments below have items to match
    ''' against.
    ''' </summary>
    Public Sub setValueToUI(objQuyDinhSoTinChi As ESS.Objects.QuyDinhSoTinChi)
        Try
            LoadCombox()
            If mEdit Then
                cmbID_he.Enabled = False
                cmbID_khoa.Enabled = False
                cmbKhoa_hoc.Enabled = False
            End If
            ' cmbID_he1 is a filter combo. Setting it can fire the filter handler, which rebuilds
            ' cmbKy_dang_ky, so the period value is applied after it, further down.
            cmbID_he1.SelectedValue = objQuyDinhSoTinChi.ID_he
            chkSo_hoc_trinh_toi_thieu_bt.Checked = objQuyDinhSoTinChi.KiemTra_So_hoc_trinh_min_bt
            chkSo_hoc_trinh_toi_thieu_yeu.Checked = objQuyDinhSoTinChi.KiemTra_So_hoc_trinh_min_yeu
            chkSo_hoc_trinh_toi_da_bt.Checked = objQuyDinhSoTinChi.KiemTra_So_hoc_trinh_max_bt
            chkSo_hoc_trinh_toi_da_yeu.Checked = objQuyDinhSoTinChi.KiemTra_So_hoc_trinh_max_yeu
            ' A Nothing date leaves the picker unchecked and keeps its previous value.
            If IsNothing(objQuyDinhSoTinChi.Den_ngay1) = True Then
                dtpDen_ngay1.Checked = False
            Else
                dtpDen_ngay1.Value = CDate(objQuyDinhSoTinChi.Den_ngay1)
                dtpDen_ngay1.Checked = True
            End If
            If IsNothing(objQuyDinhSoTinChi.Den_ngay2) = True Then
                dtpDen_ngay2.Checked = False
            Else
                dtpDen_ngay2.Value = CDate(objQuyDinhSoTinChi.Den_ngay2)
                dtpDen_ngay2.Checked = True
            End If
            cmbKy_dang_ky.SelectedValue = objQuyDinhSoTinChi.Ky_dang_ky
            cmbID_he.SelectedValue = objQuyDinhSoTinChi.ID_he
            cmbID_khoa.SelectedValue = objQuyDinhSoTinChi.ID_khoa
            cmbKhoa_hoc.SelectedValue = objQuyDinhSoTinChi.Khoa_hoc
            ' Integer fields are written as text through implicit conversion, e.g. 24 becomes
            ' "24".
            txtSo_tc_max_bt.Text = objQuyDinhSoTinChi.So_hoc_trinh_max_bt
            txtSo_tc_max_yeu.Text = objQuyDinhSoTinChi.So_hoc_trinh_max_yeu
            txtSo_tc_min_bt.Text = objQuyDinhSoTinChi.So_hoc_trinh_min_bt
            txtSo_tc_min_yeu.Text = objQuyDinhSoTinChi.So_hoc_trinh_min_yeu
            txtSo_hoc_trinh_them_bt.Text = objQuyDinhSoTinChi.So_hoc_trinh_option_bt
            txtSo_hoc_trinh_them_yeu.Text = objQuyDinhSoTinChi.So_hoc_trinh_option_yeu
            If IsNothing(objQuyDinhSoTinChi.Tu_ngay1) = True Then
                dtpTu_ngay1.Checked = False
            Else
                dtpTu_ngay1.Value = CDate(objQuyDinhSoTinChi.Tu_ngay1)
                dtpTu_ngay1.Checked = True
            End If
            If IsNothing(objQuyDinhSoTinChi.Tu_ngay2) = True Then
                dtpTu_ngay2.Checked = False
            Else
                dtpTu_ngay2.Value = CDate(objQuyDinhSoTinChi.Tu_ngay2)
                dtpTu_ngay2.Checked = True
            End If
            chkCheck_tai_chinh.Checked = objQuyDinhSoTinChi.Check_tai_chinh
            nrSo_tien_no_toi_da.Value = objQuyDinhSoTinChi.So_tien_no_toi_da
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private mEdit As Boolean = False
    ''' <summary>
    ''' Set only at the end of LoadCombox. It makes later calls return at once, and it keeps
    ''' cmbID_he_SelectedIndexChanged inactive until all lists exist.
    ''' </summary>
    Private LoaderCombobox As Boolean = False
    ''' <summary>
    ''' Fills the filter combos (system, semester, year) and the edit combos (registration period,
    ''' system, faculty, intake year). Each list comes from its own business object.
    ''' </summary>
    Public Sub LoadCombox()
        If LoaderCombobox Then Exit Sub
        Dim _KhoaBLL As New Lop_BLL(gobjUser.dsID_lop, 0, 1, -1)
        Dim mDT As DataTable = _KhoaBLL.He_dao_tao()
        FillCombo(cmbID_he1, mDT)
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)

        Dim objHocKyDangKyBusinesss As New HocKyDangKy_Bussines
        FillCombo(cmbKy_dang_ky, objHocKyDangKyBusinesss.DanhMucHocKyDangKy)
        Dim objDanhMuc_Bussines As New He_BLL
        FillCombo(cmbID_he, objDanhMuc_Bussines.DanhMucHe)

        Dim objKhoaBusiness As New Khoa_BLL
        FillCombo(cmbID_khoa, objKhoaBusiness.DanhMucKhoa)

        Dim _Lop_BLL As New Lop_BLL(-1, -1, -1)
        FillCombo(cmbKhoa_hoc, _Lop_BLL.DanhMucKhoaHoc)
        ' Set last, so SelectedIndexChanged events raised by the fills above are ignored by the
        ' filter handler.
        LoaderCombobox = True
    End Sub
    ''' <summary>
    ''' Runs every check instead of stopping at the first failure, marking each bad control on
    ''' ErrorProvider1. Because each failure calls Focus, the focus ends on the last failing control
    ''' in check order.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim Msg As String = ""
        Dim valid As Boolean = True
        ErrorProvider1.Dispose()
        ' A SelectedValue of 0 means no registration period is chosen.
        If cmbKy_dang_ky.SelectedValue = 0 Then
            ErrorProvider1.SetError(cmbKy_dang_ky, "Không được để trống!")
            cmbKy_dang_ky.Focus()
            valid = False
        End If
        If Trim(txtSo_tc_max_bt.Text) = "" Then
            ErrorProvider1.SetError(txtSo_tc_max_bt, "Không được để trống!")
            txtSo_tc_max_bt.Focus()
            valid = False
        End If
        If Trim(txtSo_tc_min_bt.Text) = "" Then
            ErrorProvider1.SetError(txtSo_tc_min_bt, "Không được để trống!")
            txtSo_tc_min_bt.Focus()
            valid = False
        End If
        ' Window 1 is mandatory: both of its dates must be checked.
        If dtpTu_ngay1.Checked = False Then
            ErrorProvider1.SetError(dtpTu_ngay1, "Phải nhập ngày bắt đầu đăng ký !")
            dtpTu_ngay1.Focus()
            valid = False
        End If
        If dtpDen_ngay1.Checked = False Then
            ErrorProvider1.SetError(dtpDen_ngay1, "Phải nhập ngày kết thúc đăng ký !")
            dtpDen_ngay1.Focus()
            valid = False
        End If
        ' This compares the picker values even when unchecked, e.g. from 10 Mar to 5 Mar fails.
        If dtpTu_ngay1.Value > dtpDen_ngay1.Value Then
            ErrorProvider1.SetError(dtpDen_ngay1, "Phải nhập ngày kết thúc lớn hơn ngày bắt đầu đăng ký !")
            dtpDen_ngay1.Focus()
            valid = False
        End If
        ' Window 2 is optional but all-or-nothing. If only the start is checked, the error goes on
        ' the end picker, and the reverse case flags the start picker.
        If dtpTu_ngay2.Checked <> dtpDen_ngay2.Checked Then
            If dtpTu_ngay2.Checked = True Then ErrorProvider1.SetError(dtpDen_ngay2, "Phải nhập ngày kết thúc đăng ký !")
            If dtpDen_ngay2.Checked = True Then ErrorProvider1.SetError(dtpTu_ngay2, "Phải nhập ngày bắt đầu đăng ký !")
            dtpDen_ngay2.Focus()
            valid = False
        End If
        If dtpTu_ngay2.Checked And dtpDen_ngay2.Checked Then
            If dtpTu_ngay2.Value > dtpDen_ngay2.Value Then
                ErrorProvider1.SetError(dtpDen_ngay2, "Phải nhập ngày kết thúc lớn hơn ngày bắt đầu đăng ký !")
                dtpDen_ngay2.Focus()
                valid = False
            End If
        End If
        ' exist_max_bt stays False unless the text is numeric and non-negative, so the max/min
        ' comparison only runs on two usable values.
        Dim exist_max_bt As Boolean
        If txtSo_tc_max_bt.Text <> "" Then
            If Not IsNumeric(txtSo_tc_max_bt.Text) Then
                ErrorProvider1.SetError(txtSo_tc_max_bt, "Phải nhập đúng kiểu số !")
                txtSo_tc_max_bt.Focus()
                valid = False
            ElseIf Val(CLng(txtSo_tc_max_bt.Text)) < 0 Then
                ErrorProvider1.SetError(txtSo_tc_max_bt, "Số không được âm!")
                txtSo_tc_max_bt.Focus()
                valid = False
            Else
                exist_max_bt = True
            End If
        End If
        Dim exist_min_bt As Boolean = False
        If txtSo_tc_min_bt.Text <> "" Then
            If Not IsNumeric(txtSo_tc_min_bt.Text) Then
                ErrorProvider1.SetError(txtSo_tc_min_bt, "Phải nhập đúng kiểu số !")
                txtSo_tc_min_bt.Focus()
                valid = False
            ElseIf Val(CLng(txtSo_tc_min_bt.Text)) < 0 Then
                ErrorProvider1.SetError(txtSo_tc_min_bt, "Số không được âm!")
                txtSo_tc_min_bt.Focus()
                valid = False
            Else
                exist_min_bt = True
            End If
        End If
        If exist_max_bt And exist_min_bt Then
            ' The minimum must be strictly below the maximum: max 20 with min 20 fails, and max 20
            ' with min 12 passes.
            If CInt(txtSo_tc_max_bt.Text) <= CInt(txtSo_tc_min_bt.Text) Then
                ErrorProvider1.SetError(txtSo_tc_max_bt, "Số tín chỉ tối thiểu phải nhỏ hơn số tín chỉ tối đa!")
                txtSo_tc_max_bt.Focus()
                valid = False
            End If
        End If
        ' The extra count may be left blank. When filled, it must be numeric and non-negative,
        ' matching the "0"-prefixed parse in getValueFromUI.
        If txtSo_hoc_trinh_them_bt.Text <> "" Then
            If Not IsNumeric(txtSo_hoc_trinh_them_bt.Text) Then
                ErrorProvider1.SetError(txtSo_hoc_trinh_them_bt, "Phải nhập đúng kiểu số !")
                txtSo_hoc_trinh_them_bt.Focus()
                valid = False
            ElseIf Val(CLng(txtSo_hoc_trinh_them_bt.Text)) < 0 Then
                ErrorProvider1.SetError(txtSo_hoc_trinh_them_bt, "Số không được âm!")
                txtSo_hoc_trinh_them_bt.Focus()
                valid = False
            End If
        End If
        If Trim(txtSo_tc_max_yeu.Text) = "" Then
            ErrorProvider1.SetError(txtSo_tc_max_yeu, "Không được để trống!")
            txtSo_tc_max_yeu.Focus()
            valid = False
        End If
        If Trim(txtSo_tc_min_yeu.Text) = "" Then
            ErrorProvider1.SetError(txtSo_tc_min_yeu, "Không được để trống!")
            txtSo_tc_min_yeu.Focus()
            valid = False
        End If
        Dim exist_max_yeu As Boolean = False
        If txtSo_tc_max_yeu.Text <> "" Then
            If Not IsNumeric(txtSo_tc_max_yeu.Text) Then
                ErrorProvider1.SetError(txtSo_tc_max_yeu, "Phải nhập đúng kiểu số !")
                txtSo_tc_max_yeu.Focus()
                valid = False
            ElseIf Val(CLng(txtSo_tc_max_yeu.Text)) < 0 Then
                ErrorProvider1.SetError(txtSo_tc_max_yeu, "Số không được âm!")
                txtSo_tc_max_yeu.Focus()
                valid = False
            Else
                exist_max_yeu = True
            End If
        End If

        Dim exist_min_yeu As Boolean = False
        If txtSo_tc_min_yeu.Text <> "" Then
            If Not IsNumeric(txtSo_tc_min_yeu.Text) Then
                ErrorProvider1.SetError(txtSo_tc_min_yeu, "Phải nhập đúng kiểu số !")
                txtSo_tc_min_yeu.Focus()
                valid = False
            ElseIf Val(CLng(txtSo_tc_min_yeu.Text)) < 0 Then
                ErrorProvider1.SetError(txtSo_tc_min_yeu, "Số không được âm!")
                txtSo_tc_min_yeu.Focus()
                valid = False
            Else
                exist_min_yeu = True
            End If
        End If
        If exist_max_yeu And exist_min_yeu Then
            If CInt(txtSo_tc_max_yeu.Text) <= CInt(txtSo_tc_min_yeu.Text) Then
                ErrorProvider1.SetError(txtSo_tc_max_yeu, "Số tín chỉ tối thiểu phải nhỏ hơn số tín chỉ tối đa!")
                txtSo_tc_max_yeu.Focus()
                valid = False
            End If
        End If

        If txtSo_hoc_trinh_them_yeu.Text <> "" Then
            If Not IsNumeric(txtSo_hoc_trinh_them_yeu.Text) Then
                ErrorProvider1.SetError(txtSo_hoc_trinh_them_yeu, "Phải nhập đúng kiểu số !")
                txtSo_hoc_trinh_them_yeu.Focus()
                valid = False
            ElseIf Val(CLng(txtSo_hoc_trinh_them_yeu.Text)) < 0 Then
                ErrorProvider1.SetError(txtSo_hoc_trinh_them_yeu, "Số không được âm!")
                txtSo_hoc_trinh_them_yeu.Focus()
                valid = False
            End If
        End If
        ' The system is required only while the scope group is shown (see ShowDialog).
        If GroupBox1.Visible = True Then
            If cmbID_he.Text = "" Then
                ErrorProvider1.SetError(cmbID_he, "Không được để trống!")
                cmbID_he.Focus()
                valid = False
            End If


        End If
        Return valid
    End Function

    ''' <summary>
    ''' Rebuilds the registration-period list whenever any of the three filter combos changes, and
    ''' publishes the chosen semester and year to the global values.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_he1.SelectedIndexChanged, cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            ' Skips the events raised while LoadCombox is still filling the lists.
            If Not LoaderCombobox Then Exit Sub
            Dim _DanhMuc_Bussines As New DanhMuc_Bussines
            Dim DT_Dot As New DataTable
            Dim condition As String
            ' With all three filters filled, only periods for that semester and year that also
            ' have rows in PLAN_MonTinChi_TC are listed. Otherwise every period is listed,
            ' labelled with its semester and year.
            If cmbID_he1.Text.Trim <> "" And cmbHoc_ky.Text.Trim <> "" And cmbNam_hoc.Text.Trim <> "" Then
                ' The semester text goes through Val and CInt, e.g. "2" becomes 2 and non-numeric
                ' text becomes 0. Quotes in the year are doubled to keep the string literal
                ' intact.
                condition = "SELECT DISTINCT a.Ky_dang_ky, N'Đợt '+convert(nvarchar,Dot) AS Ten_dot_dk FROM PLAN_HocKyDangKy_TC a INNER JOIN PLAN_MonTinChi_TC b ON a.Ky_dang_ky=b.Ky_dang_ky WHERE Hoc_ky=" & CInt(Val(cmbHoc_ky.Text.Trim)) & " AND Nam_hoc='" & cmbNam_hoc.Text.Trim.Replace("'", "''") & "'"
            Else
                condition = "SELECT Ky_dang_ky, N'Đợt '+convert(nvarchar,Dot)+N' (Học kỳ '+ convert(nvarchar,Hoc_ky)+N' năm học ' +Nam_hoc+')' FROM PLAN_HocKyDangKy_TC"
            End If
            DT_Dot = _DanhMuc_Bussines.DanhMuc_Load(condition)
            FillCombo(Me.cmbKy_dang_ky, DT_Dot)
            ' The globals take SelectedValue, not Text, so they reflect the bound values of the
            ' filter combos.
            getGlobalHocKy = CInt(cmbHoc_ky.SelectedValue)
            getGlobalNamHoc = CStr(cmbNam_hoc.SelectedValue)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' When validation fails, the dialog stays open with the error marks showing, and Thoat keeps
    ''' its value.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        If ValidForm() = True Then
            Thoat = False
            Me.Close()
        End If
    End Sub
End Class
