' Holds a form's filter values, a business-layer object and flag fields. The constructor builds
' controls through InitializeComponent, and Dispose frees designer components before the base
' form.
Imports ESS.Bussines
Imports ESS.Utility
Imports ESS.Objects
Imports TorvoLor
Imports Spire.Xls.Core.Collections
Imports Spire.Xls
Imports Spire.Xls.Core
Imports Spire.Xls.Core.Spreadsheet

Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim Wid As Integer = 25
    Dim Hei As Integer = 25
    Dim mID_khs As String = ""
    Dim mHoc_ky As Integer = 0
    Dim mID_he As Integer = 0
    Dim mKhoa_hoc As Integer = 0
    Dim mNam_hoc As String = ""
    Dim mdsID_lops As String = ""
    ''' <summary>
    ''' VB runs field initializers before the constructor body, so this object already exists when
    ''' InitializeComponent is called.
    ''' </summary>
    Dim mkhMonCT As New ESS.Bussines.KehoachMonChiTiet_BLL
    Dim loader As Boolean = False
    Dim loader1 As Boolean = False
    Dim mTu_nam As Integer = 0
    Dim mDen_nam As Integer = 0
    Dim Ky_dang_ky As Integer = 0

    ''' <summary>
    ''' VB gives the upper bound, not the length, so this array has 301 elements, indexed 0 through
    ''' 300.
    ''' </summary>
    Dim arrSum(300) As Integer
    Dim mAuto As Boolean = False

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if freeing the component container
        ' throws.
        Try
            ' Components are freed only on explicit disposal and only when a container was
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private mLoadBoiMauLopTinChi As Boolean = False

    Private mLoadBoiMauMonCoDiem As Boolean = False
    Private mLoadBoiMauLopGhep As Boolean = False

    Private misChoPhepThaoTacKhacKhoa As Boolean = False

#Region "Events"
#End Region

    Private mID_lop As Integer = 0

End Class
