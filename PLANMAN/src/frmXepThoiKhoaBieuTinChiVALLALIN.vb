' Declares three menu items and the private state fields of the frmXepThoiKhoaBieuTinChiVALLALIN
' form, which any member of the class can share.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmXepThoiKhoaBieuTinChiVALLALIN
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these menu items' events, and Friend exposes them
    ''' across the assembly.
    ''' </summary>
    Friend WithEvents btnInTkbTheoLopHanhChinhCoSo_DORRINOR As ToolStripMenuItem
    Friend WithEvents btnInTheoKhoaHoc_PRITELIX As ToolStripMenuItem
    Friend WithEvents btnLANNONIA_TkbLopHanhChinh As ToolStripMenuItem

    ''' <summary>
    ''' Class-level Dim makes these fields Private; until assigned, they hold zero, Nothing or
    ''' False.
    ''' </summary>
    Dim mHoc_ky As Integer
    Dim mNam_hoc As String
    Dim mTuan_thu As Integer
    Dim dtSouce As DataTable
    Dim mdtKeHoachTuan As DataTable
    Dim mLoader As Boolean
    ''' <summary>
    ''' These paired integer bounds, like mTu_nam and mDen_nam, have no ordering check here.
    ''' </summary>
    Dim mTu_tuan As Integer
    Dim mDen_tuan As Integer
    Dim mTu_nam As Integer
    Dim mDen_nam As Integer
    Dim mdtDot As DataTable
    Dim dtKhoa As DataTable
    Dim dtBoMon As DataTable
    Dim mkhMonCT As ESS.Bussines.KehoachMonChiTiet_BLL
    Dim mID_he As Integer
    Dim mID_khoa As Integer
    Dim mKhoa_hoc As Integer
    Dim mID_chuyen_nganh As Integer
    Dim dtLopHanhChinh As DataTable
End Class
