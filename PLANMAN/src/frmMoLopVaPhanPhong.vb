' Declares the WithEvents controls of a designer-generated partial form class, plus the private
' class-level state its methods share: lookup DataTables, integer bounds and keys, a scheduling
' business object, a permission object and a grid hit-test record. No logic runs here. Every field
' starts at its type's default value, so code that reads these fields must run only after they
' have been assigned.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports C1.Win.C1FlexGrid
Imports ESS.Bussines
Imports DevExpress.XtraReports
Imports DevExpress.XtraBars
Imports DevExpress.Utils.Menu
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class attach handlers to these menu items, bar buttons, grid
    ''' columns and the check box through Handles clauses.
    ''' </summary>
    Friend WithEvents btnDanhSachLopHocPhan_TKB_BELTAREX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnGuiYeuCauMoKhoa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn25 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn26 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn28 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnTongHopSoLuongMoLopTheoKy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BandedGridColumn3 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colisHien_thi_tren_cong_sv As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents btnAnLopTrenCongSV As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnHienThiCacLopLenCongSV As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents chkHienThiGiaoVienMon As System.Windows.Forms.CheckBox
    Friend WithEvents btnCapNhatGiaoVienChoSuKien As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCapNhatSiSoMaxTheoSiSoPhamVi As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Although its name looks like a font, this is a band of a banded grid view, and it groups the
    ''' banded columns placed under it.
    ''' </summary>
    Friend WithEvents SegoeUI As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents colSo_tin_chi_lt As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colSo_tin_chi_th As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bSoTiet As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents btnQuetUpdatePhongHocTheoLich As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnChuanHoaPhamViMonTinChi As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' Dim at class level makes these fields Private. Each DataTable is Nothing until assigned, so
    ''' reading its rows before then throws a NullReferenceException.
    ''' </summary>
    Dim dtGiaoVienMain As DataTable
    Dim dtGiaoVienMonHoc As DataTable
    Dim dtMon As DataTable
    Dim dtKeHoachKy As DataTable
    Dim dtPhongHoc As DataTable
    Dim dtMonChuongTrinhDaoTao As DataTable
    Dim dtMon_LopHanhChinh_DaoTao As DataTable
    ''' <summary>
    ''' Integer fields start at 0, so a 0 here cannot be told apart from an assigned value of 0.
    ''' </summary>
    Dim mKy_dang_ky As Integer
    Dim plan As Scheduling_TC_Bussines
    Dim dtDaoTao As DataTable
    Dim dtSouce As DataTable
    Dim mID_kh As Integer
    Dim mdtKeHoachTuan As DataTable
    Dim mdtDot As DataTable
    ''' <summary>
    ''' Starts as False until assigned.
    ''' </summary>
    Dim mLoader As Boolean
    Dim mTu_tuan As Integer
    Dim mDen_tuan As Integer
    Dim mTu_nam As Integer
    Dim mDen_nam As Integer
    Dim mID_he As Integer
    Dim mID_khoa As Integer
    Dim mKhoa_hoc As Integer
    Dim mID_chuyen_nganh As Integer
    ''' <summary>
    ''' A String field is Nothing, not an empty string, until assigned.
    ''' </summary>
    Dim mID_lops As String
    Dim dtPhamViMon As DataTable
    Dim dtLopHanhChinh As DataTable
    ''' <summary>
    ''' Declared without bounds, so the array is Nothing rather than empty until assigned.
    ''' </summary>
    Dim dsID_lop_pham_vi() As String
    Dim mdtCaHoc As DataTable
    Dim mdtCoSoDaoTao As DataTable
    Dim mQuyen As ESS.Objects.ESSUsersQuyen
    ''' <summary>
    ''' Holds a DevExpress grid hit-test result and stays Nothing until one is stored.
    ''' </summary>
    Dim downHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
End Class
