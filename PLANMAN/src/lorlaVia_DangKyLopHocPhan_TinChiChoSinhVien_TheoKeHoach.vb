' Declares the controls and shared state fields of a Windows Forms form, and defines its
' construction and disposal. The WithEvents control fields are created by InitializeComponent,
' which the constructor runs first. The DataTable, ID and limit fields are class-level state read
' and written by the form's members. Dispose releases the component container before the base form
' cleans itself up.
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports ESS.JR
Imports System.Net.Http
Imports ESS
Imports ESSConnect
Imports ESS.Shared
Imports IdentityModel.OidcClient
Imports ESS.Objects
Imports ESS.Objects.Common
Imports ESS.DBManager
Imports TorvoLor
Imports DevExpress.XtraReports.Extensions
Imports DevExpress.XtraEditors
Imports System.Math
Imports DevExpress.XtraGrid.Columns
Imports Newtonsoft.Json
Imports Spire.Xls
Imports ESS.DBManager.Common.XLS
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraPrinting.Export.Pdf
Imports System.ComponentModel
Imports Newtonsoft.Json.Serialization
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.ViewInfo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class lorlaVia_DangKyLopHocPhan_TinChiChoSinhVien_TheoKeHoach
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events, and each field stays Nothing
    ''' until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents ColorDaGanMon As System.Windows.Forms.Panel
    Friend WithEvents ColorTrungGiaoVienCoiThi2 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkBoQuaCheckTrung As System.Windows.Forms.CheckBox
    Friend WithEvents cmbChuyenNganh As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkHienThiDungPhamVi As System.Windows.Forms.CheckBox
    Friend WithEvents colCon_trong As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents colDiem_chu As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' Dim at class level declares Private fields, and these defaults (False, empty string, zero)
    ''' are the state before anything is loaded.
    ''' </summary>
    Dim mLoader As Boolean = False
    Dim mID_sv As String = ""
    Dim mID_dt As Integer = 0
    Dim mID_lop As Integer = 0
    Dim mThongTu_QuyChe As String = ""

    ''' <summary>
    ''' These DataTables have no initializer, so they are Nothing until assigned and must not be
    ''' read earlier.
    ''' </summary>
    Dim mdtDiem As DataTable
    Dim mdtCTDT As DataTable 'CTDT
    Dim mobjSV As ESS.Objects.ThongTinSinhVien

    Dim mdtLopDuocDK As DataTable 'Danh sách lớp học phần sinh viên được đăng ký
    Dim mdtLopDaDK As DataTable ' Danh sách lớp học phần đã đăng ký
    Dim mdtDiemQuyDoi As DataTable ' dữ liệu điểm quy đổi
    Dim mdtTKBLopDaDK As DataTable
    Dim mdtTKBLopDuocDK As DataTable
    Dim mdtMonTuongDuong As DataTable
    Dim mID_xep_hang_hoc_luc As Integer = 0
    ''' <summary>
    ''' The credit limits start at zero and their check flags at False until something assigns them.
    ''' </summary>
    Private So_hoc_trinh_min As Integer = 0
    Private So_hoc_trinh_max As Integer = 0
    Private So_hoc_trinh_option As Integer = 0
    Private Check_So_hoc_trinh_max As Boolean = False
    Private Check_So_hoc_trinh_min As Boolean = False
    ''' <summary>
    ''' Unlike the other tables, this one is created with the form, so it is never Nothing even
    ''' before loading.
    ''' </summary>
    Private mdtTinChatDangKy As DataTable = New DataTable

    ''' <summary>
    ''' InitializeComponent must run before any control field is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components may be Nothing, and only managed disposal (disposing True) should touch
            ' other managed objects.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes the base Form dispose itself even if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
