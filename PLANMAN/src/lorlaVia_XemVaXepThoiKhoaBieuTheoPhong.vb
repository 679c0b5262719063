' Declares the fields of a Windows Forms form class: DevExpress toolbar buttons and a grid column
' exposed WithEvents, plus working state made of model lists, ThoiKhoaBieu_OISP and BLL objects,
' DataTables, date and week bounds, ID strings, check-mark selection helpers and a grid hit-info.
' No methods appear here, and every reference field starts as Nothing and every numeric one as
' zero until assigned.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports ESS.Bussines
Imports ESS.Objects
Imports ESSUtility

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoPhong
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to these items' events, and assigning a
    ''' new item object moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents btnKiemTraGiaoVienDayKhacCoSo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKiemTraLichTrungNgayNghiLe As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKhoaLich As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnMoKhoa As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCapNhatLichTuExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnXuatLichRaExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnInDanhSachPhongTrong As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnInDanhSachPhongTrongChiTiet As DevExpress.XtraBars.BarButtonItem

#Region "Khai báo"

    ''' <summary>
    ''' Public, so code outside the form can read or replace these objects directly.
    ''' </summary>
    Public mListLopTinChi As List(Of LopTinChiModel)

    Public mListSuKien As List(Of Su_kienModel)
    Public mbllThoiKhoaBieu As ThoiKhoaBieu_OISP

    Private mkhTuan As ESS.Bussines.KeHoachTuan_BLL

    Private mMinDate As System.DateTime
    Private mMaxDate As System.DateTime

    Private mMinWeek As Int32
    Private mMaxWeek As Int32

    Private mdtLichBanGiaoVien As DataTable
    Private mdtLichBanPhongHoc As DataTable
    Private mdtLichBanNgayNghi As DataTable

    Private mdtGioHoc As DataTable

    Private mdtTiets As DataTable

    ''' <summary>
    ''' Dim at class level declares Private fields.
    ''' </summary>
    Dim mHoc_ky As Integer
    Dim mID_kh As Integer
    Dim mdtKeHoachTuan As DataTable
    Dim mdtMon As DataTable
    Dim mkhMonCT As KehoachMonChiTiet_BLL


    ''' <summary>
    ''' The As clause applies to both names, so each is a String.
    ''' </summary>
    Dim mID_lops, mID_phongs As String
    Dim dsID_lop_pham_vi() As String

    Private mTu_nam As Integer
    Private mDen_nam As Integer
    Dim dtLopHanhChinh, mdtPhongHoc As DataTable

    Dim mListID_phong_goiY As Generic.List(Of Integer)

    Dim gridCheckLopHanhChinh, gridCheckPhongHoc As GridCheckMarksSelection

    Private mFocusedColumnTKB As GridColumn

    Dim mLocked As Boolean
    Dim mNam_hoc As String
    Dim mTuan_thu As Integer
    Dim mHienTai_bllThoiKhoaBieu As ThoiKhoaBieu_OISP
    Dim mQuyen As ESSUsersQuyen
    Dim mID_khoas As String
    Dim mID_bms As String
    Dim mKy_dang_ky As Integer
    Private _mTuan_bat_dau_ky As Integer
    Private _mTuan_ket_thuc_ky As Integer
    ''' <summary>
    ''' ViewInfo resolves through the imported DevExpress.XtraGrid.Views.Grid namespace, whose
    ''' ViewInfo child holds GridHitInfo.
    ''' </summary>
    Private downHitInfo As ViewInfo.GridHitInfo

#End Region

End Class
