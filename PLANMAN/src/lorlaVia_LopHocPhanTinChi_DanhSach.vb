' Declares one part of a partial Windows Forms class: the grid view, grid columns, repository
' editors, context-menu items and other controls the form works with, plus two business-layer
' objects and a pair of dates kept as form state. Every control field is declared Friend
' WithEvents. That lets code in the same assembly reach it, and any method with a matching Handles
' clause stays attached when the field is reassigned. The DesignerGenerated attribute marks this
' class as one the Windows Forms Designer maintains.
Imports ESS.Objects
Imports ESS.Bussines
Imports ESS.BaoDong
Imports ESS.FuncExcel
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class lorlaVia_LopHocPhanTinChi_DanhSach
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A GridView shows only the GridColumn objects in its Columns collection, so each column field
    ''' below must also be added to a view before it appears.
    ''' </summary>
    Friend WithEvents grvLopTinChiTH_List As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colChon2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSTT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSo_sv_min1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSo_sv_max1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCaID1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colThu1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTu_tiet1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDen_tiet1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents So_Tiet1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTu_tuan1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDen_tuan1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTu_ngay1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDen_ngay1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID_phong1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID_cb1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSo_tiet_tuan1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLocked2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTong_tiet1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' Repository items are editor templates that grid cells use for in-place editing once a
    ''' column's ColumnEdit points at them, so one instance can serve many rows.
    ''' </summary>
    Friend WithEvents SpinEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents lueCaHocTH As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents luePhongHocTH As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents lueGiaoVienTH As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents Add_CapTiet_LT As ToolStripMenuItem
    Friend WithEvents Del_CapTiet_LT As ToolStripMenuItem
    Friend WithEvents cmsThucHanh As ContextMenuStrip
    Friend WithEvents Add_Lop_TH As ToolStripMenuItem
    Friend WithEvents Add_CapTiet_TH As ToolStripMenuItem
    Friend WithEvents Del_CapTiet_TH As ToolStripMenuItem
    Friend WithEvents Del_Lop_TH As ToolStripMenuItem
    Friend WithEvents InThờiKhóaBiểuToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ChuẩnHóaTKBToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmdCapNhat_LopTinCHi As ToolStripMenuItem
    Friend WithEvents colBai_tap_lon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Button1 As Button
    Friend WithEvents XemTheoPhòngHọcToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents XemTheoGiảngViênToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents XemTheoLớpHọcPhầnTínChỉToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lblThongTinDotTinChi As Label
    Friend WithEvents cmdTKB_Import_Excel As ToolStripMenuItem
    Friend WithEvents Label4 As Label
    Friend WithEvents cmbID_khoa_mon As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Dim at class level makes these fields Private. They hold Nothing until assigned, so any
    ''' member access before then throws NullReferenceException.
    ''' </summary>
    Dim clsMonTC As MonTinChi_Bussines
    Dim plan As Scheduling_TC_Bussines
    ''' <summary>
    ''' One Dim declares both fields as Date, and each holds Date.MinValue until it is assigned.
    ''' </summary>
    Dim mTu_ngay, mDen_ngay As Date
End Class
