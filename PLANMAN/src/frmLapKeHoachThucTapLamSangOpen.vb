' Lists the terms of year plans in a combo when the dialog loads. On Mở, it copies the selected
' term's fields into the public results and closes.
Imports ESS.Bussines
''' <summary>
''' Opens the clinical-practice plan of a term: the user picks a term of a year plan (PLAN_KeHoachKy);
''' OK, Hoc_ky, Nam_hoc and ID_kh are read by frmLapKeHoachThucTapLamSangList.
''' </summary>
Public Class frmLapKeHoachThucTapLamSangOpen
    Inherits Form

    Public OK As Boolean = False
    Public Hoc_ky As Integer = 0
    Public Nam_hoc As String = ""
    Public ID_kh As Integer = 0
    Private ReadOnly cmbHocKy As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(90, 15), .Width = 260}
    Private mdt As DataTable

    Public Sub New()
        Text = "Mở kế hoạch thực tập lâm sàng"
        ClientSize = New Size(370, 95)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Dim btnMo As New Button With {.Text = "Mở", .Location = New Point(190, 55)}
        Dim btnThoat As New Button With {.Text = "Thoát", .Location = New Point(275, 55), .DialogResult = DialogResult.Cancel}
        Controls.AddRange({New Label With {.Text = "Học kỳ", .Location = New Point(12, 18), .AutoSize = True}, cmbHocKy, btnMo, btnThoat})
        CancelButton = btnThoat
        AddHandler btnMo.Click, AddressOf btnMo_Click
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' The list is read on each load, so terms added since the last opening appear.
        mdt = New KeHoachLop_BLL().Load_KeHoachKy_List()
        cmbHocKy.DataSource = mdt
        cmbHocKy.DisplayMember = "Display"
        cmbHocKy.ValueMember = "Value"
    End Sub

    Private Sub btnMo_Click(sender As Object, e As EventArgs)
        ' With an empty list, or no selection, SelectedIndex is -1 and nothing is returned.
        If cmbHocKy.SelectedIndex < 0 Then
            Thongbao("Chưa chọn học kỳ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        ' The row is found by combo index, which relies on the combo listing mdt's rows in stored
        ' order.
        Dim r As DataRow = mdt.Rows(cmbHocKy.SelectedIndex)
        Hoc_ky = CInt(r("Hoc_ky"))
        Nam_hoc = r("Nam_hoc").ToString()
        ID_kh = CInt(r("ID_kh"))
        ' Closing with Thoát leaves OK False and the other fields at their defaults.
        OK = True
        Close()
    End Sub
End Class
