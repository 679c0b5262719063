' A form that fills the He and KhoaHoc combo boxes on load, exports the STU_LOP rows matching both
' choices to Excel when cmdLop is clicked, and closes from ToolStripButton2.
Imports ESS.Bussines
Public Class lorlaVia_ChonLop
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub

    Private Sub cmdLop_Click(sender As Object, e As EventArgs) Handles cmdLop.Click
        Try
            ' Blank text in either combo stops here with a message, before any parsing or query.
            If cmbKhoaHoc.Text.Trim() = "" Or cmbHe.Text.Trim() = "" Then
                Thongbao("Bạn phải chọn Hệ và Khóa học!", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                Return
            End If
            Dim idHe As Long
            Dim khoaHoc As Long
            ' A non-numeric SelectedValue or year text returns silently, so only parsed Long
            ' values reach the query below.
            If Not Long.TryParse(CStr(cmbHe.SelectedValue), idHe) OrElse Not Long.TryParse(cmbKhoaHoc.Text.Trim, khoaHoc) Then
                Return
            End If
            ' THỰC HIỆN TRUY VẤN LẤY DỮ LIỆU
            Dim d As New DanhMuc_Bussines
            Dim dt As DataTable

            ' With idHe 3 and khoaHoc 2020, the filter reads WHERE ID_he=3 AND Khoa_hoc=2020.
            dt = d.LoadDanhMuc("SELECT ID_lop,Ten_lop,ID_lop FROM STU_LOP WHERE ID_he=" & idHe & " AND Khoa_hoc=" & khoaHoc & "")
            ExportToExcel(dt, Nothing, System.Drawing.Printing.PaperKind.A3, True)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub lorlaVia_ChonLop_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both lists use a five-minute cache expiry.
        Dim dtHe As DataTable = ESSConnect.Connect.SelectTable("Select ID_he,Ten_he from dmHe ORDER BY TEN_HE", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        Dim dtKhoaHoc As DataTable = ESSConnect.Connect.SelectTable("Select DISTINCT Khoa_hoc, Khoa_hoc as Ten_khoa_hoc from STU_LOP ORDER BY Khoa_hoc", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        FillCombo(cmbHe, dtHe)
        FillCombo(cmbKhoaHoc, dtKhoaHoc)
    End Sub

End Class
