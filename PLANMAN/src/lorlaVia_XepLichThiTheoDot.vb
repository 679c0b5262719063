' Declares the fields of a Windows Forms form: toolbar buttons and toggle switches, grid columns,
' a grid lookup editor with a grid view, a label and two checkboxes. It also declares private
' DataTables, a date list and values kept between grid events. Every field starts as Nothing, so
' any code that reads one depends on an assignment having happened first.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports ESS.Objects
Imports ESSConnect
Imports TorvoLor
Imports ESSUtility
Imports IdentityModel.OidcClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Typed as IContainer, which is IDisposable, so components placed in it are released together
    ''' when the container is disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods attach to these objects' events through Handles clauses, and
    ''' assigning a new instance to such a field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents btnBienBanGiamSatLamDePhongMay As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnBienBanCoiThiPhongMay As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnLichThiPhongMay As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnInLichThiTheoLopTinChi_PELRINO As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnInDanhSachLichChuanDauRa As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ID_cb_ho_tro As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTanSuat As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Label22 As Label
    Friend WithEvents luID_khoa As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn40 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn41 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkCheckTrungLichThi As CheckBox
    Friend WithEvents btnTongHopGioCoiThi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn22 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnTongHopLichThiKetThuc As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Unlike the button items, these toggle switch items keep an on or off state of their own.
    ''' </summary>
    Friend WithEvents tgHienThiTuanXuatPhanBoPhong As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents tgHienThiTuanXuatPhanBoSinhVien As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents btnTongHopSoLuongCoiThiCBCT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ID_cb_thu_ky_thi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn24 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnBRARATOR_InLichKiemTraKetThucDuKien As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn25 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ID_cb_giam_sat_thi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn26 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnVELVORIA_TongHopGioCoiThiChiTiet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents chkXepGiaoVienDuKienPhamViNgay As CheckBox
    Friend WithEvents btnVELVORIA_DanhSachCanBoCoiThiDuKien As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnVELVORIA_InDanhSachThiLai As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' Holds a GridHitInfo, which records the grid element at a point; as a field it outlives the
    ''' event handler that sets it.
    ''' </summary>
    Private downHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
    ''' <summary>
    ''' These tables and the date list are private and start as Nothing, so reading their rows
    ''' before they are filled raises a NullReferenceException.
    ''' </summary>
    Private mLichThi As DataTable
    Private mDsGiaoVien As DataTable
    Private mDsGiaoVienDuKien As DataTable
    Private mDsPhongHoc As DataTable
    Private mListDate As List(Of DateTime)
    Private mSuKien As DataTable
    Private mLichMuongPhong As DataTable
    Private mLichThiKhac As DataTable
    Private mdtTiet As DataTable

    ''' <summary>
    ''' Typed Object so it can hold any cell value, and Nothing and DBNull.Value are distinct values
    ''' that equality checks against it must handle separately.
    ''' </summary>
    Private previousCellValue As Object
    Private gridID_khoa As GridCheckMarksSelection
End Class
