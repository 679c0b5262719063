Partial Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

    Friend WithEvents colMienHoc As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colHe_so_ngoai_gio As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents btnKhoa As System.Windows.Forms.ToolStripButton
    Friend WithEvents colisChangedHeSo As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents colTen_co_so As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colLoai_lop As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents btnXoaLopTinChi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents btnChiaNhomThucHanh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKiemTraSuKien As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnThemSuKien As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnXemLichLopHanhChinh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents colTu_nguyen As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents btnKiemTraSoTinChi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKiemTraTinChiToanBo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ckLopPhamViMon As System.Windows.Forms.CheckBox
    Friend WithEvents btnSaoChepLopTinChi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmbIn As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents btnDanhSachLopTinChi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDanhSachLopTinChiKhongGv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDanhSachLopHocPhanDuKienMo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colChon As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents btnXoaNhieuLop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDanhSachLopTinChiKemTheoGio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnKiemTraTinhDungDanTongTietVoiChuongTrinhDaoTao As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnThemSuKienChungChoNhieuLopTinChi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDuBaoTrungLichChoSinhVien As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents chkChonAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnChuanHoaMonTinChi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnHuyLopTinChi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnQuetTaiChinh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem1 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKiemTraSoTietVoiKeHoachMon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnChoPhepHienThiTrenCong As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnAnLopTrenCong As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents colisHien_thi_tren_cong As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
End Class
