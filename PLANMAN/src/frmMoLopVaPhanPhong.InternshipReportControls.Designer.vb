Partial Class frmMoLopVaPhanPhong
Inherits System.Windows.Forms.Form

    Friend WithEvents btnCapNhatSiSoMax As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnXemNhanhLich As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colKy_hieu_lop_tc As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents btnDangKyTuDongChoSinhVienCoKiemDuyet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSaoChepLich As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnChuyenDotChoLopTinChi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents colHeSoDuongXa As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents mnCaiDatTruongSuDung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colSi_so_hien_huu As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLock_lop_tc As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents btnKhoaLopTinChi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnMoKhoaLopTinChi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents colTen_lops As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents btnGroupTheoHocPhan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnGroupTheoGiangVien As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnGroupTheoLopHanhChinh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents luCoSoDaoTao As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents colCaHoc As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents luCaHoc As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents btnDanhSachDiemDanhVALLALIN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BandedGridColumn1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents luLoaiLop As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents btnMauDangKySinhVienTTBV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnMauDangKySinhVienTTCD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnMauDangKySinhVienTTTN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnMauDangKyGiangVienHDLS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSoLuongSinhVienTTBVTaiMoiCS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSoLuongSinhVienTTCDTaiMoiCS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSoLuongSinhVienTTTNTaiMoiCS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDanhSachGiangVienHDLSTaiMoiCS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnTongHopSinhVienTTBVTatCaCoSo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnTongHopSinhVienTTCDTatCaCoSo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnTongHopSinhVienTTTNTatCaCoSo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDanhSachSinhVienThucTap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDanhSachSinhVienThucTapTaiCoSo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDanhSachSinhVienThucTapTaiCoSo_TruongDoan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDangKyTuDongChoSinhVienLopThucHanh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnXacDinhLopLyThuyetThucHanh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BandedGridColumn2 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
End Class
