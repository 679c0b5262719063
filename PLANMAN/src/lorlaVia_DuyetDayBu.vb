''' <summary>
''' Lets a user review makeup-teaching registrations by semester and year, shown in a pending grid
''' and a processed grid. Each action sends the focused row's ID and a status code to one business
''' object, then reruns the filter handler to refresh both grids.
''' </summary>
Public Class lorlaVia_DuyetDayBu
    Dim bllTKB As New ESS.Bussines.ThoiKhoaBieu_OISP

    Private Sub lorlaVia_DuyetDayBu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Add_Hocky(cmbHocKy)
        Add_Namhoc(cmbNamHoc)
        ' On load only the pending grid is filled, using status 0 with zero and empty filter
        ' arguments.
        grcDanhSach_DangKy_ChuaDuyet.DataSource = bllTKB.HienThi_DanhSach_DangKy_DayBu(0, 0, "").DefaultView
        grvDanhSach_DangKy_ChuaDuyet.ExpandAllGroups()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Try
            If (cmbHocKy.Text.Trim = "" Or cmbNamHoc.Text.Trim = "") Then
                Thongbao("Hãy chọn Học kỳ và Năm học!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The first argument selects the list: 0 for the pending grid, 2 for the processed
            ' one.
            grcDanhSach_DangKy_ChuaDuyet.DataSource = bllTKB.HienThi_DanhSach_DangKy_DayBu(0, cmbHocKy.Text.Trim(), cmbNamHoc.Text.Trim()).DefaultView
            grcDanhSach_DangKy_DaDuyet.DataSource = bllTKB.HienThi_DanhSach_DangKy_DayBu(2, cmbHocKy.Text.Trim(), cmbNamHoc.Text.Trim()).DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Try
            Dim dv As DataView = grvDanhSach_DangKy_ChuaDuyet.DataSource
            If dv.Count = 0 Then Exit Sub
            ' A reason is required only when rejecting; on approval the reason box text is still
            ' sent.
            If (optKhongDuyet.Checked And txtLy_do_khong_duyet.Text.Trim = "") Then
                Thongbao("Hãy nhập lý do không duyệt!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim ID As Integer = grvDanhSach_DangKy_ChuaDuyet.GetFocusedDataRow()("ID")
            ' Approve sends status 1, otherwise 2.
            bllTKB.CapNhat_DangKy_DayBu(IIf(optDuyet.Checked, 1, 2), gobjUser.UserName, txtLy_do_khong_duyet.Text.Trim(), ID)
            ' If semester or year is blank, this refresh only shows the prompt, so the grids keep
            ' their old rows.
            SimpleButton1_Click(sender, e)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub cmdXoa_Duyet_Click(sender As Object, e As EventArgs) Handles cmdXoa_Duyet.Click
        Try
            Dim dv As DataView = grvDanhSach_DangKy_DaDuyet.DataSource
            If dv.Count = 0 Then Exit Sub
            Dim ID As Integer = grvDanhSach_DangKy_DaDuyet.GetFocusedDataRow()("ID")
            ' Status 0 with empty user and reason returns the row to pending.
            bllTKB.CapNhat_DangKy_DayBu(0, "", "", ID)
            SimpleButton1_Click(sender, e)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub
End Class
