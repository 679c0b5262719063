' Lets the user view and edit the timetable events (rows of ML_XepTKB_SuKien) that belong to one
' ML_XepTKB_Lan entry chosen in luDot. On load, the form fills the term and year combos. FillDot
' then lists the entries that match that term and year and that the current user created or is
' listed on. Choosing an entry loads its events into grcDanhSach, or rebuilds them first through
' ThongKes.SuKienLopsInsert when there are none. The bar buttons then work on that entry's
' ID_xep_tkb: they run automatic scheduling through ThongKes, clear weekday/period, lecturer or
' room on the checked rows, write checked rows back through stored procedures, or export. Row
' selection rests on the "Chon" column that LoadData adds.
Imports System.Data.SqlClient
Imports System.Net.Http
Imports ESSConnect

Public Class lorlaVia_XepTkbTheoDotXep
    ''' <summary>
    ''' Stays False until Load has filled both combos, so any SelectedIndexChanged raised while they
    ''' are being populated skips FillDot and leaves the globals alone.
    ''' </summary>
    Dim mLoad As Boolean = False

    Private Sub lorlaVia_DotThiTheoKy_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)

        ' The flag is set before the explicit FillDot call, so later combo changes refresh the
        ' lookup through the change handler.
        mLoad = True
        Call FillDot()

        ' Tiet is stored zero-based and shown one-based: a stored Tiet of 0 displays as "1", and 4
        ' displays as "5".
        Dim tableTiet As DataTable = Connect.SelectTable("SELECT Tiet, CONVERT(NVARCHAR(5),(Tiet + 1)) AS TietShow, Gio_bat_dau, Gio_ket_thuc FROM dmGioHoc")
        ' A blank row with Tiet -1 is put first so that events with no period, which the clear
        ' button stores as -1, show an empty cell.
        Dim r As DataRow = tableTiet.NewRow
        r("Tiet") = -1
        r("TietShow") = String.Empty
        r("Gio_bat_dau") = String.Empty
        r("Gio_ket_thuc") = String.Empty
        tableTiet.Rows.InsertAt(r, 0)
        luTiet.DataSource = tableTiet

        ' Both columns are added without a type, so ADO.NET makes them String and the numbers
        ' below are kept as text.
        Dim dtThu As DataTable = New DataTable
        dtThu.Columns.Add("ThuShow")
        dtThu.Columns.Add("Thu")

        ' Maps stored weekday codes to labels: -1 is blank (unscheduled), 0 to 5 show as 2 to 7
        ' (so Thu 0 shows "2"), and 6 shows "CN".
        For i = -1 To 6 Step 1
            Dim thu As DataRow = dtThu.NewRow
            thu("Thu") = i
            thu("ThuShow") = i + 2
            If i = -1 Then
                thu("ThuShow") = String.Empty
            End If
            If i = 6 Then
                thu("ThuShow") = "CN"
            End If
            dtThu.Rows.Add(thu)
        Next

        luThu.DataSource = dtThu

        Dim dtGv As DataTable = Connect.SelectTable("SELECT ID_cb, Ma_cb, Ho_ten FROM dbo.PLAN_GiaoVien")
        luGiaoVien.DataSource = dtGv

        Dim dtPhong As DataTable = Connect.SelectTable("SELECT ID_phong, So_phong, Suc_chua FROM dbo.dmPhongHoc")
        luPhong.DataSource = dtPhong

        ' The API button is offered only for this school code, and its handler checks the same
        ' code again.
        If gMa_truong <> "BELTAREX" Then
            btnXepTuDongAPI.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
    End Sub

    ''' <summary>
    ''' Both combos share this handler. It reloads the entry list and then stores the chosen term
    ''' and year in the globals getGlobalHocKy and getGlobalNamHoc. Any exception is swallowed.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            If mLoad = True Then
                Call FillDot()
                getGlobalHocKy = cmbHoc_ky.SelectedValue
                getGlobalNamHoc = cmbNam_hoc.SelectedValue
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FillDot()
        Try
            ' If either combo is empty, the lookup and the grid are cleared instead of running a
            ' query.
            If cmbHoc_ky.Text <> "" And cmbNam_hoc.Text <> "" Then
                ' Keeps entries whose Ky_dang_ky matches a PLAN_HocKyDangKy_TC row for the chosen
                ' term and year. The user must be the creator or appear in the comma-separated
                ' ID_cb_pham_vi list, which SplitString splits. Hoc_ky goes in unquoted and
                ' Nam_hoc as a quoted literal with doubled apostrophes.
                Dim sql As String = "SELECT a.*, b.Ho_ten FROM dbo.ML_XepTKB_Lan a JOIN 
PLAN_GiaoVien b ON a.ID_cb_tao = b.ID_cb 
WHERE EXISTS 
( 
SELECT * FROM dbo.PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = a.Ky_dang_ky AND Hoc_ky = " & cmbHoc_ky.Text & " AND Nam_hoc = '" & cmbNam_hoc.Text.Replace("'", "''") & "'
) 
AND 
(ID_cb_tao = '" & Replace(gobjUser.UserID, "'", "''") & "' OR '" & Replace(gobjUser.UserID, "'", "''") & "' IN (SELECT ID_ FROM dbo.SplitString(a.ID_cb_pham_vi,','))) 
ORDER BY a.TT"

                Dim table As DataTable = Connect.SelectTable(sql)
                luDot.Properties.DataSource = table
            Else
                luDot.Properties.DataSource = Nothing
                grcDanhSach.DataSource = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only numeric selections act. When the entry already has events they are just loaded.
    ''' Otherwise the reload handler runs, and because the count is zero it skips its confirmation
    ''' and delete and only generates events.
    ''' </summary>
    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged
        If IsNumeric(luDot.EditValue) Then
            Dim tb As DataTable = Connect.SelectTable("SELECT COUNT(*) FROM dbo.ML_XepTKB_SuKien WHERE ID_xep_tkb = " & luDot.EditValue)
            If CInt(tb.Rows(0).Item(0).ToString()) > 0 Then
                LoadData()
            Else
                Call btnNapLaiSuKien_ItemClick(Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binds every event of the selected entry to the grid. The wait form it opens is always closed
    ''' in Finally, even when nothing was shown.
    ''' </summary>
    Private Sub LoadData()
        Try
            If IsNumeric(luDot.EditValue) Then
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(lorlaVia_Main, GetType(waitForm), False, False, False)

                ' TTID_lop_tc gives all events of one class section the same number (sections A,
                ' A, B give 1, 1, 2), and Chon is a False checkbox column that the selection
                ' helpers read. TT numbers events within each ID_lop_tc as "#1", "#2" and so on.
                ' Tu_tiet/Den_tiet turn the zero-based Tiet into a period range: Tiet 2 with
                ' So_tiet 3 gives 3 to 5, and both are NULL when Tiet is negative. The inner join
                ' to ML_XepTKB_LopTinChi hides events whose class is not linked to this entry,
                ' while the left joins keep events with no room, lecturer, campus or shift.
                Dim sql As String = "SELECT DENSE_RANK () OVER (ORDER BY b.Ten_lop_hp) AS TTID_lop_tc, CONVERT(BIT,0) AS Chon, d.Ky_hieu, d.Ten_mon, c.So_tin_chi, c.Ky_hieu_lop_tc, b.Ten_lop_hp, b.isThuc_hanh, 
b.Si_so, b.So_sv_max, e.ID_lops, f.So_phong, g.Ho_ten, CONCAT('#', ROW_NUMBER() OVER (PARTITION BY a.ID_lop_tc ORDER BY d.Ten_mon, b.Ten_lop_hp, a.Tu_ngay, a.Thu)) AS TT, a.*, 
CASE WHEN a.Tiet >= 0 THEN (a.Tiet + 1) END AS Tu_tiet, 
CASE WHEN a.Tiet >= 0 THEN (a.Tiet + a.So_tiet) END AS Den_tiet, i.Ten_ca, h.Ten_co_so 
FROM ML_XepTKB_SuKien a JOIN 
dbo.PLAN_LopTinChi_TC b On a.ID_lop_tc = b.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN 
dbo.dmMonHoc d ON d.ID_mon = c.ID_mon JOIN 
dbo.ML_XepTKB_LopTinChi e ON e.ID_xep_tkb = a.ID_xep_tkb AND e.ID_lop_tc = b.ID_lop_tc LEFT JOIN 
dbo.dmPhongHoc f ON a.ID_phong = f.ID_phong LEFT JOIN 
dbo.PLAN_GiaoVien g ON a.ID_cb = g.ID_cb LEFT JOIN 
dbo.dmcosodaotao h ON h.ID_co_so = c.ID_co_so_dao_tao LEFT JOIN 
dbo.dmCaHoc i ON i.Ca = b.Ca_hoc 
WHERE a.ID_xep_tkb = " & luDot.EditValue & vbCrLf &
"ORDER BY b.Ten_lop_hp, a.Tu_ngay, a.Thu"

                Dim table As DataTable = Connect.SelectTable(sql)
                grcDanhSach.DataSource = table
                ' The caption shows the total number of loaded events.
                grvDanhSach.ViewCaption = "Có tổng: " & table.Rows.Count & " lịch học"
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        Finally
            ' The False argument keeps CloseForm from throwing when no wait form is open, which
            ' happens here whenever EditValue was not numeric.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the entry's events. Existing ones are deleted only after the user confirms.
    ''' ThongKes.SuKienLopsInsert is then called with the entry id, and the grid is reloaded.
    ''' </summary>
    Private Sub btnNapLaiSuKien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnNapLaiSuKien.ItemClick
        Try
            If IsNumeric(luDot.EditValue) Then
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(lorlaVia_Main, GetType(waitForm), False, False, False)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu ...")

                Dim tb As DataTable = Connect.SelectTable("SELECT COUNT(*) FROM dbo.ML_XepTKB_SuKien WHERE ID_xep_tkb = " & luDot.EditValue)
                If CInt(tb.Rows(0).Item(0).ToString()) > 0 Then
                    Dim dr As DialogResult
                    dr = MessageBox.Show("Thao tác này sẽ xoá sự kiện trong đợt xếp này, và nạp lại các sự kiện từ lịch học lại. Xác nhận tiếp tục hay không???", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If dr = DialogResult.No Then
                        ' Leaving here still runs Finally, which closes the wait form opened
                        ' above.
                        Exit Sub
                    End If
                    ' Removes every event of the entry, including edits not yet saved, before
                    ' regeneration.
                    Connect.Execute("DELETE ML_XepTKB_SuKien WHERE ID_xep_tkb = " & luDot.EditValue)
                End If

                ThongKes.SuKienLopsInsert(luDot.EditValue)

                ' LoadData opens and closes its own wait form, so the close calls after it rely on
                ' CloseForm(False) tolerating a form that is already closed.
                Call LoadData()
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as changing the luDot selection: it loads existing events, or generates them
    ''' when there are none.
    ''' </summary>
    Private Sub btnTaiDuLieu_Click(sender As Object, e As EventArgs) Handles btnTaiDuLieu.Click
        If IsNumeric(luDot.EditValue) Then
            Dim tb As DataTable = Connect.SelectTable("SELECT COUNT(*) FROM dbo.ML_XepTKB_SuKien WHERE ID_xep_tkb = " & luDot.EditValue)
            If CInt(tb.Rows(0).Item(0).ToString()) > 0 Then
                LoadData()
            Else
                Call btnNapLaiSuKien_ItemClick(Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a ThongKes for the entry and shows whatever table XepTuDongTkb returns in place of
    ''' the grid's data. Exceptions are swallowed, so a failure leaves the grid unchanged with no
    ''' message.
    ''' </summary>
    Private Sub btnXepTuDong_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXepTuDong.ItemClick
        Try
            If IsNumeric(luDot.EditValue) Then
                Dim tk As ThongKes = New ThongKes(luDot.EditValue)
                Dim tbData As DataTable = tk.XepTuDongTkb(luDot.EditValue)
                grcDanhSach.DataSource = tbData
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Exports whatever the grid currently holds, including unsaved auto-schedule results.
    ''' </summary>
    Private Sub btnXuat_Click(sender As Object, e As EventArgs) Handles btnXuat.Click
        Call ExportGirdControlToFile(grcDanhSach)
    End Sub

    ''' <summary>
    ''' Sends each checked row to ML_XepTKB_SuKien_Update, one call per row. An error stops the
    ''' loop, and this code does not undo the rows already sent.
    ''' </summary>
    Private Sub btnLuuKetQuaXep_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnLuuKetQuaXep.ItemClick
        Try
            Dim tbSuKien As DataTable = GetChonGirdView(grvDanhSach)
            If tbSuKien.Rows.Count = 0 Then
                MessageBox.Show("Chưa chọn sự kiện cần lưu", "Xác nhận", MessageBoxButtons.OK, MessageBoxIcon.Question)
                Exit Sub
            End If
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(lorlaVia_Main, GetType(waitForm), False, False, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption("Lưu kết quả")
            For i As Integer = 0 To tbSuKien.Rows.Count - 1
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Sự kiện " & i + 1 & " / " & tbSuKien.Rows.Count)

                Dim dr As DataRow = tbSuKien.Rows(i)
                ' A VB array bound is the upper index, so prArr(15) holds the 16 parameters 0 to
                ' 15.
                Dim prArr(15) As SqlClient.SqlParameter
                prArr(0) = New SqlClient.SqlParameter("@ID", dr("ID"))
                prArr(1) = New SqlClient.SqlParameter("@ID_cb", dr("ID_cb"))
                prArr(2) = New SqlClient.SqlParameter("@ID_phong", dr("ID_phong"))
                prArr(3) = New SqlClient.SqlParameter("@Thu", dr("Thu"))
                prArr(4) = New SqlClient.SqlParameter("@Tiet", dr("Tiet"))
                prArr(5) = New SqlClient.SqlParameter("@So_tiet", dr("So_tiet"))
                prArr(6) = New SqlClient.SqlParameter("@Tu_ngay", dr("Tu_ngay"))
                prArr(7) = New SqlClient.SqlParameter("@Den_ngay", dr("Den_ngay"))
                prArr(8) = New SqlClient.SqlParameter("@Tu_tuan", dr("Tu_tuan"))
                prArr(9) = New SqlClient.SqlParameter("@Den_tuan", dr("Den_tuan"))
                prArr(10) = New SqlClient.SqlParameter("@Tu_nam", dr("Tu_nam"))
                prArr(11) = New SqlClient.SqlParameter("@Den_nam", dr("Den_nam"))
                prArr(12) = New SqlClient.SqlParameter("@isDa_xep_lich", dr("isDa_xep_lich"))
                prArr(13) = New SqlClient.SqlParameter("@isDa_xep_gv", dr("isDa_xep_gv"))
                prArr(14) = New SqlClient.SqlParameter("@isDa_xep_phong", dr("isDa_xep_phong"))
                prArr(15) = New SqlClient.SqlParameter("@Dien_giai", dr("Dien_giai"))

                Connect.ExecuteSP("ML_XepTKB_SuKien_Update", prArr)
            Next
            MessageBox.Show("Hoàn thành!!", "Xác nhận", MessageBoxButtons.OK, MessageBoxIcon.Question)
        Catch ex As Exception
            Thongbao(ex.Message)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Unschedules the checked events by setting Thu and Tiet to -1, the values the blank lookup
    ''' rows show, and clearing isDa_xep_lich.
    ''' </summary>
    Private Sub btnXoaThuTietSk_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXoaThuTietSk.ItemClick
        Try
            Dim tbSuKien As DataTable = GetChonGirdView(grvDanhSach)
            If tbSuKien.Rows.Count = 0 Then
                MessageBox.Show("Chưa chọn sự kiện", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                Dim dr As DialogResult = MessageBox.Show("Xác nhận tiếp tục tiến trình??", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If dr = DialogResult.No Then
                    Exit Sub
                End If
            End If
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(lorlaVia_Main, GetType(waitForm), False, False, False)
            Dim tbGrv As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
            ' When the checked count equals the view's row count, one statement resets the whole
            ' entry; otherwise one UPDATE runs per checked ID. For example, 40 of 40 checked gives
            ' a single statement, and 12 of 40 gives 12.
            If tbGrv.Rows.Count = tbSuKien.Rows.Count Then
                Connect.Execute("UPDATE dbo.ML_XepTKB_SuKien SET Thu = -1, Tiet = -1, isDa_xep_lich = 0 WHERE ID_xep_tkb = " & luDot.EditValue)
            Else
                For i As Integer = 0 To tbSuKien.Rows.Count - 1
                    DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Tiến độ " & i + 1 & " / " & tbSuKien.Rows.Count)
                    Connect.Execute("UPDATE dbo.ML_XepTKB_SuKien SET Thu = -1, Tiet = -1, isDa_xep_lich = 0 WHERE ID IN (" & tbSuKien.Rows(i)("ID") & ")")
                Next
            End If
            ' Reloads so that the grid shows the database state after the update.
            Call LoadData()
            MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Thongbao(ex.Message)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the weekday/period clear, but it resets the lecturer using 0 (not -1) as the
    ''' empty ID_cb and clears isDa_xep_gv.
    ''' </summary>
    Private Sub btnXoaGvSk_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXoaGvSk.ItemClick
        Try
            Dim tbSuKien As DataTable = GetChonGirdView(grvDanhSach)
            If tbSuKien.Rows.Count = 0 Then
                MessageBox.Show("Chưa chọn sự kiện", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                Dim dr As DialogResult = MessageBox.Show("Xác nhận tiếp tục tiến trình??", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If dr = DialogResult.No Then
                    Exit Sub
                End If
            End If
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(lorlaVia_Main, GetType(waitForm), False, False, False)
            Dim tbGrv As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
            ' When every row in the view is checked, all of the entry's events are cleared in one
            ' statement rather than row by row.
            If tbGrv.Rows.Count = tbSuKien.Rows.Count Then
                Connect.Execute("UPDATE dbo.ML_XepTKB_SuKien SET ID_cb = 0, isDa_xep_gv = 0 WHERE ID_xep_tkb = " & luDot.EditValue)
            Else
                For i As Integer = 0 To tbSuKien.Rows.Count - 1
                    DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Tiến độ " & i + 1 & " / " & tbSuKien.Rows.Count)
                    Connect.Execute("UPDATE dbo.ML_XepTKB_SuKien SET ID_cb = 0, isDa_xep_gv = 0 WHERE ID IN (" & tbSuKien.Rows(i)("ID") & ")")
                Next
            End If
            Call LoadData()
            MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Thongbao(ex.Message)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern again, resetting the room to ID_phong 0 and clearing isDa_xep_phong.
    ''' </summary>
    Private Sub btnXoaPhongHocSk_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXoaPhongHocSk.ItemClick
        Try
            Dim tbSuKien As DataTable = GetChonGirdView(grvDanhSach)
            If tbSuKien.Rows.Count = 0 Then
                MessageBox.Show("Chưa chọn sự kiện", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                Dim dr As DialogResult = MessageBox.Show("Xác nhận tiếp tục tiến trình??", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If dr = DialogResult.No Then
                    Exit Sub
                End If
            End If
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(lorlaVia_Main, GetType(waitForm), False, False, False)
            Dim tbGrv As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
            ' The whole-entry update is chosen only when the checked count equals the view's row
            ' count.
            If tbGrv.Rows.Count = tbSuKien.Rows.Count Then
                Connect.Execute("UPDATE dbo.ML_XepTKB_SuKien SET ID_phong = 0, isDa_xep_phong = 0 WHERE ID_xep_tkb = " & luDot.EditValue)
            Else
                For i As Integer = 0 To tbSuKien.Rows.Count - 1
                    DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Tiến độ " & i + 1 & " / " & tbSuKien.Rows.Count)
                    Connect.Execute("UPDATE dbo.ML_XepTKB_SuKien SET ID_phong = 0, isDa_xep_phong = 0 WHERE ID IN (" & tbSuKien.Rows(i)("ID") & ")")
                Next
            End If
            Call LoadData()
            MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Thongbao(ex.Message)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Chon only on rows that pass the grid's current filter. With a filter showing 5 of 20
    ''' rows, only those 5 change. The lookup runs one Select on the filtered table per row, matched
    ''' by ID.
    ''' </summary>
    Private Sub chkChonTatCa_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCa.CheckedChanged
        Try
            Dim tableFiltered As DataTable = GetFilteredGirdView(grvDanhSach).ToTable

            Dim dv As DataView = CType(grvDanhSach.DataSource, DataView)

            For i As Integer = 0 To dv.Count - 1 Step 1
                Dim dr() As DataRow
                ' The filter expression concatenates ID unquoted, so it matches only while ID is
                ' numeric.
                dr = tableFiltered.Select("ID = " & dv(i)("ID"))

                If dr.Length > 0 Then
                    dv.Item(i)("Chon") = chkChonTatCa.Checked
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnLuuKetQuaXepSangLich_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnLuuKetQuaXepSangLich.ItemClick
        Try
            Dim tbSuKien As DataTable = GetChonGirdView(grvDanhSach)
            If tbSuKien.Rows.Count = 0 Then
                MessageBox.Show("Chưa chọn sự kiện cần lưu", "Xác nhận", MessageBoxButtons.OK, MessageBoxIcon.Question)
                Exit Sub
            End If
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(lorlaVia_Main, GetType(waitForm), False, False, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption("Lưu kết quả")
            For i As Integer = 0 To tbSuKien.Rows.Count - 1
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Sự kiện " & i + 1 & " / " & tbSuKien.Rows.Count)

                Dim dr As DataRow = tbSuKien.Rows(i)
                Dim prArr(11) As SqlClient.SqlParameter
                prArr(0) = New SqlClient.SqlParameter("@ID", dr("ID_su_kien"))
                prArr(1) = New SqlClient.SqlParameter("@ID_cb", dr("ID_cb"))
                prArr(2) = New SqlClient.SqlParameter("@ID_phong", dr("ID_phong"))
                prArr(3) = New SqlClient.SqlParameter("@Thu", dr("Thu"))
                prArr(4) = New SqlClient.SqlParameter("@Tiet", dr("Tiet"))
                prArr(5) = New SqlClient.SqlParameter("@So_tiet", dr("So_tiet"))
                prArr(6) = New SqlClient.SqlParameter("@Tu_ngay", dr("Tu_ngay"))
                prArr(7) = New SqlClient.SqlParameter("@Den_ngay", dr("Den_ngay"))
                prArr(8) = New SqlClient.SqlParameter("@Tu_tuan", dr("Tu_tuan"))
                prArr(9) = New SqlClient.SqlParameter("@Den_tuan", dr("Den_tuan"))
                prArr(10) = New SqlClient.SqlParameter("@Tu_nam", dr("Tu_nam"))
                prArr(11) = New SqlClient.SqlParameter("@Den_nam", dr("Den_nam"))

                Connect.ExecuteSP("ML_XepSuKien_Update_PlanSuKien", prArr)
            Next
            MessageBox.Show("Hoàn thành!!", "Xác nhận", MessageBoxButtons.OK, MessageBoxIcon.Question)
        Catch ex As Exception
            Thongbao(ex.Message)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for a range written "start-end" (default "1-1") and goes on only if IsChuoiSo accepts
    ''' it. ThongKes.XepTuDongTuanMauTkb gets the two parts, so "3-5" passes "3" and "5", and the
    ''' returned table replaces the grid's data. Input without "-" makes Split(...)(1) throw, and
    ''' the empty Catch hides it.
    ''' </summary>
    Private Sub btnXepTuDongTuanMau_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXepTuDongTuanMau.ItemClick
        Try
            If IsNumeric(luDot.EditValue) Then
                Dim ip As String = InputBox("Nhập giai đoạn tuần mẫu bạn muốn xếp", "Giai đoạn tuần mẫu", "1-1")
                If Not IsChuoiSo(ip) Then Exit Sub

                Dim tk As ThongKes = New ThongKes(luDot.EditValue)
                Dim tbData As DataTable = tk.XepTuDongTuanMauTkb(luDot.EditValue, ip.Split("-"c)(0), ip.Split("-"c)(1))
                grcDanhSach.DataSource = tbData
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Exports the entry's timetable to Excel. Thu and Tiet are shifted to display form: stored Thu
    ''' 0 becomes 2 and Tiet 2 becomes 3. The timetable text is "T" + Thu + "," + Tiet + "-" + (Tiet
    ''' - 1 + So_tiet) + "," + room, so So_tiet 3 in room A101 gives "T2,3-5,A101". An unscheduled
    ''' event has a NULL Thu or Tiet, which under default NULL concatenation leaves that text NULL.
    ''' Rows that differ only in weeks are grouped, and STRING_AGG joins their ranges, for example
    ''' "1-5;8-10".
    ''' </summary>
    Private Sub btnXuatLichHoc_Click(sender As Object, e As EventArgs) Handles btnXuatLichHoc.Click
        Dim sql As String = "select  ROW_NUMBER() OVER (ORDER BY x.Ten_mon, x.ID_lop_tc, x.Thu, x.Tiet) AS [STT], x.Ten_mon [Tên môn],x.So_tin_chi [Số tín chỉ], x.Ten_co_so as [Tên cơ sở],x.Ky_hieu_lop_tc [Mã lớp tc],x.Ten_lop_hp [Tên lớp hp], x.Ten_ca as [Tên ca],x.Ho_ten [Giảng viên], " & vbCrLf &
        "x.Thu [Thứ],x.Tiet [Tiết],x.So_tiet [Số tiết],x.So_phong [Số phòng],'T' + CONVERT(nvarchar(10),x.Thu)+','+ CONVERT(nvarchar(10),x.Tiet)+'-'+ CONVERT(nvarchar(10),(x.Tiet - 1)+x.So_tiet)+','+ ISNULL(x.So_phong,'') as [Thời khóa biểu] " & vbCrLf &
        ", STRING_AGG(Convert(nvarchar(10), x.Tu_tuan) +'-'+CONVERT(nvarchar(10),x.Den_tuan),';') as [Tuần học] " & vbCrLf &
        "FROM( " & vbCrLf &
        " select mh.ID_mon,l.ID_lop_tc,mh.Ten_mon, mh.Ky_hieu, c.Ky_hieu_lop_tc ,l.Ten_lop_hp,a.ID_cb,gv.ho_ten,ph.So_phong,l.Ca_hoc, " & vbCrLf &
        "CASE WHEN a.Thu >= 0 THEN (a.Thu + 2) END As Thu, CASE WHEN a.Tiet >= 0 THEN (a.Tiet + 1) END As Tiet, c.So_tin_chi, a.So_tiet, a.Tu_tuan,a.Den_tuan, h.Ten_co_so, i.Ten_ca," & vbCrLf &
        " l.So_sv_max,ph.Suc_chua " & vbCrLf &
        "    from ML_XepTKB_SuKien a " & vbCrLf &
        "        join ML_XepTKB_LopTinChi b on a.ID_lop_tc = b.ID_lop_tc and a.ID_xep_tkb= b.ID_xep_tkb " & vbCrLf &
        "        JOIN PLAN_LopTinChi_TC l on l.ID_lop_tc= b.ID_lop_tc " & vbCrLf &
        "        join PLAN_MonTinChi_TC c on l.ID_mon_tc = c.ID_mon_tc " & vbCrLf &
        "        join dmMonHoc mh on c.ID_mon = mh.ID_mon " & vbCrLf &
        "        left join PLAN_GiaoVien gv on gv.ID_cb = a.ID_cb " & vbCrLf &
        "        left join dmPhongHoc ph on ph.ID_phong = a.ID_phong " & vbCrLf &
        "        left join dbo.dmcosodaotao h ON h.ID_co_so = c.ID_co_so_dao_tao " & vbCrLf &
        "        left join dbo.dmCaHoc i ON i.Ca = l.Ca_hoc " & vbCrLf &
        "    WHERE a.ID_xep_tkb=" & luDot.EditValue & vbCrLf &
        ")x " & vbCrLf &
        "GROUP BY x.ID_mon,x.ID_lop_tc,x.Ten_mon,x.Ky_hieu_lop_tc,x.Ten_lop_hp,x.ID_cb,x.Ho_ten  ,x.Thu,x.Tiet,x.So_tiet,x.So_phong,x.So_tin_chi, x.Ten_co_so, x.Ten_ca"


        Dim table As DataTable = Connect.SelectTable(sql)


        Call ExportDataTableToExcel(table)
    End Sub

    ''' <summary>
    ''' For this school only, asks for a registration period in frmChon_KyDangKy and treats a
    ''' positive Tag as the chosen id. It calls the URL from the SchedulingPeriodApi app setting
    ''' with that id appended, without reading the response. Exceptions are swallowed.
    ''' </summary>
    Private Async Sub btnXepTuDongAPI_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXepTuDongAPI.ItemClick
        Try
            If gMa_truong = "BELTAREX" Then
                Dim frm As frmChon_KyDangKy = New frmChon_KyDangKy
                frm.ShowDialog()

                If (Not frm.Tag Is Nothing) AndAlso frm.Tag > 0 Then

                    Dim client = New System.Net.Http.HttpClient()

                    DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(lorlaVia_Main, GetType(waitForm), False, False, False)
                    Await client.GetAsync(System.Configuration.ConfigurationManager.AppSettings("SchedulingPeriodApi") & frm.Tag)

                    ' Takes the highest ID_xep_tkb, or 0 when the table is empty so no row
                    ' matches. If that row has no creator, the current user becomes its creator,
                    ' so FillDot's creator filter will list it.
                    Connect.Execute("DECLARE @ID_xep_tkb INT = ISNULL((SELECT MAX(ID_xep_tkb) ID_xep_tkb FROM ML_XepTKB_Lan),0) 
                                                UPDATE ML_XepTKB_Lan SET ID_cb_tao = N'" & Replace(gobjUser.UserID, "'", "''") & "' WHERE ID_cb_tao IS NULL AND ID_xep_tkb = @ID_xep_tkb")
                    DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)

                    MessageBox.Show("Vui lòng chọn lại lần xếp mới nhất để xem kết quả", "Done", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    ' The entry list is refreshed, but nothing is selected, which is why the
                    ' message asks the user to pick the newest entry.
                    Call FillDot()
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
