' Edits one row's online-payment settings: on load it copies three optional flag columns and two
' date columns from the row given to the constructor into the form's controls, and on save it
' sends the control values with the row's ID_he to the ACC_ThietLapThanhToanOnline procedure. Tag
' is False from load until a save succeeds.
Imports ESSConnect

Public Class lorlaVia_ThietLapBienLai
    Dim mdr As DataRow
    Sub New(dr As DataRow)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        mdr = dr
    End Sub
    Private Sub lorlaVia_ThietLapBienLai_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Tag = False
            If Not IsNothing(mdr) Then
                ' Each flag is read only when its column exists, so a row without it leaves that
                ' checkbox at its designer value.
                If mdr.Table.Columns.Contains("Cho_phep_nop_online") Then
                    chkChoPhepNopOnline.Checked = CBool(mdr("Cho_phep_nop_online"))
                End If
                If mdr.Table.Columns.Contains("Thu_hoc_phi") Then
                    chkThuHocPhi.Checked = CBool(mdr("Thu_hoc_phi"))
                End If
                If mdr.Table.Columns.Contains("Thu_khoan_khac") Then
                    chkThuKhoanKhac.Checked = CBool(mdr("Thu_khoan_khac"))
                End If
                ' The dates have no column check; a DBNull becomes an empty string, fails IsDate
                ' and keeps the picker's current value.
                If IsDate(mdr("Tu_ngay_nop").ToString) Then
                    dtpTuNgayNop.Value = CDate(mdr("Tu_ngay_nop").ToString)
                End If
                If IsDate(mdr("Den_ngay_nop").ToString) Then
                    dtpDenNgayNop.Value = CDate(mdr("Den_ngay_nop").ToString)
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            ' Params(6) has seven slots, indexes 0 to 6, all filled below.
            Dim Params(6) As SqlClient.SqlParameter
            ' If the constructor got Nothing, reading mdr throws here and the catch shows the
            ' message instead of saving.
            Params(0) = New SqlClient.SqlParameter("@ID_he", mdr("ID_he"))
            Params(1) = New SqlClient.SqlParameter("@Cho_phep_nop_online", chkChoPhepNopOnline.Checked)
            Params(2) = New SqlClient.SqlParameter("@Thu_hoc_phi", chkThuHocPhi.Checked)
            Params(3) = New SqlClient.SqlParameter("@Thu_khoan_khac", chkThuKhoanKhac.Checked)
            Params(4) = New SqlClient.SqlParameter("@Tu_ngay_nop", dtpTuNgayNop.Value)
            Params(5) = New SqlClient.SqlParameter("@Den_ngay_nop", dtpDenNgayNop.Value)
            Params(6) = New SqlClient.SqlParameter("@Log", gobjUser.UserName & " cập nhật")
            Connect.ExecuteSP("ACC_ThietLapThanhToanOnline", Params)
            ' Reached only when ExecuteSP returns without an exception.
            Me.Tag = True
            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
