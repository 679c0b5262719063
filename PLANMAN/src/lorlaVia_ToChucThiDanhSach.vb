' Holds the field declarations of a designer-marked Windows Forms form: a label, a lookup editor,
' a simple button, a set of DevExpress bar button items and numbered grid columns, plus two
' private state fields. Because the control fields are WithEvents, Handles clauses bind handlers
' to whatever object each field currently holds.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class lorlaVia_ToChucThiDanhSach
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these controls reachable from anywhere in the assembly; assigning a new object
    ''' to a WithEvents field moves any Handles-bound handlers to it, and assigning Nothing detaches
    ''' them.
    ''' </summary>
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents luKhoa As DevExpress.XtraEditors.LookUpEdit
    ''' <summary>
    ''' BarButtonItem objects are shown through a DevExpress bar or ribbon and report clicks through
    ''' their ItemClick event.
    ''' </summary>
    Friend WithEvents btnInMauXacNhanDe As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnQuetGhiChuThi_LePhi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnInDanhSachKetThucHocPhanCDR_PELRINO As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnInDanhSachDuThiKetThucHocPhanPhongMay_VELVORIA As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnInDanhSachDuThiKetThucHocPhan_RENLANOR As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnInDanhSachKetQuaThiLai As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnBRILERIX_DanhSachDuThi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnQuetGhiChuThi_hocphihoclai As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnBELTAREX_DanhSachDuThi_ThiLai As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnBRILERIX_InDanhSachDuThiTuLuan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnALTAREN_DanhSachDuThiKetThucHocPhan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn31 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnKhoaToChucThi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnMoKhoaToChucThi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn32 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Unlike the bar items, SimpleButton is a standalone control and reports clicks through Click.
    ''' </summary>
    Friend WithEvents btnTai As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnRENLANOR_InDanhSachDuThiTheoPhong As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn33 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn34 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn35 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnVELVORIA_DanhSachCamThi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn36 As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' Typed Object so it can hold any cell value, including Nothing or DBNull; it stays Nothing
    ''' until assigned.
    ''' </summary>
    Private previousCellValue As Object

    ''' <summary>
    ''' mQuyen starts as Nothing. Any member access on it before assignment throws
    ''' NullReferenceException.
    ''' </summary>
    Private mQuyen As ESS.Objects.ESSUsersQuyen

End Class
