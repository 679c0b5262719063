' Designer-side partial of a Windows Forms form that declares its DevExpress controls and its
' working state. The controls include two grids, each with its own view, plus buttons, repository
' combo boxes, button editors and banded columns. Alongside them sit data tables, a date range,
' business-layer objects and boolean flags. The constructor builds the controls, and Dispose
' releases the designer container before the base form.
Imports DevExpress.XtraEditors
Imports ESS.Bussines
Imports ESS.FWK
Imports ESS.Utility
Imports ESS.Utility.Collection
Imports ESS.Utility.Extension
Imports ESS.Utility.Json
Imports ESS.Utility.Validate
Imports PLANMAN.Business
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmXepThoiKhoaBieu_DonGian
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' The container is disposed only on the explicit Dispose path, where disposing is
            ' True, and only if it was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form releases its window handle and child controls here, so this call has
            ' to stay last.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the field WithEvents lets Handles clauses bind to the editor's events once the
    ''' field is assigned.
    ''' </summary>
    Friend WithEvents riHoc_ky As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents colNam_hoc_vao_diem As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents riNam_hoc As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents btnXemThongTinLopTinChi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents colBo_mon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents splitDanhSach As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents btnRight As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLeft As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    ''' <summary>
    ''' This grid control and the one declared further down each pair with their own GridView, so
    ''' code must target the right view for each grid.
    ''' </summary>
    Friend WithEvents grcDaoTao As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDaoTao As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEdit_BoChon As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents grcDaoTaoChuaChon As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDaoTaoChuaChon As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn22 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn24 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn27 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEdit_Chon As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    ''' <summary>
    ''' The banded columns belong to a banded grid view, and each one sits under one of the GridBand
    ''' objects declared below.
    ''' </summary>
    Friend WithEvents colisHien_thi_tren_cong As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colID_dts As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colID_lops As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents btnHienThiTrenCongMonChon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKhongHienThiTrenCongMonChon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand2 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand3 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents colisLockDiemThi As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn

    ''' <summary>
    ''' The business object is declared without an instance and stays Nothing until it is assigned.
    ''' </summary>
    Private bllTKB As ThoiKhoaBieu_OISP
    ''' <summary>
    ''' dtsouce 
    ''' </summary>
    ''' <remarks></remarks>
    Dim dtSouce As DataTable = Nothing
    ''' <summary>
    ''' The flag starts as False.
    ''' </summary>
    Dim loader As Boolean = False
    ''' <summary>
    ''' load đợt theo hệ
    ''' </summary>
    ''' <remarks></remarks>
    Dim mdtDot As DataTable
    ''' <summary>
    ''' The room table and the other DataTable fields hold Nothing until they are assigned, so any
    ''' read before then would fail.
    ''' </summary>
    Dim mdtPhong As DataTable
    ''' <summary>
    ''' khai báo từ ngày đến ngày 
    ''' </summary>
    ''' <remarks></remarks>
    Dim mTu_ngay As DateTime
    ''' <summary>
    ''' With no initializer, both dates start at DateTime.MinValue until they are set.
    ''' </summary>
    Dim mDen_ngay As DateTime
    ''' <summary>
    ''' bllKeHoachTuan 
    ''' </summary>
    ''' <remarks></remarks>
    Dim bllKeHoachTuan As KeHoachTuan_BLL
    ''' <summary>
    ''' The event list is Nothing, not empty, until it is assigned, so enumerating it before then
    ''' throws.
    ''' </summary>
    Dim mListSuKien As List(Of Su_kienModel)
    Dim mdtLop As DataTable
    ''' <summary>
    ''' khai báo khóa kỳ đăng ký
    ''' </summary>
    ''' <remarks></remarks>
    Dim LockKyDangKy As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run before anything touches the WithEvents control fields, because
    ''' they are Nothing until it does.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub
End Class
