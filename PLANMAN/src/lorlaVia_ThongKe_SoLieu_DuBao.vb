' Holds the designer-generated half of a Windows Forms window: the control fields, the disposal
' logic and the constructor that builds the controls. The toolbar buttons, combo boxes, radio
' buttons, check boxes, a search box, a context menu and three grids (two DataGridViews and a
' C1FlexGrid) are all declared WithEvents. Event handlers written elsewhere with Handles clauses
' are attached when InitializeComponent assigns these fields. The private fields below the
' controls keep numeric settings, the working DataTable, a business object, the selected grid cell
' and a detail window for the life of the form.
Imports System.Data
Imports ESS.Utility
Imports ESS.Bussines
Imports ESS.Utility.Data
Imports ESS.Utility.Windows
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class lorlaVia_ThongKe_SoLieu_DuBao
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even when disposing the component
        ' container throws.
        Try
            ' Only the container is released here, and only on an explicit Dispose; when called
            ' from finalization (disposing False) managed components are not touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call disposes the form's child controls and window handle, so it must run
            ' last, after the container has been released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents makes each assignment to these fields detach handlers from the old control and
    ''' attach them to the new one.
    ''' </summary>
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents optCTDT As System.Windows.Forms.RadioButton
    Friend WithEvents optDangKySom As System.Windows.Forms.RadioButton
    Friend WithEvents grdViewMon As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbID_nganh As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbID_chuyen_nganh As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents cmbID_he As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbID_khoa As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDot_dang_ky As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Ky_hieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents so_tiet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_hoc_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hoc_lai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hoc_vuot As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmbID_lop As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmdThongKe As System.Windows.Forms.ToolStripButton
    Friend WithEvents opt1 As System.Windows.Forms.RadioButton
    Friend WithEvents opt2 As System.Windows.Forms.RadioButton
    Friend WithEvents chkLoai_bo_hoc_vuot As System.Windows.Forms.CheckBox
    Friend WithEvents grdChiTiet As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmbTu_khoa As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbDen_khoa As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdThongKe_DangKy_som As System.Windows.Forms.ToolStripButton
    Friend WithEvents optSoLop As System.Windows.Forms.CheckBox
    Friend WithEvents cmHocPhanNhomMonCon As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chHienThiChiTiet As System.Windows.Forms.CheckBox
    Friend WithEvents ctmLop As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnChiTiet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtSearch As TextBox
    Friend WithEvents btnSearch As Button
    Friend WithEvents cmdPhanLop_TheoDot_ThongKe As ToolStripButton
    Friend WithEvents cmdChotSoLieu As ToolStripButton
    Friend WithEvents optCaiThien As CheckBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label13 As Label

    ''' <summary>
    ''' These integer settings all start at 0 until the form's logic assigns them.
    ''' </summary>
    Private mID_mon As Integer = 0
    Private mSo_tin_chi As Integer = 0
    Private mLy_thuyet As Integer = 0
    Private mThuc_hanh As Integer = 0
    Private mHe_so As Integer = 0
    Private mSo_tien_tin_chi As Integer = 0
    Private mSo_sv_min As Integer = 0
    Private mSo_sv_max As Integer = 0
    Private mKy_dang_ky As Integer = 0
    ''' <summary>
    ''' Both default to 50 for each form instance.
    ''' </summary>
    Private rowHeight As Integer = 50
    Private colWidth As Integer = 50
    Private mdtThongKe As DataTable
    ''' <summary>
    ''' Built during form construction with a fixed SQL query and three numeric arguments. The query
    ''' runs before InitializeComponent, so it must not depend on any control.
    ''' </summary>
    Private clsLop As New ESS.Bussines.Lop_BLL("SELECT Id_lop FROM STU_Lop WHERE Lop_chuyen_nganh=1", 0, 1, 1)
    Private Loader As Boolean = False

    Private mPhanTram_HocVuot As Double = 0
    Private mSoSinhVienMin_Lop As Integer = 0
    ''' <summary>
    ''' This field has no initializer, so it is Nothing until it is assigned, and any code that
    ''' reads it must allow for that.
    ''' </summary>
    Private mDiemMaxDuocCaiThien As String
    ''' <summary>
    ''' Both start at -1, which is not a valid grid row or column index.
    ''' </summary>
    Private _selectedRow As Integer = -1
    Private _selectedCol As Integer = -1
    ''' <summary>
    ''' The 10000 is only the starting capacity; the list starts empty and grows past that size if
    ''' needed.
    ''' </summary>
    Private _al As New System.Collections.ArrayList(10000)
    ''' <summary>
    ''' Constructing this form also constructs the detail window, so each instance of this form has
    ''' its own one.
    ''' </summary>
    Private _frmChiTiet As New frmDSLop

    ''' <summary>
    ''' InitializeComponent must run before any code touches the control fields, because until then
    ''' they are Nothing and no Handles-based event is wired.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
