' Designer half of a partial Windows Form: it declares two toolbar buttons and some form-level
' state, builds the controls in the constructor, and frees its component container on disposal.
Imports System
Imports System.ComponentModel
Imports ESS.Bussines
Imports ESS.Objects
Imports ESS.DBManager
Imports DevExpress
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports ESS.ExcelHelper
Imports ESSUtility
Imports Newtonsoft.Json


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class lorlaVia_ThongKeHocLai_caiThien_MoLop
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnGenLopTinChiChon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnNhapSoLuongLopCanMo As DevExpress.XtraBars.BarButtonItem

    Dim loader As Boolean = False
    Dim SQL As String
    Dim clsDM As New DanhMuc_Bussines
    Dim _Tu_tuan As Integer = 0
    Dim _Den_tuan As Integer = 0
    Dim Ky_dang_ky As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' A False disposing means the call came from the finalizer, so the managed container
            ' is skipped, as is a Nothing one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form is disposed even if the container's Dispose
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
