' Declares the controls of a Windows Forms form, as one part of a designer-generated partial
' class, together with three private fields. Every control field is Friend WithEvents, so other
' code in the assembly can reach it and Handles clauses can attach to its events. Nothing here
' creates the controls, so each field stays Nothing until an instance is assigned to it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class lorlaVia_ChonMon
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new instance moves any Handles-bound
    ''' handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents luDot_chon As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents GridColumn39 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn38 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' These two bar buttons differ only by the trailing underscore, so a handler or lookup must
    ''' use the exact name.
    ''' </summary>
    Friend WithEvents btnLoadPhamViLop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnLoadPhamViLop_ As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents luID_co_so As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luID_co_so_chon As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents GridColumn40 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn41 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Each SearchLookUpEdit here is declared next to a GridView and two GridColumns, and the same
    ''' grouping repeats for the four SearchLookUpEdit fields.
    ''' </summary>
    Friend WithEvents luID_khoa As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents SearchLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn42 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn43 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents luID_bm As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn44 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn45 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents luID_bm_chon As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn48 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn49 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents luID_khoa_chon As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn46 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn47 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SidePanel1 As DevExpress.XtraEditors.SidePanel
    Friend WithEvents SidePanel2 As DevExpress.XtraEditors.SidePanel
    ''' <summary>
    ''' The tab pane and its two navigation pages are separate fields, so each page can be reached
    ''' directly without going through the pane.
    ''' </summary>
    Friend WithEvents TabPane1 As DevExpress.XtraBars.Navigation.TabPane
    Friend WithEvents tabLopTinChi As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents tabDoiTuongThi As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents SplitDoiTuongThiKhac As DevExpress.XtraEditors.SplitContainerControl
    ''' <summary>
    ''' This is a shared repository editor, like btnThem. One handler serves every row of its
    ''' column, and the row comes from the grid's focused row.
    ''' </summary>
    Friend WithEvents btnXoa As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    ''' <summary>
    ''' A DropDownButton and a PopupMenu are declared here, but no code shown links the two.
    ''' </summary>
    Friend WithEvents DropDownButton1 As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents PopupMenu3 As DevExpress.XtraBars.PopupMenu

    ''' <summary>
    ''' Class-level Dim is Private. These start as 0, 0, Nothing and False until something assigns
    ''' them, and any code reading them earlier sees those defaults.
    ''' </summary>
    Dim mID_dot_thi As Integer
    Dim mHoc_ky As Integer
    Dim mNam_hoc As String
End Class
