' Declares part of a Windows form: toolbar buttons, a combo box and labels whose events can be
' handled, plus private fields set to fixed defaults when the form is constructed. Dispose
' releases the designer's component container before the base form is torn down.
Imports ESS.Bussines
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class lorlaVia_ThongKe_SoLieu_DuBao_DanhSach
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdMoChot As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdChotSoLieu As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdThongKe As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCapNhat As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmdPhanPhamViDangKyLop_HC As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbDen_khoa_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label

#Region "Member"
    Private mID_mon As Integer = 0
    Private mSo_tin_chi As Integer = 0
    Private mLy_thuyet As Integer = 0
    Private mThuc_hanh As Integer = 0
    Private mHe_so As Integer = 0
    Private mSo_tien_tin_chi As Integer = 0
    Private mSo_sv_min As Integer = 0
    Private mSo_sv_max As Integer = 0
    Private mKy_dang_ky As Integer = 0
    Private rowHeight As Integer = 50
    Private colWidth As Integer = 50
    Dim mdtThongKe As DataTable
    ''' <summary>
    ''' Built during field initialization with a query that selects Id_lop only where
    ''' Lop_chuyen_nganh equals 1.
    ''' </summary>
    Dim clsLop As New Lop_BLL("SELECT Id_lop FROM STU_Lop WHERE Lop_chuyen_nganh=1", 0, 1, 1)
    Dim Loader As Boolean = False
    Private mPhanTram_HocVuot As Double = 0
    Private mSoSinhVienMin_Lop As Integer = 0
    Private mDiemMaxDuocCaiThien As String
    ''' <summary>
    ''' Both start at -1, outside any zero-based index, so no cell counts as selected at first.
    ''' </summary>
    Private _selectedRow As Integer = -1
    Private _selectedCol As Integer = -1
    Private _tu_khoa As Integer = 0
    Private _den_khoa As Integer = 0
    ''' <summary>
    ''' The 10000 only presets capacity; the list starts empty and can still grow.
    ''' </summary>
    Private _al As New ArrayList(10000)
    Private _frmChiTiet As New frmDSLop
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, not when called with disposing
            ' False from a finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
