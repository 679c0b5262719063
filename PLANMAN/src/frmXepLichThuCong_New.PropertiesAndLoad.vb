' Sets up the manual scheduling form. The constructor stores the business object and fetches the
' credit classes and events from it, and the Load handler then builds on those lists. Load formats
' the event and timetable grids, collects class names for autocomplete, fills the week list and
' loads the classes. It then loads the teacher and room schedules for the selected week. The
' properties read and write private fields, and a set of integer ranges holds the default display
' filters.
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports ESS.Bussines

Partial Public Class frmXepLichThuCong_New

#Region "Property"
    Public Property Hoc_ky() As Integer
        Get
            Return mHoc_ky
        End Get
        Set(ByVal value As Integer)
            mHoc_ky = value
        End Set
    End Property
    Public Property Nam_hoc() As String
        Get
            Return mNam_hoc
        End Get
        Set(ByVal value As String)
            mNam_hoc = value
        End Set
    End Property
    Public Property Tuan_thu() As Integer
        Get
            Return mTuan_thu
        End Get
        Set(ByVal value As Integer)
            mTuan_thu = value
        End Set
    End Property
    Public Property HienTai_bllThoiKhoaBieu() As ThoiKhoaBieu_OISP
        Get
            Return mHienTai_bllThoiKhoaBieu
        End Get
        Set(ByVal value As ThoiKhoaBieu_OISP)
            mHienTai_bllThoiKhoaBieu = value
        End Set
    End Property
    Public Property ID_khoas() As String
        Get
            Return mID_khoas
        End Get
        Set(ByVal value As String)
            mID_khoas = value
        End Set
    End Property
    Public Property ID_bms() As String
        Get
            Return mID_bms
        End Get
        Set(ByVal value As String)
            mID_bms = value
        End Set
    End Property
    Public Property Ky_dang_ky() As Integer
        Get
            Return mKy_dang_ky
        End Get
        Set(ByVal value As Integer)
            mKy_dang_ky = value
        End Set
    End Property

#End Region

#Region "FormLoad"
    Dim mClearly As Boolean = True
    Dim mAutoSouce As New AutoCompleteStringCollection
    ''' <summary>
    ''' Relies on the constructor having filled mListLopTinChi. An empty list just leaves the
    ''' autocomplete collection empty.
    ''' </summary>
    Private Sub frmXepLichThuCong_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormatGridControl(grcSuKien)
        FormatGridControl(grcTKB)

        Dim Info As LopTinChiModel
        ' Each class's Ten_lop_tc is added as it is, so duplicate names give duplicate entries.
        For Each Info In mListLopTinChi
            mAutoSouce.Add(Info.Ten_lop_tc)
        Next

        FillTuanThu()
        LoadLopTinChi()

        ' Both schedule loads use the same week, taken by casting the combo's current
        ' SelectedValue with CInt, so a non-numeric value throws here.
        LoadLichGiaoVien(GetTuanThuByID_kh(CInt(cmbTuanHienTai.SelectedValue)), 0)
        LoadLichPhongHoc(GetTuanThuByID_kh(CInt(cmbTuanHienTai.SelectedValue)), 0)

        ' Runs after the schedules are loaded and moves the combo to the week passed to the
        ' constructor, which is 0 by default.
        cmbTuanHienTai.SelectedValue = mID_kh_tuan

        ' Set last, so it stays False for the whole of loading.
        loader = True
    End Sub
#End Region

#Region "New"
    Dim mID_lop_tc As Integer = 0
    Dim mID As Integer = -1
    Public Sub New(ByVal bllThoiKhoaBieu As ThoiKhoaBieu_OISP, Optional ByVal ID_lop_tc As Integer = 0, Optional ByVal ID_kh_tuan As Integer = 0)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mbllThoiKhoaBieu = bllThoiKhoaBieu
        ' Both lists are fetched once here, before Load reads them.
        mListLopTinChi = mbllThoiKhoaBieu.bllLopTinChi.GetListLopTinChi()
        mID_lop_tc = ID_lop_tc
        mListSuKien = mbllThoiKhoaBieu.GetListSuKien()
        mID_kh_tuan = ID_kh_tuan
    End Sub
#End Region

#Region "Filter With Option"

    ''' <summary>
    ''' Điều kiện hiển thị
    ''' </summary>
    ''' <remarks></remarks>
    Dim mTu_tuan As Integer = 0
    ''' <summary>
    ''' Default filter bounds are weeks 0 to 100, periods 0 to 14 and weekdays 0 to 5.
    ''' </summary>
    Dim mDen_tuan As Integer = 100
    Dim mTiet_bat_dau As Integer = 0
    Dim mTiet_ket_thuc As Integer = 14
    Dim mThu_bat_dau As Integer = 0
    Dim mThu_ket_thuc As Integer = 5

    Dim loader As Boolean = False

#End Region

End Class
