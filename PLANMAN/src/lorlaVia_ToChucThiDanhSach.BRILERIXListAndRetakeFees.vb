' Two toolbar handlers on the exam-organisation form. The first prints candidate lists: it reads
' the ticked exams, narrows them to the ticked rooms when only one exam is ticked, and loads each
' room's students into a dictionary keyed by room ID. It then passes that dictionary, with a key
' table in room order, to the main report. The second rewrites the exam remarks of retake students
' in each ticked exam. It strips the "NHPHL" marker, then sets or clears it for each student
' depending on whether a retake-fee receipt is found up to the entered date. Both handlers show
' the wait form and close it again in Finally.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen
Imports ESSUtility

Partial Public Class lorlaVia_ToChucThiDanhSach
    Inherits System.Windows.Forms.Form

    Private Sub btnBRILERIX_DanhSachDuThi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnBRILERIX_DanhSachDuThi.ItemClick
        Try
            Dim dataTable1 As DataTable = GetChonGirdView(grvDanhSach)
            If dataTable1.Rows.Count > 0 Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

                ' This stays empty unless exactly one exam is ticked, because the room grid lists
                ' the rooms of that one exam. Empty means every room of the ticked exams.
                Dim strID_phong_thi = ""

                If dataTable1.Rows.Count = 1 Then
                    ' Commits a pending checkbox edit so the room just ticked counts as selected.
                    grvDanhSachPhong.CloseEditor()
                    strID_phong_thi = GetTableList(GetChonGirdView(grvDanhSachPhong), "ID_phong_thi")
                End If

                ' One row per exam room, and this order becomes the order of the room lists in the
                ' main report.
                Dim dtMon As DataTable = ESSConnect.Connect.SelectTable($"SELECT a.ID_mon, b.ID_phong_thi FROM MARK_TochucThi_TC a JOIN MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main WHERE a.ID_thi IN ({GetTableList(dataTable1, "ID_thi")}) " & IIf(strID_phong_thi <> "", " AND b.ID_phong_thi IN (" + strID_phong_thi + ")", "") & vbCrLf & "ORDER BY a.Ngay_thi, b.Ngay_thi, b.Ten_phong", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim dictSource As New Dictionary(Of String, DataTable)


                ' Holds one room ID key per room in dtMon order, and the main report pairs each
                ' key with its table in dictSource.
                Dim dtFilePath As New DataTable
                dtFilePath.Columns.Add("Key")

                For Each r As DataRow In dtMon.Rows

                    Dim id_mon As Integer = r("ID_mon")
                    ' With the toggle on, students with any exam remark are left out, and a null
                    ' remark counts as none. CONVERT(INT, So_bao_danh) sorts 10 after 9. A
                    ' non-numeric candidate number makes the query fail, and the Catch shows the
                    ' error. A room with no matching students still gets an empty table.
                    Dim dtds As DataTable =
                    ESSConnect.Connect.SelectTable($"SELECT a.Hoc_ky, a.Nam_hoc, CONCAT(N'HỌC KỲ ', a.Hoc_ky, N' NĂM HỌC ', a.Nam_hoc) AS Tieu_de, e.Ky_hieu, e.Ten_mon, a.Lan_thi, f.So_phong, b.Ngay_thi, b.Gio_thi, 
c.So_bao_danh, c.Ghi_chu_thi, d.ID_sv, d.Ma_sv, d.Ho_ten, dbo.getHODEM(d.Ho_ten) As Ho_dem, dbo.getName(d.Ho_ten) As Ten, d.Ho_ten, d.Ngay_sinh, 
ISNULL((SELECT TOP 1 So_tin_chi FROM PLAN_MonTinChi_TC WHERE ID_mon = a.ID_mon AND Ky_dang_ky = a.Ky_dang_ky),0) AS So_hoc_trinh, l.Ten_lop, k.Ten_khoa, l.Khoa_hoc, h.Ma_he, 
ISNULL(gv1.Ho_ten,'......................') AS Ho_ten_cb_coi_thi1, 
ISNULL(gv2.Ho_ten,'......................') AS Ho_ten_cb_coi_thi2 
FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN 
MARK_TochucThiChiTiet_TC c ON c.ID_phong_thi = b.ID_phong_thi AND a.ID_thi = c.ID_thi JOIN 
STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN 
dmMonHoc e ON e.ID_mon = a.ID_mon LEFT JOIN 
dmPhongHoc f ON f.ID_phong = b.ID_phong LEFT JOIN 
PLAN_GiaoVien gv1 ON b.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN 
PLAN_GiaoVien gv2 ON b.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN
STU_DanhSach ds ON ds.ID_sv = d.ID_sv LEFT JOIN
STU_Lop l ON l.ID_lop = ds.ID_lop LEFT JOIN
dmKhoa k ON l.ID_khoa = k.ID_khoa LEFT JOIN
dmHe h ON h.ID_he = l.ID_he 
WHERE b.ID_phong_thi = {r("ID_phong_thi")}{IIf(tgInLocBoSinhVienGhiChuThi.Checked = True, " AND ISNULL(c.Ghi_chu_thi,'') = ''", "")}
ORDER BY CONVERT(INT,c.So_bao_danh)", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                    dtFilePath.Rows.Add(r("ID_phong_thi"))
                    ' Keys are the room ID as text. A repeated room ID would make Add throw, and
                    ' the whole print is then abandoned through the Catch.
                    dictSource.Add(CStr(r("ID_phong_thi")), dtds)
                Next

                ' The wait form is closed before the preview opens. The False argument lets the
                ' second CloseForm in Finally run without throwing when the form is already
                ' closed.
                SplashScreenManager.CloseForm(False)
                Dim report = New rptBRILERIX_DanhSachDuThiKetThucHocPhan_MainReport(dtFilePath, dictSource, False)
                PrintXtraReport(report)
            Else
                Thongbao("Bạn chưa chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub btnQuetGhiChuThi_hocphihoclai_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnQuetGhiChuThi_hocphihoclai.ItemClick
        Try
            Dim dtThi As DataTable = GetChonGirdView(grvDanhSach)

            If dtThi.Rows.Count = 0 Then
                Thongbao("Chưa chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' Choosing No leaves every remark unchanged.
            If MessageBox.Show("Xác nhận quét thông học phí học lại để lấy ghi chú thi. Ghi chú có thể đè vào dữ liệu ghi chú đang có. Xác nhận tiếp tục ??", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            Dim ngay = InputBox("Nhập ngày cần lấy thông tin học phí", "Nhập", Date.Now.ToShortDateString())
            ' Cancel returns an empty string, which IsDate rejects, so nothing runs. The text is
            ' parsed with the current culture, which is also the culture of the default shown.
            If Not IsDate(ngay) Then Exit Sub

            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            Dim Lan_thi = 1
            ' Lan_thi is 1 unless a round is selected in luDot, in which case it is read from that
            ' round's Lan_thi. Only when it is 1 are a student's other remarks kept next to the
            ' marker below.
            If IsNumeric(luDot.EditValue) Then Lan_thi = luDot.GetSelectedDataRow("Lan_thi")
            For i = 0 To dtThi.Rows.Count - 1
                SplashScreenManager.Default.SetWaitFormCaption("Môn " + CStr(i + 1) + "/" + CStr(dtThi.Rows.Count))
                Dim r = dtThi.Rows(i)

                Dim dtSVNoHP As DataTable = ESSConnect.Connect.SelectTable($"SELECT * FROM dbo.STU_DanhSachKhongThi WHERE Ly_do_hoc_phi <> '' AND Hoc_ky = {luHocKy.EditValue} AND Nam_hoc = '{luNamHoc.Text.Replace("'", "''")}' 
And ID_mon = {r("ID_mon")} And ID_sv IN 
(
    SELECT ID_sv FROM dbo.MARK_TochucThiChiTiet_TC WHERE ID_thi = {r("ID_thi")} 
)", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

                Dim dt As DataTable
                ' When the entered date is today, every matching receipt counts whatever its
                ' Ngay_thu. Any other date keeps only receipts on or before it, and a typed time
                ' of day makes this comparison false. Both queries read receipt lines with
                ' Thu_chi=1, Huy_phieu=0 and a fee type with Hoc_lai>0 for this subject. They are
                ' limited to students of this exam whose retake registration has
                ' Hoc_phi_theo_hoc_phan>0, Chot_hp=1 and Locked_DuocThu=1.
                If CDate(ngay) = Date.Now.Date Then
                    dt = ESSConnect.Connect.SelectTable("select a.ID_sv,a.ID_bien_lai,a.Hoc_ky,a.Nam_hoc,b.ID_mon_tc ID_mon,b.So_tien from " &
                                                        "ACC_BienLaiThu a " &
                                                        "inner join ACC_BienLaiThuChiTIet b ON a.ID_bien_lai=b.ID_bien_lai " &
                                                        "inner join dmLoaiThuChi c ON b.ID_thu_chi=c.ID_thu_chi " &
                                                        "inner join PLAN_MonTinChi_TC mtc ON b.ID_mon_tc=mtc.ID_mon_tc " &
                                                        "where Hoc_ky=" & luHocKy.EditValue & " and Nam_hoc='" & luNamHoc.Text.Replace("'", "''") & "' and (c.Hoc_lai>0) and a.Thu_chi=1 and Huy_phieu=0 and (mtc.ID_mon=" & r("ID_mon").ToString & ") and " &
                                                        "a.ID_sv IN (select distinct b.ID_sv from " &
                                                        "MARK_TochucThi_TC a " &
                                                        "inner join MARK_TochucThiChiTiet_TC b ON a.ID_thi=b.ID_thi " &
                                                        "inner join STU_DanhSachLopTinChi ds ON b.ID_sv=ds.ID_sv " &
                                                        "inner join PLAN_LopTinChi_TC ltc ON ds.ID_lop_tc=ltc.ID_lop_tc " &
                                                        "inner join PLAN_MonTinChi_TC mtc ON a.ID_mon=mtc.ID_mon and ltc.ID_mon_tc=mtc.ID_mon_tc " &
                                                        "where ID_loai_doi_tuong_thi=0 and ds.Hoc_phi_theo_hoc_phan>0 and ds.Chot_hp=1 and ds.Locked_DuocThu=1 and Hoc_lai>0 and a.ID_thi=" & r("ID_thi").ToString() & ")", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                Else
                    Try
                        dt = ESSConnect.Connect.SelectTable("select a.ID_sv,a.ID_bien_lai,a.Hoc_ky,a.Nam_hoc,b.ID_mon_tc ID_mon,b.So_tien from " &
                                                        "ACC_BienLaiThu a " &
                                                        "inner join ACC_BienLaiThuChiTIet b ON a.ID_bien_lai=b.ID_bien_lai " &
                                                        "inner join dmLoaiThuChi c ON b.ID_thu_chi=c.ID_thu_chi " &
                                                        "inner join PLAN_MonTinChi_TC mtc ON b.ID_mon_tc=mtc.ID_mon_tc " &
                                                        "where a.Ngay_thu <='" & CDate(ngay).ToString("yyyy-MM-dd") & "' and Hoc_ky=" & luHocKy.EditValue & " and Nam_hoc='" & luNamHoc.Text.Replace("'", "''") & "' and a.Thu_chi=1 and (c.Hoc_lai>0) and Huy_phieu=0 and (mtc.ID_mon=" & r("ID_mon").ToString & ") and " &
                                                        "a.ID_sv IN (select distinct b.ID_sv from " &
                                                        "MARK_TochucThi_TC a " &
                                                        "inner join MARK_TochucThiChiTiet_TC b ON a.ID_thi=b.ID_thi " &
                                                        "inner join STU_DanhSachLopTinChi ds ON b.ID_sv=ds.ID_sv " &
                                                        "inner join PLAN_LopTinChi_TC ltc ON ds.ID_lop_tc=ltc.ID_lop_tc " &
                                                        "inner join PLAN_MonTinChi_TC mtc ON a.ID_mon=mtc.ID_mon and ltc.ID_mon_tc=mtc.ID_mon_tc " &
                                                        "where ID_loai_doi_tuong_thi=0 and ds.Hoc_phi_theo_hoc_phan>0 and ds.Chot_hp=1 and ds.Locked_DuocThu=1 and Hoc_lai>0 and a.ID_thi=" & r("ID_thi").ToString() & ")", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                    Catch ex As Exception
                        Throw
                    End Try
                End If
                ' Selects every retake registration in this exam with Duyet=1, Huy_dang_ky=0 and
                ' ID_loai_doi_tuong_thi=0, with no fee conditions. DISTINCT merges the rows that
                ' repeat when a student is in several class lists.
                Dim dtTemp As DataTable = ESSConnect.Connect.SelectTable("select distinct ID_ds_thi, b.ID_sv, Ghi_chu_thi from " &
                                                                         "MARK_TochucThi_TC a " &
                                                                         "inner join MARK_TochucThiChiTiet_TC b ON a.ID_thi=b.ID_thi " &
                                                                         "inner join STU_DanhSachLopTinChi ds ON b.ID_sv=ds.ID_sv " &
                                                                         "inner join PLAN_LopTinChi_TC ltc ON ds.ID_lop_tc=ltc.ID_lop_tc " &
                                                                         "inner join PLAN_MonTinChi_TC mtc ON a.ID_mon=mtc.ID_mon and ltc.ID_mon_tc=mtc.ID_mon_tc " &
                                                                         "where ID_loai_doi_tuong_thi=0 and Hoc_lai>0 and ds.Duyet=1 and ds.Huy_dang_ky=0  and a.ID_thi=" & r("ID_thi").ToString(), False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

                For j = 0 To dtTemp.Rows.Count - 1
                    Dim Ghi_chu_thi As String = dtTemp.Rows(j)("Ghi_chu_thi").ToString()
                    ' First pass: every NHPHL is removed from the remark, so "ABC, NHPHL" becomes
                    ' "ABC, " and is written back. A result of only " ", "," or ", " is written as
                    ' empty.
                    Ghi_chu_thi = Ghi_chu_thi.ToString.Replace("NHPHL", "")
                    If Ghi_chu_thi <> "" Then
                        If Ghi_chu_thi = " " Or Ghi_chu_thi = ", " Or Ghi_chu_thi = "," Then
                            Ghi_chu_thi = ""
                        End If
                        ESSConnect.Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET Ghi_chu_thi = N'" & Ghi_chu_thi.Replace("'", "''") & "' WHERE ID_ds_thi =" & dtTemp.Rows(j)("ID_ds_thi"))

                    End If
                Next
                ' Selects the same rows as dtTemp, narrowed to registrations with
                ' Hoc_phi_theo_hoc_phan>0, Chot_hp=1 and Locked_DuocThu=1. Only these students get
                ' the marker set or cleared below.
                Dim dtTemp2 As DataTable = ESSConnect.Connect.SelectTable("select distinct ID_ds_thi, b.ID_sv, Ghi_chu_thi from " &
                                                                         "MARK_TochucThi_TC a " &
                                                                         "inner join MARK_TochucThiChiTiet_TC b ON a.ID_thi=b.ID_thi " &
                                                                         "inner join STU_DanhSachLopTinChi ds ON b.ID_sv=ds.ID_sv " &
                                                                         "inner join PLAN_LopTinChi_TC ltc ON ds.ID_lop_tc=ltc.ID_lop_tc " &
                                                                         "inner join PLAN_MonTinChi_TC mtc ON a.ID_mon=mtc.ID_mon and ltc.ID_mon_tc=mtc.ID_mon_tc " &
                                                                         "where ID_loai_doi_tuong_thi=0 and ds.Hoc_phi_theo_hoc_phan>0 and ds.Chot_hp=1 and ds.Locked_DuocThu=1 and Hoc_lai>0 " &
                                                                         "and ds.Duyet=1 and ds.Huy_dang_ky=0  and a.ID_thi=" & r("ID_thi").ToString(), False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

                Dim Ghi_chu_thi1 As String = ""
                For j = 0 To dtTemp2.Rows.Count - 1

                    SplashScreenManager.Default.SetWaitFormDescription("Sinh viên " + CStr(j + 1) + "/" + CStr(dtTemp2.Rows.Count))
                    ' Reset for each row so one student's remark never carries over to the next.
                    Ghi_chu_thi1 = ""
                    Dim row = dtTemp2.Rows(j)
                    If row("ID_sv") = "157ADCD8-AB6A-41F0-937B-846F82BCF8EF" Then
                        row("ID_sv") = "157ADCD8-AB6A-41F0-937B-846F82BCF8EF"
                    End If

                    ' A match means at least one qualifying retake-fee receipt was found for this
                    ' student.
                    Dim rowDsHoc_phi() = dt.Select("ID_sv = '" & row("ID_sv") & "'")
                    If rowDsHoc_phi.Length = 0 Then
                        Dim rowHocLai() = dtTemp2.Select("ID_sv = '" & row("ID_sv") & "'")
                        ' The remark comes from the student's first dtTemp2 row, which may be
                        ' another ID_ds_thi when the student has several. For example, "ABC,
                        ' NHPHL" trims and strips to "ABC, ", TrimEnd gives "ABC", and "ABC,NHPHL"
                        ' is written. An empty remark becomes "NHPHL".
                        If rowHocLai.Length > 0 And Lan_thi = 1 Then
                            Ghi_chu_thi1 = rowHocLai(0)("Ghi_chu_thi").ToString.Trim.Replace("NHPHL", "").TrimEnd(","c, " "c)
                            Ghi_chu_thi1 = If(Ghi_chu_thi1 = "", "NHPHL", Ghi_chu_thi1 & ",NHPHL")
                        Else
                            ' When Lan_thi is not 1, the existing remark is replaced by the marker
                            ' alone.
                            Ghi_chu_thi1 = "NHPHL"
                        End If

                        If Ghi_chu_thi1.Trim <> "" Then
                            ESSConnect.Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET Ghi_chu_thi = N'" & Ghi_chu_thi1.Replace("'", "''") & "' WHERE ID_ds_thi =" & row("ID_ds_thi"))
                        End If
                    Else
                        ' With a receipt found and Lan_thi equal to 1, the marker is stripped and
                        ' the rest is kept, so "ABC,NHPHL" becomes "ABC,". Otherwise, or when the
                        ' remark is blank, the remark is written as empty.
                        Dim rowHocLai() = dtTemp2.Select("ID_sv = '" & row("ID_sv") & "'")
                        If rowHocLai.Length > 0 And Lan_thi = 1 Then
                            If rowHocLai(0)("Ghi_chu_thi").ToString.Trim <> "" Then
                                Ghi_chu_thi1 = rowHocLai(0)("Ghi_chu_thi").ToString.Trim.Replace("NHPHL", "")
                            End If
                        End If

                        ESSConnect.Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET Ghi_chu_thi = N'" & Ghi_chu_thi1.Replace("'", "''") & "' WHERE ID_ds_thi =" & row("ID_ds_thi"))
                    End If
                Next
            Next

            ' Reached only after every ticked exam has been processed. An error ends the loop
            ' through the Catch, and updates already sent for earlier rows are not undone here.
            SplashScreenManager.CloseForm(False)
            MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

End Class
