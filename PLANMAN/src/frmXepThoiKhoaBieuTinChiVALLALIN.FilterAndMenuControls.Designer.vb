Partial Class frmXepThoiKhoaBieuTinChiVALLALIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbHe As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbKhoa As System.Windows.Forms.ComboBox
    Friend WithEvents ckHienThiTatCa As System.Windows.Forms.CheckBox
    Friend WithEvents btnInTienDo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnTKBTuan As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents cmbImport_TKB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDangKyTuDong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnInTheoLop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnInTheoGiaoVien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnInTkbTheoNgay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnInTheoPhong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbLop As DevExpress.XtraEditors.TokenEdit
    Friend WithEvents btnInLichTuNgayDenNgay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbChucNang As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnKiemTraLichTrung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnKiemTraLichBanPhong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnKhoa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnLichMoPhong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnChuanHoaBuoiHoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents luDot As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents btnInTheoLopVALLALIN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnThoiKhoaBieuChiTietVALLALIN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnImportThoiKhoaBieu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnInThoiKhoaBieuTheoKhoa_PELRINO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnInTkbTheoLopHanhChinhMauNgang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnXepLichTheoPhong As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnXepLichTheoPhamVi As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnInTheoLop_MauTuan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnKeHoachDaoTao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnKeHoachDaoTaoLopVALLALIN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnKiemTraLichBanLopHanhChinh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnInTheoKhoaHoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnInThoiKhoaBieuTheoLopTuan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnInTKBTheoKhoa_OBSADEX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnInTkbTheoLopHanhChinhMauTuan_PRIVIDEX As ToolStripMenuItem
    Friend WithEvents btnInTkbTheoLopHanhChinhMauMon_DORRINOR As ToolStripMenuItem
    Friend WithEvents btnOBSATEC_ThoiKhoaBieuLop As ToolStripMenuItem
    Friend WithEvents btnInTKBTheoGiaoVien As ToolStripMenuItem
    Friend WithEvents btnInTkbTheoLopHanhChinh_DORRINOR As ToolStripMenuItem
End Class
