' Declares the manual timetable-scheduling form's public settings, its two constructors, its load
' sequence and the saving and restoring of its display switches. Callers pass scope values such as
' year range, term, week, permissions and faculty lists through the properties. The main
' constructor takes a timetable business object, reads the course-class list, event list and
' weekly plan from it once, and stores the optional filter IDs. On Load, the grids are formatted,
' data is loaded, the saved switch states are restored, and only then is the schedule drawn. The
' five display switches are stored per form through FormManager, keyed by each control's Name.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports ESS.Bussines
Imports ESS.Objects

Partial Public Class lorlaVia_XepThoiKhoaBieuThuCong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each property below reads and writes its backing field directly, with no validation or
    ''' change notification, so whatever value a caller assigns is what the rest of the form reads.
    ''' </summary>
    Public Property ID_co_so As Integer
        Get
            Return mID_co_so
        End Get
        Set(ByVal value As Integer)
            mID_co_so = value
        End Set
    End Property

    Public Property Den_nam As Integer
        Get
            Return mDen_nam
        End Get
        Set(ByVal value As Integer)
            mDen_nam = value
        End Set
    End Property

    Public Property Tu_nam As Integer
        Get
            Return mTu_nam
        End Get
        Set(ByVal value As Integer)
            mTu_nam = value
        End Set
    End Property

    Public Property Locked As Boolean
        Get
            Return mLocked
        End Get
        Set(ByVal value As Boolean)
            mLocked = value
        End Set
    End Property

    Public Property Hoc_ky As Integer
        Get
            Return mHoc_ky
        End Get
        Set(ByVal value As Integer)
            mHoc_ky = value
        End Set
    End Property

    ''' <summary>
    ''' Nam_hoc is kept as a String, while the Tu_nam and Den_nam year bounds are Integers.
    ''' </summary>
    Public Property Nam_hoc As String
        Get
            Return mNam_hoc
        End Get
        Set(ByVal value As String)
            mNam_hoc = value
        End Set
    End Property

    Public Property Tuan_thu As Integer
        Get
            Return mTuan_thu
        End Get
        Set(ByVal value As Integer)
            mTuan_thu = value
        End Set
    End Property

    Public Property Quyen As ESSUsersQuyen
        Get
            Return mQuyen
        End Get
        Set(ByVal value As ESSUsersQuyen)
            mQuyen = value
        End Set
    End Property

    Public Property ID_khoas As String
        Get
            Return mID_khoas
        End Get
        Set(ByVal value As String)
            mID_khoas = value
        End Set
    End Property

    Public Property ID_bms As String
        Get
            Return mID_bms
        End Get
        Set(ByVal value As String)
            mID_bms = value
        End Set
    End Property

    Public Property Ky_dang_ky As Integer
        Get
            Return mKy_dang_ky
        End Get
        Set(ByVal value As Integer)
            mKy_dang_ky = value
        End Set
    End Property
    ''' <summary>
    ''' The term start and end weeks use underscore-prefixed backing fields, unlike the other
    ''' properties.
    ''' </summary>
    Public Property Tuan_bat_dau_ky As Integer
        Get
            Return _mTuan_bat_dau_ky
        End Get
        Set(ByVal value As Integer)
            _mTuan_bat_dau_ky = value
        End Set
    End Property
    Public Property Tuan_ket_thuc_ky As Integer
        Get
            Return _mTuan_ket_thuc_ky
        End Get
        Set(ByVal value As Integer)
            _mTuan_ket_thuc_ky = value
        End Set
    End Property
    ''' <summary>
    ''' Runs only the designer setup; the business object, cached lists and filter IDs are left
    ''' unassigned and are filled only by the constructor below.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' bllThoiKhoaBieu must not be Nothing because it is used at once. The optional filter IDs
    ''' default to 0 and ID_lops defaults to an empty string.
    ''' </summary>
    Sub New(ByVal bllThoiKhoaBieu As ThoiKhoaBieu_OISP, Optional mkhMonCT As KehoachMonChiTiet_BLL = Nothing, Optional ByVal ID_lop_tc As Integer = 0, Optional ID_kh_tuan As Integer = 0, Optional ID_he As Integer = 0, Optional ID_khoa As Integer = 0, Optional Khoa_hoc As Integer = 0, Optional ID_chuyen_nganh As Integer = 0, Optional ID_lops As String = "")

        ' This call is required by the designer.
        InitializeComponent()
        mbllThoiKhoaBieu = bllThoiKhoaBieu
        ' The course-class list, event list and weekly plan are each read once here and kept in
        ' fields for the life of the form.
        mListLopTinChi = mbllThoiKhoaBieu.bllLopTinChi.GetListLopTinChi
        mID_lop_tc = ID_lop_tc
        mListSuKien = mbllThoiKhoaBieu.GetListSuKien
        mkhTuan = mbllThoiKhoaBieu.GetKhTuan
        mID_kh_tuan = ID_kh_tuan
        mID_he = ID_he
        mID_khoa = ID_khoa
        mID_chuyen_nganh = ID_chuyen_nganh
        mID_lops = ID_lops
        mKhoa_hoc = Khoa_hoc

        ' Me. is needed because the parameter has the same name as the field and would otherwise
        ' shadow it.
        Me.mkhMonCT = mkhMonCT
        ' The total-period setup table is assigned only when a detail plan is passed, so with
        ' Nothing the field keeps whatever value it already had.
        If Not mkhMonCT Is Nothing Then
            mdtThietLapTongTiet = mkhMonCT.dtThietLapTongTiet
        End If

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' btnRight_Click is called with Nothing arguments to run its logic without a real click. The
    ''' switches are restored before loader becomes True, so anything that checks loader sees False
    ''' while they change. LoadLich runs only after the data and the switch states are in place.
    ''' </summary>
    Private Sub frmXepLichThuCong_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btnRight_Click(Nothing, Nothing)
        mdlCommon.FormatGridControl(grcSuKien, Nothing)
        mdlCommon.FormatGridControl(grcTKB, Nothing)
        LoadData()
        SetSettingForm()
        loader = True
        LoadLich()
        SetEnabledPhamVi()
        SetColInGridView()
    End Sub

    Private Sub SetSettingForm()
        ' Each switch state is looked up by the control's Name and converted with CBool, so
        ' renaming a switch breaks the link to its saved value.
        tsHienThiLichChiTietLopTinChi.Checked = CBool(FormManager.GetSettingForm(Me, tsHienThiLichChiTietLopTinChi.Name))
        tsHienThiLichChiTietLopTinChiCungPhamVi.Checked = CBool(FormManager.GetSettingForm(Me, tsHienThiLichChiTietLopTinChiCungPhamVi.Name))
        tsHienThiLichChiTietLopTinChiCungMon.Checked = CBool(FormManager.GetSettingForm(Me, tsHienThiLichChiTietLopTinChiCungMon.Name))
        tsLocLichHienThiSuKienLopTinChiTheoGiaiDoanSuKien.Checked = CBool(FormManager.GetSettingForm(Me, tsLocLichHienThiSuKienLopTinChiTheoGiaiDoanSuKien.Name))
        tsLocLichHienThiTheoSuKien.Checked = CBool(FormManager.GetSettingForm(Me, tsLocLichHienThiTheoSuKien.Name))
    End Sub

    Private Sub SettingForm()
        ' These calls mirror SetSettingForm. Each switch is saved under its Name with type name
        ' "Boolean" and a value of "True" or "False" from CStr, so the CBool reads can convert it
        ' back.
        FormManager.SaveSettingForm(Me, tsHienThiLichChiTietLopTinChi.Name, GetType(Boolean).Name, CStr(tsHienThiLichChiTietLopTinChi.Checked))
        FormManager.SaveSettingForm(Me, tsHienThiLichChiTietLopTinChiCungPhamVi.Name, GetType(Boolean).Name, CStr(tsHienThiLichChiTietLopTinChiCungPhamVi.Checked))
        FormManager.SaveSettingForm(Me, tsHienThiLichChiTietLopTinChiCungMon.Name, GetType(Boolean).Name, CStr(tsHienThiLichChiTietLopTinChiCungMon.Checked))
        FormManager.SaveSettingForm(Me, tsLocLichHienThiSuKienLopTinChiTheoGiaiDoanSuKien.Name, GetType(Boolean).Name, CStr(tsLocLichHienThiSuKienLopTinChiTheoGiaiDoanSuKien.Checked))
        FormManager.SaveSettingForm(Me, tsLocLichHienThiTheoSuKien.Name, GetType(Boolean).Name, CStr(tsLocLichHienThiTheoSuKien.Checked))
    End Sub
End Class
