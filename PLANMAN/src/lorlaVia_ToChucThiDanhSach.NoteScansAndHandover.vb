' Rewrites the exam-note column of exam detail rows and prints exam handover minutes for the exams
' ticked in the grid grvDanhSach. Each handler reads the ticked rows through GetChonGirdView,
' takes the term and year from luHocKy and luNamHoc, and shows a wait form while it works. The two
' scan handlers load lookup tables once per subject and then send one UPDATE for each student of
' that exam. That UPDATE replaces the stored note, so a student with no reason found ends with an
' empty note. The print handler builds one row per exam room and passes it to the report.
Imports DevExpress.XtraSplashScreen
Imports ESSConnect

Partial Public Class lorlaVia_ToChucThiDanhSach
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the note from the non-exam list only. The note is written only on the first exam
    ''' attempt, or when no numeric attempt is chosen in luDot. On any later attempt, every student
    ''' of the exam gets an empty note.
    ''' </summary>
    Private Sub btnQuetGhiChuThi_HocTap_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnQuetGhiChuThi_HocTap.ItemClick
        Try
            ' Only ticked rows are processed, and each one must carry ID_thi and ID_mon for the
            ' queries below.
            Dim dtChonMonThi As DataTable = GetChonGirdView(grvDanhSach)
            If dtChonMonThi.Rows.Count = 0 Then
                Thongbao("Chưa chọn môn nào", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            Dim hRs As DialogResult = MessageBox.Show("Xác nhận quét thông tin điểm, học phí để lấy ghi chú thi. Ghi chú có thể đè vào dữ liệu ghi chú đang có. Xác nhận tiếp tục ??", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            ' vbNo and DialogResult.No share the value 7, so this comparison matches the
            ' MessageBox reply.
            If hRs = vbNo Then
                Return
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            ' Defaults to the first attempt. The value is replaced only when luDot holds a number,
            ' and then it comes from the Lan_thi field of the selected lookup row.
            Dim idxDot As Integer = 1
            If IsNumeric(luDot.EditValue) Then
                idxDot = luDot.GetSelectedDataRow("Lan_thi")
            End If
            For j = 0 To dtChonMonThi.Rows.Count - 1
                SplashScreenManager.Default.SetWaitFormCaption("Môn " & (j + 1) & "/" & dtChonMonThi.Rows.Count)
                Dim mRow As DataRow = dtChonMonThi.Rows(j)
                ' Limits the non-exam list to this subject and to students enrolled in this exam.
                ' The placeholders are ordered term {0}, year {1}, exam {2}, subject {3}. Quotes
                ' in the year text are doubled before it goes into the SQL literal.
                Dim dtKhongThi As DataTable = Connect.SelectTable(String.Format("SELECT * FROM dbo.STU_DanhSachKhongThi WHERE Hoc_ky = {0} AND Nam_hoc = '{1}' 
And ID_mon = {3} And ID_sv IN 
(
    SELECT ID_sv FROM dbo.MARK_TochucThiChiTiet_TC WHERE ID_thi = {2} 
)", luHocKy.EditValue, luNamHoc.Text.Replace("'", "''"), mRow("ID_thi"), mRow("ID_mon")))
                Dim dtDiem As DataTable = Connect.SelectTable("SELECT DISTINCT a.ID_sv, b.ID_thanh_phan, b.Nhom, b.Ty_le_nhom, b.Diem, c.Ten_thanh_phan, c.Ky_hieu, b.Diem, c.Chuyen_can FROM dbo.MARK_Diem_TC a JOIN 
dbo.MARK_DiemThanhPhan_TC b ON b.ID_diem = a.ID_diem JOIN 
dmThanhPhanMon c ON c.ID_thanh_phan = b.ID_thanh_phan 
WHERE b.Hoc_ky_TP = " & luHocKy.EditValue & " AND b.Nam_hoc_TP = '" & luNamHoc.Text.Replace("'", "''") & "' AND a.ID_mon = " & mRow("ID_mon") & " AND a.ID_sv IN " & vbNewLine &
"( " & vbNewLine &
"   SELECT ID_sv FROM dbo.MARK_TochucThiChiTiet_TC " & vbNewLine &
"   WHERE ID_thi = " & mRow("ID_thi") & vbNewLine &
")")
                ' Lists every student row of the exam, and each one gets its note overwritten
                ' below.
                Dim dtSVPhong As DataTable = Connect.SelectTable("SELECT ID_ds_thi, ID_sv, Ghi_chu_thi FROM MARK_TochucThiChiTiet_TC WHERE ID_thi = " & mRow("ID_thi"))
                Dim dtThanhPhanThem As DataTable = dtDiem.DefaultView.ToTable(True, "ID_thanh_phan")
                Dim strGhiChu As String = ""
                For i = 0 To dtSVPhong.Rows.Count - 1
                    SplashScreenManager.Default.SetWaitFormDescription("Sinh viên " & (i + 1) & "/" & dtSVPhong.Rows.Count)
                    ' Resets the note for each student so that reasons from the previous student
                    ' are not carried over.
                    strGhiChu = ""
                    Dim row As DataRow = dtSVPhong.Rows(i)

                    Dim kqKhongThi() As DataRow = dtKhongThi.Select("ID_sv = '" & row("ID_sv") & "'")
                    ' Only the first matching reason is used, and only on attempt 1. Because the
                    ' operator is And rather than AndAlso, both conditions are always evaluated.
                    If kqKhongThi.Length > 0 And idxDot = 1 Then
                        strGhiChu &= kqKhongThi(0)("Ly_do") & ","
                    End If
                    ' Every appended piece ends with a comma, so this removes the last one. For
                    ' example, "X," becomes "X", and an empty note stays empty.
                    If strGhiChu.Trim.EndsWith(",") Then
                        strGhiChu = strGhiChu.Substring(0, strGhiChu.Length - 1)
                    End If
                    Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET Ghi_chu_thi = N'" & strGhiChu.Replace("'", "''") & "' WHERE ID_ds_thi =" & row("ID_ds_thi"))

                Next
            Next
            ' Closes the wait form before the completion message appears. The Finally block closes
            ' it again on the error path as well.
            SplashScreenManager.CloseForm(False)
            MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a fee-based note on a date the user picks. Fee-list reasons and an "NHP" debt flag
    ''' apply on every attempt, while non-exam fee reasons apply only on attempt 1.
    ''' </summary>
    Private Sub btnQuetGhiChuThi_HocPhi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnQuetGhiChuThi_HocPhi.ItemClick
        Try
            Dim dtChonMonThi As DataTable = GetChonGirdView(grvDanhSach)
            If dtChonMonThi.Rows.Count = 0 Then
                Thongbao("Chưa chọn môn nào", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            Dim hRs As DialogResult = MessageBox.Show("Xác nhận quét thông tin học phí để lấy ghi chú thi. Ghi chú có thể đè vào dữ liệu ghi chú đang có. Xác nhận tiếp tục ??", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If hRs = vbNo Then
                Return
            End If
            ' The prompt defaults to today in the culture's short date form, which IsDate and CDate
            ' read back as the same day. Cancel returns an empty string, which fails IsDate and
            ' stops here.
            Dim vDate As String = InputBox("Nhập ngày cần lấy thông tin học phí", "Nhập", DateTime.Now.ToShortDateString())
            If Not IsDate(vDate) Then
                Return
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            ' Loaded once for the whole term and year, not per subject. A student listed here gets
            ' its reason instead of a debt check.
            Dim dtKhongDuocThi As DataTable = Connect.SelectTable(String.Format("SELECT * FROM ACC_DanhSachNoHocPhiDuocThi WHERE Hoc_ky = {0} AND Nam_hoc = '{1}'", luHocKy.EditValue, luNamHoc.Text.Replace("'", "''")))
            Dim idxDot As Integer = 1
            If IsNumeric(luDot.EditValue) Then
                idxDot = luDot.GetSelectedDataRow("Lan_thi")
            End If
            For j = 0 To dtChonMonThi.Rows.Count - 1
                SplashScreenManager.Default.SetWaitFormCaption("Môn " & (j + 1) & "/" & dtChonMonThi.Rows.Count)
                Dim mRow As DataRow = dtChonMonThi.Rows(j)
                ' Takes only non-exam rows that have a fee reason, restricted to this subject and
                ' this exam's students.
                Dim dtKhongThi As DataTable = Connect.SelectTable(String.Format("SELECT * FROM dbo.STU_DanhSachKhongThi WHERE Ly_do_hoc_phi <> '' AND Hoc_ky = {0} AND Nam_hoc = '{1}' 
And ID_mon = {3} And ID_sv IN 
(
    SELECT ID_sv FROM dbo.MARK_TochucThiChiTiet_TC WHERE ID_thi = {2} 
)", luHocKy.EditValue, luNamHoc.Text.Replace("'", "''"), mRow("ID_thi"), mRow("ID_mon")))
                Dim dtHocPhi As DataTable
                ' CDate of a plain date string gives midnight, so typing today's date picks the
                ' live debt summary. Any other date, or a value that includes a time of day, reads
                ' the per-day snapshot table instead.
                If CDate(vDate) = DateTime.Now.Date Then
                    dtHocPhi = Connect.SelectTable("Select * FROM ACC_TongHopCongNoHocPhi WHERE ID_sv In 
( 
   Select ID_sv FROM dbo.MARK_TochucThiChiTiet_TC 
   WHERE ID_thi = " & mRow("ID_thi") & vbNewLine &
")")
                Else
                    ' If the dated query fails, the error is passed on and the whole scan ends with
                    ' its message. Subjects already processed keep their new notes, and later
                    ' subjects are not touched.
                    Try
                        ' The snapshot date is sent as yyyy-MM-dd, so the filter does not depend
                        ' on the culture used to type the date.
                        dtHocPhi = Connect.SelectTable(String.Format("Select * FROM ACC_TongHopCongNoHocPhiTheoNgay WHERE Ngay_tong_hop = '{0}' AND ID_sv In ", CDate(vDate).ToString("yyyy-MM-dd")) & vbNewLine &
"( 
   Select ID_sv FROM dbo.MARK_TochucThiChiTiet_TC 
   WHERE ID_thi = " & mRow("ID_thi") & vbNewLine &
")")
                    Catch ex As Exception
                        Throw
                    End Try

                End If


                Dim dtSVPhong As DataTable = Connect.SelectTable("SELECT ID_ds_thi, ID_sv, Ghi_chu_thi FROM MARK_TochucThiChiTiet_TC WHERE ID_thi = " & mRow("ID_thi"))
                Dim strGhiChu As String = ""
                For i = 0 To dtSVPhong.Rows.Count - 1
                    SplashScreenManager.Default.SetWaitFormDescription("Sinh viên " & (i + 1) & "/" & dtSVPhong.Rows.Count)
                    strGhiChu = ""
                    Dim row As DataRow = dtSVPhong.Rows(i)

                    ' Only the first row of the fee list for the student is used.
                    Dim kqKhongThiHP As DataRow = dtKhongDuocThi.Select("ID_sv = '" & row("ID_sv") & "'").FirstOrDefault
                    If IsNothing(kqKhongThiHP) Then
                        ' Debt is checked only for students who are absent from that fee list.
                        Dim kqSVCTHocPhi() As DataRow = dtHocPhi.Select("ID_sv = '" & row("ID_sv") & "'")
                        If kqSVCTHocPhi.Length > 0 Then
                            For Each mRowHP In kqSVCTHocPhi
                                ' CInt rounds the balance to the nearest even whole number before
                                ' the test. For example, 0.4 becomes 0 and 0.5 becomes 0, so
                                ' neither counts as debt, while 1.5 becomes 2 and does. One
                                ' positive row is enough to add a single "NHP", and then the loop
                                ' stops.
                                If CInt(mRowHP("Thieu_thua")) > 0 Then
                                    strGhiChu &= "NHP" & ","
                                    Exit For
                                End If
                            Next
                        End If
                    Else
                        ' A reason that is null or empty adds nothing, because DBNull.ToString
                        ' gives an empty string.
                        If Not String.IsNullOrEmpty(kqKhongThiHP("Ly_do").ToString) Then
                            strGhiChu &= kqKhongThiHP("Ly_do").ToString.Trim & ","
                        End If
                    End If

                    Dim kqKhongThi() As DataRow = dtKhongThi.Select("ID_sv = '" & row("ID_sv") & "'")
                    ' The non-exam fee reason is appended after any debt flag. For example, a
                    ' student who owes fees and has reason R gets "NHP,R," and that becomes
                    ' "NHP,R" below.
                    If kqKhongThi.Length > 0 And idxDot = 1 Then
                        strGhiChu &= kqKhongThi(0)("Ly_do_hoc_phi").Trim & ","
                    End If
                    If strGhiChu.Trim.EndsWith(",") Then
                        strGhiChu = strGhiChu.Substring(0, strGhiChu.Length - 1)
                    End If
                    ' Quotes in the note are doubled, and the N prefix keeps the Vietnamese text
                    ' as Unicode in the SQL literal.
                    Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET Ghi_chu_thi = N'" & strGhiChu.Replace("'", "''") & "' WHERE ID_ds_thi =" & row("ID_ds_thi"))
                Next
            Next
            SplashScreenManager.CloseForm(False)
            MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' In design mode, opens the report designer with an empty data source and prints nothing.
    ''' Otherwise it prints one handover row per room of the ticked exams.
    ''' </summary>
    Private Sub btnInBienBanBanGiaoDuThi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnInBienBanBanGiaoDuThi.ItemClick
        Try
            If gAllowDesign Then
                DesignXtraReport(New rptBELTAREX_BienBanBanGiaoBaiThi(Nothing))
                Return
            End If
            Dim dtChonMonThi As DataTable = GetChonGirdView(grvDanhSach)
            If dtChonMonThi.Rows.Count > 0 Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                ' Makes one row per room of each ticked exam, sorted by subject name and then room
                ' name. The LEFT JOINs keep rooms that have no room record or no invigilators.
                ' So_sv counts only the room's students who also have a row in STU_DanhSach.
                Dim dtIn As DataTable = Connect.SelectTable("SELECT a.ID_mon, b.ID_phong_thi, b.Ten_phong, d.So_phong, c.Ky_hieu, c.Ten_mon, 
gv1.Ho_ten As Ho_ten_gv1, gv2.Ho_ten As Ho_ten_gv2, 
( 
SELECT COUNT(tct.ID_sv) FROM MARK_ToChucThiPhong_TC tp JOIN 
MARK_TochucThiChiTiet_TC tct ON tp.ID_phong_thi = tct.ID_phong_thi JOIN 
STU_DanhSach ds ON tct.ID_sv = ds.ID_sv WHERE tct.ID_phong_thi = b.ID_phong_thi 
) AS So_sv 
FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN 
dmMonHoc c ON a.ID_mon = c.ID_mon LEFT JOIN 
dmPhongHoc d ON b.ID_phong = d.ID_phong LEFT JOIN 
PLAN_GiaoVien gv1 ON gv1.ID_cb = b.ID_cb_coi_thi1 LEFT JOIN 
PLAN_GiaoVien gv2 ON gv2.ID_cb = b.ID_cb_coi_thi2 
WHERE a.ID_thi IN (" & GetTableList(dtChonMonThi, "ID_thi") & ") 
ORDER BY c.Ten_mon, b.Ten_phong")
                ' The loop below writes a column with this name into every row, so this call has
                ' to come before the loop.
                Add(dtIn, "Tieu_de_can_bo_coi_thi")
                For Each mRow As DataRow In dtIn.Rows
                    ' An invigilator whose name is missing or empty is shown as a dotted blank
                    ' line to be filled in by hand.
                    mRow("Tieu_de_can_bo_coi_thi") = String.Format("CBCT1:{0}      CBCT2:{1}", IIf(String.IsNullOrEmpty(mRow("Ho_ten_gv1").ToString), "....................... ", mRow("Ho_ten_gv1").ToString), IIf(String.IsNullOrEmpty(mRow("Ho_ten_gv2").ToString), "....................... ", mRow("Ho_ten_gv2").ToString))
                Next

                ' Closes the wait form before the report is printed. The Finally block repeats the
                ' close for the error path.
                SplashScreenManager.CloseForm(False)
                Dim rpt = New rptBELTAREX_BienBanBanGiaoBaiThi(dtIn)
                PrintXtraReport(rpt)
            Else
                ' Runs when no exam is ticked, and in that case no query is made.
                Thongbao("Bạn chưa chọn môn nào", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

End Class
