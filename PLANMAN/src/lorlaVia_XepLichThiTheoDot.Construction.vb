' Holds the form's state fields and handles its construction and disposal. The constructor builds
' the designer controls, and Dispose frees the component container before the base form cleans up.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Drawing.Printing
Imports DevExpress.Utils.Menu

Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim mLoadHocKyNamHoc As Boolean = False
    Dim mLoadDot As Boolean = False
    Dim isUpdatingCellValue As Boolean = False
    Dim mliColNotEdit As New List(Of String)

    Dim mTableFileName As String = "TCT_XepLichThiFieldName"
    Dim mID_khoas As String = ""

    Dim mDanhSachKeHoachThiKhoa As New DataTable

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The component container is released only on an explicit dispose, and only when it
            ' exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form is still disposed if freeing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
