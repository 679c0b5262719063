' Declares, in a designer-marked partial form class, the bar items, grid columns and editors
' raised with WithEvents, plus private DataTable, integer and grid hit-info fields that hold the
' form's working state. None of these fields is assigned here, so every DataTable, object and
' hit-info field starts as Nothing and each integer starts at 0 until other members of the class
' set them.
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Filtering
Imports DevExpress.Utils.Filtering.Internal
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports C1.C1Excel
Imports Spire.Xls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets any method in this class attach to these items' events with a Handles
    ''' clause, and the rest of the assembly can reach them directly.
    ''' </summary>
    Friend WithEvents barKeHoachGiangDayBoMonGroupCanBo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barThietLapCacTruongThongTinSuDung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barThietLapThongTinTongTiet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barThietLapThongTinThanhPhanMon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnGhepThemLop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnXoaLopKhoiLopGhep As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnTaiLaiDuLieu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barTaoSuKienMoiChoLopChiDinh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnThietLapQuyTacDatTenLopTinChi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barKeHoachGiangDayNamHoc_KhoaHoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tsHienThiKeHoachLop As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents barKeHoachMonTheoKy As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents luID_khoa As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents chkChonTatCa As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnThietLapQuyTacDatTenKyHieuLopTinChi As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' Both fields are declared in one statement and share type Integer, so each starts at 0.
    ''' </summary>
    Private mTu_tuan, mDen_tuan As Integer
    Private mdtGiaoVienMain, mdtPhongHoc, mdtDot As DataTable
    Private mdtDuBao, mdtTongSoTheoKeHoach As DataTable
    Private mdtSoLop As DataTable
    Private mdtLop_tin_chi As DataTable
    Private mdtLopPhamVi As DataTable
    Private mdtMon_LopHanhChinh_DaoTao As DataTable
    Private _dtMon As DataTable
    Private _khTuan As ESS.Bussines.KeHoachTuan_BLL
    Private _dtSouce As DataTable
    Private mID_khoa As Integer
    Private mID_chuyen_nganh As Integer
    Private mdtLopDaTaoLopTinChi As DataTable
    Private mdtLopDaCoDiem As DataTable
    ''' <summary>
    ''' Typed as Object so it can hold a cell value of any column type; it is Nothing until first
    ''' set.
    ''' </summary>
    Private previousCellValue As Object
    Private mdtThietLapTongTiet As DataTable
    Private mdtThietLapThanhPhanMon As DataTable
    Private mdtThamSoHeThong As DataTable
    Private mdtQuyDinhTenLopTC As DataTable
    Private mdtQuyDinhKyHieuLopTC As DataTable
    Private mLoaiTiet As DataTable
    ''' <summary>
    ''' Holds a DevExpress GridHitInfo, which records what part of a grid view lay under a point;
    ''' Nothing until assigned.
    ''' </summary>
    Private downHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
    Private mdtKeHoachLop As DataTable

End Class
