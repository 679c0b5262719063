' Part of a Windows Forms form class that holds state fields, builds its controls through
' InitializeComponent and releases its component container before the base form disposes itself.
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports HttpDownload
Partial Public Class lorlaVia_ChiaSoLuongPhong

    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private mLoadHocKyNamHoc As Boolean = False
    Private mLoadDot As Boolean = False
    Private mSoPhutMotTiet As Integer = 0
    Private isUpdatingCellValue As Boolean = False
    ''' <summary>
    ''' Each form instance starts with its own empty table.
    ''' </summary>
    Private mdtMonThi As New DataTable
    Private mDanhSachKeHoachThiKhoa As New DataTable

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container may be Nothing, so it is checked first.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally runs the base disposal even if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
