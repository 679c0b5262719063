' Declares the form's designer-held members and its private working state. The members are
' DevExpress grid columns, banded-grid columns and their bands, lookup editors, toggle switches,
' bar-menu items with a BarManager and its dock controls, a drop-down button, labels, a text box
' and an error provider. Each member is a Friend WithEvents field, so handlers bound with Handles
' stay attached to whatever instance the field holds. The private fields after them hold a
' KeHoachTuan_BLL object, term and year values, several DataTable fields, a
' GridCheckMarksSelection helper and a GridHitInfo.
Imports ESS.Bussines
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports System.Windows.Forms
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports System.Collections.Generic

Imports System
Imports System.ComponentModel
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class lorlaVia_ThemLopTinChiVALLALIN
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' GridColumn fields belong to plain GridView layouts, while BandedGridColumn fields are placed
    ''' in bands of a banded grid view.
    ''' </summary>
    Friend WithEvents GridColumn44 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BandedGridColumn14 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn15 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents txtFilterNgay As System.Windows.Forms.TextBox
    Friend WithEvents BandedGridColumn16 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn17 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn18 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents DropDownButton1 As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents btnTaiLopTinChiTuDongTuKyThu As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' In DevExpress, bar items and popup menus are managed by a BarManager, and the four
    ''' BarDockControl fields are the form-edge areas where it docks bars.
    ''' </summary>
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents luTuTuanDefault As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnImportTkbBELTAREX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnImportDKMHUFL As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BandedGridColumn19 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents luID_lop As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents SearchLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn45 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn46 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn47 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn48 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKy_hieu_ten_mon As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents mnCaiDatTruongSuDung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tgHienThiMonDungTienDoCTDT As DevExpress.XtraBars.BarToggleSwitchItem
    ''' <summary>
    ''' These plain GridColumn fields and the bcol BandedGridColumn fields that follow have parallel
    ''' names. colTich_hợp is spelled with a diacritic that its banded counterpart bcolTich_hop
    ''' lacks, so any reference must match each spelling exactly.
    ''' </summary>
    Friend WithEvents colBai_tap As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBai_tap_lon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colThuc_tap As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTu_chon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTu_hoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colThao_luan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colThi_nghiem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTich_hợp As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKiem_tra As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents bcolBai_tap As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bcolBai_tap_lon As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bcolThuc_tap As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bcolTu_chon As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bcolTu_hoc As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bcolThao_luan As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bcolThi_nghiem As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bcolTich_hop As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bcolKiem_tra As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    ''' <summary>
    ''' GridBand fields group banded columns under a shared header in a banded view.
    ''' </summary>
    Friend WithEvents girdMon As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents colTT As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents tabLopHocPhan As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents tabSuKien As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    ''' <summary>
    ''' tgThemPhamViTheoChuongTrinh is an editor ToggleSwitch sitting directly on the form, unlike
    ''' tgHienThiMonDungTienDoCTDT, which is a BarToggleSwitchItem inside the bar system.
    ''' </summary>
    Friend WithEvents tgThemPhamViTheoChuongTrinh As DevExpress.XtraEditors.ToggleSwitch

    ''' <summary>
    ''' None of these fields has an initializer, so object and DataTable fields are Nothing until
    ''' assigned.
    ''' </summary>
    Dim _khTuan As KeHoachTuan_BLL
    ''' <summary>
    ''' The Integer fields _Ky_dang_ky and _Hoc_ky start at 0, and the String fields _Nam_hoc and
    ''' _KyCode start as Nothing, so any read before assignment sees those defaults.
    ''' </summary>
    Dim _Ky_dang_ky As Integer
    Dim _Hoc_ky As Integer
    Dim _Nam_hoc As String
    Dim _KyCode As String
    Dim gridCheckMon As GridCheckMarksSelection 'Khai báo đối tượng chứa cột chọn
    ''' <summary>
    ''' Both names share one Dim statement with a single As clause, so mdtMon and mdtLop are both
    ''' typed DataTable.
    ''' </summary>
    Dim mdtMon, mdtLop As DataTable
    Dim mdtTuan As DataTable
    Dim mdtThanhPhanMon As DataTable
    Dim mdtThietLapTongTiet As DataTable
    Dim mdtThietLapThanhPhanMon As DataTable
    ''' <summary>
    ''' GridHitInfo is the DevExpress object that reports which grid element, such as a row, cell or
    ''' column header, lies at a queried point.
    ''' </summary>
    Dim downHitInfo As ViewInfo.GridHitInfo
End Class
