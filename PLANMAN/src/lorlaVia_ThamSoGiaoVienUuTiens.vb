' Lists, adds, edits and deletes the priority condition rows stored in ML_ThamSoGiaoVienUuTiens
' for one ID_cb, shown in a DevExpress grid. Load reads the rows into the grid, and each button
' handler works on the focused grid row. Add and edit both send a ThamSoPhamVi object as JSON to
' lorlaVia_XacDinhPhamVi, read the result back from its mobjRe when its Tag is true, and save it
' with ML_ThamSoGiaoVienUuTiens_Insert. Every change that succeeds calls Load again, so the grid
' and its caption are rebuilt from the database.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports ESSConnect
Imports ESSUtility
Imports Newtonsoft.Json

Public Class lorlaVia_ThamSoGiaoVienUuTiens
    Private mID_cb As String

    Public Sub New(ID_cb As String)
        Me.InitializeComponent()
        mID_cb = ID_cb
    End Sub

    Private Sub lorlaVia_ThamSoGiaoVienBans_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Load
    End Sub

    ''' <summary>
    ''' Binds the grid to the table read for mID_cb. Errors are shown in a message box and not
    ''' rethrown.
    ''' </summary>
    Private Sub Load()
        Try
            ' The CASE columns label each row as a stage or a fixed rule and show its dates only
            ' when isGiai_doan is 1. Doubling single quotes keeps mID_cb inside the SQL string
            ' literal.
            Dim dt = Connect.SelectTable("SELECT a.*, CASE a.isGiai_doan WHEN 1 THEN N'Giai đoạn' ELSE N'Cố định' END AS Loai_rb, " & vbCrLf &
"CASE a.isGiai_doan WHEN 1 THEN a.Tu_ngay ELSE NULL END AS Tu_ngay_hien_thi, " & vbCrLf &
"CASE a.isGiai_doan WHEN 1 THEN a.Den_ngay ELSE NULL END AS Den_ngay_hien_thi " & vbCrLf &
"FROM ML_ThamSoGiaoVienUuTiens a WHERE ID_cb = '" & Replace(mID_cb, "'", "''") & "' ORDER BY TT", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' With no rows, a placeholder row with ID 0 and TT 0 is added, so the grid still has a
            ' row to focus and the add button can run.
            If dt.Rows.Count = 0 Then
                Dim _row = dt.NewRow
                _row("ID") = 0
                _row("TT") = 0
                _row("Ghi_chu") = "Chưa có điều kiện nào"
                dt.Rows.Add(_row)
                grvDanhSach.ViewCaption = "Chưa có điều kiện nào"
            Else
                grvDanhSach.ViewCaption = "Có đăng ký " & dt.Rows.Count & " điều kiện"
            End If
            grcDanhSach.DataSource = dt
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Private Sub btnThem_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnThem.ButtonClick
        Try
            Dim dr = grvDanhSach.GetFocusedDataRow
            ' Add needs a focused row; when the list is empty, the placeholder row provides one.
            If IsNothing(dr) Then Return
            ' The new condition goes after the current ones: if getMaxFilter returns 5 for the
            ' grid's TT column, the new row gets TT 6.
            Dim tt As Integer = CInt(getMaxFilter(CType(grvDanhSach.DataSource, DataView).ToTable, "TT"))

            Dim obj As New ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi()
            Dim frm As New lorlaVia_XacDinhPhamVi(JsonConvert.SerializeObject(obj))
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' Tag is read as a Boolean set by the dialog. When it is not true, nothing is saved.
            If frm.Tag Then
                Dim mobjRe As ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi = JsonConvert.DeserializeObject(Of ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi)(frm.mobjRe)
                ' The list of ranges is stored as one JSON string in @Json.
                Connect.ExecuteSP("ML_ThamSoGiaoVienUuTiens_Insert", New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@TT", tt + 1), New SqlClient.SqlParameter("@ID_cb", mID_cb), New SqlClient.SqlParameter("@isGiai_doan", mobjRe.isGiai_doan), New SqlClient.SqlParameter("@Tu_ngay", mobjRe.Tu_ngay), New SqlClient.SqlParameter("@Den_ngay", mobjRe.Den_ngay), New SqlClient.SqlParameter("@Json", JsonConvert.SerializeObject(mobjRe.liPham_vi)), New SqlClient.SqlParameter("@Ghi_chu", mobjRe.Ghi_chu)})
                Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Load
                End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnSua_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnSua.ButtonClick
        Try
            Dim dr = grvDanhSach.GetFocusedDataRow
            If IsNothing(dr) Then Return

            Dim obj As New ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi

            ' Each value is copied only when its ToString is not empty, so DBNull cells keep the
            ' object's default values.
            If Not IsNothing(dr("isGiai_doan")) Then If dr("isGiai_doan").ToString <> "" Then obj.isGiai_doan = dr("isGiai_doan")
            If Not IsNothing(dr("Tu_ngay")) Then If dr("Tu_ngay").ToString <> "" Then obj.Tu_ngay = dr("Tu_ngay")
            If Not IsNothing(dr("Den_ngay")) Then If dr("Den_ngay").ToString <> "" Then obj.Den_ngay = dr("Den_ngay")
            If Not IsNothing(dr("Json")) Then If dr("Json").ToString <> "" Then obj.liPham_vi = JsonConvert.DeserializeObject(Of List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))(dr("Json").ToString)
            ' The placeholder row's text, at ID 0, is not passed into the dialog as a real note.
            ' Because VB's And does not short-circuit, dr("ID") is compared even when Ghi_chu is
            ' Nothing.
            If Not IsNothing(dr("Ghi_chu")) And dr("ID") <> 0 Then If dr("Ghi_chu").ToString <> "" Then obj.Ghi_chu = dr("Ghi_chu").ToString
            Dim frm As New lorlaVia_XacDinhPhamVi(JsonConvert.SerializeObject(obj))
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If frm.Tag Then
                Dim mobjRe As ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi = JsonConvert.DeserializeObject(Of ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi)(frm.mobjRe)
                ' Edit sends the row's own TT and the form's ID_cb instead of a new number, so the row keeps
                ' its place in the order.
                Connect.ExecuteSP("ML_ThamSoGiaoVienUuTiens_Insert", New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@TT", dr("TT")), New SqlClient.SqlParameter("@ID_cb", mID_cb), New SqlClient.SqlParameter("@isGiai_doan", mobjRe.isGiai_doan), New SqlClient.SqlParameter("@Tu_ngay", mobjRe.Tu_ngay), New SqlClient.SqlParameter("@Den_ngay", mobjRe.Den_ngay), New SqlClient.SqlParameter("@Json", JsonConvert.SerializeObject(mobjRe.liPham_vi)), New SqlClient.SqlParameter("@Ghi_chu", mobjRe.Ghi_chu)})
                Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Load
                End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnXoa_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnXoa.ButtonClick
        Try
            Dim dr = grvDanhSach.GetFocusedDataRow
            If IsNothing(dr) Then Return
            If MessageBox.Show("Xác nhận xoá ràng buộc này khỏi hệ thống??", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Deletes by the row's ID, converted with CLng, and then reloads the grid after
                ' the user answers Yes.
                Connect.Execute("DELETE ML_ThamSoGiaoVienUuTiens WHERE ID = " & CLng(dr("ID")))
                Load
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
