' Declares the controls of a Windows Forms form as Friend WithEvents fields, plus two private
' state fields. The controls are bar buttons, a lookup editor, a reload button, a banded grid view
' with its columns and bands, two check editors and a numeric up-down. Because each control field
' is WithEvents, any method of the class can handle its events through a Handles clause. Assigning
' a new object to one of these fields moves those subscriptions to the new object. The
' DesignerGenerated attribute marks the class as one the Windows Forms designer reads and
' rewrites, so hand edits to these declarations can be overwritten.
Imports DevExpress.XtraEditors
Imports ESS.Business.PLANMAN
Imports ESS.Objects.PLANMAN
Imports ESSUtility.ModuleConst
Imports ESS.Objects
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Repository

Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports Newtonsoft.Json
Imports Skybound.VisualStyles

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class lorlaVia_ChiaSoLuongPhong
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' BarButtonItem objects belong to a bar manager's item collection, so one item can be placed
    ''' on several toolbars or menus and raises a single ItemClick event for all of those
    ''' placements.
    ''' </summary>
    Friend WithEvents btnXoaNhieu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnThuHoiLaiToChucThi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnChiaPhongTheoTichPhong As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' A LookUpEdit shows its display member, but its EditValue holds the value member of the
    ''' chosen row, so code reading it gets the key rather than the visible text.
    ''' </summary>
    Friend WithEvents luDot As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents btnThuHoiToChucThiNhieu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnQuetGhiChuThi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnReLoad As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn24 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnChiaTuDong_ThiLaiCaiThien As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Unlike the bar buttons, this is a repository item: an in-cell editor that grid columns
    ''' reference through their ColumnEdit, and one instance can serve several columns.
    ''' </summary>
    Friend WithEvents btnDuyetSinhVienCaiThien As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents btnDanhSoBaoDanhCacMon As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' In a banded view, columns are drawn under the GridBand headers declared below, and a column
    ''' only appears if it is assigned to a visible band.
    ''' </summary>
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn22 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colThanhPhanThi As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn25 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn27 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn28 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn30 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn29 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents btnChiaTuDongLoaiBoGhiChuThi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCapNhatThongTinGiaoVienChoMonDaGen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents chkLocSinhVienKhongDuDieuKienDuThi As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents BandedGridColumn1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn2 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    ''' <summary>
    ''' Each GridBand groups the banded columns placed in it under one shared header; the order of
    ''' bands sets the left-to-right layout.
    ''' </summary>
    Friend WithEvents band As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand2 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents BandedGridColumn3 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gridBand3 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents chkLocSiSoDuKienToiDa As DevExpress.XtraEditors.CheckEdit
    ''' <summary>
    ''' The Value of a NumericUpDown is a Decimal kept within its Minimum and Maximum, so using it
    ''' as a count needs an explicit conversion.
    ''' </summary>
    Friend WithEvents nrSiSoDuKienToiDaTrongPhongThi As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnXoaMon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnChiaTheoSoLuongLopTinChi As DevExpress.XtraBars.BarButtonItem

#Region "Variables"
    ''' <summary>
    ''' Holds no table until code assigns one, so any reader must allow for Nothing.
    ''' </summary>
    Private mdtThoiGian As DataTable
    ''' <summary>
    ''' Typed Object so it can keep a cell value of any column type. Comparing it with a later value
    ''' should use Equals rather than reference identity, because boxed numbers and strings are
    ''' separate objects.
    ''' </summary>
    Private previousCellValue As Object

    ' Sua Ngay 25/06/2021 - Danh sách kế hoạch thi đã khoá điểm
#End Region

End Class
