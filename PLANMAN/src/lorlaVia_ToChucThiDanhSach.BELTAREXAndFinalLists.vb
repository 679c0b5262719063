' Builds printable exam attendance lists from the exams ticked in grvDanhSach, and reloads the
' exam round lookup when the semester or year changes. Both print handlers read the ticked exams
' and narrow to the ticked rooms only when exactly one exam is ticked. They then fetch one row per
' exam room and run one student query per room. One handler merges each room's report pages into a
' single document; the other hands a keyed table per room to a master report. The semester and
' year lookups feed luDot and the globals getGlobalHocKy and getGlobalNamHoc.
Imports ESSConnect
Imports ESSUtility
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSplashScreen

Partial Public Class lorlaVia_ToChucThiDanhSach
    Inherits System.Windows.Forms.Form

    Private Sub btnBELTAREXDanhSachDuThi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnBELTAREXDanhSachDuThi.ItemClick
        Try
            ' Only the ticked exam rows count; with none ticked the else branch shows a message
            ' and no query runs.
            Dim _dtsSV As DataTable = GetChonGirdView(grvDanhSach)
            If _dtsSV.Rows.Count > 0 Then
                ' The last False lets ShowForm open the wait form without throwing if one is
                ' already open.
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                Dim strPhongThi As String = ""
                Dim strChiTietThi As String = ""
                ' Room and detail selections only apply to a single exam. With two exams ticked,
                ' any ticked rooms are ignored and every room of both exams is printed.
                If _dtsSV.Rows.Count = 1 Then
                    ' CloseEditor commits a pending checkbox edit in the room grid so the ticked
                    ' rooms read next include it.
                    grvDanhSachPhong.CloseEditor()
                    strPhongThi = GetTableList(GetChonGirdView(grvDanhSachPhong), "ID_phong_thi")
                    strChiTietThi = GetTableList(GetChonGirdView(grvDanhSachChiTiet), "ID_ds_thi")
                End If

                ' Each result row is one room of a ticked exam, ordered by exam date, room date
                ' and room name, and that order becomes the page order. An empty strPhongThi adds
                ' no room filter.
                Dim dtbGV As DataTable = Connect.SelectTable("SELECT a.ID_mon, b.ID_phong_thi FROM MARK_TochucThi_TC a JOIN MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main WHERE a.ID_thi IN (" & GetTableList(_dtsSV, "ID_thi") & ") " & IIf(strPhongThi <> "", " AND b.ID_phong_thi IN (" & strPhongThi & ")", "") & vbNewLine & "ORDER BY a.Ngay_thi, b.Ngay_thi, b.Ten_phong", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim report As New XtraReport()
                report.CreateDocument()
                For Each dr As DataRow In dtbGV.Rows
                    Dim ID_mon As Integer = dr("ID_mon")
                    ' One query per room. The toggle drops students whose Ghi_chu_thi is filled,
                    ' and strChiTietThi keeps only the ticked detail rows. CONVERT(INT,
                    ' So_bao_danh) makes the query fail on a non-numeric candidate number, and the
                    ' Catch then shows that error. Missing invigilators print as dotted
                    ' placeholders, and the LEFT JOINs keep students who have no class.
                    Dim dtSV As DataTable = Connect.SelectTable("SELECT a.Hoc_ky, a.Nam_hoc, CONCAT(N'HỌC KỲ ', a.Hoc_ky, N' NĂM HỌC ', a.Nam_hoc) AS Tieu_de, e.Ky_hieu, e.Ten_mon, a.Lan_thi, f.So_phong, b.Ngay_thi, b.Gio_thi, " & vbNewLine &
                                                                "c.So_bao_danh, c.Ghi_chu_thi, d.ID_sv, d.Ma_sv, d.Ho_ten, dbo.getHODEM(d.Ho_ten) As Ho_dem, dbo.getName(d.Ho_ten) As Ten, d.Ho_ten, d.Ngay_sinh, " & vbNewLine &
                                                                "ISNULL((SELECT TOP 1 So_tin_chi FROM PLAN_MonTinChi_TC WHERE ID_mon = a.ID_mon AND Ky_dang_ky = a.Ky_dang_ky),0) AS So_hoc_trinh, l.Ten_lop, k.Ten_khoa, l.Khoa_hoc, h.Ma_he, " & vbNewLine &
                                                                "ISNULL(gv1.Ho_ten,'......................') AS Ho_ten_cb_coi_thi1, " & vbNewLine &
                                                                "ISNULL(gv2.Ho_ten,'......................') AS Ho_ten_cb_coi_thi2, CONCAT(e.Ky_hieu,kht.Ky_hieu,tctp.Ten_phong) AS Ma_ca_thi " & vbNewLine &
                                                                "FROM MARK_TochucThi_TC a JOIN " & vbNewLine &
                                                                "MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN " & vbNewLine &
                                                                "MARK_TochucThiChiTiet_TC c ON c.ID_phong_thi = b.ID_phong_thi AND a.ID_thi = c.ID_thi JOIN " & vbNewLine &
                                                                "STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN " & vbNewLine &
                                                                "dmMonHoc e ON e.ID_mon = a.ID_mon LEFT JOIN " & vbNewLine &
                                                                "dmPhongHoc f ON f.ID_phong = b.ID_phong LEFT JOIN " & vbNewLine &
                                                                "PLAN_GiaoVien gv1 ON b.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN " & vbNewLine &
                                                                "PLAN_GiaoVien gv2 ON b.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN" & vbNewLine &
                                                                "STU_DanhSach ds ON ds.ID_sv = d.ID_sv LEFT JOIN" & vbNewLine &
                                                                "STU_Lop l ON l.ID_lop = ds.ID_lop LEFT JOIN" & vbNewLine &
                                                                "dmKhoa k ON l.ID_khoa = k.ID_khoa LEFT JOIN" & vbNewLine &
                                                                "dmHe h ON h.ID_he = l.ID_he LEFT JOIN" & vbNewLine &
                                                                "TCT_KyHieuGioThi kht ON b.Tu_tiet = kht.Tu_tiet AND b.So_tiet = kht.So_tiet LEFT JOIN" & vbNewLine &
                                                                "TCT_DotThi_Phong tctp ON b.ID_dot_thi_phong = tctp.ID_dot_thi_phong" & vbNewLine &
                                                                "WHERE b.ID_phong_thi = " & dr("ID_phong_thi") & IIf(tgInLocBoSinhVienGhiChuThi.Checked, " AND ISNULL(c.Ghi_chu_thi,'') = ''", "") & IIf(strChiTietThi <> "", " AND c.ID_ds_thi IN (" & strChiTietThi & ")", "") & vbNewLine &
                                                                "ORDER BY CONVERT(INT,c.So_bao_danh)", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    Dim tieude As String = "LỊCH THI CHÍNH THỨC" & " HỌC KỲ " & luHocKy.EditValue & " NĂM HỌC " & luNamHoc.Text
                    AddTieuDe(dtSV, "")
                    AddTieuDe(dtSV, "Tieu_de1", "DANH SÁCH THI KẾT THÚC HỌC PHẦN")
                    ' Tieu_de2 shows the semester through ConvertToRoman, while the query's own
                    ' Tieu_de column keeps the stored semester number.
                    AddTieuDe(dtSV, "Tieu_de2", "HỌC KỲ " & ConvertToRoman(luHocKy.EditValue) & " NĂM HỌC " & luNamHoc.Text)
                    ' Each room is rendered on its own, and its pages are appended to the combined
                    ' report. A room with no students still goes through CreateDocument.
                    Dim rpt As New rptBELTAREX_DanhSachDuThiKetThucHocPhan(dtSV)
                    rpt.CreateDocument()
                    report.Pages.AddRange(rpt.Pages)
                Next
                SplashScreenManager.CloseForm(False)
                ' Numbering runs across all the appended pages instead of restarting for each
                ' room.
                report.PrintingSystem.ContinuousPageNumbering = True
                PrintXtraReport(report)

            Else
                Thongbao("Bạn chưa chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' Any failure, from SQL, conversion or rendering, ends the whole run, and only the
            ' message is shown.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' False means closing an already closed wait form does not throw, so this repeat close
            ' after the earlier one is harmless.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the semester and year lookups. It does nothing until mLoad is set. Any failure,
    ''' such as an empty semester making CInt throw, leaves the round list and the globals unchanged
    ''' and shows the error message.
    ''' </summary>
    Private Sub luHocKy_EditValueChanged(sender As Object, e As EventArgs) Handles luHocKy.EditValueChanged, luNamHoc.EditValueChanged
        Try
            If mLoad Then
                Dim dtDotThi As DataTable
                ' These three user names are matched case-insensitively and see every round of the
                ' term. Other users go through the scoped query.
                If "supportuser,admin,schooladmin".Split(",").Contains(gobjUser.UserName.ToLower) Then
                    dtDotThi = Connect.SelectTable("Select ID_dot_thi, CONCAT(N'Đợt ',Ten_dot, ': ', CONVERT(NVARCHAR(50),Tu_ngay, 103),'-',CONVERT(NVARCHAR(50),Den_ngay, 103)) as Ten_dot, " & vbNewLine &
                                                   "Ten_dot As Dot_thi, Mo_ta, Tu_ngay, Den_ngay, Lan_thi " & vbNewLine &
                                                   "FROM TCT_DotThi WHERE Hoc_ky = " & CInt(luHocKy.EditValue) & " AND Nam_hoc = '" & luNamHoc.Text.Replace("'", "''") & "'", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Else
                    ' A round is listed if the user created it or if the user's ID appears in its
                    ' comma-separated ID_cb_pham_vi. For example, user 15 sees a round whose scope
                    ' is "3,15,22". Quotes in text values are doubled before they are
                    ' concatenated.
                    dtDotThi = Connect.SelectTable("SELECT ID_dot_thi, CONCAT(N'Đợt ',Ten_dot, ': ', CONVERT(NVARCHAR(50),Tu_ngay, 103),'-',CONVERT(NVARCHAR(50),Den_ngay, 103)) as Ten_dot, " & vbNewLine &
                                                   "Ten_dot As Dot_thi, Mo_ta, Tu_ngay, Den_ngay, Lan_thi " & vbNewLine &
                                                   "FROM TCT_DotThi WHERE Hoc_ky = " & CInt(luHocKy.EditValue) & " AND Nam_hoc = '" & luNamHoc.Text.Replace("'", "''") & "' AND (ID_cb_tao = '" & CStr(gobjUser.UserID).Replace("'", "''") & "' OR ( '" & CStr(gobjUser.UserID).Replace("'", "''") & "' IN (SELECT ID_ FROM dbo.SplitString(ID_cb_pham_vi,','))))", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                End If
                ' The round list is bound before the subject list is reloaded, and the globals are
                ' written last, only after both steps succeed.
                luDot.Properties.DataSource = dtDotThi
                LoadDanhSachMon()
                getGlobalHocKy = luHocKy.EditValue
                getGlobalNamHoc = luNamHoc.EditValue
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnInDanhSachDuThiKetThucHocPhan_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnInDanhSachDuThiKetThucHocPhan.ItemClick
        Try
            ' In design mode the report designer opens on an empty report, and nothing is queried
            ' or printed.
            If gAllowDesign Then
                DesignXtraReport(New rptDanhSachDuThiKetThucHocPhan())
                Return
            End If

            Dim _dtSV As DataTable = GetChonGirdView(grvDanhSach)
            If _dtSV.Rows.Count > 0 Then
                Dim isKhong_hien_thi_SBD As Boolean = False
                ' The InputBox text is converted to Boolean, so "1" (the default) hides the
                ' candidate number column and "0" shows it. Cancelling returns an empty string,
                ' which fails to convert, and the Catch shows the message before any wait form
                ' opens.
                If gMa_truong = "PRITELIX" Then isKhong_hien_thi_SBD = InputBox(vbNewLine & "[0]. Nhập 0 để hiển thị" & vbNewLine & "[1]. Nhập 1 để không hiển thị", "CHỌN HIỂN THỊ CỘT SỐ BÁO DANH:", 1, -1, -1)

                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                Dim strPhongThi As String = ""
                ' As in the BELTAREX handler, only a single ticked exam narrows the list to its
                ' ticked rooms; detail rows are not filtered here.
                If _dtSV.Rows.Count = 1 Then
                    grvDanhSachPhong.CloseEditor()
                    strPhongThi = GetTableList(GetChonGirdView(grvDanhSachPhong), "ID_phong_thi")
                End If

                ' Unlike the merged report, rooms are ordered only by exam date and room date, not
                ' by room name.
                Dim _dtGV As DataTable = Connect.SelectTable("SELECT a.ID_mon, b.ID_phong_thi FROM MARK_TochucThi_TC a JOIN MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main WHERE a.ID_thi IN (" & GetTableList(_dtSV, "ID_thi") & ") " & IIf(strPhongThi <> "", " AND b.ID_phong_thi IN (" & strPhongThi & ")", "") & " ORDER BY a.Ngay_thi, b.Ngay_thi", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim dic As New Dictionary(Of String, DataTable)
                Dim _tbl_Key As New DataTable
                _tbl_Key.Columns.Add("Key")

                Dim strOrderBy As String = " CONVERT(INT,c.So_bao_danh)"
                ' The position of the chosen text in the combo items picks the ORDER BY. A value
                ' not found there gives -1, which leaves the numeric candidate number order.
                Select Case cmbSapXepTheo.Items.IndexOf(btnSapXepTheo.EditValue)
                    Case 0
                        strOrderBy = " CONVERT(INT,c.So_bao_danh)"

                    Case 1
                        strOrderBy = " d.Ma_sv"

                    Case 2
                        ' Sorts by class, then by the first letter of the given name, the given
                        ' name and the full name, so students are alphabetical by given name
                        ' within each class.
                        strOrderBy = " l.Ten_lop, Left(dbo.getName(d.Ho_ten), 1), dbo.getName(d.Ho_ten), d.Ho_ten "


                    Case 3
                        strOrderBy = " Left(dbo.getName(d.Ho_ten), 1), dbo.getName(d.Ho_ten), d.Ho_ten"

                End Select

                For Each dr As DataRow In _dtGV.Rows
                    Dim ID_mon As Integer = dr("ID_mon")
                    ' {0} is the room ID and {1} is the chosen ORDER BY clause. The note filter is
                    ' appended to the format string before formatting, and it contains no braces.
                    Dim dtDanhSach As DataTable = Connect.SelectTable(String.Format("SELECT a.Hoc_ky, a.Nam_hoc, e.Ky_hieu, e.Ten_mon, a.Lan_thi, a.Dot_thi, CONCAT(f.So_phong, '/' , b.Ten_phong) So_phong, b.Ngay_thi, b.Gio_thi, 
c.So_bao_danh, c.So_phach, c.Ghi_chu_thi, d.ID_sv, d.Ma_sv, dbo.getHODEM(d.Ho_ten) As Ho_dem, dbo.getName(d.Ho_ten) As Ten, d.Ho_ten, d.Ngay_sinh,
ISNULL((SELECT TOP 1 So_tin_chi FROM PLAN_MonTinChi_TC WHERE ID_mon = a.ID_mon AND Ky_dang_ky = a.Ky_dang_ky),0) AS So_hoc_trinh, l.Ten_lop, 
ISNULL(gv1.Ho_ten,'......................') AS Ho_ten_cb_coi_thi1, 
ISNULL(gv2.Ho_ten,'......................') AS Ho_ten_cb_coi_thi2, i.Ten_ca AS Ca_thi, k.Ky_hieu AS Ten_loai_doi_tuong 
FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN 
MARK_TochucThiChiTiet_TC c ON c.ID_phong_thi = b.ID_phong_thi And a.ID_thi = c.ID_thi JOIN 
STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN 
dmMonHoc e ON e.ID_mon = a.ID_mon LEFT JOIN 
dmPhongHoc f ON f.ID_phong = b.ID_phong LEFT JOIN 
PLAN_GiaoVien gv1 ON b.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN 
PLAN_GiaoVien gv2 ON b.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN 
STU_DanhSach ds ON ds.ID_sv = d.ID_sv LEFT JOIN 
STU_Lop l ON l.ID_lop = ds.ID_lop LEFT JOIN 
dbo.dmGioThi h ON h.Tiet = b.Tu_tiet LEFT JOIN 
dbo.dmCaHoc i ON h.Ca = i.Ca LEFT JOIN 
dbo.TCT_PhanLoaiDoiTuongThi k ON k.ID_loai_doi_tuong_thi = c.ID_loai_doi_tuong_thi 
WHERE b.ID_phong_thi = {0} " & IIf(tgInLocBoSinhVienGhiChuThi.Checked, " And ISNULL(c.Ghi_chu_thi,'') = ''", "") & vbNewLine & "ORDER BY {1}", dr("ID_phong_thi"), strOrderBy), False, CacheConnect.CacheExpiryTime.FiveMinutes)

                    ' These blank labels are kept when the room has no students, so the header
                    ' still prints with empty fields.
                    Dim thoiGianThi As String = "Ngày thi:          Ca thi:          Thời gian:          Phòng thi:          Đợt:"
                    ' The header takes its date, session, time, room and round from the first row.
                    ' The date is parsed back from text with CDate and printed as dd/MM/yyyy.
                    If dtDanhSach.Rows.Count > 0 Then thoiGianThi = String.Format("Ngày thi:{0}     Ca thi:{1}     Thời gian:{2}     Phòng thi:{3}     Đợt:{4}", CDate(dtDanhSach.Rows(0)("Ngay_thi").ToString()).ToString("dd/MM/yyyy"), dtDanhSach.Rows(0)("Ca_thi").ToString(), dtDanhSach.Rows(0)("Gio_thi").ToString(), dtDanhSach.Rows(0)("So_phong").ToString(), dtDanhSach.Rows(0)("Dot_thi").ToString())
                    AddTieuDe(dtDanhSach, "")
                    ' The SBD choice made once before the loop is passed to every room's table.
                    AddTieuDe(dtDanhSach, "isKhong_hien_thi_SBD", isKhong_hien_thi_SBD)
                    AddTieuDe(dtDanhSach, "Tieu_de1", "DANH SÁCH SINH VIÊN DỰ THI KẾT THÚC HỌC PHẦN")
                    AddTieuDe(dtDanhSach, "Tieu_de2", String.Format("Học kỳ: {0} Năm học: {1}", luHocKy.EditValue, luNamHoc.Text))
                    AddTieuDe(dtDanhSach, "Tieu_de3", thoiGianThi)
                    ' The key table keeps the room order of the query, and the dictionary maps
                    ' each key to that room's table. Dictionary.Add throws if a room ID comes
                    ' twice, and that would end the run in the Catch.
                    _tbl_Key.Rows.Add(dr("ID_phong_thi").ToString())
                    dic.Add(dr("ID_phong_thi").ToString(), dtDanhSach)
                Next

                SplashScreenManager.CloseForm(False)

                ' The master report receives the ordered keys and the per-room tables together, so
                ' each room's list comes from the dictionary entry under its key.
                Dim rpt As New rptDanhSachDuThiKetThucHocPhan_MainReport(_tbl_Key, dic)
                PrintXtraReport(rpt)
            Else
                Thongbao("Bạn chưa chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

End Class
