' Declares the designer-held controls and private state of a Windows form: DevExpress grid columns
' and bands, two text boxes and a label, plus fields for a KeHoachTuan_BLL object, period values,
' three DataTables and grid selection helpers.
Imports ESS.Bussines
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class lorlaVia_ThemLopTinChi
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses on these fields receive the controls' events,
    ''' and assigning a new object to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents GridColumn44 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents txtFilterNgay As System.Windows.Forms.TextBox
    Friend WithEvents txtTienToLopTc As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents BandedGridColumn14 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents girdMon As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents BandedGridColumn15 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents tabLopHocPhan As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents BandedGridColumn16 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents tabSuKien As DevExpress.XtraGrid.Views.BandedGrid.GridBand

    Private _khTuan As KeHoachTuan_BLL
    ''' <summary>
    ''' Until assigned, the two Integer fields are 0 and _Nam_hoc is Nothing.
    ''' </summary>
    Private _Ky_dang_ky As Integer
    Private _Hoc_ky As Integer
    Private _Nam_hoc As String
    Private gridCheckMon As GridCheckMarksSelection
    Private mID_mons As String
    Private mdtMon As DataTable
    Private mdtLop As DataTable
    Private mLoad As Boolean
    Private mdtTuan As DataTable
    ''' <summary>
    ''' A GridHitInfo describes which grid element lies at a given point, and as a field it outlives
    ''' any single event handler.
    ''' </summary>
    Private downHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
End Class
