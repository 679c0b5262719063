Partial Class lorlaVia_LopHocPhanTinChi_DanhSach
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdThongKe_GV As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdAdd_LTC As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdXoa_ESSLTC As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdXoa_ESSPHLT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdXoa_ESSGVLT As DevExpress.XtraBars.BarButtonItem

    Friend WithEvents cmdAdd_LTH As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdXoa_ESSLTH As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdXoa_ESSPHTH As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdXoa_ESSGVTH As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdAdd_LTC_Ca As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdAsign_OBSATEC As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grcLopTinChiLT_List As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvLopTinChiLT_List As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colChon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSTT_lop As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSo_sv_min As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSo_sv_max As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCaID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colThu As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTu_tiet As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDen_tiet As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents So_tiet As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTu_tuan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDen_tuan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTu_ngay As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDen_ngay As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID_phong As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID_cb As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSo_tiet_tuan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTong_tiet As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLocked As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmsLyThuyet As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmdAdd_LopLyThuyet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdDel_LopLyThuyet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsThem_HocPhan_TC As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmdPhamVi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPhanBoLopTinChi_TheoLop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdCapPhong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Them_HocPhan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Del_HocPhan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsMain As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Add_KeHoachKy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Open_KeHoachKy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Save_ChoTrong_KeHoachKy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Refresh_KeHoachKy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grcLopTinChiTH_List As DevExpress.XtraGrid.GridControl
End Class
