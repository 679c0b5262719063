Partial Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnDanhSachDiemDanh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnHienThiCacLopLenCong As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents colSi_so As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents btnChuyenTinhChatLopSangLT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnChuyenTinhChatLopSangTH As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnXuatExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnChuyenCacLopTinChiSangMonKhac As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnQuetSinhVienChuaDongHocPhiTheoDot As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnChuyenTinhChatLopHocLai As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnXoaTinhChatLopHocLai As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnThoiKhoaBieuLopTinChi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents luDot As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents btnQuetUpdateGiaoVienGiangDayTheoLich As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmbChucNang As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents mnXoaLop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnThemLop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnChiaNhomTH As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnThemDotDangKy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnTraLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDangKyTuDongChoSinhVien As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnQuetDanhSachDangKyNgoaiPhamVi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnXemDanhSachSinhVienDuBaoTrung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnTaoLopTinChiMonCon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnXuatExcelDanhSachHuyLopDaNopTien As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnXuatDanhSachNopTienLopChuaHienThiTrenCong As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnChuyenCoSoChoLop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCaiDatHienThi As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents panelCaiDatHienThi As System.Windows.Forms.Panel
    Friend WithEvents scollCaiDatHienThi As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents chkHienThiLopMonCon As System.Windows.Forms.CheckBox
    Friend WithEvents chkHienThiLopThucHanh As System.Windows.Forms.CheckBox
    Friend WithEvents mnPhanCaTheoKhoaHoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnPhanPhamViTuDong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnTachLop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnQuetTinhChatMonHoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnTaoLopTinChi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnTaoLopTinChiPhiChinhQuy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarSubItem2 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
End Class
