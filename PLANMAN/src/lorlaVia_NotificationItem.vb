' Lets the user write a notification and send it to teachers checked in a grid. Loading fills the
' type and level lookups, binds the teacher list filtered by status, defaults both lookups to 1
' and sets Tag to False. The select-all box sets the Chon column only on rows that pass the grid's
' current filter. Sending first inserts one notification, and only if that returns more than zero
' does it add one receiver per checked row and set Tag to True.
Imports DevExpress.XtraEditors.Repository
Imports ESSConnect

Public Class lorlaVia_NotificationItem
    Private Sub lorlaVia_NotificationItem_Load(sender As Object, e As EventArgs) Handles Me.Load
        luLoai_thong_bao.Properties.DataSource = GetLoaiThongBao()
        luCap_thong_bao.Properties.DataSource = GetCapDoThongBao()

        grcDanhSach.DataSource = mdlCommon.LocTrangThaiGiaoVien(Connect.SelectTableSP("PLAN_GiaoVien_SelectAll", False, CacheConnect.CacheExpiryTime.FiveMinutes))
        luLoai_thong_bao.EditValue = 1
        luCap_thong_bao.EditValue = 1
        Me.Tag = False
    End Sub

    Private Sub chkChonTatCa_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCa.CheckedChanged
        Try
            Dim dvw As DataView = grvDanhSach.DataSource
            Dim dtr As DataTable = GetFilteredGirdView(grvDanhSach).ToTable

            For i As Integer = 0 To dvw.Count - 1
                ' Each view row is looked up by ID_cb in the filtered copy, so rows hidden by the
                ' filter keep their Chon value.
                Dim dtrCheck = dtr.Select(String.Format("ID_cb = '{0}'", dvw(i)("ID_cb")))
                If dtrCheck.Length > 0 Then
                    dvw(i)("Chon") = chkChonTatCa.Checked
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Close()
    End Sub

    Private Sub btnThem_Click(sender As Object, e As EventArgs) Handles btnThem.Click
        Try
            Dim dtrChon As DataTable = GetChonGirdView(grvDanhSach)
            If dtrChon.Rows.Count = 0 Then
                MessageBox.Show("Bạn chưa chọn người nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim notification As New Notification()
            notification.Tieu_de = txtTieu_de.Text
            notification.Noi_dung = txtNoi_dung.Text
            ' An empty or non-numeric lookup value is stored as 0 rather than failing.
            notification.Loai_thong_bao = IIf(IsNumeric(luLoai_thong_bao.EditValue), luLoai_thong_bao.EditValue, 0)
            notification.Cap_thong_bao = IIf(IsNumeric(luCap_thong_bao.EditValue), luCap_thong_bao.EditValue, 0)
            notification.Url = ""
            If NotificationInsert(notification) > 0 Then
                For Each dtr As DataRow In dtrChon.Rows
                    ' The same notification object is passed with every receiver ID.
                    NotificationReceiverInsert(dtr("ID_cb"), notification)
                Next
                MessageBox.Show("Gửi thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Tag = True
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
