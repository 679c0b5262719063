' Picks credit classes of the exam round's term and adds them, with their subject, to the round's exam
' groups (PLAN_KeHoachThi_DotThi_NhomThi).
Imports System.Data.SqlClient

Public Class lorlaVia_KeHoachThi_ChonLopTinChi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The exam round id filters the candidate query and is written into each inserted group row.
    ''' </summary>
    Private ReadOnly mID_dot_thi As Integer
    Private ReadOnly cmdSave As New Button With {.Text = "Gán lớp đã chọn", .Dock = DockStyle.Bottom, .Height = 30}
    Private ReadOnly grdDanhSach As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}

    ''' <summary>
    ''' The candidates load as soon as the form is built. If the load fails, a message is shown and
    ''' the grid is left unbound.
    ''' </summary>
    Public Sub New(ByVal ID_dot_thi As Integer)
        mID_dot_thi = ID_dot_thi
        Text = "Chọn lớp tín chỉ cho đợt thi"
        Size = New System.Drawing.Size(900, 560)
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(grdDanhSach)
        Controls.Add(cmdSave)
        AddHandler cmdSave.Click, AddressOf cmdSave_Click
        Try
            ' Classes of the round's term that are not cancelled and not yet in the round.
            grdDanhSach.DataSource = ESSConnect.Connect.SelectTable(
                "SELECT CONVERT(bit, 0) AS Chon, l.ID_lop_tc, mt.ID_mon, m.Ky_hieu, m.Ten_mon, l.Ten_lop_hp FROM PLAN_KeHoachThi_DotThi_Main dt " &
                "JOIN PLAN_HocKyDangKy_TC h ON h.Hoc_ky = dt.Hoc_ky AND h.Nam_hoc = dt.Nam_hoc JOIN PLAN_MonTinChi_TC mt ON mt.Ky_dang_ky = h.Ky_dang_ky " &
                "JOIN PLAN_LopTinChi_TC l ON l.ID_mon_tc = mt.ID_mon_tc JOIN dmMonHoc m ON m.ID_mon = mt.ID_mon " &
                "WHERE dt.ID_dot_thi = @ID_dot_thi AND ISNULL(l.Huy_lop, 0) = 0 AND NOT EXISTS (SELECT 1 FROM PLAN_KeHoachThi_DotThi_NhomThi n " &
                "WHERE n.ID_dot_thi = dt.ID_dot_thi AND n.ID_lop_tc = l.ID_lop_tc) ORDER BY m.Ten_mon, l.Ten_lop_hp",
                {New SqlParameter("@ID_dot_thi", ID_dot_thi)})
            ' The id columns stay in the table so the save handler can read them, but the user
            ' does not see them.
            grdDanhSach.Columns("ID_lop_tc").Visible = False
            grdDanhSach.Columns("ID_mon").Visible = False
            ' Only the Chon checkbox can be edited.
            For Each c As DataGridViewColumn In grdDanhSach.Columns
                c.ReadOnly = c.Name <> "Chon"
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs)
        ' If loading failed, DataSource is Nothing and saving does nothing.
        Dim dt As DataTable = TryCast(grdDanhSach.DataSource, DataTable)
        If dt Is Nothing Then Return
        Try
            ' Commits a pending checkbox edit so that the Select below sees it.
            grdDanhSach.EndEdit()
            ' Each checked row gets its own Execute call. If one throws, the loop stops, the
            ' message is shown, and the form stays open without Tag being set.
            For Each r As DataRow In dt.Select("Chon = True")
                ESSConnect.Connect.Execute("INSERT INTO PLAN_KeHoachThi_DotThi_NhomThi (ID_dot_thi, ID_mon, ID_lop_tc) VALUES (@ID_dot_thi, @ID_mon, @ID_lop_tc)",
                                           New SqlParameter("@ID_dot_thi", mID_dot_thi), New SqlParameter("@ID_mon", r("ID_mon")),
                                           New SqlParameter("@ID_lop_tc", r("ID_lop_tc")))
            Next
            ' Tag is set even when no row was checked, and the caller can read it after the form
            ' closes.
            Tag = True
            Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
