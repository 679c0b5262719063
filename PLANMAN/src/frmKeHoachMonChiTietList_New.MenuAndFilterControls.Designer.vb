Partial Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents btnMnXoaMon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnMnChonMonHoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnMnChonMonHocTuDong As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnMnTaoLopTinChiChoLop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnGhepLop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnXoaGhepLop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCapNhapSoLyThuyet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCapNhapSoThucHanh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCapNhatSoTc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCapNhapSoLopLT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCapNhapSoLopTH As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents chkGiaoVien As System.Windows.Forms.CheckBox
    Friend WithEvents btnSaoChepKeHoachMon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKhoa As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents btnMoKhoa As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnGroupTheoMon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnGroupTheoLop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem2 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents btnThayTheMônHoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem4 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents btnChuanHoaMonTinChi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnChuyenLopTinChiSangMonKhac As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDichChuyenTuanChoDot As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnChuyenMonHocCacLopHanhChinh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnTuDongLayPhong As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSmall As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnFull As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents luID_chuyen_nganh As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luKhoaHoc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luID_he As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luID_co_so As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luID_bm As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luID_mon As DevExpress.XtraEditors.LookUpEdit
End Class
