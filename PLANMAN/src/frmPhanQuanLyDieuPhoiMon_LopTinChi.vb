' Declares the fields of a Windows Forms form: selection controls (four single-choice combo boxes,
' one DevExpress checked combo box and two check boxes), a DevExpress GridControl with a banded
' grid view and a plain grid view and their columns, and a tool strip with two buttons. It also
' declares private DataTable, integer, string and business-object fields that hold the form's
' state. There are no methods here. The WithEvents controls let any method of this class attach to
' their events through a Handles clause.
Imports ESS.Bussines
Imports ESS.DBManager
Imports DevExpress.XtraGrid
Imports DevExpress.XtraSplashScreen
Imports DevExpress.Utils
Imports ESSConnect
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPhanQuanLyDieuPhoiMon_LopTinChi
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field rewires its Handles-bound event handlers whenever it is reassigned.
    ''' Renaming one of these fields therefore means renaming every Handles clause that names it.
    ''' </summary>
    Friend WithEvents cmbKhoa As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbChuyenNganh As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbKhoaHoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' A CheckedComboBoxEdit lets several items be checked at once, while the standard ComboBox
    ''' fields above and below allow only one selection.
    ''' </summary>
    Friend WithEvents cmbLop As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbHe As System.Windows.Forms.ComboBox
    Friend WithEvents ckPhamVi As System.Windows.Forms.CheckBox
    Friend WithEvents ckThucHanh As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' BandedGridColumn fields belong to a BandedGridView and are shown under whichever GridBand
    ''' they are assigned to, not as free-standing columns.
    ''' </summary>
    Friend WithEvents colThiNghiemThucHanh As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colBaiTap As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    ''' <summary>
    ''' The GridControl can host several views, and both bgrvDanhSach and grvDanhSach are declared
    ''' for it.
    ''' </summary>
    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    Friend WithEvents bgrvDanhSach As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
    ''' <summary>
    ''' Declared as a GridBand of the banded view, so it groups columns under a shared header
    ''' whatever its name suggests.
    ''' </summary>
    Friend WithEvents SegoeUI As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents colID_mon_tc As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colID_mon As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn4 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colKyHieu As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colTenMon As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colTinChi As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colSoTietTuan As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colSoBuoiTrenTuan As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents colSTT As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn11 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colTen_lop_tc As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colSoNhom As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colGiaoVien1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colID_lop_tc As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colTuTuan As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colDenTuan As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colChanged As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn2 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colID_phong As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn3 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn5 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn6 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn7 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    ''' <summary>
    ''' A plain GridView declared beside the banded view, with its own GridColumn fields rather than
    ''' banded columns.
    ''' </summary>
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnShow As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Reference-type fields such as these DataTables start as Nothing, so any member read before
    ''' assignment throws a NullReferenceException.
    ''' </summary>
    Private dtGiaoVienMain As DataTable
    Private dtMon As DataTable

    Private dtKeHoachKy As DataTable

    Private dtMonChuongTrinhDaoTao As DataTable
    Private dtMon_LopHanhChinh_DaoTao As DataTable

    ''' <summary>
    ''' Integer fields start at 0 until assigned.
    ''' </summary>
    Private mKy_dang_ky As Integer

    ''' <summary>
    ''' The business object starts as Nothing and must be created before any of its members are
    ''' called.
    ''' </summary>
    Private plan As Scheduling_TC_Bussines

#Region "Phan dao tao tin chi"
    Private dtDaoTao As DataTable

    Private dtSouce As DataTable

    Private mID_kh As Integer

    Private mdtKeHoachTuan As DataTable

    Private mdtDot As DataTable
#End Region

    ''' <summary>
    ''' Starts as False, like any unassigned Boolean field.
    ''' </summary>
    Private mLoader As Boolean
    Private mTu_tuan As Integer
    Private mDen_tuan As Integer
    Private mID_he As Integer
    Private mID_khoa As Integer
    Private mKhoa_hoc As Integer
    Private mID_chuyen_nganh As Integer
    ''' <summary>
    ''' This field is a String, unlike the integer fields around it, and starts as Nothing until
    ''' assigned.
    ''' </summary>
    Private mID_lops As String
    ''' <summary>
    ''' The short name ViewInfo.GridHitInfo resolves through the import of
    ''' DevExpress.XtraGrid.Views.Grid. A GridHitInfo records which grid element lies under a given
    ''' point, and this field is Nothing until one is stored.
    ''' </summary>
    Private downHitInfo As ViewInfo.GridHitInfo

End Class
