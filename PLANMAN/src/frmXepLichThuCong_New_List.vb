' Declares the controls and state fields for one part of a partial Windows Forms class marked as
' designer-generated. The controls are DevExpress bar buttons, grid columns, a grid lookup editor
' with a grid view, movement buttons, and undo/redo buttons and combo boxes. The state fields are
' lists, data tables, strings and integers kept across calls. WithEvents lets other parts of the
' class attach handlers with Handles clauses. No member is initialized here, so each starts as
' Nothing, zero or False until other code sets it.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils
Imports ESS.Objects
Imports ESS.Bussines
Imports ESSUtility
Imports ESS.DBManager
Imports TorvoLor
Imports DevExpress.XtraEditors
Imports System.Management
Imports DevExpress.XtraGrid.Views.BandedGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmXepLichThuCong_New_List
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stays Nothing unless other code creates a container, so anything that disposes through it
    ''' has to check for Nothing first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Assigning a different object to a WithEvents field moves any Handles-bound handlers to the
    ''' new object and detaches them from the old one.
    ''' </summary>
    Friend WithEvents btnKhoaLich As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnMoKhoa As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn78 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn79 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn80 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn81 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn82 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn83 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnXuatLichRaExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCapNhatLichTuExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKiemTraLopChuaXepLich As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKiemTraGiaoVienDayKhacCoSo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKiemTraLichTrungNgayNghiLe As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSaoChepSuKienLopTinChi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDown As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnUp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnRight As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLeft As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents luLop As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEditLopGoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn84 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn85 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn86 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn87 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnQuayVeTruoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnBackup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnRetore As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' These are plain Windows Forms combo boxes, unlike the DevExpress editors and buttons
    ''' declared around them.
    ''' </summary>
    Friend WithEvents cmbUndo As System.Windows.Forms.ComboBox
    Friend WithEvents cmbReUndo As System.Windows.Forms.ComboBox
    Friend WithEvents btnReUndo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btn_Redo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_Undo As DevExpress.XtraEditors.SimpleButton

    ''' <summary>
    ''' These are Public fields, so code outside the form can read or replace these lists, and they
    ''' stay Nothing until assigned.
    ''' </summary>
    Public mListLopTinChi As List(Of LopTinChiModel)
    Public mListSuKien As List(Of Su_kienModel)

    Public mbllThoiKhoaBieu As ThoiKhoaBieu_OISP
    ''' <summary>
    ''' At class level Dim declares a private field, so these and the later Dim fields are visible
    ''' only inside this class, like the explicit Private pair.
    ''' </summary>
    Dim mdtLichBanGiaoVien As DataTable
    Dim mdtLichBanPhongHoc As DataTable
    Dim mdtLichBanNgayNghi As DataTable
    Dim mHoc_ky As Integer
    Dim mID_kh As Integer
    Dim mID_kh_tuan As Integer
    Dim mdtKeHoachTuan As DataTable
    Dim mdtMon As DataTable
    Dim mkhMonCT As KehoachMonChiTiet_BLL
    Dim mID_he As Integer
    Dim mID_khoa As Integer
    Dim mKhoa_hoc As Integer
    Dim mID_chuyen_nganh As Integer
    Dim mID_lops As String
    Dim dsID_lop_pham_vi() As String
    Dim dtLopHanhChinh As DataTable
    Dim mListID_phong_goiY As List(Of Integer)
    Dim gridCheckLopHanhChinh As GridCheckMarksSelection
    Private mTu_nam As Integer
    Private mDen_nam As Integer
    ''' <summary>
    ''' Starts as False, so any check on it reads unlocked until something assigns True.
    ''' </summary>
    Dim mLocked As Boolean
    Dim mNam_hoc As String
    Dim mTuan_thu As Integer
    Dim mHienTai_bllThoiKhoaBieu As ThoiKhoaBieu_OISP

    Dim mQuyen As ESSUsersQuyen
    Dim mID_khoas As String
    Dim mID_bms As String
    Dim mKy_dang_ky As Integer
    Dim _mTuan_bat_dau_ky As Integer 'tuần đầu tiên của kỳ đăng ký
    Dim _mTuan_ket_thuc_ky As Integer   'tuần duần và cũng là tuần kết thúc kỳ
#Region "kéo thả"

    ''' <summary>
    ''' Stays Nothing until assigned, so code reading it must test for Nothing first. A GridHitInfo
    ''' describes which grid element lies under a given point.
    ''' </summary>
    Dim downHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo


#End Region

End Class
