' Declares the designer-managed half of a Windows Forms form: its menu items, combo boxes, a
' DevExpress grid with its columns and in-cell editors, lock and unlock buttons, a save button and
' a check box. They are declared as WithEvents fields so handlers in other parts of the partial
' class can bind with Handles. The form also keeps a business-layer object and week-related
' integers that those parts share.
Imports ESS.Bussines
Imports ESS.DBManager
Imports ESS.Objects
Imports ESSUtility

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmThoiKhoaBieuMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The finalizer path passes disposing as False, so managed components are released only on
        ' explicit disposal; the Nothing check covers a container that was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call releases the form's handle and child controls, so it must run even when
        ' components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents print_TKB_Lop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdCreate_TKB_TInChi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ĐăngKýTínChỉTựĐộngToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbID_he As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbKhoa_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents TabSuaTiet As System.Windows.Forms.TabPage
    Friend WithEvents grcCapTiet_TKB As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvCTDTChiTiet As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colTen_lop As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_mon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colThu As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCa_hoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCap_tiet As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSo_tiet As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTu_tiet As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Repository items are not controls by themselves; they appear only where a grid column or
    ''' view uses them.
    ''' </summary>
    Friend WithEvents lueKhoiKienThuc As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents SpinEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents SpinEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents cmdLock As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdUnlock As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdTaoSuKienTuan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Locked As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdLuu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents all As DevExpress.XtraEditors.CheckEdit

    ''' <summary>
    ''' Dim at class level makes this Private; it is Nothing until assigned.
    ''' </summary>
    Dim us4 As Xep_ThoiKhoaBieu_BLL
    Dim tuan_no As Integer

    ''' <summary>
    ''' In VB.NET one As clause types both names, so both are Integer and start at 0.
    ''' </summary>
    Dim Tu_tuan_Main, Den_tuan_Main As Integer

End Class
