' Declares part of a partial Windows Forms class. It holds the form's toolbar buttons, toggle
' switches, grid columns and in-place editors, plus private state that the class's members share:
' model lists, a ThoiKhoaBieu_OISP instance, date and week bounds, several DataTables and a grid
' hit record. No statements run here. Every field starts at its language default: Nothing, 0,
' False or Date.MinValue.
Imports System.IO
Imports System.Security.Cryptography
Imports C1.Win.C1PrintPreview
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraSplashScreen
Imports ESS.Bussines
Imports ESS.DBManager
Imports Newtonsoft.Json.Linq

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoLopPhamVi
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these items; assigning a new object to the field
    ''' moves those handlers to it.
    ''' </summary>
    Friend WithEvents btnMnThemSuKien As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnMnXoaSuKien As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKhoaLich As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnMoKhoa As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnXuatLichRaExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCapNhatLichTuExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKiemTraGiaoVienDayKhacCoSo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKiemTraLichTrungNgayNghiLe As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSaoChepSuKienLopTinChi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnMnLichPhanBo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKiemTraLichTrong As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKiemTraTrungLich As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKiemTraTrungGiaoVien As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKiemTraTrungPhongHoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKiemTraLopChuaXepLich As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Each toggle switch keeps its own Boolean checked state.
    ''' </summary>
    Friend WithEvents tgHienThiMoTaChiTietSuKien As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents tgNapSuKienGiaoVienLienTuc As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents tgNapSuKienPhongLienTuc As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A repository editor is shared by every grid column whose ColumnEdit points at it, so
    ''' changing its settings affects all those columns.
    ''' </summary>
    Friend WithEvents luLoaiTiet As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents luDoiTuongGiangDay As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents tgHienThiTenMonVietTat As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents colLichSu As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Clicks on this editor's buttons raise ButtonClick on the repository item, so one WithEvents
    ''' handler serves every cell that uses it.
    ''' </summary>
    Friend WithEvents btnLichSuSuKien As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colTongTiet As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' Public, so code outside the form can read or replace these lists.
    ''' </summary>
    Public mListLopTinChi As List(Of LopTinChiModel)
    Public mListSuKien As List(Of Su_kienModel)
    Public mbllThoiKhoaBieu As ESS.Bussines.ThoiKhoaBieu_OISP
    Private mkhTuan As KeHoachTuan_BLL
    ''' <summary>
    ''' Both variables on this line are Date and hold Date.MinValue until assigned.
    ''' </summary>
    Private mMinDate, mMaxDate As Date
    Private mMinWeek, mMaxWeek As Integer
    ''' <summary>
    ''' All three tables are Nothing until assigned; using one earlier throws
    ''' NullReferenceException.
    ''' </summary>
    Private mdtLichBanGiaoVien, mdtLichBanPhongHoc, mdtTiets As DataTable
    Private mHoc_ky As Integer 'năm học có  3 kỳ
    Private mID_kh As Integer
    Private mdtKeHoachTuan, mdtMon As DataTable
    Private mID_lops, mID_phongs As String
    ''' <summary>
    ''' The array is Nothing until assigned; a For Each over it before then throws.
    ''' </summary>
    Private dsID_lop_pham_vi As String()
    Private mTu_nam As Integer
    Private mDen_nam As Integer
    Private dtLopHanhChinh As DataTable
    Private mdtPhongHoc As DataTable
    Private mListID_phong_goiY As List(Of Integer)
    Private gridCheckLopHanhChinh, gridCheckPhongHoc As GridCheckMarksSelection
    'lưu lại tên tables để import file exel tương ứng
    'lưu lại ID rowTKB
    Private mdtKeHoachNamKyHieu As DataTable

    Private mFocusedColumnTKB As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Starts False until set.
    ''' </summary>
    Private mLocked As Boolean

    Private mNam_hoc As String
    Private mTuan_thu As Integer
    Private mHienTai_bllThoiKhoaBieu As ThoiKhoaBieu_OISP
    Private mQuyen As ESS.Objects.ESSUsersQuyen
    Private mID_khoas, mID_bms As String
    Private mKy_dang_ky As Integer

    ''' <summary>
    ''' A class-level Dim is Private, like the fields above.
    ''' </summary>
    Dim _mTuan_bat_dau_ky As Integer
    Dim _mTuan_ket_thuc_ky As Integer

    ''' <summary>
    ''' Describes what lies under a point in a DevExpress grid view; it stays Nothing until a hit
    ''' test result is stored.
    ''' </summary>
    Dim downHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo

End Class
