' Declares the controls and per-instance state of the frmXepThoiKhoaBieuTinChi Windows form, which
' inherits System.Windows.Forms.Form. The controls include labels, combo boxes, a check box, a
' token editor, a lookup editor, a drop-down button and menu items. Its fields hold DataTables,
' integer IDs and string values. The controls are Friend WithEvents, so any part of this partial
' class can attach handlers to them with Handles clauses.
Imports System.ComponentModel
Imports C1.Win.C1Report
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraLayout.Customization
Imports DevExpress.XtraSplashScreen
Imports ESS.Bussines
Imports ESS.Utils
Imports TorvoLor

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXepThoiKhoaBieuTinChi
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbHe As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbKhoa As System.Windows.Forms.ComboBox
    Friend WithEvents ckHienThiTatCa As System.Windows.Forms.CheckBox
    Friend WithEvents btnInTienDo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnTKBTuan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PhânEmailChoZoomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnInTheoLop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnInTheoGiaoVien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnInTkbTheoNgay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnInTheoPhong As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A DevExpress TokenEdit can hold several selected values as tokens, unlike the single-choice
    ''' ComboBox controls declared above.
    ''' </summary>
    Friend WithEvents cmbLop As DevExpress.XtraEditors.TokenEdit
    Friend WithEvents btnInLichTuNgayDenNgay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbChucNang As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnKiemTraLichTrung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnKiemTraLichBanPhong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnKhoa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnElearning As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnLichMoPhong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnChuanHoaBuoiHoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnXepTuDongMonChung As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A DevExpress LookUpEdit lists rows from its bound data source and returns the chosen row's
    ''' value.
    ''' </summary>
    Friend WithEvents luDot As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents mnImportThoiKhoaBieu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnDangKyTuDong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnImportDangKyExcel As ToolStripMenuItem
    ''' <summary>
    ''' The DevExpress SplashScreenManager shows and closes splash or wait forms.
    ''' </summary>
    Friend WithEvents SplashScreenManager As DevExpress.XtraSplashScreen.SplashScreenManager

    ''' <summary>
    ''' Class-level fields declared with Dim are Private, so this state is reachable only from code
    ''' inside frmXepThoiKhoaBieuTinChi, across all of its partial declarations.
    ''' </summary>
    Dim bllTKB As ThoiKhoaBieu_OISP
    Dim Hoc_ky As Integer
    Dim Nam_hoc As String
    Dim Tuan_thu As Integer
    Dim dtSouce As DataTable
    Dim mID_kh As Integer
    Dim mdtKeHoachTuan As DataTable
    Private mLoader As Boolean
    Dim mTu_tuan As Integer
    Dim mDen_tuan As Integer
    Dim mdtDot As DataTable
    Dim dtKhoa As DataTable
    Dim dtBoMon As DataTable
    Dim mkhMonCT As KehoachMonChiTiet_BLL
    Dim mID_he As Integer
    Dim mID_khoa As Integer
    Dim mKhoa_hoc As Integer
    Dim mID_chuyen_nganh As Integer
    Dim dtLopHanhChinh As DataTable

End Class
