' Lets the user tick lecturers in a grid that lists every PLAN_GiaoVien row joined to its
' department and faculty, then hands the ticked rows back through the form's Tag. Tag is 0 after
' loading and becomes a DataTable of the chosen rows only when the approve button runs without
' error.
Imports ESSConnect

Public Class lorlaVia_ChonGiaoVien
    Private Sub lorlaVia_ChonGiaoVien_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sSQL As String
        ' Chon starts as BIT 0, so every row begins unticked and the column holds Boolean values.
        sSQL = " SELECT CONVERT(BIT,0) AS Chon, a.ID_cb, a.Ma_cb, a.Ho_ten, a.Ngay_sinh, b.Bo_mon, c.Ten_khoa " _
             & " FROM PLAN_GiaoVien a " _
             & " LEFT JOIN  dmBoMon b ON b.ID_bm = a.ID_bm " _
             & " LEFT JOIN  dmKhoa c ON c.ID_khoa = b.ID_khoa " _
             & " ORDER BY c.ID_khoa, b.ID_bm"
        Dim dtData As DataTable = Connect.SelectTable(sSQL, False, CType(300, CacheConnect.CacheExpiryTime))
        grcDanhSach.DataSource = dtData
        Tag = 0

    End Sub

    Private Sub btnDuyet_Click(sender As Object, e As EventArgs) Handles btnDuyet.Click
        Try
            ' ToTable copies the view, so removing unticked rows leaves the grid's own data
            ' untouched.
            Dim dt As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
            ' The loop runs backwards so that removing a row does not shift the indexes still to
            ' be visited.
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                If dt.Rows(i)("Chon") = False Then
                    dt.Rows.Remove(dt.Rows(i))
                End If
            Next
            Tag = dt
            Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dt As DataView = CType(grvDanhSach.DataSource, DataView)
            Dim dtFilter As DataTable = GetFilteredGirdView(grvDanhSach).ToTable
            For i As Integer = 0 To dt.Count - 1
                ' Only rows that pass the grid's current filter, matched by ID_cb, take the header
                ' tick. With a filter showing 3 of 50 lecturers, only those 3 change.
                Dim dr() As DataRow = dtFilter.Select("ID_cb = '" & dt(i)("ID_cb") & "'")
                If dr.Length > 0 Then
                    dt(i)("Chon") = chkAll.Checked
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
End Class
