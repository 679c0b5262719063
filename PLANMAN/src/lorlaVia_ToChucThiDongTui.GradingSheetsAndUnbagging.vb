' Prints exam marking sheets and student lists for the exam session focused in grvDanhSach, and
' manages bag assignments on the detail grid grvDanhSachChiTiet. The three print paths follow one
' pattern. Each reads the focused ID_thi and builds a SQL query joining the session, its detail
' rows, rooms, class, faculty and student records. It loads the result through
' DanhMuc_Bussines.LoadDanhMuc, splits it by a distinct key, renders one report per key and merges
' all pages into a single preview. The room-based paths take their rooms from the checked Chon
' rows of grvDanhSachPhong and their ORDER BY from where btnSapXepTheo's value sits in
' cmbSapXepTheo's items. The bag filter set from cmbTui_thi stays on the detail grid's DataSource
' view, so it also limits which rows the bag-clearing button resets.
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraSplashScreen
Imports ESS.Bussines
Imports ESS.GradStudent.Master
Imports ESS.InsuaranceObj
Imports ESSConnect

Partial Public Class lorlaVia_ToChucThiDongTui
    Inherits System.Windows.Forms.Form

    Private Sub grvDanhSachChiTiet_ColumnFilterChanged(sender As Object, e As EventArgs) Handles grvDanhSachChiTiet.ColumnFilterChanged
        Try
            ' DataRowCount counts only rows that pass the grid's own column filters, so the
            ' caption follows what is visible. The bag combo handler writes a different caption
            ' prefix from the DataView count, so the caption text depends on which handler ran
            ' last.
            grvDanhSachChiTiet.ViewCaption = "DANH SÁCH HỌC VIÊN NHẬP HỌC: " & grvDanhSachChiTiet.DataRowCount
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub print_BangChamThiTheoSoPhach_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles print_BangChamThiTheoSoPhach.ItemClick
        ' The school code picks the layout. BRILERIX prints one sheet per bag; every other school
        ' prints one sheet per room using the chosen room filter and sort.
        If gMa_truong = "BRILERIX" Then
            Print_BangChamThiTheoSoPhach_BRILERIX()
        Else
            Print_BangChamThiTheoSoPhach_PriteLix()
        End If

    End Sub

    ''' <summary>
    ''' Room-based layout that builds one rptPhieuChamThiTheoSoPhach per exam room and merges them
    ''' into one preview.
    ''' </summary>
    Private Sub Print_BangChamThiTheoSoPhach_PriteLix()
        Try
            Dim dvDanhSach As DataView = GetFilteredGirdView(grvDanhSachChiTiet)
            Dim mID_thi As String = grvDanhSach.GetFocusedRowCellValue("ID_thi")
            ' Stops with a message when the detail grid yields no view or the focused session ID
            ' is 0. The filtered view is used only for this check.
            If dvDanhSach Is Nothing Or mID_thi = 0 Then
                Thongbao("Vui lòng chọn tổ chức thi để in !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim strID_Phong_hoc As String = ""
            Dim dv_Phong As DataView = grvDanhSachPhong.DataSource
            ' Joins the ID_phong_thi of every checked room into a comma list. For example, rooms
            ' 12 and 15 checked give "12,15", used below as IN (12,15). With nothing checked the
            ' string stays empty and the query takes every room of the session.
            For i = 0 To dv_Phong.Count - 1
                If CBool(dv_Phong(i)("Chon")) Then strID_Phong_hoc = IIf(strID_Phong_hoc <> "", strID_Phong_hoc & ",", "") & dv_Phong(i)("ID_phong_thi")
            Next
            Dim objDMBus As New ESS.Bussines.DanhMuc_Bussines
            Dim strSapXep As String = ""
            ' The sort option is the index of the button's current value in the combo's item list.
            ' A value not found gives -1 and falls to Case Else. Every choice sorts by room name
            ' first, which keeps each room's rows together, so the per-room split below keeps the
            ' chosen order inside each room.
            Select Case cmbSapXepTheo.Items.IndexOf(btnSapXepTheo.EditValue)
                Case 0
                    strSapXep = " ORDER BY c.Ten_phong, CONVERT(INT,b.So_bao_danh)"
                Case 1
                    strSapXep = " ORDER BY c.Ten_phong, n.Ma_sv"
                Case 2
                    strSapXep = " ORDER BY c.Ten_phong , f.Ten_lop, Left(dbo.getName(n.Ho_ten), 1), dbo.getName(n.Ho_ten), n.Ho_ten "
                Case 3
                    strSapXep = " ORDER BY c.Ten_phong, Left(dbo.getName(n.Ho_ten), 1), dbo.getName(n.Ho_ten), n.Ho_ten"
                Case Else
                    strSapXep = " ORDER BY c.Ten_phong ,LEFT(dbo.getName(n.Ho_ten),1), dbo.getName(n.Ho_ten), N.Ho_ten, Ma_sv"
            End Select
            ' The exam ID and room IDs are concatenated into the SQL text. With the toggle on,
            ' rows carrying any exam note are left out. The LEFT JOINs on room, exam time and
            ' shift keep students whose lookups have no match. The inner joins drop rows missing a
            ' class, faculty, programme, major, subject or student record.
            Dim objDT As DataTable = objDMBus.LoadDanhMuc("SELECT g.Ten_khoa, h.Ten_he, i.Chuyen_nganh, f.Khoa_hoc, a.Hoc_ky, a.Nam_hoc, a.Lan_thi, a.Dot_thi, k.Ten_mon, a.Ngay_thi, m.Ten_ca AS Ca_thi" _
                                                    & " , C.Gio_thi , CONCAT(j.So_phong, '/' , c.Ten_phong) So_phong, B.So_phach, c.ID_phong_thi, Tui_so, n.Ma_sv, n.Ho_ten, n.Ngay_sinh, dbo.getName(n.Ho_ten) Ten" _
                                                    & ", dbo.getHoDem(n.Ho_ten) Ho_dem" _
                                                    & " FROM dbo.MARK_TochucThi_TC a" _
                                                    & " JOIN dbo.MARK_TochucThiChiTiet_TC B" _
                                                    & " ON A.ID_thi = b.ID_thi" _
                                                    & " JOIN dbo.MARK_ToChucThiPhong_TC C" _
                                                    & " ON C.ID_phong_thi = B.ID_phong_thi" _
                                                    & " JOIN dbo.STU_DanhSach d" _
                                                    & " ON d.ID_sv = B.ID_sv" _
                                                    & " JOIN dbo.STU_Lop f" _
                                                    & " ON f.ID_lop = d.ID_lop" _
                                                    & " JOIN dbo.dmKhoa g" _
                                                    & " ON g.ID_khoa = f.ID_khoa" _
                                                    & " JOIN dbo.dmHe h" _
                                                    & " ON H.ID_he = F.ID_he" _
                                                    & " JOIN dbo.dmChuyenNganh i" _
                                                    & " ON i.ID_chuyen_nganh  = f.ID_chuyen_nganh" _
                                                    & " LEFT JOIN dbo.dmPhongHoc j" _
                                                    & " ON j.ID_phong = c.ID_phong" _
                                                    & " JOIN dbo.dmMonHoc k" _
                                                    & " ON k.ID_mon = a.ID_mon" _
                                                    & " LEFT JOIN dmGioThi l" _
                                                    & " ON l.Tiet = c.Tu_tiet" _
                                                    & " LEFT JOIN dbo.dmCaHoc m" _
                                                    & " ON m.Ca = l.Ca" _
                                                    & " JOIN STU_HoSoSinhVien n" _
                                                    & " ON n.ID_sv = b.ID_sv" _
                                                    & " WHERE a.ID_thi = " & mID_thi _
                                                    & IIf(strID_Phong_hoc <> "", " AND b.ID_phong_thi IN (" & strID_Phong_hoc & ")", "") _
                                                   & IIf(tgLocDanhSachCoGhiChuThi.Checked, " And  ISNULL(b.Ghi_chu_thi,'') = ''", "") _
                                                    & strSapXep)
            ' ToTable(True, ...) gives the distinct room IDs in the order they first appear, which
            ' follows the sort above, so sheets come out room by room in that order. An empty
            ' result previews nothing and shows no message.
            Dim objList As DataTable = objDT.DefaultView.ToTable(True, "ID_phong_thi")
            If objList.Rows.Count > 0 Then

                Dim XTP As New XtraReport
                ' The host report is created empty first so its Pages collection can take the
                ' pages of each room report.
                XTP.CreateDocument()
                For j = 0 To objList.Rows.Count - 1
                    ' Narrowing DefaultView and copying it with ToTable hands each report only
                    ' that room's rows, still in the query's order.
                    objDT.DefaultView.RowFilter = "ID_phong_thi = " & objList.Rows(j)("ID_phong_thi")
                    Dim rpt As New rptPhieuChamThiTheoSoPhach(objDT.DefaultView.ToTable)
                    rpt.CreateDocument()
                    XTP.Pages.AddRange(rpt.Pages)
                Next

                XTP.ShowPreview()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Bag-based layout. It ignores the room selection and sort choice and prints one sheet per
    ''' bag, ordered by bag number and then candidate number, with the bag number in the title.
    ''' </summary>
    Private Sub Print_BangChamThiTheoSoPhach_BRILERIX()
        Try
            Dim dvDanhSach As DataView = GetFilteredGirdView(grvDanhSachChiTiet)
            Dim mID_thi As String = grvDanhSach.GetFocusedRowCellValue("ID_thi")
            If dvDanhSach Is Nothing Or mID_thi = 0 Then
                Thongbao("Vui lòng chọn tổ chức thi để in !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim objDMBus As New ESS.Bussines.DanhMuc_Bussines
            Dim objDT As DataTable = objDMBus.LoadDanhMuc("SELECT g.Ten_khoa, h.Ten_he, i.Chuyen_nganh, f.Khoa_hoc, a.Hoc_ky, a.Nam_hoc, a.Lan_thi, a.Dot_thi, k.Ten_mon, a.Ngay_thi, m.Ten_ca AS Ca_thi" _
                                                    & " , C.Gio_thi , CONCAT(j.So_phong, '/' , c.Ten_phong) So_phong, B.So_phach, b.So_bao_danh, c.ID_phong_thi, Tui_so, n.Ma_sv, n.Ho_ten, n.Ngay_sinh, dbo.getName(n.Ho_ten) Ten" _
                                                    & ", dbo.getHoDem(n.Ho_ten) Ho_dem" _
                                                    & " FROM dbo.MARK_TochucThi_TC a" _
                                                    & " JOIN dbo.MARK_TochucThiChiTiet_TC B" _
                                                    & " ON A.ID_thi = b.ID_thi" _
                                                    & " JOIN dbo.MARK_ToChucThiPhong_TC C" _
                                                    & " ON C.ID_phong_thi = B.ID_phong_thi" _
                                                    & " JOIN dbo.STU_DanhSach d" _
                                                    & " ON d.ID_sv = B.ID_sv" _
                                                    & " JOIN dbo.STU_Lop f" _
                                                    & " ON f.ID_lop = d.ID_lop" _
                                                    & " JOIN dbo.dmKhoa g" _
                                                    & " ON g.ID_khoa = f.ID_khoa" _
                                                    & " JOIN dbo.dmHe h" _
                                                    & " ON H.ID_he = F.ID_he" _
                                                    & " JOIN dbo.dmChuyenNganh i" _
                                                    & " ON i.ID_chuyen_nganh  = f.ID_chuyen_nganh" _
                                                    & " LEFT JOIN dbo.dmPhongHoc j" _
                                                    & " ON j.ID_phong = c.ID_phong" _
                                                    & " JOIN dbo.dmMonHoc k" _
                                                    & " ON k.ID_mon = a.ID_mon" _
                                                    & " LEFT JOIN dmGioThi l" _
                                                    & " ON l.Tiet = c.Tu_tiet" _
                                                    & " LEFT JOIN dbo.dmCaHoc m" _
                                                    & " ON m.Ca = l.Ca" _
                                                    & " JOIN STU_HoSoSinhVien n" _
                                                    & " ON n.ID_sv = b.ID_sv" _
                                                    & " WHERE a.ID_thi = " & mID_thi _
                                                    & IIf(tgLocDanhSachCoGhiChuThi.Checked, " And ISNULL(b.Ghi_chu_thi,'') = ''", "") _
                                                    & "ORDER BY Tui_so, b.So_bao_danh")
            ' ToTable below copies through this filter, so the distinct bag list starts from
            ' assigned rows only. When every bag has been cleared the list is empty and nothing is
            ' previewed.
            objDT.DefaultView.RowFilter = "Tui_so > 0"
            Dim objList As DataTable = objDT.DefaultView.ToTable(True, "Tui_so")
            If objList.Rows.Count > 0 Then
                Dim XTP As New XtraReport
                XTP.CreateDocument()
                For j = 0 To objList.Rows.Count - 1
                    ' Tui_so > 0 leaves out rows with no bag, because clearing a bag sets Tui_so
                    ' to 0. Such values are already kept out of the distinct bag list above.
                    objDT.DefaultView.RowFilter = "Tui_so > 0  AND Tui_so = " & objList.Rows(j)("Tui_so")
                    ' For bag 4, the title is "BIÊN BẢN TỔNG HỢP ĐIỂM TÚI 4" and the table holds
                    ' only the bag-4 rows sorted by So_bao_danh.
                    Dim rpt As New rptBRILERIX_PhieuChamThiTheoSoPhach(objDT.DefaultView.ToTable, "BIÊN BẢN TỔNG HỢP ĐIỂM TÚI " & objList.Rows(j)("Tui_so"))
                    rpt.CreateDocument()
                    XTP.Pages.AddRange(rpt.Pages)
                Next

                XTP.ShowPreview()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same query, room list, sort choice and per-room split as the room-based marking
    ''' sheet, but renders each room with rptDanhSachSinhVienTheoSoPhach. A change to the shared
    ''' query or sort cases has to be made in both places to keep the two prints matching.
    ''' </summary>
    Private Sub print_DanhSachSinhVienTheoSoPhach_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles print_DanhSachSinhVienTheoSoPhach.ItemClick
        Try
            Dim dvDanhSach As DataView = GetFilteredGirdView(grvDanhSachChiTiet)
            Dim mID_thi As String = grvDanhSach.GetFocusedRowCellValue("ID_thi")
            If dvDanhSach Is Nothing Or mID_thi = 0 Then
                Thongbao("Vui lòng chọn tổ chức thi để in !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim strID_Phong_hoc As String = ""
            Dim dv_Phong As DataView = grvDanhSachPhong.DataSource
            For i = 0 To dv_Phong.Count - 1
                If CBool(dv_Phong(i)("Chon")) Then strID_Phong_hoc = IIf(strID_Phong_hoc <> "", strID_Phong_hoc & ",", "") & dv_Phong(i)("ID_phong_thi")
            Next
            Dim objDMBus As New ESS.Bussines.DanhMuc_Bussines
            Dim strSapXep As String = ""
            Select Case cmbSapXepTheo.Items.IndexOf(btnSapXepTheo.EditValue)
                Case 0
                    strSapXep = " ORDER BY c.Ten_phong, CONVERT(INT,b.So_bao_danh)"
                Case 1
                    strSapXep = " ORDER BY c.Ten_phong, n.Ma_sv"
                Case 2
                    strSapXep = " ORDER BY c.Ten_phong , f.Ten_lop, Left(dbo.getName(n.Ho_ten), 1), dbo.getName(n.Ho_ten), n.Ho_ten "
                Case 3
                    strSapXep = " ORDER BY c.Ten_phong, Left(dbo.getName(n.Ho_ten), 1), dbo.getName(n.Ho_ten), n.Ho_ten"
                Case Else
                    strSapXep = " ORDER BY c.Ten_phong ,LEFT(dbo.getName(n.Ho_ten),1), dbo.getName(n.Ho_ten), N.Ho_ten, Ma_sv"
            End Select
            Dim objDT As DataTable = objDMBus.LoadDanhMuc("SELECT g.Ten_khoa, h.Ten_he, i.Chuyen_nganh, f.Khoa_hoc, a.Hoc_ky, a.Nam_hoc, a.Lan_thi, a.Dot_thi, k.Ten_mon, a.Ngay_thi, m.Ten_ca AS Ca_thi" _
                                                    & " , C.Gio_thi , CONCAT(j.So_phong, '/' , c.Ten_phong) So_phong, B.So_phach, c.ID_phong_thi, Tui_so, n.Ma_sv, n.Ho_ten, n.Ngay_sinh, dbo.getName(n.Ho_ten) Ten" _
                                                    & ", dbo.getHoDem(n.Ho_ten) Ho_dem" _
                                                    & " FROM dbo.MARK_TochucThi_TC a" _
                                                    & " JOIN dbo.MARK_TochucThiChiTiet_TC B" _
                                                    & " ON A.ID_thi = b.ID_thi" _
                                                    & " JOIN dbo.MARK_ToChucThiPhong_TC C" _
                                                    & " ON C.ID_phong_thi = B.ID_phong_thi" _
                                                    & " JOIN dbo.STU_DanhSach d" _
                                                    & " ON d.ID_sv = B.ID_sv" _
                                                    & " JOIN dbo.STU_Lop f" _
                                                    & " ON f.ID_lop = d.ID_lop" _
                                                    & " JOIN dbo.dmKhoa g" _
                                                    & " ON g.ID_khoa = f.ID_khoa" _
                                                    & " JOIN dbo.dmHe h" _
                                                    & " ON H.ID_he = F.ID_he" _
                                                    & " JOIN dbo.dmChuyenNganh i" _
                                                    & " ON i.ID_chuyen_nganh  = f.ID_chuyen_nganh" _
                                                    & " LEFT JOIN dbo.dmPhongHoc j" _
                                                    & " ON j.ID_phong = c.ID_phong" _
                                                    & " JOIN dbo.dmMonHoc k" _
                                                    & " ON k.ID_mon = a.ID_mon" _
                                                    & " LEFT JOIN dmGioThi l" _
                                                    & " ON l.Tiet = c.Tu_tiet" _
                                                    & " LEFT JOIN dbo.dmCaHoc m" _
                                                    & " ON m.Ca = l.Ca" _
                                                    & " JOIN STU_HoSoSinhVien n" _
                                                    & " ON n.ID_sv = b.ID_sv" _
                                                    & " WHERE a.ID_thi = " & mID_thi _
                                                    & IIf(strID_Phong_hoc <> "", " AND b.ID_phong_thi IN (" & strID_Phong_hoc & ")", "") _
                                                   & IIf(tgLocDanhSachCoGhiChuThi.Checked, " And ISNULL(b.Ghi_chu_thi,'') = ''", "") _
                                                    & strSapXep)
            ' One report per distinct room, in the room-name order set by the sort.
            Dim objList As DataTable = objDT.DefaultView.ToTable(True, "ID_phong_thi")
            If objList.Rows.Count > 0 Then

                Dim XTP As New XtraReport
                XTP.CreateDocument()
                For j = 0 To objList.Rows.Count - 1
                    objDT.DefaultView.RowFilter = "ID_phong_thi = " & objList.Rows(j)("ID_phong_thi")
                    Dim rpt As New rptDanhSachSinhVienTheoSoPhach(objDT.DefaultView.ToTable)
                    rpt.CreateDocument()
                    XTP.Pages.AddRange(rpt.Pages)
                Next

                XTP.ShowPreview()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Chon only on the sessions that pass grvDanhSach's current grid filter. Rows hidden by
    ''' that filter keep their checked state.
    ''' </summary>
    Private Sub chkChonTatCaMon_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCaMon.CheckedChanged
        Try
            Dim dv As DataView = grvDanhSach.DataSource
            ' The filtered rows are copied to a table so each underlying row can be tested by
            ' ID_thi. For example, with the grid filtered down to sessions 3 and 7, ticking the
            ' box checks those two and leaves every other session unchanged.
            Dim dt As DataTable = GetFilteredGirdView(grvDanhSach).ToTable
            For i = 0 To dv.Count - 1
                Dim newDrs As DataRow() = dt.Select("ID_thi = " & dv(i)("ID_thi"))
                If newDrs.Length > 0 Then
                    ' Writing into the DataSource view changes the underlying row, so the grid
                    ' shows the new state without a reload.
                    dv(i)("Chon") = chkChonTatCaMon.Checked
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Wired to btnSapXepTheo's value change. Reruns the room selection handler with Nothing sender
    ''' and arguments, the same call the bag-clearing button makes after it resets rows.
    ''' </summary>
    Private Sub cmbSapXepTheo_EditValueChanged(sender As Object, e As EventArgs) Handles btnSapXepTheo.EditValueChanged
        grvDanhSachPhong_SelectionChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Clears So_phach and Tui_so on the detail rows after a Yes on the confirmation, then logs the
    ''' action and reruns the room selection handler.
    ''' </summary>
    Private Sub cmdXoaDongTui_Click(sender As Object, e As EventArgs) Handles cmdXoaDongTui.Click
        Try
            ' Read before the loop and used only in the log text.
            Dim mID_thi As Integer = grvDanhSach.GetFocusedRowCellValue("ID_thi")
            If Thongbao("Chắc chắn bạn muốn xoá đóng túi thi này không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                ' The loop walks the DataSource view, which still carries any bag filter set from
                ' cmbTui_thi. With a bag chosen, only that bag's rows are reset.
                Dim dv As DataView = grvDanhSachChiTiet.DataSource
                For i = 0 To dv.Count - 1
                    ' Each row gets its own UPDATE keyed by ID_ds_thi, for example "SET So_phach =
                    ' '0', Tui_so = 0 WHERE ID_ds_thi = 815". Tui_so 0 is the value the bag-based
                    ' print filters out. The statements are not grouped, so a failure partway
                    ' leaves earlier rows reset and skips the log and refresh.
                    Dim strSQl As String = String.Format("UPDATE MARK_ToChucThiChiTiet_TC SET So_phach = '{0}', Tui_so = {1} WHERE ID_ds_thi = {2}", 0, 0, dv(i)("ID_ds_thi"))
                    Connect.Execute(strSQl)
                Next
                ' The log text names subject, symbol, exam attempt, semester, year and ID_thi. If
                ' any of these focused cells is missing, ToString throws after the rows are
                ' already reset, and the catch below reports it.
                Dim Noi_dung As String = "Xóa lập phách của môn " & grvDanhSach.GetFocusedRowCellValue("Ten_mon").ToString & "|" & grvDanhSach.GetFocusedRowCellValue("Ky_hieu").ToString & " -Lần thi " & grvDanhSach.GetFocusedRowCellValue("Lan_thi").ToString _
                    & " -HK " & luHocKy.Text & " -NH " & luNamHoc.Text & "; ID_thi=" & CStr(mID_thi)
                SaveLog(701040, LoaiSuKien.Xoa, Noi_dung)
                ' Reruns the room selection handler so the cleared values are reloaded into the
                ' grids.
                grvDanhSachPhong_SelectionChanged(Nothing, Nothing)
                Thongbao("Đã xoá xong túi thi thành công.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbTui_thi_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles cmbTui_thi.SelectedIndexChanged
        Try
            ' The filter is set on the DataSource view itself rather than on the grid. It stays in
            ' force for any other code reading that view, including the bag-clearing loop.
            Dim dvDanhSachChiTiet As DataView = grvDanhSachChiTiet.DataSource
            ' Bag filtering only applies once mLoad is set and the text is a number. In any other
            ' case the filter is removed, so the full list comes back and the caption shows its
            ' count.
            If mLoad And IsNumeric(cmbTui_thi.Text) Then
                ' For example, text "3" gives RowFilter "Tui_so=3". The caption count comes from
                ' the DataView, which ignores the grid's own column filters, unlike the column
                ' filter handler.
                dvDanhSachChiTiet.RowFilter = "Tui_so=" & cmbTui_thi.Text
                grvDanhSachChiTiet.ViewCaption = "DANH SÁCH SINH VIÊN: " & dvDanhSachChiTiet.Count
            Else
                dvDanhSachChiTiet.RowFilter = ""
                grvDanhSachChiTiet.ViewCaption = "DANH SÁCH SINH VIÊN: " & dvDanhSachChiTiet.Count
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
