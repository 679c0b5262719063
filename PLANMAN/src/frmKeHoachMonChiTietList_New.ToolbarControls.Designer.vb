Partial Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

    Friend WithEvents luDot As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents btnCapNhatSoTietLyThuyetTheoCtdt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCapNhatSoTietThucHanhTheoCtdt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BandedGridColumn1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents tsTuyChinhTongTiet As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barMo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barTaoMoi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barLuu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barSubXoa As DevExpress.XtraBars.BarSubItem
    Friend WithEvents barSubTaoLopTC As DevExpress.XtraBars.BarSubItem
    Friend WithEvents barChonMon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barChonMonTuDong As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barSubBoiMau As DevExpress.XtraBars.BarSubItem
    Friend WithEvents barSubExcel As DevExpress.XtraBars.BarSubItem
    Friend WithEvents barSaoChepKeHoach As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barSubIn As DevExpress.XtraBars.BarSubItem
    Friend WithEvents barSubChucNangKhac As DevExpress.XtraBars.BarSubItem
    Friend WithEvents barLog As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barThoat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents barXoaTatCaLopTc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barXoaTatCaLopTcTheoLopChiDinh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barTaoLopTcToanBo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barTaoLopTcChiDinh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barTaoLopTcChiDinhKhongTienDo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barTaoSuKienChoLopChiDinh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barBoiMauMonDaTaoLopTinChi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barBoiMauCacMonDaCoDiem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barBoiMauCacLopGhep As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barXoaBoiMau As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barXuatExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barImportExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barTaiMauCapNhatLopGhep As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barCapNhatLopGhep As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barKeHoachGiangDayNamHoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barKeHoachGiangDayBoMon As DevExpress.XtraBars.BarButtonItem
End Class
