' Declares the controls of a Windows Forms form as WithEvents fields, along with a few private
' fields for state. The controls are toolbar and popup-menu items, a DevExpress grid with a banded
' view, its columns and three bands, a lookup editor with labels, and a save-file dialog. Because
' the fields are WithEvents, any method of the class can bind to their events through a Handles
' clause. The private fields hold a load flag, a DataTable, an Integer and a String.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports Spire.Xls
Imports Spire.Xls.Core
Imports System.Data
Imports ESS.FORMCONTROL
Imports ESS.UTILITY
Imports ESS.DATA
Imports ESS.DATA.DAL
Imports ESS.DATA.OBJECT
Imports ESS.SECURITY.ACCESSCONTROL
Imports ESS.SECURITY
Imports ESS.DATA.OBJECT.TRAINING
Imports ESS.UTILITY.EXTENSION
Imports ESS.DATA.CORE
Imports ESS.BUSINESS.TRAINING
Imports ESS.DATA.Pasger
Imports ERP.Business.Core
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmKeHoachMonChiTiet_DonGian
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnSaoChepKeHoachMon As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Unlike the neighbouring BarButtonItem fields, a BarCheckItem keeps a Checked state that
    ''' flips on each click, so code can read whether it is on.
    ''' </summary>
    Friend WithEvents btnKhoa As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents btnMoKhoa As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnGroupTheoMon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnGroupTheoLop As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A BarSubItem opens a nested list of the bar items linked to it. It does nothing itself when
    ''' clicked.
    ''' </summary>
    Friend WithEvents BarSubItem2 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItem4 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents btnChuanHoaMonTinChi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnChuyenLopTinChiSangMonKhac As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDichChuyenTuanChoDot As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnChuyenMonHocCacLopHanhChinh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnTuDongLayPhong As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCapNhatSoTietLyThuyetTheoCtdt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCapNhatSoTietThucHanhTheoCtdt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnThayTheMônHoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnGhepThemLop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnXoaLopKhoiLopGhep As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' The toolbar that hosts links to the bar items above. An item appears only where it is
    ''' linked.
    ''' </summary>
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    ''' <summary>
    ''' Shows bar item links as a context menu when code calls it, for example from a grid mouse
    ''' event.
    ''' </summary>
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    ''' <summary>
    ''' Only returns the path the user picks. Any file writing has to be done by the caller.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    ''' <summary>
    ''' Shows the rows of grcDanhSach. A banded column is visible only when it belongs to a band.
    ''' </summary>
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
    Friend WithEvents BandedGridColumn1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn2 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn3 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn4 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn5 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn6 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn7 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn8 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn9 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn10 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn14 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn13 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn11 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn12 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Displays the display-member text, but EditValue holds the value-member key of the chosen
    ''' row, or Nothing if no row is chosen.
    ''' </summary>
    Friend WithEvents luKhoa As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents colLoai As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn15 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    ''' <summary>
    ''' Bands group the banded columns under shared headers. Moving a column to another band moves
    ''' it on screen.
    ''' </summary>
    Friend WithEvents GridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand2 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand3 As DevExpress.XtraGrid.Views.BandedGrid.GridBand

    '' Biến kiểm soát phần load của ứng dụng
    Private loader As Boolean
    '' Danh sách các đợt phục vụ cho form này
    Private mdtDot As DataTable
    ''' <summary>
    ''' An Integer whose default is 0 until code assigns it.
    ''' </summary>
    Private mHoc_ky As Integer
    ''' <summary>
    ''' Stays Nothing until assigned, so string methods called on it before then throw.
    ''' </summary>
    Private mNam_hoc As String
End Class
