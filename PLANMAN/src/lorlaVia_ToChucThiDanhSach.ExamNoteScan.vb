' Rewrites the exam note (Ghi_chu_thi) of each student row in MARK_TochucThiChiTiet_TC for every
' exam selected in grvDanhSach, using fee-debt and exam-absence data. The handler asks for
' confirmation and a date, then runs two passes for each subject. The first pass builds a
' comma-separated note from ACC_DanhSachNoHocPhiDuocThi, the fee balances and
' STU_DanhSachKhongThi, and overwrites the stored note. The second pass rereads those notes for a
' filtered subset of students and adds or removes an NHPHL marker, depending on whether a matching
' receipt exists. The entered date picks live fee tables for today and dated snapshots otherwise,
' while progress is shown on a DevExpress wait form.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.Skins
Imports DevExpress.XtraBars
Imports DevExpress.XtraSplashScreen
Imports ESSConnect

Partial Public Class lorlaVia_ToChucThiDanhSach
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each selected grid row must carry ID_thi and ID_mon, and subjects are processed one after
    ''' another with UPDATEs issued per student. When an exception stops the scan, the UPDATEs
    ''' already issued for earlier subjects and students are not rolled back here.
    ''' </summary>
    Private Sub btnQuetGhiChuThi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnQuetGhiChuThi.ItemClick
        Try
            Dim dtChon = GetChonGirdView(grvDanhSach)
            If dtChon.Rows.Count = 0 Then
                Thongbao("Chưa chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return

            End If

            If MessageBox.Show("Xác nhận quét thông tin điểm, học phí để lấy ghi chú thi. Ghi chú có thể đè vào dữ liệu ghi chú đang có. Xác nhận tiếp tục ??", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Return
            End If
            ' The default is today's short date, so accepting it takes the live-balance branch
            ' below. Cancelling returns an empty string, which IsDate rejects, so the handler ends
            ' before the wait form opens.
            Dim ngay = InputBox("Nhập ngày cần lấy thông tin học phí", "Nhập", DateTime.Now.ToShortDateString())
            If Not IsDate(ngay) Then Return
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            ' Lan stays 1 when luDot holds no numeric batch value; otherwise it comes from the
            ' selected batch row's Lan_thi, and it later decides whether absence reasons go into
            ' the note.
            Dim Lan = 1
            If IsNumeric(luDot.EditValue) Then
                Lan = luDot.GetSelectedDataRow()("Lan_thi")
            End If

            ' Loaded once before the subject loop because it depends only on semester and year.
            ' Students listed here skip the balance check and get their stored Ly_do instead, and
            ' Nam_hoc has its single quotes doubled so the literal stays intact.
            Dim dtNoHocPhiDuocThi = Connect.SelectTable(String.Format("SELECT * FROM ACC_DanhSachNoHocPhiDuocThi WHERE Hoc_ky = {0} AND Nam_hoc = '{1}'", luHocKy.EditValue, luNamHoc.Text.Replace("'", "''")))

            'dt chon
            For i = 0 To dtChon.Rows.Count - 1

                ' The wait form caption counts subjects and its description counts students within
                ' the current subject.
                SplashScreenManager.Default.SetWaitFormCaption("Môn " & i + 1 & "/" & dtChon.Rows.Count)
                Dim r = dtChon.Rows(i)
                ' Absence rows are limited to the current subject and to students registered for
                ' this exam; the format places the subject in {3} and the exam in {2}.
                Dim dtNghi = Connect.SelectTable(String.Format("SELECT * FROM dbo.STU_DanhSachKhongThi WHERE Hoc_ky = {0} AND Nam_hoc = '{1}' 
And ID_mon = {3} And ID_sv IN 
(
    SELECT ID_sv FROM dbo.MARK_TochucThiChiTiet_TC WHERE ID_thi = {2} 
)", luHocKy.EditValue, luNamHoc.Text.Replace("'", "''"), r("ID_thi"), r("ID_mon")))

                Dim dtDiem = Connect.SelectTable("SELECT DISTINCT a.ID_sv, b.ID_thanh_phan, b.Nhom, b.Ty_le_nhom, b.Diem, c.Ten_thanh_phan, c.Ky_hieu, b.Diem, c.Chuyen_can FROM dbo.MARK_Diem_TC a JOIN 
dbo.MARK_DiemThanhPhan_TC b ON b.ID_diem = a.ID_diem JOIN 
dmThanhPhanMon c ON c.ID_thanh_phan = b.ID_thanh_phan 
WHERE b.Hoc_ky_TP = " & luHocKy.EditValue & " AND b.Nam_hoc_TP = '" & luNamHoc.Text.Replace("'", "''") & "' AND a.ID_mon = " & r("ID_mon") & " AND a.ID_sv IN " & vbCrLf &
"( " & vbCrLf &
"   SELECT ID_sv FROM dbo.MARK_TochucThiChiTiet_TC " & vbCrLf &
"   WHERE ID_thi = " & r("ID_thi") & vbCrLf &
")")
                Dim dtHocPhi As DataTable
                ' CDate of the entered text has no time part, so equality with Date.Now.Date holds
                ' only for today's date. For example, accepting the default reads
                ' ACC_TongHopCongNoHocPhi, while yesterday's date reads
                ' ACC_TongHopCongNoHocPhiTheoNgay rows whose Ngay_tong_hop equals that day in
                ' yyyy-MM-dd.
                If CDate(ngay) = Date.Now.Date Then
                    dtHocPhi = Connect.SelectTable("Select * FROM ACC_TongHopCongNoHocPhi WHERE ID_sv In 
( 
   Select ID_sv FROM dbo.MARK_TochucThiChiTiet_TC 
   WHERE ID_thi = " & r("ID_thi") & vbCrLf &
")")
                Else
                    Try
                        dtHocPhi = Connect.SelectTable(String.Format("Select * FROM ACC_TongHopCongNoHocPhiTheoNgay WHERE Ngay_tong_hop = '{0}' AND ID_sv In ", CDate(ngay).ToString("yyyy-MM-dd")) & vbCrLf &
                                                  "( " & vbCrLf &
                                                  "   Select ID_sv FROM dbo.MARK_TochucThiChiTiet_TC " & vbCrLf &
                                                  "   WHERE ID_thi = " & r("ID_thi") & vbCrLf &
                                                  ")")
                        ' Either way control continues at Halt; an empty snapshot just means no
                        ' student of this subject is marked NHP from balances.
                        If dtHocPhi.Rows.Count = 0 Then GoTo Halt

                    Catch ex As Exception
                        ' A failed dated query ends the whole scan with its error message.
                        ' Remaining subjects are skipped, and Finally closes the splash.
                        Throw
                    End Try
                End If
Halt:
                ' dtThi holds every student row of the exam, and the loop below rewrites each one.
                Dim dtThi = Connect.SelectTable("Select ID_ds_thi, ID_sv, Ghi_chu_thi FROM MARK_TochucThiChiTiet_TC WHERE ID_thi = " & r("ID_thi"))
                Dim dtTPMon = dtDiem.DefaultView.ToTable(True, "ID_thanh_phan")
                Dim mess = ""
                For j = 0 To dtThi.Rows.Count - 1
                    SplashScreenManager.Default.SetWaitFormDescription("Sinh viên " & j + 1 & "/" & dtThi.Rows.Count)
                    mess = ""
                    Dim rr = dtThi.Rows(j)
                    If rr("ID_sv") = "D7F45205-6D41-40BB-98F8-DB2121A7DFCC" Then
                        rr("ID_sv") = "D7F45205-6D41-40BB-98F8-DB2121A7DFCC"
                    End If

                    '1. quét thông tin học phí. chưa nộp quét riêng từ kquả thi
                    Dim r0 = dtNoHocPhiDuocThi.Select("ID_sv = '" & rr("ID_sv") & "'").FirstOrDefault()
                    ' A student in the exempt list never gets NHP from balances. Otherwise several
                    ' balance rows for one student still add NHP only once, because the loop exits
                    ' at the first positive Thieu_thua.
                    If IsNothing(r0) Then
                        Dim rChuaNop = dtHocPhi.Select("ID_sv = '" & rr("ID_sv") & "'")
                        If rChuaNop.Length > 0 Then
                            For Each rrr In rChuaNop
                                If CInt(rrr("Thieu_thua")) > 0 Then
                                    mess &= "NHP,"
                                    Exit For
                                End If
                            Next
                        End If
                    Else
                        If Not String.IsNullOrEmpty(r0("Ly_do").ToString()) Then
                            mess &= r0("Ly_do").ToString().Trim & ","
                        End If
                    End If
                    '2.quét thông tin nghỉ thi, nghỉ thi chụp HET mọi lý do kể cả vắng có phép hay ko, lý do gì
                    Dim r1 = dtNghi.Select("ID_sv = '" & rr("ID_sv") & "'")
                    ' Absence reasons are added only for the first attempt (Lan = 1), and only the
                    ' first matching absence row is used.
                    If r1.Length > 0 And Lan = 1 Then
                        mess &= r1(0)("Ly_do") & ","
                    End If

                    ' Every piece appended above ends with a comma, so dropping the last character
                    ' removes exactly that separator; for example "NHP," plus "reason," becomes
                    ' "NHP,reason".
                    If mess.Trim.EndsWith(",") Then
                        mess = mess.Substring(0, mess.Length - 1)
                    End If
                    ' The existing note is replaced, so a student with no debt and no absence ends
                    ' up with an empty note.
                    Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET Ghi_chu_thi = N'" & mess.Replace("'", "''") & "' WHERE ID_ds_thi =" & rr("ID_ds_thi"))

                Next

                'quét lý do thi -> trong ghi chu thi
                Dim dtNgoaiLe = Connect.SelectTable(String.Format("SELECT * FROM dbo.STU_DanhSachKhongThi WHERE Ly_do_hoc_phi <> '' AND Hoc_ky = {0} AND Nam_hoc = '{1}' 
And ID_mon = {3} And ID_sv IN 
(
    SELECT ID_sv FROM dbo.MARK_TochucThiChiTiet_TC WHERE ID_thi = {2} 
)", luHocKy.EditValue, luNamHoc.Text.Replace("'", "''"), r("ID_thi"), r("ID_mon")))

                Dim dtNgoaiLeTheongay As DataTable
                If CDate(ngay) = Date.Now.Date Then
                    ' Gathers receipt lines for this semester, year and subject with Hoc_lai=1
                    ' charge types, Thu_chi=1 and Huy_phieu=0. They are restricted to students of
                    ' this exam who match the same enrollment filters as dtNgoaiLeMarkname, except
                    ' Duyet and Huy_dang_ky.
                    dtNgoaiLeTheongay = Connect.SelectTable("select a.ID_sv,a.ID_bien_lai,a.Hoc_ky,a.Nam_hoc,b.ID_mon_tc ID_mon,b.So_tien from ACC_BienLaiThu a inner join ACC_BienLaiThuChiTIet b ON a.ID_bien_lai=b.ID_bien_lai " &
                             "inner join dmLoaiThuChi c ON b.ID_thu_chi=c.ID_thu_chi " &
                             "inner join PLAN_MonTinChi_TC mtc ON b.ID_mon_tc=mtc.ID_mon_tc " &
                             "where Hoc_ky=" & luHocKy.EditValue & " and Nam_hoc='" & luNamHoc.Text.Replace("'", "''") & "' and (c.Hoc_lai=1) and a.Thu_chi=1 and Huy_phieu=0 and (mtc.ID_mon=" & r("ID_mon").ToString() & ")" &
                             " and a.ID_sv IN " &
                             "(select distinct b.ID_sv from MARK_TochucThi_TC a " &
                             "inner join MARK_TochucThiChiTiet_TC b ON a.ID_thi=b.ID_thi " &
                             "inner join STU_DanhSachLopTinChi ds ON b.ID_sv=ds.ID_sv " &
                             "inner join PLAN_LopTinChi_TC ltc ON ds.ID_lop_tc=ltc.ID_lop_tc " &
                             "inner join PLAN_MonTinChi_TC mtc ON a.ID_mon=mtc.ID_mon and ltc.ID_mon_tc=mtc.ID_mon_tc " &
                             "where ID_loai_doi_tuong_thi=0 and ds.Hoc_phi_theo_hoc_phan>0 and ds.Chot_hp=1 and ds.Locked_DuocThu=1 and Hoc_lai>0 and a.ID_thi=" & r("ID_thi").ToString() & ")")
                Else
                    Try
                        ' The dated branch adds only Ngay_thu <= the entered date, so a receipt
                        ' collected after that date is treated as absent.
                        dtNgoaiLeTheongay = Connect.SelectTable("select a.ID_sv,a.ID_bien_lai,a.Hoc_ky,a.Nam_hoc,b.ID_mon_tc ID_mon,b.So_tien from ACC_BienLaiThu a inner join ACC_BienLaiThuChiTIet b ON a.ID_bien_lai=b.ID_bien_lai " &
                             "inner join dmLoaiThuChi c ON b.ID_thu_chi=c.ID_thu_chi " &
                             "inner join PLAN_MonTinChi_TC mtc ON b.ID_mon_tc=mtc.ID_mon_tc " &
                             "where a.Ngay_thu <='" & CDate(ngay).ToString("yyyy-MM-dd") & "' and Hoc_ky=" & luHocKy.EditValue & " and Nam_hoc='" & luNamHoc.Text.Replace("'", "''") & "' and a.Thu_chi=1 and (c.Hoc_lai=1) and Huy_phieu=0 and (mtc.ID_mon=" & r("ID_mon").ToString() & ")" &
                             " and a.ID_sv IN " &
                             "(select distinct b.ID_sv from MARK_TochucThi_TC a " &
                             "inner join MARK_TochucThiChiTiet_TC b ON a.ID_thi=b.ID_thi " &
                             "inner join STU_DanhSachLopTinChi ds ON b.ID_sv=ds.ID_sv " &
                             "inner join PLAN_LopTinChi_TC ltc ON ds.ID_lop_tc=ltc.ID_lop_tc " &
                             "inner join PLAN_MonTinChi_TC mtc ON a.ID_mon=mtc.ID_mon and ltc.ID_mon_tc=mtc.ID_mon_tc " &
                             "where ID_loai_doi_tuong_thi=0 and ds.Hoc_phi_theo_hoc_phan>0 and ds.Chot_hp=1 and ds.Locked_DuocThu=1 and Hoc_lai>0 and a.ID_thi=" & r("ID_thi").ToString() & ")")
                        ' As with Halt, an empty result still continues at Halt1; every student in
                        ' the next query then lacks a receipt and gets NHPHL.
                        If dtNgoaiLeTheongay.Rows.Count = 0 Then GoTo Halt1
                    Catch ex As Exception
                        Throw
                    End Try
                End If
Halt1:
                ' Runs after the first pass has updated this exam, so Ghi_chu_thi here already
                ' holds the notes just written, and the NHPHL step builds on them.
                Dim dtNgoaiLeMarkname = Connect.SelectTable("select distinct ID_ds_thi, b.ID_sv, Ghi_chu_thi from MARK_TochucThi_TC a " &
                                                "inner join MARK_TochucThiChiTiet_TC b ON a.ID_thi=b.ID_thi " &
                                                "inner join STU_DanhSachLopTinChi ds ON b.ID_sv=ds.ID_sv " &
                                                "inner join PLAN_LopTinChi_TC ltc ON ds.ID_lop_tc=ltc.ID_lop_tc " &
                                                "inner join PLAN_MonTinChi_TC mtc ON a.ID_mon=mtc.ID_mon and ltc.ID_mon_tc=mtc.ID_mon_tc " &
                                                "where ID_loai_doi_tuong_thi=0 and ds.Hoc_phi_theo_hoc_phan>0 and ds.Chot_hp=1 and ds.Locked_DuocThu=1 and Hoc_lai>0 and ds.Duyet=1 and ds.Huy_dang_ky=0  and a.ID_thi=" & r("ID_thi").ToString())

                Dim messNghi = ""
                For j = 0 To dtNgoaiLeMarkname.Rows.Count - 1
                    SplashScreenManager.Default.SetWaitFormDescription("Sinh viên " & j + 1 & "/" & dtNgoaiLeMarkname.Rows.Count)
                    messNghi = ""
                    Dim rr = dtNgoaiLeMarkname.Rows(j)
                    If rr("ID_sv") = "157ADCD8-AB6A-41F0-937B-846F82BCF8EF" Then
                        rr("ID_sv") = "157ADCD8-AB6A-41F0-937B-846F82BCF8EF"
                    End If
                    ' A student with at least one matching receipt line has NHPHL removed from the
                    ' note; one with none gets NHPHL appended.
                    Dim rr0 = dtNgoaiLeTheongay.Select("ID_sv = '" & rr("ID_sv") & "'")
                    If rr0.Length = 0 Then
                        'nếu k có trong bảng bl thì get lại ghi chú cũ lên cho nó nếu có hoặc get toàn bộ cái vô nhưng nếu ghi chú cũ chưa có nhphl thì phải thêm vào đàng sau, nếu có r thì lại get nguyên xi cái mới vô. Làm như vậy sẽ đảm bảo bổ xung được phần nghix h thi vào Depost.
                        Dim ghichuThiCu = dtNgoaiLeMarkname.Select("ID_sv = '" & rr("ID_sv") & "'")
                        If ghichuThiCu.Length > 0 Then
                            ' Any existing NHPHL is stripped before appending, so repeated runs
                            ' keep a single marker. For example, "NHP,NHPHL" becomes "NHP" and
                            ' then "NHP,NHPHL" again.
                            messNghi = ghichuThiCu(0)("Ghi_chu_thi").ToString().Replace("NHPHL", "").TrimEnd(","c, " "c)
                            messNghi = If(messNghi = "", "NHPHL", messNghi & ",NHPHL")
                        Else
                            messNghi = "NHPHL"
                        End If

                        If messNghi <> "" Then
                            If messNghi = " " Or messNghi = ", " Then
                                messNghi = ""
                            End If
                            Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET Ghi_chu_thi = N'" & messNghi.Replace("'", "''") & "' WHERE ID_ds_thi =" & rr("ID_ds_thi"))
                        End If
                    Else
                        Dim rr01 = dtNgoaiLeMarkname.Select("ID_sv = '" & rr("ID_sv") & "'")
                        If rr01.Length > 0 Then
                            If rr01(0)("Ghi_chu_thi").ToString() <> "" Then
                                ' Only the marker text is removed and separators are left, so
                                ' "NHP,NHPHL" becomes "NHP,". A note without NHPHL is written back
                                ' unchanged, and an empty note keeps the "" set at the top of the
                                ' iteration.
                                messNghi = rr01(0)("Ghi_chu_thi").ToString().Replace("NHPHL", "")
                            End If
                        Else
                            messNghi = ""
                        End If


                        ' Clears what is left when NHPHL was the whole note apart from a leading
                        ' space or ", "; for example ", NHPHL" leaves ", " and is written as
                        ' empty.
                        If messNghi = " " Or messNghi = ", " Then
                            messNghi = ""
                        End If

                        Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET Ghi_chu_thi = N'" & messNghi.Replace("'", "''") & "' WHERE ID_ds_thi =" & rr("ID_ds_thi"))

                    End If
                Next
            Next
            SplashScreenManager.CloseForm(False)
            MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' Any exception, including one rethrown from a dated query, ends the scan here and its
            ' message is shown to the user.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' CloseForm(False) does not throw when no wait form is open, so this covers the early
            ' returns before ShowForm and the second close after the normal completion path.
            SplashScreenManager.CloseForm(False)
        End Try



    End Sub
End Class
