' Details of one request to unlock a timetable (Plan_DangKyMoKhoaTKB): who asked, what for, and its approval.
Imports System.Data.SqlClient

Public Class lorlaVia_DangKyMoKhoaTKB_Log
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a caption/value table from the one request whose ID matches. CInt(ID) runs inside the
    ''' Try, so a non-numeric ID lands in the catch and leaves the table empty.
    ''' </summary>
    Public Sub New(ByVal ID As Object)
        Text = "Nhật ký đăng ký mở khóa thời khóa biểu"
        Size = New System.Drawing.Size(700, 420)
        Dim dt As New DataTable()
        dt.Columns.Add("Thông tin") : dt.Columns.Add("Giá trị")
        Try
            Dim src As DataTable = ESSConnect.Connect.SelectTable(
                "SELECT a.Thoi_gian_yeu_cau, b.Ho_ten AS Nguoi_yeu_cau, a.Noi_dung, a.Ten_mons, a.Ten_lop_hps, a.Thoi_gian_ket_thuc_yeu_cau, " &
                "a.Duyet, c.Ho_ten AS Nguoi_xu_ly, a.Thoi_gian_duyet FROM Plan_DangKyMoKhoaTKB a " &
                "LEFT JOIN PLAN_GiaoVien b ON b.ID_cb = a.ID_cb_yeu_cau LEFT JOIN PLAN_GiaoVien c ON c.ID_cb = a.ID_cb_xu_ly WHERE a.ID = @ID",
                {New SqlParameter("@ID", CInt(ID))})
            ' Captions pair with the nine SELECT columns by position. A column added to the query
            ' without a caption here makes captions(i) go out of range.
            Dim captions() As String = {"Thời gian yêu cầu", "Người yêu cầu", "Nội dung", "Học phần", "Lớp học phần", "Hạn mở khóa",
                                        "Đã duyệt", "Người xử lý", "Thời gian duyệt"}
            ' When no request matches, the table stays empty. Only the first returned row is read.
            If src.Rows.Count > 0 Then
                For i As Integer = 0 To src.Columns.Count - 1
                    dt.Rows.Add(captions(i), src.Rows(0)(i).ToString())
                Next
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' The grid is added after the Try, so the form still opens, with an empty grid, when the
        ' query fails.
        Controls.Add(New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .DataSource = dt})
    End Sub
End Class
