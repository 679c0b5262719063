Partial Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents grcDanhSachPhong As DevExpress.XtraGrid.GridControl
    Friend WithEvents tbThongTinPhanPhong As DevExpress.XtraBars.Navigation.TabPane
    Friend WithEvents tbGiaoVien As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents grcGiaoVien As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvGiaoVien As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colID_cb As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMaCanBo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHoTen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID_bm As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tbPhongHoc As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents grcPhongHoc As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvPhongHoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents miniToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents grvDanhSachPhong As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTenMon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTenPhong As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNgayThi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSoPhong As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ttXepLich As ToolTip
    Friend WithEvents ColorTrungGiaoVienCoiThi2 As Panel
    Friend WithEvents ColorTrungGiaoVienCoiThi1 As Panel
    Friend WithEvents ColorTrungPhong As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents ColorDaGanMon As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents chkHienThiGvBoMon As CheckBox
    Friend WithEvents chkLocPhongTheoHinhThucThi As CheckBox
    Friend WithEvents chkCheckTrung As CheckBox
    Friend WithEvents chkKhongBoiMau As CheckBox
    Friend WithEvents TabNavigationPage1 As DevExpress.XtraBars.Navigation.TabNavigationPage
#End Region

End Class
