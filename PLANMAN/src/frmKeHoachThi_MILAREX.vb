' Holds the designer-side half of a Windows Forms form: it declares the form's controls
' (tool-strip buttons, a flex grid, combo boxes, check boxes, a loading panel with picture and
' label, a numeric up-down and a background worker) together with the private state fields the
' form keeps. The constructor runs InitializeComponent, and Dispose releases the component
' container before handing off to the base form.
Imports ESS.Bussines
Imports ESS.Utility
Imports C1.Win.C1FlexGrid
Imports ESS.Objects
Imports ESS
Imports TorvoLor
Imports ESSConnect
Imports DevExpress.XtraEditors.Controls
Imports ESS.DBManager

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmKeHoachThi_MILAREX
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the container throws, so
        ' the form's own resources are still released.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing True), not
            ' during finalization, and it is skipped when it was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses bind to these controls' events, and assigning a
    ''' new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents cmdOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbKhoa_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents cmbID_he As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbID_bo_mon As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents optLichThi As System.Windows.Forms.CheckBox
    Friend WithEvents cmdView_HocPhan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PnLoading As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnKeHoachThi As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsdKeHoachThiBoMon As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnLichThi As System.Windows.Forms.ToolStripButton
    Friend WithEvents nuWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnXepPhongThi As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbID_co_so As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbTu_tuan As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbDen_tuan As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents optChua_BoTri As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbID_mon As System.Windows.Forms.ComboBox
    Friend WithEvents cmbID_kh_tuan_ketthuc As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents optDa_BoTri As System.Windows.Forms.CheckBox
    Friend WithEvents optDungTuan As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Dim at class level declares Private fields, the same as the Private declarations below.
    ''' </summary>
    Dim Wid As Integer = 38, Hei As Integer = 25
    ''' <summary>
    ''' These counters start at zero until code elsewhere in the class assigns them.
    ''' </summary>
    Private mID_kh As Integer = 0, mHoc_ky As Integer = 0
    Private mID_he As Integer = 0, mKhoa_hoc As Integer = 0
    Private mNam_hoc As String = ""
    ''' <summary>
    ''' Field initializers run before the constructor body, so each form instance gets its own
    ''' business objects before InitializeComponent runs.
    ''' </summary>
    Private mkhMonCT As New KehoachMonChiTiet_BLL
    Private loader As Boolean = False
    Private loader1 As Boolean = False
    ''' <summary>
    ''' Without initializers these start at 0, and the reference fields below start as Nothing.
    ''' </summary>
    Private Tu_tuan As Integer
    Private Den_tuan As Integer
    Private _source As DataTable
    Private frm As frmKeHoachMonChiTietOpen
    Private finish As Boolean = False
    Private mID_lop As Integer = 0
    Dim p As Point
    ''' <summary>
    ''' Saved starts True, so a fresh form begins in the saved state.
    ''' </summary>
    Dim Saved As Boolean = True
    Private mID_kh_tuan_min As Integer = 0
    Private mID_kh_tuan_max As Integer = 0
    ''' <summary>
    ''' Date fields hold Date.MinValue until they are assigned.
    ''' </summary>
    Private Bat_dau As Date
    Private Ket_thuc As Date
    Private clsDM As New DanhMuc_Bussines
    ''' <summary>
    ''' Typed as Object, so any member call on it is resolved late, at run time.
    ''' </summary>
    Dim lblTieuDe As Object

    ''' <summary>
    ''' InitializeComponent must run first, so the WithEvents fields hold controls before other code
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
