' Declares the controls of a Windows Forms form as designer-managed fields, across a grid with up
' and down buttons, a grid lookup editor, check boxes and bar items gathered under a popup menu.
' Nothing here wires the fields together or gives them values, so every field stays Nothing until
' it is assigned.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class lorlaVia_ChonDoiTuongThi
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets other parts of this partial class handle these controls' events with
    ''' Handles clauses, and assigning a new object to one of these fields moves those handlers to
    ''' the new object.
    ''' </summary>
    Friend WithEvents btnUp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExportExcelDanhSachChon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DropDownButton2 As DevExpress.XtraEditors.DropDownButton
    ''' <summary>
    ''' A toggle switch item keeps an on or off state, which is read through its Checked property.
    ''' </summary>
    Friend WithEvents tgWidthDanhSach As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents btnXuatExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PopupMenuCaiDat As DevExpress.XtraBars.PopupMenu
    Friend WithEvents SplitDanhSachChiTietNguonKhac As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents btnDownNguonKhac As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnUpNguonKhac As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grcDanhSachChiTietNguonKhac As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSachChiTietNguonKhac As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn25 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn67 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn68 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A repository item is an editor template that grid columns share rather than a single
    ''' control, so its button clicks arrive through the repository item's events.
    ''' </summary>
    Friend WithEvents btnThemMon As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridColumn70 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn69 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn39 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn71 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnXoaMon As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    ''' <summary>
    ''' These are plain WinForms check boxes, not DevExpress editors, so they raise the standard
    ''' CheckedChanged event.
    ''' </summary>
    Friend WithEvents chkChonTatCaDoiTuongKhac As System.Windows.Forms.CheckBox
    Friend WithEvents chkChonTatCaDoiTuongKhacChon As System.Windows.Forms.CheckBox
    Friend WithEvents luID_khoa_chon As DevExpress.XtraEditors.GridLookUpEdit
    ''' <summary>
    ''' This view is the grid that GridLookUpEdit drop-downs use to show their rows.
    ''' </summary>
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn40 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn41 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn46 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn47 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn54 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn60 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnCaiDatTruongDuLieuSuDung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn73 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn72 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnCaiDatTruongDuLieuSuDung_MonChuaChon As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' This field is Private and not WithEvents, so Handles clauses cannot reach its events, and it
    ''' stays Nothing until it is assigned.
    ''' </summary>
    Private gridID_khoa_chon As GridCheckMarksSelection

End Class
