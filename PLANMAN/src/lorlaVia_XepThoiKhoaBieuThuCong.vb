' Declares the grid bands and columns, bar items, popup menus and lookup editors of a Windows
' Forms form, plus the fields that the rest of this partial class shares. There are no methods
' here: values are set and read by code elsewhere in the class. The imports exist for the field
' types: Thread, GridCell, GridHitInfo and the ESS model and business types.
Imports System.Threading
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports ESS.Bussines
Imports ESS.Objects

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class lorlaVia_XepThoiKhoaBieuThuCong
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Being WithEvents fields, Handles clauses elsewhere in the class bind to whatever instance
    ''' each field holds. Assigning a new instance moves those handlers to it.
    ''' </summary>
    Friend WithEvents GridBand18 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents BandedGridColumn20 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridBand19 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents BandedGridColumn21 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridBand20 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents BandedGridColumn22 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridBand21 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents BandedGridColumn23 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridBand22 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents BandedGridColumn24 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridBand23 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents BandedGridColumn25 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridBand24 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents BandedGridColumn26 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tsLocGiaoVienBoMon As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents CaiDatKhucVucGiaoVien As DevExpress.XtraBars.PopupMenu
    Friend WithEvents mnReload As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents luLoaiTiet As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents luDoiTuongGiangDay As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents btnGoiYPhongHoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnXuatExcelKhuVuc1Phong As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DropDownButton3 As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents CaiDatKhuVuc1PhongHoc As DevExpress.XtraBars.PopupMenu
    Friend WithEvents btnXuatExcelKhuVucPhong As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents colLichSu As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnLichSuSuKien As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    ''' <summary>
    ''' These two lookup editors are standalone controls on the form. luLoaiTiet and
    ''' luDoiTuongGiangDay above are repository items, which grid columns use as in-place editors.
    ''' </summary>
    Friend WithEvents luID_co_so_tc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luID_khoa_mon As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents GridColumn22 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tsHienThiLichChiTietLopTinChiCungMon As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn24 As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' None of the fields from here down is set by the designer. Integers start at 0, Booleans at
    ''' False, DateTime values at DateTime.MinValue, and references at Nothing, until other code
    ''' assigns them.
    ''' </summary>
    Private mClearly As Boolean
    Private mAutoSouce As AutoCompleteStringCollection
    ''' <summary>
    ''' Public, so code outside the form can read or replace this list. It has no initializer, so it
    ''' is Nothing until assigned.
    ''' </summary>
    Public mListLopTinChi As List(Of LopTinChiModel)
    Private mID_lop_tc As Integer
    Private mID As Integer
    Private mTu_tuan As Integer
    Private mDen_tuan As Integer
    Private mTu_ngay As DateTime
    Private mDen_ngay As DateTime
    ''' <summary>
    ''' This list and the next are created when the form is constructed, so Add can be called on
    ''' them at once. mListSuKien two lines down has no New and starts as Nothing.
    ''' </summary>
    Public mListSuKienThayDoi As New List(Of Su_kienModel)
    Public mListSuKienReThayDoi As New List(Of Su_kienModel)
    Public mListSuKien As List(Of Su_kienModel)
    ''' <summary>
    ''' Public like the event lists, letting callers hand in or read the timetable business object.
    ''' mHienTai_bllThoiKhoaBieu further down is a separate private field of the same type.
    ''' </summary>
    Public mbllThoiKhoaBieu As ThoiKhoaBieu_OISP
    Private mkhTuan As KeHoachTuan_BLL
    Private mTietCuoiSang As Integer
    Private mTietCuoiChieu As Integer
    Private mTiet_bat_dau As Integer
    Private mTiet_ket_thuc As Integer
    Private mThu_bat_dau As Integer
    ''' <summary>
    ''' This is the only Integer with a nonzero starting value. With mThu_bat_dau at 0, the default
    ''' range is 0 through 6, seven values in all, until either end is reassigned.
    ''' </summary>
    Private mThu_ket_thuc As Integer = 6
    Private mMinDate As DateTime
    Private mMaxDate As DateTime
    Private mMinWeek As Integer
    Private mMaxWeek As Integer
    Private loader As Boolean
    Private mdtLichBanGiaoVien As DataTable
    Private mdtLichBanPhongHoc As DataTable
    Private mdtLichBanNgayNghi As DataTable
    Private mdtGioHoc As DataTable
    Private mdtTiets As DataTable
    Private mHoc_ky As Integer
    Private mID_kh_tuan As Integer
    Private mdtKeHoachTuan As DataTable
    Private mdtMon As DataTable
    Private mkhMonCT As KehoachMonChiTiet_BLL
    Private mID_co_so As Integer
    Private mID_he As Integer
    Private mID_khoa As Integer
    Private mKhoa_hoc As Integer
    Private mID_chuyen_nganh As Integer
    Private mID_lops As String
    ''' <summary>
    ''' Declared as a string array with no size, so it is Nothing until assigned. Code must set it
    ''' before reading its Length.
    ''' </summary>
    Private dsID_lop_pham_vi As String()
    Private mTu_nam As Integer
    Private mDen_nam As Integer
    Private dtLopHanhChinh As DataTable
    Private mListID_phong_goiY As List(Of Integer)
    Private gridCheckLopHanhChinh As GridCheckMarksSelection
    Private mliColNotEdit As List(Of String)
    Private mTableFileName As String
    Private selectedRowID As Integer
    ''' <summary>
    ''' The delegate stays Nothing until something assigns it. Calling it in that state raises
    ''' NullReferenceException, so callers test it or use a null-conditional invoke.
    ''' </summary>
    Public showSuKien As ShowSuKienDelegate
    ''' <summary>
    ''' GridCell comes from the imported DevExpress.XtraGrid.Views.Base namespace.
    ''' </summary>
    Private focusedCell As GridCell
    Private mdtThietLapTongTiet As DataTable
    Private mLocked As Boolean
    Private mNam_hoc As String
    Private mTuan_thu As Integer
    Private mHienTai_bllThoiKhoaBieu As ThoiKhoaBieu_OISP
    Private mQuyen As ESSUsersQuyen
    Private mID_khoas As String
    Private mID_bms As String
    Private mKy_dang_ky As Integer
    Private _mTuan_bat_dau_ky As Integer
    Private _mTuan_ket_thuc_ky As Integer
    ''' <summary>
    ''' GridHitInfo comes from the imported Views.Grid.ViewInfo namespace.
    ''' </summary>
    Private downHitInfo As GridHitInfo
    ''' <summary>
    ''' This Thread reference is Nothing until code creates a thread and stores it here.
    ''' </summary>
    Private thNhanDuLieu As Thread
End Class
