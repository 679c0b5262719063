' Lets the user tick department rows from dmBoMon in a grid and returns the ticked rows through
' the form's Tag. Loading adds a false Chon flag to every row, the select-all box sets that flag,
' and saving keeps only flagged rows before closing, so a caller reads Tag after the form closes.
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports ESSConnect
Public Class lorlaVia_LuaChonBoMon

    Private Sub lorlaVia_LuaChonLopTinChi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' CONVERT(BIT,0) gives each row an unticked boolean Chon column for the grid's check
            ' box.
            Dim dtDanhSach As DataTable = Connect.SelectTable("SELECT CONVERT(BIT,0) AS Chon, * FROM dmBoMon", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            grcDanhSach.DataSource = dtDanhSach
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            Dim dtDanhSach As DataTable = DirectCast(grvDanhSach.DataSource, DataView).ToTable
            ' Walks backwards so removing a row never shifts the indexes still to be visited.
            For i As Integer = dtDanhSach.Rows.Count - 1 To 0 Step -1
                If dtDanhSach.Rows(i)("Chon") = False Then
                    dtDanhSach.Rows.Remove(dtDanhSach.Rows(i))
                End If
            Next
            Me.Tag = dtDanhSach
            Me.Close()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dv As DataView = grvDanhSach.DataSource
            Dim dtSource As DataTable = GetFilteredGirdView(grvDanhSach).ToTable
            For i As Integer = 0 To dv.Count - 1
                ' Only rows whose ID_bm appears in the table from GetFilteredGirdView change, so
                ' rows outside that result keep their flag.
                Dim dr() As DataRow = dtSource.Select("ID_bm = " & dv(i)("ID_bm"))
                If dr.Length > 0 Then
                    dv(i)("Chon") = chkAll.Checked
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
End Class
