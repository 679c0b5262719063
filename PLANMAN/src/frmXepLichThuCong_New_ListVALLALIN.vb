' Declares the fields of a partial Windows Forms form class: the designer-placed controls and the
' in-memory state. The controls are three GridControls, two AdvBandedGridView views with their
' banded columns and bands, one plain GridView with its columns, a SplitContainerControl, five
' LookUpEdit selectors, undo and redo buttons, two bar button items and a check box. The state
' fields hold DataTables, typed lists, business-layer objects, date and week bounds, and several
' integer and string values. No field has an initializer, so each one starts at its type's default
' until it is assigned.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Windows.Forms
Imports ESS
Imports ESS.Bussines
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraSplashScreen
Imports DevExpress.Utils
Imports ESS.Objects
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmXepLichThuCong_New_ListVALLALIN
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses, and
    ''' assigning a new instance to the field moves those handlers to that instance.
    ''' </summary>
    Friend WithEvents btn_Redo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_Undo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grcPhongHoc As DevExpress.XtraGrid.GridControl
    ''' <summary>
    ''' AdvBandedGridView arranges its columns under GridBand headers, which is why BandedGridColumn
    ''' and GridBand fields are declared alongside it.
    ''' </summary>
    Friend WithEvents grvPhongHoc As DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView
    Friend WithEvents BandedGridColumn3 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn4 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn5 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn6 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn7 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn8 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn9 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn10 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn11 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn12 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn13 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn14 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents SplitContainerControlTiet_DanhMucTuan As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents grcGiaoVien As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvGiaoVien As DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView
    Friend WithEvents BandedGridColumn20 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn21 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn22 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn23 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn24 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn25 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn26 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colMa_cb As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colHo_ten As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents btnKiemTraTrungGiaoVien As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKiemTraTrungPhongHoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents chkChoPhepThayDoiKhauBai As CheckBox
    Friend WithEvents grcKeHoachTuan As DevExpress.XtraGrid.GridControl
    ''' <summary>
    ''' This is a plain GridView, so its columns are declared as GridColumn rather than
    ''' BandedGridColumn.
    ''' </summary>
    Friend WithEvents grvKeHoachTuan As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn29 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn30 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn32 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn33 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridBand17 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GridBand18 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GridBand19 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GridBand20 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GridBand21 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GridBand22 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GridBand23 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GridBand24 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GridBand9 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GridBand10 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GridBand11 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GridBand12 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GridBand13 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GridBand14 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GridBand15 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GridBand16 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GridColumn34 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents luID_co_so As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luID_he As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luID_khoa As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luID_chuyen_nganh As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luKhoa_hoc As DevExpress.XtraEditors.LookUpEdit

    ''' <summary>
    ''' This public list has no initializer, so it is Nothing until assigned, and code that reads it
    ''' must check for Nothing first.
    ''' </summary>
    Public mListLopTinChi As List(Of LopTinChiModel)

    'Khai bao danh sach su kien thay doi
    ''' <summary>
    ''' This list is public and starts as Nothing, like the two lists above it.
    ''' </summary>
    Public mListSuKien As List(Of Su_kienModel)
    ''' <summary>
    ''' This field is public, while mHienTai_bllThoiKhoaBieu further down is private, although both
    ''' have the type ThoiKhoaBieu_OISP; they are two separate fields.
    ''' </summary>
    Public mbllThoiKhoaBieu As ThoiKhoaBieu_OISP
    Private mkhTuan As KeHoachTuan_BLL
    ''' <summary>
    ''' One As clause types both names, so mMinDate and mMaxDate are both Date and start at the same
    ''' default value; they hold no real range until assigned.
    ''' </summary>
    Private mMinDate, mMaxDate As Date
    ''' <summary>
    ''' Both start at 0 until assigned, so a week range read before then spans from 0 to 0.
    ''' </summary>
    Private mMinWeek, mMaxWeek As Integer

    ''' <summary>
    ''' These DataTable references are Nothing until a table is assigned, so any code that uses them
    ''' before then would fail.
    ''' </summary>
    Private mdtLichBanGiaoVien As DataTable
    Private mdtLichBanPhongHoc As DataTable
    Private mdtLichBanNgayNghi As DataTable
    ''' <summary>
    ''' The shared As clause makes both mdtGioHoc and mdtTiets DataTable references, and both are
    ''' Nothing until assigned.
    ''' </summary>
    Private mdtGioHoc, mdtTiets As DataTable

    Private mHoc_ky As Integer
    Private mID_kh As Integer
    Private mID_kh_tuan As Integer
    Private mdtKeHoachTuan As DataTable

    Private mdtMon As DataTable
    Private mkhMonCT As KehoachMonChiTiet_BLL

    ''' <summary>
    ''' At class level, Dim declares a private field, the same as the Private fields around it.
    ''' </summary>
    Dim mID_lops As String
    ''' <summary>
    ''' This array is declared without a size, so it is Nothing rather than empty until assigned,
    ''' and reading its Length before then throws.
    ''' </summary>
    Dim dsID_lop_pham_vi() As String
    Dim mTu_nam, mDen_nam As Integer
    Private dtLopHanhChinh As DataTable

    ''' <summary>
    ''' This list of integers, like the other reference fields, is Nothing until it is created.
    ''' </summary>
    Private mListID_phong_goiY As List(Of Integer)

    Private gridCheckLopHanhChinh As GridCheckMarksSelection
    ''' <summary>
    ''' This flag starts False until assigned.
    ''' </summary>
    Dim mLocked As Boolean

    Dim mNam_hoc As String
    Dim mTuan_thu As Integer
    Private mHienTai_bllThoiKhoaBieu As ThoiKhoaBieu_OISP
    Dim mQuyen As ESSUsersQuyen
    Dim mID_khoas As String
    Dim mID_bms As String

    ''' <summary>
    ''' These three integers start at 0 until assigned.
    ''' </summary>
    Dim mKy_dang_ky As Integer
    Dim _mTuan_bat_dau_ky As Integer
    Dim _mTuan_ket_thuc_ky As Integer

    ''' <summary>
    ''' GridHitInfo is the DevExpress result of a hit test, describing which row, column or area of
    ''' a grid view lies under a point; this field is Nothing until a result is stored in it.
    ''' </summary>
    Private downHitInfo As GridHitInfo
End Class
