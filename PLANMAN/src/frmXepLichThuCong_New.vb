' Holds the shared state of this form: public model lists and a ThoiKhoaBieu_OISP object reachable
' from outside, plus private DataTables, integer and string keys, and grid and card hit-test
' results.
Imports System.Windows.Forms
Imports ESS.Bussines
Imports ESS.Utility
Imports TorvoLor
Imports DevExpress.XtraGrid.Views.Base
Imports ESSUtility
Imports ESS.Data
Imports PLANMAN.Utility
Imports PLANMAN.Business
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports ESS.Objects
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmXepLichThuCong_New
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Public, so code outside the form can assign these; each is Nothing until set.
    ''' </summary>
    Public mListLopTinChi As List(Of LopTinChiModel)
    Public mListSuKien As List(Of Su_kienModel)
    Public mbllThoiKhoaBieu As ThoiKhoaBieu_OISP
    Dim mdtLichBanGiaoVien As DataTable
    Dim mdtLichBanPhongHoc As DataTable
    ''' <summary>
    ''' Integer fields start at 0 and String fields at Nothing until assigned.
    ''' </summary>
    Dim mHoc_ky As Integer
    Dim mID_kh As Integer
    Dim mID_kh_tuan As Integer
    Dim mdtKeHoachTuan As DataTable
    Dim mNam_hoc As String
    Dim mTuan_thu As Integer
    Private mHienTai_bllThoiKhoaBieu As ThoiKhoaBieu_OISP

    Dim mID_khoas As String
    Dim mID_bms As String
    Dim mKy_dang_ky As Integer
    ''' <summary>
    ''' Grid and card views each need their own field because each view type has its own hit-info
    ''' class.
    ''' </summary>
    Private downHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
    Private downHitInfoCardView As DevExpress.XtraGrid.Views.Card.ViewInfo.CardHitInfo

End Class
