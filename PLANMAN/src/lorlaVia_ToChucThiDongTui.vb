' Declares the controls of a Windows Forms window built around two DevExpress grids: grcDanhSach
' shown through grvDanhSach, and grcDanhSachPhong shown through grvDanhSachPhong. Alongside them
' sit check boxes, the btnRight and btnLeft buttons, lock and unlock buttons, a standard ComboBox
' with a Label, and toolbar items for sorting and printing. Every control field is Friend and
' WithEvents, so any method of this partial class can bind to its events with a Handles clause,
' and other code in the assembly can reach it directly. The only field that is not a control is
' the Boolean mChon_lai_mon.
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting.Native.ExportOptionsPropertiesNames
Imports ESS.Objects
Imports TorvoLor

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class lorlaVia_ToChucThiDongTui
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A SplitContainerControl holds two panels with a divider the user can drag to resize them.
    ''' </summary>
    Friend WithEvents SplitDanhSach As DevExpress.XtraEditors.SplitContainerControl
    ''' <summary>
    ''' The GridControl is only the container; the GridView declared with it draws the rows and owns
    ''' the column, selection and editing settings.
    ''' </summary>
    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn24 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn25 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn26 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn28 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colThanhPhanThi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkChonTatCaMon As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkChonTatCaPhong As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grcDanhSachPhong As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSachPhong As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn27 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn29 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn32 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnRight As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLeft As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' A BarEditItem shows an editor on the toolbar, and cmbSapXepTheo is the repository item that
    ''' acts as the template for that editor.
    ''' </summary>
    Friend WithEvents btnSapXepTheo As DevExpress.XtraBars.BarEditItem
    Friend WithEvents cmbSapXepTheo As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    ''' <summary>
    ''' Repository check edits are editor templates; a grid column or bar item shows one only when
    ''' it is assigned as its ColumnEdit or Edit.
    ''' </summary>
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' Unlike the DevExpress editors here, cmbTui_thi is a standard WinForms ComboBox, so it raises
    ''' SelectedIndexChanged instead of EditValueChanged.
    ''' </summary>
    Friend WithEvents cmbTui_thi As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdXoaDongTui As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' A BarButtonItem reports presses through ItemClick, not Click.
    ''' </summary>
    Friend WithEvents print_BienBanDonTui As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents chkHienThiDungKhoa As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmdUnlock As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdLock As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn33 As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' Per-instance flag that is not set in this declaration, so each new form starts with it
    ''' False.
    ''' </summary>
    Private mChon_lai_mon As Boolean
End Class
