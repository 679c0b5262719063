Partial Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form


    Friend WithEvents btnCapNhapSoLyThuyet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCapNhapSoThucHanh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnUpdateLopGhep As ToolStripMenuItem
    Friend WithEvents btnTaiTempleUpdateLopGhep As ToolStripMenuItem
    Friend WithEvents btnCapNhatSoTc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCapNhapSoLopLT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCapNhapSoLopTH As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents chkGiaoVien As CheckBox
    Friend WithEvents btnSaoChepKeHoachMon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnTraLog As ToolStripButton
    Friend WithEvents btnKhoa As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents btnMoKhoa As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmbIn As ToolStripSplitButton
    Friend WithEvents btnKeHoachGiangDayNam As ToolStripMenuItem
    Friend WithEvents btnGroupTheoMon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnGroupTheoLop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKeHoachGiangDayBoMon As ToolStripMenuItem
    Friend WithEvents btnKeHoachGiangDayTheoBoMonGroupCanBo As ToolStripMenuItem
    Friend WithEvents BarSubItem2 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents btnThayTheMônHoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarListItem1 As DevExpress.XtraBars.BarListItem
    Friend WithEvents BarLinkContainerItem1 As DevExpress.XtraBars.BarLinkContainerItem
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarToolbarsListItem1 As DevExpress.XtraBars.BarToolbarsListItem
    Friend WithEvents BarSubItem3 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem4 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents btnTaoLopTinChiKhongCanTienDo As ToolStripMenuItem
    Friend WithEvents btnChuanHoaMonTinChi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnTaoSuKien As ToolStripMenuItem
    Friend WithEvents btnUpdateGiaoVienTheoKeHoach As ToolStripMenuItem
    Friend WithEvents btnChuyenLopTinChiSangMonKhac As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDichChuyenTuanChoDot As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnChuyenMonHocCacLopHanhChinh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSmall As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnFull As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents luDot As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luID_mon As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luID_bm As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luID_chuyen_nganh As DevExpress.XtraEditors.LookUpEdit
End Class
