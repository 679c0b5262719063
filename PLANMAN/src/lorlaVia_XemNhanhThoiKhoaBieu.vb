' Declares the controls and private state of a Windows form, as a designer-generated partial class
' that inherits Form. The declared controls are bar toggle switches, a menu button, a bar manager
' with four dock controls, and banded grid columns and bands. The private fields hold planning
' values, three DataTables, a permission object and grid hit information. The file declares
' members only and holds no logic.
Imports ESS.Bussines
Imports ESS.Objects
Imports ESSUtility
Imports Scripting

Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Popup
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils.Menu

Imports Spire
Imports Spire.Xls
Imports System.Runtime.InteropServices
Imports HttpDownload

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Paint
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid

Imports DevExpress.XtraEditors.Filtering
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraEditors.DXErrorProvider

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_XemNhanhThoiKhoaBieu
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the toggle switches WithEvents lets handlers in other parts of this partial class
    ''' bind to their events with Handles clauses.
    ''' </summary>
    Friend WithEvents tgGroupLopTinChi As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents tgGroupKhoa As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents tgGroupMon As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents tgGroupLopHanhChinh As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents tgHienThiGroup As DevExpress.XtraBars.BarToggleSwitchItem
    ''' <summary>
    ''' The BarManager places its bars into these four dock controls along the form's top, bottom,
    ''' left and right edges.
    ''' </summary>
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents colTen_khoa As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colPham_vi As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents girdMon As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents tabLopHocPhan As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents tabSuKien As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents tgGroupGiangVien As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents mnCaiDatTruongSuDung As DevExpress.XtraBars.BarButtonItem

#Region "Khai bao bien"
    ''' <summary>
    ''' Nothing in this file assigns these fields, so on construction the reference fields are
    ''' Nothing and the Integer fields are zero. Each one must be set before it is used.
    ''' </summary>
    Private _khTuan As KeHoachTuan_BLL
    Private _Ky_dang_ky As Integer
    Private _Hoc_ky As Integer
    Private _Nam_hoc As String
    Private gridCheckMon As GridCheckMarksSelection
    Private mdtMon As DataTable
    Private mdtLop As DataTable
    Private mdtTuan As DataTable
    Private mQuyen As ESSUsersQuyen
    ''' <summary>
    ''' A GridHitInfo records which part of a grid view lies under a given point.
    ''' </summary>
    Private downHitInfo As GridHitInfo
#End Region

End Class
