' Lets the user pick a year, a start and end week, a weekday and a department, then shows the
' matching schedule rows in grdDanhSachLop, which can be exported to Excel. Load fills the year
' and department combos, turns on Loader and binds an initial result from
' HienThi_LichGiang_TheoTuan. Picking a year refills both week combos, and picking weeks shows
' their date span in lblNgay. Each load first writes room values back to the database for the
' chosen year, then runs the query.
Imports ESS.Bussines
Imports ESSConnect

Public Class lorlaVia_Xem_LichGiang_TuanThu
    ''' <summary>
    ''' Stays False until Load has filled the combos, so SelectedIndexChanged events raised during
    ''' setup are ignored.
    ''' </summary>
    Dim Loader As Boolean = False
    Dim clsDM As New DanhMuc_Bussines
    Dim SQL As String = ""
    Dim plan As New Scheduling_TC_Bussines
    Private Sub btnThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub
    Private Sub btnExcell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcell.Click
        Cursor = Cursors.WaitCursor
        ' The late-bound .table gets the DataView's underlying table, so the export holds every
        ' row, not only the sorted or filtered view.
        ExportToExcel(grdDanhSachLop.DataSource.table, Nothing, System.Drawing.Printing.PaperKind.A3, True)
        Cursor = Cursors.Default
    End Sub
    Private Sub btnLoad_data_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad_data.Click
        Try

            If cmbNamHoc.Text.Trim = "" Or cmbTu_tuan.Text.Trim = "" Or cmbDen_tuan.Text.Trim = "" Or cmbThu.Text.Trim = "" Then
                Thongbao("Hãy chọn Năm học - Từ tuần - Đến tuần - Thứ trong tuần! Nếu xem lịch 1 tuần, giá trị từ tuần, đến tuần chọn giống nhau", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim Thu As Integer = 0
            ' Maps the combo index to the weekday number passed to the query: index 0 gives 2 and
            ' index 6 gives 8. A higher index leaves Thu at 0.
            If cmbThu.SelectedIndex <= 6 Then
                Thu = cmbThu.SelectedIndex + 2
            End If
            ' Runs before the query so its result uses current rooms. For the chosen year, it
            ' copies each event's ID_phong into ID_phong_lich_giang wherever the two differ and
            ' ID_phong is positive. Single quotes are doubled so the year text stays a valid
            ' string literal.
            Connect.Execute(String.Format("UPDATE a SET a.ID_phong_lich_giang = b.ID_phong " & vbCrLf & _
                                            "FROM PLAN_SuKienTinChi_TC_KhauBai a JOIN " & vbCrLf & _
                                            "dbo.PLAN_SukiensTinChi_TC b ON a.ID_su_kien = b.ID  JOIN " & vbCrLf & _
                                            "dbo.PLAN_LopTinChi_TC c ON b.ID_lop_tc = c.ID_lop_tc JOIN " & vbCrLf & _
                                            "dbo.PLAN_MonTinChi_TC d ON d.ID_mon_tc = c.ID_mon_tc JOIN " & vbCrLf & _
                                            "dbo.PLAN_HocKyDangKy_TC e ON d.Ky_dang_ky = e.Ky_dang_ky " & vbCrLf & _
                                            "WHERE b.ID_phong  <> a.ID_phong_lich_giang AND b.ID_phong > 0 AND e.Nam_hoc ='{0}'", cmbNamHoc.Text.Trim.Replace("'", "''")))
            grdDanhSachLop.DataSource = plan.HienThi_LichGiang_TuTuanDenTuan(cmbNamHoc.Text.Trim, Thu, cmbTu_tuan.Text.Trim, cmbDen_tuan.Text.Trim, cmbID_khoa.SelectedValue).DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub lorlaVia_Xem_LichGiang_TuanThu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Add_Namhoc(cmbNamHoc)
        SQL = "SELECT ID_khoa,Ten_khoa FROM STU_KHOA WHERE KHOA=1 ORDER BY Ten_khoa"
        Dim dt As DataTable = clsDM.LoadDanhMuc(SQL)
        FillCombo(cmbID_khoa, dt)


        ' Setting Loader here lets the SelectedIndex resets below reach the year handler. That
        ' handler exits at once because the year text is then blank.
        Loader = True
        SetUpDataGridView(grdDanhSachLop)
        grdDanhSachLop.DataSource = plan.HienThi_LichGiang_TheoTuan("", 0, 0, 0)
        cmbNamHoc.SelectedIndex = -1
        cmbNamHoc.SelectedIndex = -1
        cmbNamHoc.SelectedIndex = -1
    End Sub
    Private Sub cmbNamHoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNamHoc.SelectedIndexChanged
        Try
            If Loader Then
                ' Without a year there are no weeks to load, so the week combos keep their
                ' previous items.
                If cmbNamHoc.Text.Trim = "" Then Exit Sub
                SQL = "SELECT a.ID_kh_tuan,Tuan_thu FROM PLAN_KeHoachTuan a INNER JOIN PLAN_KeHoachNam b ON a.ID_kh=b.ID_kh WHERE Nam_hoc='" & cmbNamHoc.Text.Trim.Replace("'", "''") & "'"
                Dim dtNam As DataTable = clsDM.LoadDanhMuc(SQL)
                ' Each combo gets its own ToTable copy, so moving the selection in one does not
                ' move the other.
                FillCombo(cmbTu_tuan, dtNam.DefaultView.ToTable)
                FillCombo(cmbDen_tuan, dtNam.DefaultView.ToTable)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmbTuan_thu_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTu_tuan.SelectedIndexChanged, cmbDen_tuan.SelectedIndexChanged
        Try
            If Loader Then
                ' Runs only when both weeks carry a positive ID.
                If cmbTu_tuan.SelectedValue > 0 And cmbDen_tuan.SelectedValue > 0 Then
                    Dim dtTu As DataTable = clsDM.LoadDanhMuc("SELECT Tu_ngay,Den_ngay FROM PLAN_KeHoachTuan WHERE ID_kh_tuan=" & CLng(cmbTu_tuan.SelectedValue))
                    Dim dtDen As DataTable = clsDM.LoadDanhMuc("SELECT Tu_ngay,Den_ngay FROM PLAN_KeHoachTuan WHERE ID_kh_tuan= " & CLng(cmbDen_tuan.SelectedValue))
                    ' If either week ID has no row, lblNgay keeps its old text.
                    If dtTu.Rows.Count > 0 And dtDen.Rows.Count > 0 Then
                        ' Takes the first date of the start week and the last date of the end
                        ' week, for example "02/09/2024 - 15/09/2024".
                        lblNgay.Text = String.Format("{0} - {1}", Format(dtTu.Rows(0)("Tu_ngay"), "dd/MM/yyyy"), Format(dtDen.Rows(0)("Den_ngay"), "dd/MM/yyyy"))
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub lorlaVia_Xem_LichGiang_TuanThu_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Pressing Delete anywhere on the form goes to HandleCombo_Delkey with the form itself.
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
End Class
