' Holds the form's state and its setup and teardown. Dispose frees the designer's component list
' and then the base form. The fields keep IDs, term and year values that start at zero or empty,
' Boolean flags that all start False, a list of column names, a business-layer object and a
' permission looked up when the form is created.
Imports System.Collections.Generic
Imports DevExpress.Data.Filtering
Imports DevExpress.Export
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraRichEdit.Layout
Imports ESS.Bussines
Imports ESS.Objects
Imports TorvoLor
Imports Spire.Xls.Core
Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the component list
        ' throws.
        Try
            ' Components are released only when disposing is True, that is, on an explicit Dispose
            ' call rather than during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

    Private Wid As Integer = 25
    Private Hei As Integer = 25

    Dim mID_kh As Integer = 0
    Dim mHoc_ky As Integer = 0
    Dim mID_he As Integer = 0
    Dim mKhoa_hoc As Integer = 0
    Dim mNam_hoc As String = ""
    Dim mdsID_lops As String = ""

    Private mkhMonCT As New KehoachMonChiTiet_BLL()

    Private mloader As Boolean = False
    Private mKy_dang_ky As Integer = 0

    ''' <summary>
    ''' The bounds 0 To 300 give 301 integers, indexed 0 through 300, all starting at zero.
    ''' </summary>
    Dim arrSum(0 To 300) As Integer
    Private mAuto As Boolean = False

    'cờ check load từng dòng
    Private mLoadBoiMauLopTinChi As Boolean = False
    Private mLoadBoiMauMonCoDiem As Boolean = False
    Private mLoadBoiMauLopGhep As Boolean = False

    Private misChoPhepThaoTacMonKhacKhoa As Boolean = False
    Private misChoPhepThaoTacLopKhacKhoa As Boolean = False
    Private misChiHienThiCacMonThuocKhoa As Boolean = False
    Private misChiHienThiCacLopThuocKhoa As Boolean = False

    Dim mliColNotEdit As New List(Of String)
    Private mTableFileName As String = "PLAN_ThietLapThongTinKeHoachMonFieldName"

    Private isUpdatingCellValue As Boolean = False
    Private misDataChanged As Boolean = False

    Private misChoPhepHienThiTatCaCacDotTrongNamHoc As Boolean = False
    Private misChoPhepHienThiPhamViTuanTheoDot As Boolean = False

    ''' <summary>
    ''' Field initializers run before the constructor body, so this lookup happens once for each
    ''' form instance, before InitializeComponent.
    ''' </summary>
    Private mQuyen As ESSUsersQuyen = mdlCommon.CheckQuyen(733)

#Region ""

    Private mID_lop As Integer = 0


#End Region

    ''' <summary>
    ''' InitializeComponent builds the designer controls; the fields above are already set when it
    ''' runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
