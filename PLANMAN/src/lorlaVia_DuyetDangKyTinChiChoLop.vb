' Approves (or withdraws approval of) the credit registrations of the students of one class in one
' registration round: the ticked Duyet column is saved to STU_DanhSachLopTinChi.
Imports System.Data.SqlClient

Public Class lorlaVia_DuyetDangKyTinChiChoLop
    Inherits System.Windows.Forms.Form

    Private ReadOnly cmbKy_dang_ky As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 330}
    Private ReadOnly cmbID_lop As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 200}
    Private ReadOnly cmdSave As New Button With {.Text = "Duyệt", .Width = 90}
    Private ReadOnly grdDanhSach As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}

    Public Sub New()
        Text = "Duyệt đăng ký tín chỉ theo lớp"
        Size = New System.Drawing.Size(1000, 600)
        StartPosition = FormStartPosition.CenterParent
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 32}
        pnl.Controls.AddRange(New Control() {New Label With {.Text = "Đợt", .AutoSize = True}, cmbKy_dang_ky,
                                             New Label With {.Text = "Lớp", .AutoSize = True}, cmbID_lop, cmdSave})
        ' The Fill grid is added before the Top panel so the panel takes its strip first and the
        ' grid fills only what is left. In the other order the grid would lie under the panel.
        Controls.Add(grdDanhSach)
        Controls.Add(pnl)
        Try
            ' Display and value members are set before DataSource, so SelectedValue yields the key
            ' column as soon as the list binds.
            cmbKy_dang_ky.DisplayMember = "Hien_thi" : cmbKy_dang_ky.ValueMember = "Ky_dang_ky"
            cmbKy_dang_ky.DataSource = ESSConnect.Connect.SelectTable(
                "SELECT Ky_dang_ky, CONCAT(N'Đợt:', Dot, N' Kỳ:', Hoc_ky, '/', Nam_hoc) AS Hien_thi FROM PLAN_HocKyDangKy_TC ORDER BY Nam_hoc DESC, Hoc_ky DESC, Dot DESC")
            cmbID_lop.DisplayMember = "Ten_lop" : cmbID_lop.ValueMember = "ID_lop"
            ' Only classes whose Ra_truong is null or 0 are offered.
            cmbID_lop.DataSource = ESSConnect.Connect.SelectTable("SELECT ID_lop, Ten_lop FROM STU_Lop WHERE ISNULL(Ra_truong, 0) = 0 ORDER BY Ten_lop")
        Catch ex As Exception
            ' On failure the combos stay unbound, and LoadDanhSach then returns at its guard.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' Handlers are attached only after both lists are bound, so binding fires no loads. The
        ' explicit call below does the single first load.
        AddHandler cmbKy_dang_ky.SelectedIndexChanged, AddressOf LoadDanhSach
        AddHandler cmbID_lop.SelectedIndexChanged, AddressOf LoadDanhSach
        AddHandler cmdSave.Click, AddressOf cmdSave_Click
        LoadDanhSach(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Runs whenever either combo changes. It replaces the grid's rows, so ticks that were not
    ''' saved are discarded.
    ''' </summary>
    Private Sub LoadDanhSach(sender As Object, e As EventArgs)
        ' Both a round and a class must be selected. This also stops the first call when a query
        ' failed or returned no rows.
        If cmbKy_dang_ky.SelectedValue Is Nothing OrElse cmbID_lop.SelectedValue Is Nothing Then Return
        Try
            ' Lists the registrations of students in the chosen class for credit classes whose
            ' subject belongs to the chosen round, skipping rows whose Huy_dang_ky is set. A null
            ' Duyet becomes a 0 bit, so the grid shows a checkbox and CBool on save never meets
            ' null.
            Dim dt As DataTable = ESSConnect.Connect.SelectTable(
                "SELECT d.ID, hs.Ma_sv, hs.Ho_ten, m.Ky_hieu, m.Ten_mon, l.Ten_lop_hp, d.Ngay_dang_ky, CONVERT(bit, ISNULL(d.Duyet, 0)) AS Duyet " &
                "FROM STU_DanhSachLopTinChi d JOIN STU_DanhSach ds ON ds.ID_sv = d.ID_sv JOIN STU_HoSoSinhVien hs ON hs.ID_sv = d.ID_sv " &
                "JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = d.ID_lop_tc JOIN PLAN_MonTinChi_TC mt ON mt.ID_mon_tc = l.ID_mon_tc " &
                "JOIN dmMonHoc m ON m.ID_mon = mt.ID_mon WHERE ds.ID_lop = @ID_lop AND mt.Ky_dang_ky = @Ky_dang_ky " &
                "AND ISNULL(d.Huy_dang_ky, 0) = 0 ORDER BY hs.Ma_sv, m.Ten_mon",
                {New SqlParameter("@ID_lop", CInt(cmbID_lop.SelectedValue)), New SqlParameter("@Ky_dang_ky", CInt(cmbKy_dang_ky.SelectedValue))})
            grdDanhSach.DataSource = dt
            ' ID is hidden but stays in the table as the key for the UPDATE in cmdSave_Click.
            grdDanhSach.Columns("ID").Visible = False
            For Each c As DataGridViewColumn In grdDanhSach.Columns
                ' The columns are regenerated on each bind, so the rule that only Duyet is
                ' editable is applied again after every load.
                c.ReadOnly = c.Name <> "Duyet"
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>Saves the Duyet ticks that changed.</summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs)
        ' Nothing until a load has succeeded.
        Dim dt As DataTable = TryCast(grdDanhSach.DataSource, DataTable)
        If dt Is Nothing Then Return
        Try
            grdDanhSach.EndEdit()
            ' the grid leaves the ticked row in edit (its change only proposed) until the row is left
            BindingContext(dt).EndCurrentEdit()
            For Each r As DataRow In dt.Rows
                If r.RowState = DataRowState.Modified Then
                    ' Each row is a separate UPDATE. If one fails, the rows already sent stay
                    ' saved while AcceptChanges is skipped, so a retry sends them again.
                    ESSConnect.Connect.Execute("UPDATE STU_DanhSachLopTinChi SET Duyet = @Duyet WHERE ID = @ID",
                                               New SqlParameter("@Duyet", CBool(r("Duyet"))), New SqlParameter("@ID", r("ID")))
                End If
            Next
            ' Marks every row Unchanged, so the next save sends only ticks changed after this one.
            dt.AcceptChanges()
            Thongbao("Đã duyệt thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
