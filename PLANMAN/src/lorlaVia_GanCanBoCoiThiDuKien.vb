' Declares the controls and state of a Windows Form built with DevExpress bars, popup menus and a
' grid, plus the form's constructor and disposal. The constructor builds the controls through
' InitializeComponent, and Dispose releases the component container before the base form cleans
' up.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports Spire.Xls.Core.OpenDocument.Excel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class lorlaVia_GanCanBoCoiThiDuKien
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These controls are declared WithEvents, so handlers in the class can attach to them through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents btnRenewCaThi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnThietLapTruongHienThi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents DropDownButton2 As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents btnDanhSachCanBoCoiThiDuKien As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PopupMenuIn As DevExpress.XtraBars.PopupMenu
    Friend WithEvents btnXuatTemplateExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnImportCanBoDuKien As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn22 As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' This field starts as Nothing and can only be read after a grid hit has been recorded.
    ''' </summary>
    Dim downHitInfo As GridHitInfo = Nothing
    Dim mdtGiaoVien As DataTable
    Dim mdtDonVi As DataTable

    ''' <summary>
    ''' The flag starts False, and previousCellValue starts as Nothing until it is assigned.
    ''' </summary>
    Private isUpdatingCellValue As Boolean = False
    Private previousCellValue As Object
    Private mTableFileName As String = "PLAN_GanCanBoCoiThiDuKienFieldName"

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even when disposing the container
        ' throws.
        Try
            ' The container is freed only on an explicit dispose, never from a finalizer, and only
            ' if it was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
