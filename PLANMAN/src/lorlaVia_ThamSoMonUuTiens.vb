' Shows and maintains the ML_ThamSoMonUuTiens rules for one subject ID given to the constructor.
' Load reads that subject's rules, ordered by TT, into the grid. Each add, edit or delete writes
' to the database and then calls Load again to refresh the grid. Add and edit both pass a
' ThamSoPhamVi object as JSON to the lorlaVia_XacDinhPhamVi dialog. When the dialog's Tag is True,
' they read its JSON result from mobjRe and send the fields to the stored procedure
' ML_ThamSoMonUuTiens_Insert.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports ESSConnect
Imports Newtonsoft.Json

Public Class lorlaVia_ThamSoMonUuTiens
    Dim mID_mon As Integer

    Sub New(ID_mon As Integer)
        InitializeComponent()
        mID_mon = ID_mon
    End Sub

    Private Sub lorlaVia_ThamSoGiaoVienBans_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Load()
    End Sub

    Private Sub Load()
        Try

            ' Loai_rb labels each row by isGiai_doan, and both display date columns stay NULL
            ' unless isGiai_doan is 1, so fixed rules show no dates while the real Tu_ngay and
            ' Den_ngay stay in the row for editing.
            Dim dt As DataTable = Connect.SelectTable("SELECT a.*, CASE a.isGiai_doan WHEN 1 THEN N'Giai đoạn' ELSE N'Cố định' END AS Loai_rb, " + vbCrLf +
"CASE a.isGiai_doan WHEN 1 THEN a.Tu_ngay ELSE NULL END AS Tu_ngay_hien_thi, " + vbCrLf +
"CASE a.isGiai_doan WHEN 1 THEN a.Den_ngay ELSE NULL END AS Den_ngay_hien_thi " + vbCrLf +
"FROM ML_ThamSoMonUuTiens a WHERE ID_mon = " & mID_mon & " ORDER BY TT", False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' An empty result gets one placeholder row with ID 0 and TT 0, so the grid still has a
            ' row to focus and the add button, which returns early without a focused row, can be
            ' used.
            If dt.Rows.Count = 0 Then
                Dim dr = dt.NewRow()
                dr("ID") = 0
                dr("TT") = 0
                dr("Ghi_chu") = "Chưa có điều kiện nào"
                dt.Rows.Add(dr)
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
            Dim dr = grvDanhSach.GetFocusedDataRow()
            If IsNothing(dr) Then Return

            ' The TT column is read from the grid's bound view, so the placeholder row is
            ' included; the new rule is sent with one more than the value getMaxFilter returns for
            ' TT.
            Dim maxTT As Integer = getMaxFilter(CType(grvDanhSach.DataSource, DataView).ToTable(), "TT")

            Dim objPham_vi = New ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi()
            Dim frm = New lorlaVia_XacDinhPhamVi(JsonConvert.SerializeObject(objPham_vi))
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()

            ' Tag is read as the dialog's confirmation flag; a Tag left as Nothing converts to
            ' False, and then nothing is written.
            If CType(frm.Tag, Boolean) Then
                Dim objPv = JsonConvert.DeserializeObject(Of ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi)(frm.mobjRe)

                ' Dim para(6) declares seven elements, indexes 0 to 6, one per procedure
                ' parameter.
                Dim para(6) As SqlClient.SqlParameter
                para(0) = New SqlClient.SqlParameter("@TT", maxTT + 1)
                para(1) = New SqlClient.SqlParameter("@ID_mon", mID_mon)
                para(2) = New SqlClient.SqlParameter("@isGiai_doan", objPv.isGiai_doan)
                para(3) = New SqlClient.SqlParameter("@Tu_ngay", objPv.Tu_ngay)
                para(4) = New SqlClient.SqlParameter("@Den_ngay", objPv.Den_ngay)
                ' Only the scope list goes in as JSON; the period flag, dates and note each have
                ' their own parameter.
                para(5) = New SqlClient.SqlParameter("@Json", JsonConvert.SerializeObject(objPv.liPham_vi))
                para(6) = New SqlClient.SqlParameter("@Ghi_chu", objPv.Ghi_chu)
                Connect.ExecuteSP("ML_ThamSoMonUuTiens_Insert", para)

                Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Load()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnSua_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnSua.ButtonClick
        Try
            Dim dr = grvDanhSach.GetFocusedDataRow()
            If IsNothing(dr) Then Return


            Dim objPham_vi = New ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi()
            ' A database NULL arrives as DBNull, which is not Nothing, so the ToString check is
            ' what skips null columns and leaves the object's default value in place.
            If Not IsNothing(dr("isGiai_doan")) Then
                If dr("isGiai_doan").ToString() <> "" Then objPham_vi.isGiai_doan = CType(dr("isGiai_doan"), Boolean)
            End If
            If Not IsNothing(dr("Tu_ngay")) Then
                If dr("Tu_ngay").ToString() <> "" Then objPham_vi.Tu_ngay = CType(dr("Tu_ngay"), Date)
            End If
            If Not IsNothing(dr("Den_ngay")) Then
                If dr("Den_ngay").ToString() <> "" Then objPham_vi.Den_ngay = CType(dr("Den_ngay"), Date)
            End If
            If Not IsNothing(dr("Json")) Then
                If dr("Json").ToString() <> "" Then objPham_vi.liPham_vi = JsonConvert.DeserializeObject(Of List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))(dr("Json").ToString())
            End If
            ' The ID check keeps the placeholder row's message from being carried into the dialog
            ' as a note.
            If Not IsNothing(dr("Ghi_chu")) And dr("ID") <> 0 Then
                If dr("Ghi_chu").ToString() <> "" Then objPham_vi.Ghi_chu = dr("Ghi_chu").ToString()
            End If

            Dim frm = New lorlaVia_XacDinhPhamVi(JsonConvert.SerializeObject(objPham_vi))
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()

            If CType(frm.Tag, Boolean) Then
                Dim objSua = JsonConvert.DeserializeObject(Of ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi)(frm.mobjRe)
                Dim para(6) As SqlClient.SqlParameter
                ' The row's existing TT and the screen's ID_mon are sent to the same insert
                ' procedure, so the edited rule keeps its order number.
                para(0) = New SqlClient.SqlParameter("@TT", dr("TT"))
                para(1) = New SqlClient.SqlParameter("@ID_mon", mID_mon)
                para(2) = New SqlClient.SqlParameter("@isGiai_doan", objSua.isGiai_doan)
                para(3) = New SqlClient.SqlParameter("@Tu_ngay", objSua.Tu_ngay)
                para(4) = New SqlClient.SqlParameter("@Den_ngay", objSua.Den_ngay)
                para(5) = New SqlClient.SqlParameter("@Json", JsonConvert.SerializeObject(objSua.liPham_vi))
                para(6) = New SqlClient.SqlParameter("@Ghi_chu", objSua.Ghi_chu)
                Connect.ExecuteSP("ML_ThamSoMonUuTiens_Insert", para)

                Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Load()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnXoa_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnXoa.ButtonClick
        Try
            Dim dr = grvDanhSach.GetFocusedDataRow()
            If IsNothing(dr) Then Return

            If MessageBox.Show("Xác nhận xoá ràng buộc này khỏi hệ thống??", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The row is deleted by its ID, converted with CLng before it is joined into the
                ' SQL text; Load then rebuilds the grid, adding the placeholder row again if no
                ' rules remain.
                Connect.Execute("DELETE ML_ThamSoMonUuTiens WHERE ID = " & CLng(dr("ID")))
                Load()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
