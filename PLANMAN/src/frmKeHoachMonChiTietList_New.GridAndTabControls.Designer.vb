Partial Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

    Friend WithEvents optLichThi As System.Windows.Forms.CheckBox
    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents tb_GiaoVien_LopTC As DevExpress.XtraBars.Navigation.TabPane
    Friend WithEvents tbGiaoVien As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents tbLopTinChi As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents grcGiaoVien As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvGiaoVien As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colID_cb As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMaCanBo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHoTen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID_bm As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lbHocMoi As System.Windows.Forms.Label
    Friend WithEvents lbDaMo As System.Windows.Forms.Label
    Friend WithEvents lbSoLop As System.Windows.Forms.Label
    Friend WithEvents lbTongSV As System.Windows.Forms.Label
    Friend WithEvents lbHocLai As System.Windows.Forms.Label
    Friend WithEvents grcLopTinChi As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvLopTinChi As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colID_mon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID_lop_tc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnTaoLopTinChi As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnXoaLopTinChi As System.Windows.Forms.ToolStripButton
    Friend WithEvents colSoNhom As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lbMaMon As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lbSoLopKeHoach As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents tbPhongHoc As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents grcPhongHoc As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvPhongHoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents btnMnTachLop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl

End Class
