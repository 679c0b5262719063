' A Windows Forms window that shows two grids, grcSuKien and grcTKB, built from data supplied by a
' ThoiKhoaBieu_OISP business object. The full constructor takes that object and reads three things
' from it at once: the credit-class list, the event list and the week plan. It also stores the
' filter IDs it is given, and optionally a detail-plan object whose total-period table it keeps.
' Fields set here are read later by LoadData and the setup routines that the Load handler calls in
' a fixed order. The properties are plain accessors that outside callers can set before the form
' is shown.
Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoLopPhamVi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only designer setup, so the fields the other constructor fills from the business object
    ''' keep their initializer values.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' bllThoiKhoaBieu must not be Nothing because it is read on the next lines; omitted IDs
    ''' default to 0 and ID_lops defaults to an empty string.
    ''' </summary>
    Public Sub New(ByVal bllThoiKhoaBieu As ESS.Bussines.ThoiKhoaBieu_OISP, Optional ByVal mkhMonCT As ESS.Bussines.KehoachMonChiTiet_BLL = Nothing, Optional ByVal ID_lop_tc As Integer = 0, Optional ByVal ID_kh_tuan As Integer = 0, Optional ByVal ID_he As Integer = 0, Optional ByVal ID_khoa As Integer = 0, Optional ByVal Khoa_hoc As Integer = 0, Optional ByVal ID_chuyen_nganh As Integer = 0, Optional ByVal ID_lops As String = "")

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mbllThoiKhoaBieu = bllThoiKhoaBieu
        ' These three reads depend only on the business object, so they can run before any of the
        ' filter fields below are assigned.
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
        ' Me. is required because the parameter has the same name as the field and would otherwise
        ' hide it.
        Me.mkhMonCT = mkhMonCT
        ' Without a detail-plan object, mdtThietLapTongTiet stays the empty DataTable from its
        ' initializer rather than Nothing.
        If mkhMonCT IsNot Nothing Then
            mdtThietLapTongTiet = mkhMonCT.dtThietLapTongTiet
        End If
    End Sub

    Private mClearly As Boolean = True
    ''' <summary>
    ''' Declared WithEvents so that Handles clauses in the class can react to events from this
    ''' object.
    ''' </summary>
    Private WithEvents mkhMonCT As ESS.Bussines.KehoachMonChiTiet_BLL
    Private mAutoSouce As New AutoCompleteStringCollection
    Private mID_lop_tc As Integer = 0
    Private mID As Integer = -1
    Private mTu_tuan As Integer = 0
    Private mDen_tuan As Integer = 100
    Private mTu_ngay As Date = Date.Now
    Private mDen_ngay As Date = Date.Now
    ''' <summary>
    ''' Both change lists start empty rather than Nothing, so code can add to them without a null
    ''' check.
    ''' </summary>
    Private mListSuKienThayDoi As List(Of ESS.Bussines.Su_kienModel) = New List(Of ESS.Bussines.Su_kienModel)
    Private mListSuKienReThayDoi As List(Of ESS.Bussines.Su_kienModel) = New List(Of ESS.Bussines.Su_kienModel)
    ''' <summary>
    ''' Defaults: 5 and 10 split the range 0 to 11 set by mTiet_bat_dau and mTiet_ket_thuc, which is
    ''' 12 values; mThu_bat_dau to mThu_ket_thuc covers 0 to 6, which is 7 values.
    ''' </summary>
    Private mTietCuoiSang As Integer = 5
    Private mTietCuoiChieu As Integer = 10
    Private mTiet_bat_dau As Integer = 0
    Private mTiet_ket_thuc As Integer = 11
    Private mThu_bat_dau As Integer = 0
    Private mThu_ket_thuc As Integer = 6
    ''' <summary>
    ''' Stays False until LoadData has finished in the Load handler, and is set True before the
    ''' setup calls that follow it.
    ''' </summary>
    Private loader As Boolean = False
    Private mID_kh_tuan As Integer = 0
    Private mID_co_so As Integer = 0
    Private mID_he As Integer = 0
    Private mID_khoa As Integer = 0
    Private mKhoa_hoc As Integer = 0
    Private mID_chuyen_nganh As Integer = 0

    Private mliColNotEdit As New List(Of String)
    Private mID_he_dao_taos As String
    Private mTableFileName As String = "PLAN_ThietLapThongTinXepLichHocFieldName"

    ' lay cac ca bi khoa
    Private mKhoas As List(Of ESS.Objects.TinhTrangTuanModel)
    Private selectedRowID As Integer = -1
    Private misDesigned As Boolean = False
    Private mFocusedRowHandleTKB As Integer = -1

    Private mdtThietLapTongTiet As DataTable = New DataTable
    Private WithEvents mListKehoachMonTh As List(Of ESS.Bussines.TH_lop_tin_chiModel)

#Region "property "
    ''' <summary>
    ''' Each property in this region only reads or writes its backing field and does no validation.
    ''' </summary>
    Public Property ID_co_so() As Integer
        Get
            Return mID_co_so
        End Get
        Set(ByVal value As Integer)
            mID_co_so = value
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

    Private mQuyenHan As New ESS.Utility.BangQuyenHan
    Public Property Tuan_thu() As Integer
        Get
            Return mTuan_thu
        End Get
        Set(ByVal Value As Integer)
            mTuan_thu = Value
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
    Public Property Tuan_bat_dau_ky() As Integer
        Get
            Return _mTuan_bat_dau_ky
        End Get
        Set(ByVal Value As Integer)
            _mTuan_bat_dau_ky = Value
        End Set
    End Property

    Public Property Tuan_ket_thuc_ky() As Integer
        Get
            Return _mTuan_ket_thuc_ky
        End Get
        Set(ByVal Value As Integer)
            _mTuan_ket_thuc_ky = Value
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

#End Region

    ''' <summary>
    ''' The order matters: colors and grid formatting come first, then LoadData, then loader is set
    ''' to True. Only after that do scope enabling, column setup, and the direct handler calls run.
    ''' </summary>
    Private Sub frmXepLichThuCong_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mdlCommon.KhoiTaoMau()
        mdlCommon.FormatGridControl(grcSuKien, Nothing)
        mdlCommon.FormatGridControl(grcTKB, Nothing)
        LoadData()
        loader = True
        SetEnabledPhamVi(True)
        SetColInGridView()
        ' The handler is called directly with Nothing for both sender and e, so it must not read
        ' either argument.
        tgHienThiLuoiSuKienChiTiet_CheckedChanged(Nothing, Nothing)
        btnRight_Click(Nothing, Nothing)
        SetSettingForm()
    End Sub

End Class
