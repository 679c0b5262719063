' Shows a DataTable passed to the constructor in grdDanhSachLop and can export it to Excel on A3
' paper; Load binds the grid to the table the constructor stored.
Imports System.Data

Public Class lorlaVia_ThongKeNhapLichGiang_ChuaNhap
    Dim mdt As DataTable
    Dim mLoader As Boolean = False
    Dim mID_khoa As Integer = 0
    Dim mPlan As New ESS.Bussines.Scheduling_TC_Bussines
    Dim mKy_dang_ky As Integer = 0
    Sub New(ByVal dt As DataTable, ByVal Ky_dang_ky As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mdt = dt
        mKy_dang_ky = Ky_dang_ky
    End Sub
    Private Sub lorlaVia_ThongKeNhapLichGiang_1CanBo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any error while setting up or binding the grid is caught without notice, leaving mLoader
        ' False.
        Try
            SetUpDataGridView(grdDanhSachLop)
            grdDanhSachLop.DataSource = mdt.DefaultView
            mLoader = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnExcell_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExcell.Click
        Cursor = Cursors.WaitCursor
        ' Exports the whole table behind the bound DefaultView, so rows filtered out of the view
        ' are still included.
        ExportToExcel(grdDanhSachLop.DataSource.table, Nothing, System.Drawing.Printing.PaperKind.A3, True)
        Cursor = Cursors.Default
    End Sub
End Class
