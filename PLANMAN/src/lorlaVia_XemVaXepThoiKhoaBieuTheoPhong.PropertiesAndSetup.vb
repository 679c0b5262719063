' Holds the form's working state in private fields, exposes part of it through plain get/set
' properties, and prepares it in two stages. The parameterized constructor stores the caller's
' filter IDs and pulls the lop tin chi, su kien and kh tuan lists from the supplied
' ThoiKhoaBieu_OISP object. The Load handler then formats grcSuKien and grcTKB, calls LoadData,
' sets the loader flag and replays two control handlers. SetSettingForm and SaveSettingForm read
' and write control values through FormManager, keyed by each control's Name, so renaming a
' control changes which stored value it finds.
Option Strict Off
Imports ESS.Bussines
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraReports.UI
Imports ESS.Business
Imports System.Runtime.CompilerServices
Imports DevExpress.XtraGrid


Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoPhong
    Inherits System.Windows.Forms.Form

#Region "Declare variables"

    Private mClearly As Boolean = True
    Private mAutoSouce As AutoCompleteStringCollection = New AutoCompleteStringCollection()
    Private mID_lop_tc As Integer = 0
    Private mID As Integer = -1
    ''' <summary>
    ''' The week bounds start at 0 and 100 as defaults.
    ''' </summary>
    Private mTu_tuan As Integer = 0
    Private mDen_tuan As Integer = 100
    ''' <summary>
    ''' Both dates start as the moment the form object is constructed, not the moment it loads.
    ''' </summary>
    Private mTu_ngay As DateTime = DateTime.Now
    Private mDen_ngay As DateTime = DateTime.Now
    ''' <summary>
    ''' These lists are public so code outside the form can read them, and each starts empty rather
    ''' than Nothing.
    ''' </summary>
    Public mListSuKienThayDoi As List(Of Su_kienModel) = New List(Of Su_kienModel)
    Public mListSuKienReThayDoi As List(Of Su_kienModel) = New List(Of Su_kienModel)
    ''' <summary>
    ''' The defaults are 5 and 10. The period range runs from 0 to 11, and the day range runs from 0
    ''' to 6.
    ''' </summary>
    Private mTietCuoiSang As Integer = 5
    Private mTietCuoiChieu As Integer = 10
    Private mTiet_bat_dau As Integer = 0
    Private mTiet_ket_thuc As Integer = 11
    Private mThu_bat_dau As Integer = 0
    Private mThu_ket_thuc As Integer = 6
    ''' <summary>
    ''' This flag stays False until the Load handler has run LoadData. It is set just before
    ''' SetEnabledPhamVi runs.
    ''' </summary>
    Private loader As Boolean = False
    ''' <summary>
    ''' These filter IDs default to 0 and are overwritten only by the parameterized constructor,
    ''' which also passes 0 when the caller omits them.
    ''' </summary>
    Private mID_kh_tuan As Integer = 0
    Private mID_co_so As Integer = 0
    Private mID_he As Integer = 0
    Private mID_khoa As Integer = 0
    Private mKhoa_hoc As Integer = 0
    Private mID_chuyen_nganh As Integer = 0

    Private mliColNotEdit As List(Of String) = New List(Of String)()
    Private mTableFileName As String = "PLAN_ThietLapThongTinXepLichHocFieldName"

    ''' <summary>
    ''' Both start at -1 before any row is recorded.
    ''' </summary>
    Private selectedRowID As Integer = -1

    Private mFocusedRowHandleTKB As Integer = -1
    ''' <summary>
    ''' Starts as an empty table so it is not Nothing when no mkhMonCT is passed to the constructor.
    ''' </summary>
    Private mdtThietLapTongTiet As DataTable = New DataTable()
    ''' <summary>
    ''' Plain wrapper with no validation; like the other properties below, it only stores and
    ''' returns its backing field.
    ''' </summary>
    Public Property ID_co_so() As Integer
        Get
            Return mID_co_so
        End Get
        Set(ByVal Value As Integer)
            mID_co_so = Value
        End Set
    End Property

    Public Property Den_nam() As Integer
        Get
            Return mDen_nam
        End Get
        Set(ByVal Value As Integer)
            mDen_nam = Value
        End Set
    End Property

    Public Property Tu_nam() As Integer
        Get
            Return mTu_nam
        End Get
        Set(ByVal Value As Integer)
            mTu_nam = Value
        End Set
    End Property
    ''' <summary>
    ''' Thuộc tính để lưu biến cho biết bảng dữ liệu đã bị khóa hay chưa.
    ''' Nếu biến này có giá trị True thì bảng dữ liệu đã bị khóa và ngược lại.
    ''' </summary>
    Public Property Locked() As Boolean
        Get
            Return mLocked
        End Get
        Set(ByVal Value As Boolean)
            mLocked = Value
        End Set
    End Property

    Public Property Hoc_ky() As Integer
        Get
            Return mHoc_ky
        End Get
        Set(ByVal Value As Integer)
            mHoc_ky = Value
        End Set
    End Property
    Public Property Nam_hoc() As String
        Get
            Return mNam_hoc
        End Get
        Set(ByVal Value As String)
            mNam_hoc = Value
        End Set
    End Property
    Public Property Tuan_thu() As Integer
        Get
            Return mTuan_thu
        End Get
        Set(ByVal Value As Integer)
            mTuan_thu = Value
        End Set
    End Property

    Public Property Quyen() As ESS.Objects.ESSUsersQuyen
        Get
            Return mQuyen
        End Get
        Set(ByVal Value As ESS.Objects.ESSUsersQuyen)
            mQuyen = Value
        End Set
    End Property

    Public Property ID_khoas() As String
        Get
            Return mID_khoas
        End Get
        Set(ByVal Value As String)
            mID_khoas = Value
        End Set
    End Property

    Public Property ID_bms() As String
        Get
            Return mID_bms
        End Get
        Set(ByVal Value As String)
            mID_bms = Value
        End Set
    End Property

    Public Property Ky_dang_ky() As Integer
        Get
            Return mKy_dang_ky
        End Get
        Set(ByVal Value As Integer)
            mKy_dang_ky = Value
        End Set
    End Property

    ''' <summary>
    ''' Backed by underscore-prefixed fields, unlike the m-prefixed fields of the other properties.
    ''' </summary>
    Public Property Tuan_bat_dau_ky As Integer
        Get
            Return _mTuan_bat_dau_ky
        End Get
        Set(ByVal Value As Integer)
            _mTuan_bat_dau_ky = Value
        End Set
    End Property

    Public Property Tuan_ket_thuc_ky As Integer
        Get
            Return _mTuan_ket_thuc_ky
        End Get
        Set(ByVal Value As Integer)
            _mTuan_ket_thuc_ky = Value
        End Set
    End Property

#End Region

#Region "Form Constructor"
    ''' <summary>
    ''' Runs only InitializeComponent and assigns none of the fields that the other constructor
    ''' fills.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Every argument after bllThoiKhoaBieu is optional and defaults to 0, Nothing or an empty
    ''' string, which ends up as the field value.
    ''' </summary>
    Public Sub New(bllThoiKhoaBieu As ThoiKhoaBieu_OISP, Optional mkhMonCT As KehoachMonChiTiet_BLL = Nothing, Optional ID_lop_tc As Integer = 0, Optional ID_kh_tuan As Integer = 0,
                   Optional ID_he As Integer = 0, Optional ID_khoa As Integer = 0, Optional Khoa_hoc As Integer = 0, Optional ID_chuyen_nganh As Integer = 0,
                   Optional ID_lops As String = "")
        InitializeComponent()
        ' Must come first because the next calls read from mbllThoiKhoaBieu; passing Nothing makes
        ' GetListLopTinChi fail with a NullReferenceException.
        mbllThoiKhoaBieu = bllThoiKhoaBieu
        mListLopTinChi = mbllThoiKhoaBieu.bllLopTinChi.GetListLopTinChi()
        mID_lop_tc = ID_lop_tc
        mListSuKien = mbllThoiKhoaBieu.GetListSuKien()
        mkhTuan = mbllThoiKhoaBieu.GetKhTuan()
        mID_kh_tuan = ID_kh_tuan
        mID_he = ID_he
        mID_khoa = ID_khoa
        mID_chuyen_nganh = ID_chuyen_nganh
        mID_lops = ID_lops
        mKhoa_hoc = Khoa_hoc
        ' Me. is required here because the parameter has the same name and would otherwise shadow
        ' the field.
        Me.mkhMonCT = mkhMonCT
        ' The table is replaced only when a mkhMonCT is given; otherwise the empty table from the
        ' declaration stays.
        If mkhMonCT IsNot Nothing Then mdtThietLapTongTiet = mkhMonCT.dtThietLapTongTiet
    End Sub

    ''' <summary>
    ''' The order matters: both grids are formatted before LoadData fills them, and loader turns
    ''' True only after LoadData returns.
    ''' </summary>
    Private Sub frmXepLichThuCong_Load(sender As Object, e As EventArgs) Handles Me.Load
        FormatGridControl(grcSuKien, Nothing)
        FormatGridControl(grcTKB, Nothing)
        LoadData()
        loader = True
        SetEnabledPhamVi()
        SetColInGridView()
        ' The handlers are called directly with Nothing for sender and e, so they must not rely on
        ' either argument.
        tgHienThiLuoiSuKienChiTiet_CheckedChanged(Nothing, Nothing)
        btnRight_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Values missing from storage come back as Nothing. CBool(Nothing) gives False and
    ''' CInt(Nothing) gives 0, so an unsaved toggle ends up unchecked.
    ''' </summary>
    Private Sub SetSettingForm()
        Dim value As Object = FormManager.GetSettingForm(Me, spEditHight.Name)
        ' The spin edit keeps its designer value when nothing is stored, instead of being forced
        ' to 0.
        If Not IsNothing(value) Then
            spEditHight.Value = CInt(value)
        End If
        tgHienThiCaSang.Checked = CBool(FormManager.GetSettingForm(Me, tgHienThiCaSang.Name))
        tgHienThiCaChieu.Checked = CBool(FormManager.GetSettingForm(Me, tgHienThiCaChieu.Name))
        tgHienThiCaToi.Checked = CBool(FormManager.GetSettingForm(Me, tgHienThiCaToi.Name))
        tgDoRongThichNghi.Checked = CBool(FormManager.GetSettingForm(Me, tgDoRongThichNghi.Name))
        tgCheDoMergeCell.Checked = CBool(FormManager.GetSettingForm(Me, tgCheDoMergeCell.Name))
        tgHienThiLuoiSuKienChiTiet.Checked = CBool(FormManager.GetSettingForm(Me, tgHienThiLuoiSuKienChiTiet.Name))
        tgHienThiMoTaChiTietSuKien.Checked = CBool(FormManager.GetSettingForm(Me, tgHienThiMoTaChiTietSuKien.Name))
        tgHienThiTenMonVietTat.Checked = CBool(FormManager.GetSettingForm(Me, tgHienThiTenMonVietTat.Name))
        tsLocGiaoVienBoMon.Checked = CBool(FormManager.GetSettingForm(Me, tsLocGiaoVienBoMon.Name))
        ' Splitter positions are restored only when the detail grid toggle is on. If it is on but
        ' no position was saved, CInt(Nothing) sets the splitter to 0.
        If tgHienThiLuoiSuKienChiTiet.Checked Then
            splitMain.SplitterPosition = CInt(FormManager.GetSettingForm(Me, splitMain.Name))
            splitSuKienVaGiaoVien.SplitterPosition = CInt(FormManager.GetSettingForm(Me, splitSuKienVaGiaoVien.Name))
        End If
    End Sub

    ''' <summary>
    ''' Each value is saved with its type name, "Int32" for GetType(Integer).Name or "Boolean", next
    ''' to the control's Name as the key.
    ''' </summary>
    Private Sub SaveSettingForm()
        FormManager.SaveSettingForm(Me, spEditHight.Name, GetType(Integer).Name, spEditHight.Value)
        FormManager.SaveSettingForm(Me, tgHienThiCaSang.Name, GetType(Boolean).Name, tgHienThiCaSang.Checked)
        FormManager.SaveSettingForm(Me, tgHienThiCaChieu.Name, GetType(Boolean).Name, tgHienThiCaChieu.Checked)
        FormManager.SaveSettingForm(Me, tgHienThiCaToi.Name, GetType(Boolean).Name, tgHienThiCaToi.Checked)
        FormManager.SaveSettingForm(Me, tgDoRongThichNghi.Name, GetType(Boolean).Name, tgDoRongThichNghi.Checked)
        FormManager.SaveSettingForm(Me, tgCheDoMergeCell.Name, GetType(Boolean).Name, tgCheDoMergeCell.Checked)
        FormManager.SaveSettingForm(Me, tgHienThiLuoiSuKienChiTiet.Name, GetType(Boolean).Name, tgHienThiLuoiSuKienChiTiet.Checked)
        FormManager.SaveSettingForm(Me, tgHienThiMoTaChiTietSuKien.Name, GetType(Boolean).Name, tgHienThiMoTaChiTietSuKien.Checked)
        FormManager.SaveSettingForm(Me, chkKiemTraSucChuaPhong.Name, GetType(Boolean).Name, chkKiemTraSucChuaPhong.Checked)
        FormManager.SaveSettingForm(Me, tsLocGiaoVienBoMon.Name, GetType(Boolean).Name, tsLocGiaoVienBoMon.Checked)
        FormManager.SaveSettingForm(Me, chkChoPhepThayDoiKhauBai.Name, GetType(Boolean).Name, chkChoPhepThayDoiKhauBai.Checked)
        FormManager.SaveSettingForm(Me, chkCheckDieuKienPhamVi.Name, GetType(Boolean).Name, chkCheckDieuKienPhamVi.Checked)

        ' Splitter positions are always saved here, although SetSettingForm reads them back only
        ' when tgHienThiLuoiSuKienChiTiet is checked.
        FormManager.SaveSettingForm(Me, splitMain.Name, GetType(Integer).Name, splitMain.SplitterPosition)
        FormManager.SaveSettingForm(Me, splitSuKienVaGiaoVien.Name, GetType(Integer).Name, splitSuKienVaGiaoVien.SplitterPosition)

        FormManager.SaveSettingForm(Me,
                                  tgHienThiTenMonVietTat.Name, GetType(Boolean).Name, tgHienThiTenMonVietTat.Checked)

    End Sub

#End Region

End Class
