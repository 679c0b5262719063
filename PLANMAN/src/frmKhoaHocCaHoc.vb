' Lets the user assign a study shift (morning, afternoon or evening) to each pairing of
' registration term and course intake, edited in a grid. Reload builds the pairings with a cross
' join, attaches any saved shift and adds an unbound Changed flag column. Key presses on the shift
' cell set its label and mark the row. The save button converts marked rows back to codes 0 to 2,
' replaces each pair's stored row, then reloads.
Imports DevExpress.XtraEditors.Controls
Imports ESS
Imports ESSConnect
Public Class frmKhoaHocCaHoc
    Private Sub frmKhoaHocCaHoc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Reload()
        FormatGridControl(grcDanhSach, Nothing)

    End Sub
    Private Sub Reload()
        ' The join on 1=1 pairs each term row with each curriculum row, and distinct drops
        ' repeats; for example, 3 terms and 2 intakes give 6 rows. A pair with no saved shift, or
        ' with a code outside 0 to 2, shows a null Ca_hoc.
        Dim sSQL As String = "Select distinct hk.Nam_hoc,hk.Hoc_ky,hk.Ky_dang_ky ,N'Đợt ' + CONVERT(nvarchar(2),hk.Dot) + N' học kỳ ' + CONVERT(nvarchar(2),hk.Hoc_ky) + N' năm học ' + hk.Nam_hoc AS Dot ,dt.Khoa_hoc," +
                             " CASE WHEN kh.Ca_hoc =0 THEN N'Sáng' WHEN kh.Ca_hoc = 1 THEN N'Chiều' WHEN kh.Ca_hoc = 2 THEN N'Tối' END AS Ca_hoc " +
                             " from PLAN_HocKyDangKy_TC hk left join PLAN_ChuongTrinhDaoTao dt on 1=1" +
                             " left join PLAN_KhoaHoc_CaHoc kh on hk.Ky_dang_ky = kh.Ky_dang_ky and dt.Khoa_hoc = kh.Khoa_hoc" +
                             " order by hk.Nam_hoc DESC,hk.Hoc_ky DESC"
        Dim dtThietLap As DataTable = Connect.SelectTable(sSQL, False, 300)
        ' Changed starts as DBNull on each row, so only rows later marked by the KeyPress handler
        ' are saved.
        dtThietLap.Columns.Add("Changed", GetType(Boolean))
        ' The scroll position and focused row are captured before rebinding and restored
        ' afterwards, so reloading after a save keeps the user's place.
        Dim top As Integer = grvDanhSach.TopRowIndex
        Dim f As Integer = grvDanhSach.FocusedRowHandle
        grcDanhSach.DataSource = dtThietLap
        grvDanhSach.ExpandAllGroups()
        grvDanhSach.TopRowIndex = top
        grvDanhSach.FocusedRowHandle = f

    End Sub

    Private Sub grvDanhSach_KeyPress(sender As Object, e As KeyPressEventArgs) Handles grvDanhSach.KeyPress
        Try
            ' Only s, c and t act, in either case; any other key leaves the cell as it is.
            If (grvDanhSach.FocusedColumn.FieldName = "Ca_hoc") Then

                If (e.KeyChar.ToString.ToLower = "s") Then
                    grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "Ca_hoc", "Sáng")
                    grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "Changed", "True")
                End If
                If (e.KeyChar.ToString.ToLower = "c") Then
                    grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "Ca_hoc", "Chiều")
                    grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "Changed", "True")
                End If
                If (e.KeyChar.ToString.ToLower = "t") Then
                    grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "Ca_hoc", "Tối")
                    grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "Changed", "True")
                End If

            End If
        Catch ex As Exception

        End Try


    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' An exception ends the loop and its message is shown: rows already written stay saved
        ' and no reload happens.
        Try
            Dim dt As DataTable = grcDanhSach.DataSource
            For i As Integer = 0 To dt.Rows.Count - 1
                ' An untouched row holds DBNull, whose ToString is empty, so it is skipped.
                If dt.Rows(i)("Changed").ToString.ToLower = "true" Then
                    Dim strCahoc As String = dt.Rows(i)("Ca_hoc").ToString
                    Dim iKyDK As Integer = CInt(dt.Rows(i)("Ky_dang_ky").ToString())
                    Dim iKhoahoc As Integer = CInt(dt.Rows(i)("Khoa_hoc").ToString())
                    ' -1 marks text outside the three labels, and such rows are not written.
                    Dim iCaHoc As Integer = -1
                    If strCahoc.ToLower = "sáng" Then
                        iCaHoc = 0
                    ElseIf strCahoc.ToLower = "chiều" Then
                        iCaHoc = 1
                    ElseIf strCahoc.ToLower = "tối" Then
                        iCaHoc = 2
                    End If
                    If iCaHoc >= 0 Then
                        ' Deleting first means saving the same pair again leaves one row rather
                        ' than adding another.
                        Dim sSQL As String = "DELETE PLAN_KhoaHoc_CaHoc WHERE Khoa_hoc = " & iKhoahoc & " AND Ky_dang_ky=" & iKyDK
                        Connect.Execute(sSQL)
                        sSQL = "INSERT INTO PLAN_KhoaHoc_CaHoc(Ky_dang_ky,Khoa_hoc,Ca_hoc) VALUES(" & iKyDK & "," & iKhoahoc & "," & iCaHoc & ")"
                        Connect.Execute(sSQL)
                    End If

                End If
            Next
            ' The fresh table from Reload clears every Changed flag.
            Reload()

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub
End Class
