' Lists every course from dmMonHoc with two true/false flags showing whether it has priority-scope
' records and statistics records, and lets the user act on the focused course. Load fills the grid
' on open and again from the reload button. The priority-scope button either creates the first
' scope record through a JSON-based dialog and a stored procedure, or opens an editor once records
' exist. Other buttons open a statistics viewer, run the aggregation, export the grid or close the
' form. Errors go to Thongbao, except in the statistics viewer handler.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DevExpress.XtraEditors.Controls
Imports ESSConnect
Public Class lorlaVia_ThamSoMons
    Private Sub lorlaVia_ThamSoGiaoViens_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Load()
    End Sub

    Private Sub Load()
        Try
            ' The EXISTS subqueries are converted to BIT, so each course yields exactly one row
            ' with a 1 or 0 flag no matter how many matching records exist.
            Dim dt = Connect.SelectTable("SELECT a.ID_mon, a.Ky_hieu, a.Ten_mon, a.So_hoc_trinh, a.Ly_thuyet, a.Thuc_hanh, 
IIF(EXISTS(SELECT * FROM dbo.ML_ThamSoMonUuTiens WHERE ID_mon = a.ID_mon), CONVERT(BIT,1), CONVERT(BIT,0)) AS isPham_vi_uu_tien, 
IIF(EXISTS(SELECT * FROM dbo.ML_ThamSoMonThongKes WHERE ID_mon = a.ID_mon), CONVERT(BIT,1), CONVERT(BIT,0)) AS isThong_ke 
FROM dbo.dmMonHoc a", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            grcDanhSachMon.DataSource = dt
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub btnPhamViUuTien_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnPhamViUuTien.ButtonClick
        Try
            Dim Row = grvDanhSachMon.GetFocusedDataRow
            ' With no focused row, such as an empty grid, the button does nothing.
            If IsNothing(Row) Then Exit Sub

            Dim dt = Connect.SelectTable("SELECT * FROM ML_ThamSoMonUuTiens WHERE ID_mon = " & CInt(Row("ID_mon")), False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' No scope record yet, so the dialog starts from a default ThamSoPhamVi passed in as
            ' JSON.
            If dt.Rows.Count = 0 Then
                Dim ts = New ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi
                Dim frm = New lorlaVia_XacDinhPhamVi(Newtonsoft.Json.JsonConvert.SerializeObject(ts))
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()

                ' Tag is read as the dialog's confirmation, and mobjRe carries the edited settings
                ' back as JSON.
                If frm.Tag Then
                    Dim thamso = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi)(frm.mobjRe)
                    ' Dim prm(6) creates seven slots, indexes 0 to 6, and each one is filled
                    ' below; the scope list goes in as a separate JSON string in @Json.
                    Dim prm(6) As System.Data.SqlClient.SqlParameter
                    prm(0) = New System.Data.SqlClient.SqlParameter("@TT", 1)
                    prm(1) = New System.Data.SqlClient.SqlParameter("@ID_mon", Row("ID_mon"))
                    prm(2) = New System.Data.SqlClient.SqlParameter("@isGiai_doan", thamso.isGiai_doan)
                    prm(3) = New System.Data.SqlClient.SqlParameter("@Tu_ngay", thamso.Tu_ngay)
                    prm(4) = New System.Data.SqlClient.SqlParameter("@Den_ngay", thamso.Den_ngay)
                    prm(5) = New System.Data.SqlClient.SqlParameter("@Json", Newtonsoft.Json.JsonConvert.SerializeObject(thamso.liPham_vi))
                    prm(6) = New System.Data.SqlClient.SqlParameter("@Ghi_chu", thamso.Ghi_chu)
                    Connect.ExecuteSP("ML_ThamSoMonUuTiens_Insert", prm)
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                ' At least one record exists, so the course ID is passed to the editor form
                ' instead of inserting again.
                Dim frm = New lorlaVia_ThamSoMonUuTiens(Row("ID_mon"))
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnXuat_Click(sender As Object, e As EventArgs) Handles btnXuat.Click
        ExportGirdControlToFile(grcDanhSachMon)
    End Sub

    Private Sub btnChayTongHop_Click(sender As Object, e As EventArgs) Handles btnChayTongHop.Click
        Try
            ' The grid is not reloaded here, so updated isThong_ke flags appear only after the
            ' reload button is pressed.
            Call ThongKes.ThongKeMonHoc()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnTaiDuLieu_Click(sender As Object, e As EventArgs) Handles btnTaiDuLieu.Click
        Load()
    End Sub

    Private Sub btnXemThongKe_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnXemThongKe.ButtonClick
        Try
            Dim Row = grvDanhSachMon.GetFocusedDataRow
            If IsNothing(Row) Then Exit Sub

            ' Opens the statistics view for the focused course's ID as a modal dialog.
            Dim frm = New lorlaVia_ViewThongKeMon(Row("ID_mon"))
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()

        Catch ex As Exception

        End Try
    End Sub
End Class
