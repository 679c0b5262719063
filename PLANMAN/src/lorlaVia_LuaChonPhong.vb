' Lets the user tick rooms from dmPhongHoc and hands the ticked rows back to whoever opened the
' form. The load fills the grid, chkAll ticks or clears the visible rows, and btnLuu puts the
' ticked rows in Me.Tag before closing.
Imports ESSUtility
Imports ESSConnect
Imports DevExpress.XtraEditors
Imports TorvoLor
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Grid

Public Class lorlaVia_LuaChonPhong

   Private Sub lorlaVia_LuaChonPhong_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Try
         ' The prepended Chon bit column starts every row unticked and gives the grid a checkbox
         ' field; the query result is cached for five minutes.
         Dim dtTable As DataTable = Connect.SelectTable("SELECT CONVERT(BIT,0) AS Chon, * FROM dmPhongHoc", False, CacheConnect.CacheExpiryTime.FiveMinutes)
         grcDanhSach.DataSource = dtTable
      Catch ex As Exception
         Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
      End Try

   End Sub

   Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
      Try
         ' ToTable works on a copy, so dropping unticked rows below leaves the grid's data intact.
         Dim dtSource As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable()
         ' Going backwards keeps indices of unvisited rows stable while rows are removed.
         For i = dtSource.Rows.Count - 1 To 0 Step -1
            If dtSource.Rows(i)("Chon") = False Then
               dtSource.Rows.Remove(dtSource.Rows(i))
            End If
         Next
         ' If nothing was ticked, the caller gets an empty table.
         Me.Tag = dtSource
         Me.Close()
      Catch ex As Exception
         Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
      End Try
   End Sub

   Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
      Try
         Dim dtSource As DataView = grvDanhSach.DataSource
         Dim dtTable As DataTable = GetFilteredGirdView(grvDanhSach).ToTable
         For i = 0 To dtSource.Count - 1
            ' Only rows that are in the filtered view change. With 3 of 10 rooms shown, ticking
            ' chkAll ticks just those 3.
            Dim dtRow() As DataRow = dtTable.Select("ID_phong = " & dtSource.Item(i)("ID_phong"))
            If dtRow.Length > 0 Then
               dtSource.Item(i)("Chon") = chkAll.Checked
            End If
         Next
      Catch ex As Exception
         Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
      End Try

   End Sub
End Class
