' Dialog that loads ID_co_so and Ten_co_so from dmBaoCaoTieuDe into a combo box; on a valid choice
' it stores the selected ID in mID_co_so, sets Tag to True and closes, so the caller should check
' Tag before reading mID_co_so.
Imports ESSConnect

Public Class lorlaVia_ChonCoSo
    Public mID_co_so As Integer = 0


    Private Sub lorlaVia_ChonCoSo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Tag stays False unless btnChon completes, so closing through btnThoat or the window
        ' leaves it False.
        Me.Tag = False

        Dim tb As DataTable = Connect.SelectTable("SELECT a.ID_co_so, a.Ten_co_so FROM dmBaoCaoTieuDe a", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        FillCombo(Me.cmbID_co_co, tb)
    End Sub


    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub


    Private Sub btnChon_Click(sender As Object, e As EventArgs) Handles btnChon.Click
        Try
            ' An empty combo text keeps the form open and leaves mID_co_so unchanged.
            If Me.cmbID_co_co.Text = "" Then
                Thongbao("Bạn phải lựa chọn cơ sở", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' If SelectedValue cannot convert to Integer, the catch shows the error and Tag stays
            ' False with the form still open.
            mID_co_so = CInt(Me.cmbID_co_co.SelectedValue)
            Me.Tag = True
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
