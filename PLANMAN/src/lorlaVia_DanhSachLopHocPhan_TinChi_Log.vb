' A student's credit classes in one registration round (cancelled and withdrawn ones included) and the
' student's registration log (Log_DangKy_TC).
Imports System.Data.SqlClient

Public Class lorlaVia_DanhSachLopHocPhan_TinChi_Log
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ky_dang_ky goes through Val before CInt, so text that isn't a number becomes 0 instead of
    ''' throwing, and the class query then matches no registration round.
    ''' </summary>
    Public Sub New(ByVal ID_sv As String, ByVal Ky_dang_ky As Object)
        Text = "Lịch sử đăng ký lớp học phần"
        Size = New System.Drawing.Size(1000, 600)
        StartPosition = FormStartPosition.CenterParent
        ' With horizontal orientation, Panel1 is the top half and holds the classes, and Panel2
        ' below holds the log.
        Dim split As New SplitContainer With {.Dock = DockStyle.Fill, .Orientation = Orientation.Horizontal}
        Controls.Add(split)
        Try
            ' Both queries share one Try. If the class query throws, the log query never runs and
            ' the bottom panel stays empty.
            split.Panel1.Controls.Add(NewGrid(ESSConnect.Connect.SelectTable(
                "SELECT m.Ky_hieu, m.Ten_mon, l.Ten_lop_hp, d.Ngay_dang_ky, d.Duyet, d.Huy_dang_ky, d.Rut_bot_hoc_phan, d.Ly_do " &
                "FROM STU_DanhSachLopTinChi d JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = d.ID_lop_tc " &
                "JOIN PLAN_MonTinChi_TC mt ON mt.ID_mon_tc = l.ID_mon_tc JOIN dmMonHoc m ON m.ID_mon = mt.ID_mon " &
                "WHERE d.ID_sv = @ID_sv AND mt.Ky_dang_ky = @Ky_dang_ky ORDER BY m.Ten_mon",
                {New SqlParameter("@ID_sv", ID_sv), New SqlParameter("@Ky_dang_ky", CInt(Val(Ky_dang_ky)))})))
            ' The log is filtered only by student, not by registration round, so it lists every
            ' entry, newest first.
            split.Panel2.Controls.Add(NewGrid(ESSConnect.Connect.SelectTable(
                "SELECT [Date], Noidung FROM Log_DangKy_TC WHERE ID_sv = @ID_sv ORDER BY [Date] DESC",
                {New SqlParameter("@ID_sv", ID_sv)})))
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' AllCells sizes each column to its widest cell, so long reasons or log texts widen the grid
    ''' rather than wrap.
    ''' </summary>
    Private Function NewGrid(dt As DataTable) As DataGridView
        Return New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells, .DataSource = dt}
    End Function
End Class
