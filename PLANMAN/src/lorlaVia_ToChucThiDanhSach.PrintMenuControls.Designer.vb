Partial Class lorlaVia_ToChucThiDanhSach
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnDanhSoBaoDanh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnInDanhSachDanPhongThi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents luDot As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnInDanhSachLuanVanVanDap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents chkChonTatCaMon As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkChonTatCaPhong As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btnInMauDanhSachMauTracNhiemTuLuan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn25 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnQuet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn26 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn27 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnQuetGhiChuThi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnQuetGhiChuThi_HocTap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnQuetGhiChuThi_HocPhi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn28 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn29 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BarSubItem1 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents btnInBienBanBanGiaoDuThi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnBELTAREXDanhSachDuThi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents colThanhPhanThi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents luNamHoc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luHocKy As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents btnInDanhSachDuThiKetThucHocPhan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnInDanhSachKetQuaThiLan1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnInDanhSachKetQuaThiLan2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DropDownButton1 As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents tgLocDanhSachCoGhiChuThi As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents tgHienThiDanhSachGhiChuThi As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents popupTuyChon As DevExpress.XtraBars.PopupMenu
    Friend WithEvents tgInLocBoSinhVienGhiChuThi As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents btnInDanhSachDuThiTheoPhong As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSapXepTheo As DevExpress.XtraBars.BarEditItem
    Friend WithEvents cmbSapXepTheo As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents btnInDanhSachDuThiKetThucHocPhan_VELVORIA As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents labelTong_sv As System.Windows.Forms.Label
    Friend WithEvents btnInDanhSachDuThiKetThucHocPhan_PELRINO As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn30 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents luID_loai_doi_tuong_thi As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
End Class
