''' <summary>
''' Asks for a registration period. Tag is the chosen Ky_dang_ky when the user confirmed, else Nothing.
''' </summary>
Public Class frmChon_KyDangKy
    Inherits System.Windows.Forms.Form

    Private WithEvents cmbKy_dang_ky As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(20, 20), .Width = 300}
    Private WithEvents btnChon As New Button With {.Text = "Chọn", .Location = New Point(80, 60), .Width = 80}
    Private WithEvents btnThoat As New Button With {.Text = "Thoát", .Location = New Point(170, 60), .Width = 80}

    Public Sub New()
        Text = "Chọn đợt đăng ký"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(340, 100)
        Controls.AddRange(New Control() {cmbKy_dang_ky, btnChon, btnThoat})
        AcceptButton = btnChon
        CancelButton = btnThoat
    End Sub

    Private Sub frmChon_KyDangKy_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The newest year, term and round come first, so the bound combo starts on the latest
        ' period.
        Dim dt As DataTable = ESSConnect.Connect.SelectTable("SELECT Ky_dang_ky, N'Đợt ' + CONVERT(nvarchar, Dot) + N' - Học kỳ ' + CONVERT(nvarchar, Hoc_ky) + N' - Năm học ' + Nam_hoc AS Ten_ky " &
                                                             "FROM PLAN_HocKyDangKy_TC ORDER BY Nam_hoc DESC, Hoc_ky DESC, Dot DESC")
        ' Each item shows the composed Ten_ky text, while SelectedValue yields its Ky_dang_ky.
        cmbKy_dang_ky.DisplayMember = "Ten_ky"
        cmbKy_dang_ky.ValueMember = "Ky_dang_ky"
        cmbKy_dang_ky.DataSource = dt
    End Sub

    Private Sub btnChon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnChon.Click
        ' When the table has no periods nothing is selected, so the dialog stays open and Tag is
        ' unchanged.
        If cmbKy_dang_ky.SelectedValue Is Nothing Then Return
        ' Only this handler gives Tag a value, so closing through the window's own button also
        ' leaves it Nothing.
        Tag = CInt(cmbKy_dang_ky.SelectedValue)
        Close()
    End Sub

    Private Sub btnThoat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnThoat.Click
        ' Cleared explicitly so the caller can test Tag Is Nothing for any exit that was not a
        ' confirmation.
        Tag = Nothing
        Close()
    End Sub
End Class
