' Shows every row of PLAN_TinhChatDangKy in a grid and writes edits back by ID. Load reads the
' table through a five-minute cache and sets Tag to False. Save updates each grid row, clears
' matching cache entries, and sets Tag to True only on success.
Imports System.Runtime.InteropServices
Imports System.Windows.Interop
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports ESSConnect
Imports ESSConnect.CacheConnect
Public Class lorlaVia_ThietLapDieuKienDangKy
    Sub New()
        InitializeComponent()
    End Sub
    Private Sub lorlaVia_ThietLapDieuKienDangKy_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim table As DataTable = Connect.SelectTable("SELECT * FROM PLAN_TinhChatDangKy", False, CacheExpiryTime._5Minutes)
        grcDanhSach.DataSource = table
        Me.Tag = False
    End Sub
    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub
    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            ' Commits the cell still being edited, so its value reaches the data source before it
            ' is read.
            grvDanhSach.CloseEditor()
            ' Every row is written back, not only changed ones.
            Dim tbl As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
            For Each row As DataRow In tbl.Rows
                ' An upper bound of 3 gives four parameters, indexes 0 to 3.
                Dim par(3) As SqlClient.SqlParameter
                 par(0) = New SqlClient.SqlParameter("@ID", row("ID"))
                 par(1) = New SqlClient.SqlParameter("@Ten_loai", row("Ten_loai").ToString)
                 par(2) = New SqlClient.SqlParameter("@Active", row("Active"))
                 par(3) = New SqlClient.SqlParameter("@Diem_chus", row("Diem_chus").ToString)
                 Connect.Execute("UPDATE PLAN_TinhChatDangKy SET Ten_loai = @Ten_loai, Active = @Active, Diem_chus = @Diem_chus WHERE ID = @ID", par)
            Next
            ClearCacheContainKey("PLAN_TinhChatDangKy")
            MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Tag = True
        Catch ex As Exception
            ' Rows updated before the failure may already be saved, so the cache is cleared here
            ' too.
            ClearCacheContainKey("PLAN_TinhChatDangKy")
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
