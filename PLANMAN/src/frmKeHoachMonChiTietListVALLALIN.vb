' Declares the state of a Windows form as fields only, with no methods: lookup editors and bar
' dock controls, a pair of integers, many DataTable fields, a KeHoachTuan_BLL reference and a grid
' hit-info holder, all Nothing or zero until assigned.
Imports ESS.Bussines
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports ESS.Utility
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports ESS.DBManager
Imports ESS.Objects
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports API
Imports Newtonsoft.Json


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these editors' events, and Friend opens them to
    ''' the whole assembly.
    ''' </summary>
    Friend WithEvents luKhoaHoc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luID_he As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luID_co_so As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents BarDockControl1 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl2 As DevExpress.XtraBars.BarDockControl

    ''' <summary>
    ''' A class-level Dim is Private, and both integers start at zero.
    ''' </summary>
    Dim Tu_tuan, Den_tuan As Integer

    Dim dtGiaoVienMain As DataTable
    Dim dtPhongHoc As DataTable
    Dim mdtDot As DataTable

    Dim dtDuBao As DataTable
    Dim dtTongSoTheoKeHoach, dtSoLop As DataTable
    Dim dtLop_tin_chi As DataTable
    Dim dtLopPhamVI As DataTable
    Dim dtMon_LopHanhChinh_DaoTao As DataTable
    Dim _dtMon As DataTable
    Private _khTuan As KeHoachTuan_BLL
    ''' <summary>
    ''' Both names are DataTable fields declared in one statement.
    ''' </summary>
    Private _dtDanhSach, _dtSouce As DataTable

    Private mID_khoa As Integer
    Private mID_chuyen_nganh As Integer

    Dim mdtLopDaTaoLopTinChi As DataTable
    Dim mdtLopDaCoDiem As DataTable

    ''' <summary>
    ''' A GridHitInfo describes what a point on a grid view hit.
    ''' </summary>
    Private downHitInfo As GridHitInfo
    Private mdtKeHoachLop As DataTable


End Class
