' Lists every classroom with its site, building, floor and exam type in a grid, each row carrying
' an unticked Chon flag. chkAll ticks or unticks the rows the grid currently shows, and btnDuyet
' returns the ticked rows through Me.Tag, then closes.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports ESSConnect

Public Class lorlaVia_ChonPhongHoc

    Private Sub lorlaVia_ChonPhongHoc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dtListPhong As DataTable = Connect.SelectTable(" SELECT CONVERT(BIT,0) AS Chon, ID_phong, LTRIM(RTRIM(a.So_phong)) as So_phong,d.Ten_tang, c.Ten_nha, b.Ten_co_so,  e.Ten_hinh_thuc, a.Suc_chua  FROM dmPhongHoc a JOIN  dmCoSoDaoTao b ON b.ID_co_so = a.ID_co_so JOIN  dmToaNha c ON c.ID_nha = a.ID_nha JOIN  dmTang d ON d.ID_tang = a.ID_tang LEFT JOIN  dmHinhThucThi e ON a.ID_hinh_thuc = e.ID_hinh_thuc  ORDER BY a.ID_co_so, a.ID_nha, a.ID_tang", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        grcDanhSach.DataSource = dtListPhong
        ' Tag stays 0 unless btnDuyet runs, so a caller can tell closing without choosing from a
        ' returned table.
        Me.Tag = 0
    End Sub

    Private Sub btnDuyet_Click(sender As Object, e As EventArgs) Handles btnDuyet.Click
        Try
            Dim dtSource = CType(grvDanhSach.DataSource, DataView).ToTable()

            ' Walks backwards so removing a row does not shift rows still to be checked.
            For i = dtSource.Rows.Count - 1 To 0 Step -1
                If dtSource.Rows(i)("Chon") = False Then
                    dtSource.Rows.Remove(dtSource.Rows(i))
                End If
            Next
            Me.Tag = dtSource
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dv As DataView = CType(grvDanhSach.DataSource, DataView)
            Dim dtSource As DataTable = GetFilteredGirdView(grvDanhSach).ToTable

            For i = 0 To dv.Count - 1
                ' Only rows whose ID_phong is in the filtered-view table change, so rows the grid
                ' filter hides keep their Chon value.
                Dim r() = dtSource.Select("ID_phong = " & dv(i)("ID_phong"))
                If r.Length > 0 Then
                    dv(i)("Chon") = chkAll.Checked
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub
End Class
