Partial Class lorlaVia_XemVaXepThoiKhoaBieuTheoPhong
    Inherits System.Windows.Forms.Form

    Friend WithEvents luPID_co_so As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DropDownButton3 As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents DropDownButton1 As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents btnTaiDuLieu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents luTu_tuan As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luDen_tuan As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents CaiDatHienThi As DevExpress.XtraBars.PopupMenu
    Friend WithEvents tgHienThiCaSang As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents tgHienThiCaChieu As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents tgHienThiCaToi As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents tgDoRongThichNghi As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents tgCheDoMergeCell As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents grvTKB As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
    Friend WithEvents GridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tgChiHienThiLichCuaLopDangChon As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents tgChiHienThiLichPhamViCuaLopDangChon As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents CaiDatKhac As DevExpress.XtraBars.PopupMenu
    Friend WithEvents chkKiemTraSucChuaPhong As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btnThietLapThongTinSuDung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnReload As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tgHienThiLuoiSuKienChiTiet As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents tgHienThiMoTaChiTietSuKien As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents tgHienThiTenMonVietTat As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents MenuKhuVucDanhSachSuKien As DevExpress.XtraBars.PopupMenu
    Friend WithEvents btnMnNgatSuKien As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnMnThemSuKien As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnMnXoaSuKien As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSaoChepSuKienLopTinChi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnMnLichPhanBo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKiemTraLichTrong As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKiemTraTrungLich As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKiemTraTrungGiaoVien As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKiemTraTrungPhongHoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKiemTraLopChuaXepLich As DevExpress.XtraBars.BarButtonItem
End Class
