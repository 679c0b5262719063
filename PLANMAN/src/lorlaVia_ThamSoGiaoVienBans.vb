' Lists the busy-time constraints stored for one staff ID, in TT order, and lets the user add,
' edit or delete one. NapDanhSach fills the grid on Load and again after each save or delete. Sua
' and Xoa then read the grid's current row and its bound DataTable. Sua hands the values to
' lorlaVia_XacDinhPhamVi as serialized JSON and, if the dialog confirms, sends its result to a
' stored procedure. The staff ID given to the constructor filters every query.
Imports ESSConnect
Imports Newtonsoft.Json
Imports System.Data.SqlClient

''' <summary>
''' Ràng buộc thời gian bận của một giáo viên (ML_ThamSoGiaoVienBans, by ID_cb): lists them in TT order and adds,
''' edits or deletes one through lorlaVia_XacDinhPhamVi, as lorlaVia_ThamSoPhongBans does for a room.
''' </summary>
Public Class lorlaVia_ThamSoGiaoVienBans
    Inherits System.Windows.Forms.Form

    Private ReadOnly mID_cb As Object
    Private ReadOnly grdDanhSach As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
        .AllowUserToDeleteRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

    Public Sub New(ID_cb As Object)
        mID_cb = ID_cb
        Me.Text = "Ràng buộc giáo viên bận"
        Me.ClientSize = New Size(640, 360)
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34, .FlowDirection = FlowDirection.RightToLeft}
        Dim btnXoa As New Button With {.Text = "Xoá"}, btnSua As New Button With {.Text = "Sửa"}, btnThem As New Button With {.Text = "Thêm"}
        AddHandler btnThem.Click, Sub() Sua(Nothing)
        ' Edit passes the DataRow behind the focused grid row, so Sua can read the hidden raw
        ' columns as well as the shown ones.
        AddHandler btnSua.Click, Sub() If grdDanhSach.CurrentRow IsNot Nothing Then Sua(CType(grdDanhSach.CurrentRow.DataBoundItem, DataRowView).Row)
        AddHandler btnXoa.Click, Sub() Xoa()
        pnl.Controls.AddRange(New Control() {btnXoa, btnSua, btnThem})
        Me.Controls.Add(grdDanhSach)
        Me.Controls.Add(pnl)
        AddHandler MyBase.Load, Sub() NapDanhSach()
    End Sub

    Private Sub NapDanhSach()
        Try
            ' Loai_rb labels the constraint kind, and the display date columns are filled only
            ' when isGiai_doan is 1, so a fixed constraint shows blank dates while its stored
            ' dates still come back in Tu_ngay and Den_ngay.
            Dim dt As DataTable = Connect.SelectTable("SELECT ID, TT, CASE isGiai_doan WHEN 1 THEN N'Giai đoạn' ELSE N'Cố định' END AS Loai_rb, " &
                "CASE isGiai_doan WHEN 1 THEN Tu_ngay ELSE NULL END AS Tu_ngay_hien_thi, CASE isGiai_doan WHEN 1 THEN Den_ngay ELSE NULL END AS Den_ngay_hien_thi, " &
                "Ghi_chu, isGiai_doan, Tu_ngay, Den_ngay, Json FROM ML_ThamSoGiaoVienBans WHERE ID_cb = @ID_cb ORDER BY TT", {New SqlParameter("@ID_cb", mID_cb)})
            grdDanhSach.DataSource = dt
            ' The raw columns stay in the table for Sua to read, but are hidden from view.
            For Each c As String In {"ID", "isGiai_doan", "Tu_ngay", "Den_ngay", "Json"}
                grdDanhSach.Columns(c).Visible = False
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>Adds a constraint (dr Nothing, next TT) or edits dr's, through the scope dialog.</summary>
    Private Sub Sua(dr As DataRow)
        Try
            Dim ts As New ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi
            Dim tt As Integer = 1
            Dim dt As DataTable = grdDanhSach.DataSource
            ' A new constraint goes after the highest TT shown. For example, rows with TT 1, 2 and
            ' 4 give 5, and an empty or unloaded list keeps 1.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then tt = CInt(dt.Compute("MAX(TT)", "")) + 1
            If dr IsNot Nothing Then
                ' An edit keeps the row's own TT, so it stays in the same position.
                tt = dr("TT")
                ' ToString of a DBNull is "", so a null column is skipped and the ThamSoPhamVi
                ' default stays in place.
                If dr("isGiai_doan").ToString <> "" Then ts.isGiai_doan = CType(dr("isGiai_doan"), Boolean)
                If dr("Tu_ngay").ToString <> "" Then ts.Tu_ngay = CType(dr("Tu_ngay"), Date)
                If dr("Den_ngay").ToString <> "" Then ts.Den_ngay = CType(dr("Den_ngay"), Date)
                If dr("Json").ToString <> "" Then ts.liPham_vi = JsonConvert.DeserializeObject(Of List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))(dr("Json").ToString)
                ts.Ghi_chu = dr("Ghi_chu").ToString
            End If
            Dim frm As New lorlaVia_XacDinhPhamVi(JsonConvert.SerializeObject(ts))
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' A Nothing Tag converts to False, so closing the dialog without confirming saves
            ' nothing.
            If CType(frm.Tag, Boolean) = True Then
                Dim objRe As ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi = JsonConvert.DeserializeObject(Of ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi)(frm.mobjRe)
                ' The same procedure is called for both add and edit. Json carries only the scope
                ' list, serialized on its own, apart from the other fields.
                Connect.ExecuteSP("ML_ThamSoGiaoVienBans_Insert", New SqlParameter("@TT", tt), New SqlParameter("@ID_cb", mID_cb),
                                  New SqlParameter("@isGiai_doan", objRe.isGiai_doan), New SqlParameter("@Tu_ngay", objRe.Tu_ngay),
                                  New SqlParameter("@Den_ngay", objRe.Den_ngay), New SqlParameter("@Json", JsonConvert.SerializeObject(objRe.liPham_vi)),
                                  New SqlParameter("@Ghi_chu", objRe.Ghi_chu))
                Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                NapDanhSach()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub Xoa()
        If grdDanhSach.CurrentRow Is Nothing Then Exit Sub
        Dim dr As DataRow = CType(grdDanhSach.CurrentRow.DataBoundItem, DataRowView).Row
        If MessageBox.Show("Xác nhận xoá ràng buộc này khỏi hệ thống??", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Deletion goes by the row's ID, not its TT. The reload then shows the remaining TT
            ' values as stored.
            Connect.Execute("DELETE ML_ThamSoGiaoVienBans WHERE ID = @ID", New SqlParameter("@ID", dr("ID")))
            NapDanhSach()
        End If
    End Sub
End Class
