' Imports a spreadsheet of weekly teaching periods into the semester plan. After a confirmation
' and a semester/year prompt, it takes rows from frmImport and deletes the existing plan headers
' and week details for every class/subject pair in the sheet. It then rebuilds them, handling each
' pair as one row, as several rows sharing one teacher setup, or as several distinct groups;
' single rows may also join a merged-class group. Reference tables are read into memory once, and
' dtMonHoc is kept in step with inserted headers so later merged-class lookups can see them. Rows
' that fail are collected with a reason and exported to an Excel file at the end.
Imports ESS.Objects
Imports ESSConnect

Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits Form

    ''' <summary>
    ''' Runs the whole import on the UI thread with a DevExpress wait form showing progress. SQL
    ''' work goes through Connect.Execute, Connect.ExecuteSP and Connect.SelectTable. Each inserted
    ''' header ID_kh_mon is reused for its week rows, its teacher and room updates, and its
    ''' merged-class links.
    ''' </summary>
    Private Sub btnImportExcel_Click(sender As Object, e As EventArgs) Handles btnImportExcel.Click
        ' Declared before the Try so the Finally block can dispose it whether or not the dialog
        ' was ever created.
        Dim Frm As frmImport = Nothing
        Try
            ' Answering No leaves before any prompt or database change. The warning matches the
            ' deletion pass below, which removes existing progress for every class/subject pair in
            ' the file.
            If MessageBox.Show("Thao tác này sẽ xóa dữ liệu tiến độ đã xếp rồi của lớp có trong file excel. Bạn hãy xác nhận thao tác này! Nhấn Yes để xác nhận", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
            ' The InputBox text is converted to Integer implicitly, so empty or non-numeric input
            ' throws here and is reported by the outer Catch before any data is touched.
            Dim Hocky As Integer = InputBox("Nhập học kỳ", "Thông báo", "")
            Dim Namhoc As String = InputBox("Nhập năm học", "Thông báo", "")
            ' The integer is compared against the strings "1" and "2", so only semester 1 or 2
            ' passes.
            If "1,2".Split(",").Contains(Hocky) = False Then
                Thongbao("Học kỳ không hợp lệ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The year must contain a hyphen and no apostrophe, because it is concatenated inside
            ' quoted SQL literals in the delete and select statements below.
            If Namhoc.Contains("-") = False OrElse Namhoc.Contains("'") Then
                Thongbao("Năm học không hợp lệ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The import dialog is modal, and its Tag and dt are read only after it closes.
            Frm = New frmImport
            Frm.StartPosition = FormStartPosition.CenterScreen
            Frm.ShowDialog()
            ' Tag is used as a Boolean. When it is not True nothing is imported, and only the
            ' Finally block runs.
            If Frm.Tag Then
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu ...")
                ' Columns named Ten_lop, Ky_hieu, Ma_cb, So_top, So_lop_LT and Ten_lop_ghep are
                ' read by name below, and every column whose name contains a dot is treated as a
                ' week.
                Dim dt As DataTable = Frm.dt
                ' Null cells become empty strings so every later test can compare ToString against
                ' "" and no DataTable filter meets DBNull.
                For i As Integer = 0 To dt.Rows.Count - 1
                    Dim dr As DataRow = dt.Rows(i)
                    DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Fomart dữ liệu, xử lý các chuỗi sai: " & (i + 1) & " / " & dt.Rows.Count)
                    For j As Integer = 0 To dt.Columns.Count - 1
                        If IsDBNull(dr(dt.Columns(j).ColumnName)) Then
                            dr(dt.Columns(j).ColumnName) = ""
                        End If
                    Next
                Next

                ' Distinct class/subject pairs; each pair is the unit for both deletion and
                ' import.
                Dim dtPhan_lop As DataTable = dt.DefaultView.ToTable(True, "Ten_lop", "Ky_hieu")
                ' The same pairs extended with teacher, So_top and So_lop_LT. Comparing its row
                ' count for a pair with the sheet rows decides whether several rows form one group
                ' or several groups.
                Dim dtPhan_lop_detail As DataTable = dt.DefaultView.ToTable(True, "Ten_lop", "Ky_hieu", "Ma_cb", "So_top", "So_lop_LT")
                ' All deletions finish before any insert, so a pair whose import later fails has
                ' already lost its previous plan.
                For i As Integer = 0 To dtPhan_lop.Rows.Count - 1
                    ' Same non-empty test as the import loop below, so exactly the pairs that are
                    ' deleted are the ones rebuilt.
                    If dtPhan_lop.Rows(i)("Ten_lop").ToString <> "" And dtPhan_lop.Rows(i)("Ky_hieu").ToString <> "" Then
                        DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Xóa dữ liệu tiến độ môn học: " & dtPhan_lop.Rows(i)("Ky_hieu").ToString & " của lớp: " & dtPhan_lop.Rows(i)("Ten_lop").ToString)
                        ' Week details are removed first because this subquery reaches them
                        ' through PLAN_KeHoachMon. Deleting the headers first would leave these
                        ' detail rows with nothing to match. The filter is semester, year, class
                        ' name and subject code.
                        Connect.Execute(" DELETE PLAN_KehoachMonChiTiet WHERE ID_kh_mon_ct IN  " &
                                        " (      SELECT b.ID_kh_mon_ct FROM PLAN_KeHoachMon a JOIN      " &
                                        "PLAN_KehoachMonChiTiet b ON b.ID_kh_mon = a.ID_kh_mon JOIN      " &
                                        "STU_Lop c on a.ID_lop = c.ID_lop JOIN      " &
                                        "dmMonHoc d on a.ID_mon = d.ID_mon      WHERE a.Hoc_ky = " & Hocky & " And Nam_hoc = '" & Namhoc & "' AND c.Ten_lop = N'" & dtPhan_lop.Rows(i)("Ten_lop").ToString.Replace("'", "''") & "' AND d.Ky_hieu = N'" & dtPhan_lop.Rows(i)("Ky_hieu").ToString.Replace("'", "''") & "'" &
                                        " )")
                        ' Then the headers themselves for the same semester, year, class and
                        ' subject.
                        Connect.Execute(" DELETE PLAN_KehoachMon WHERE ID_kh_mon IN  " &
                                        " (      SELECT ID_kh_mon FROM PLAN_KeHoachMon a JOIN      " &
                                        "STU_Lop c on a.ID_lop = c.ID_lop JOIN      " &
                                        "dmMonHoc d on a.ID_mon = d.ID_mon      WHERE a.Hoc_ky = " & Hocky & " And Nam_hoc = '" & Namhoc & "' AND c.Ten_lop = N'" & dtPhan_lop.Rows(i)("Ten_lop").ToString.Replace("'", "''") & "' AND d.Ky_hieu = N'" & dtPhan_lop.Rows(i)("Ky_hieu").ToString.Replace("'", "''") & "'" &
                                        " )")
                    End If
                Next
                ' All classes, loaded once and matched by Ten_lop below.
                Dim dtLop As DataTable = Connect.SelectTable("SELECT * FROM STU_Lop", False)
                ' Curriculum subjects joined to every class of the same training program through
                ' ID_dt. A row's subject is accepted only if its Ky_hieu belongs to that class's
                ' program, and the hour columns here, not the sheet, feed the header insert.
                Dim dtMon As DataTable = Connect.SelectTable("SELECT a.ID_dt, c.ID_lop, a.ID_mon, b.Ky_hieu, b.Ten_mon, a.Ly_thuyet, a.Thuc_hanh, a.Bai_tap, a.Bai_tap_lon, a.Thuc_tap, a.So_hoc_trinh, a.STT_mon FROM PLAN_ChuongTrinhDaoTaoChiTiet a JOIN dmMonHoc b ON b.ID_mon = a.ID_mon JOIN STU_Lop c ON c.ID_dt = a.ID_dt", False)
                ' Holds the failure reason for each rejected row.
                If Not dt.Columns.Contains("Ma_loi_import") Then
                    dt.Columns.Add("Ma_loi_import")
                End If
                ' Cloned after the column is added, so the error table has the same schema
                ' including Ma_loi_import but starts with no rows.
                Dim dtcheckImport As DataTable = dt.Clone
                ' Headers that still exist for this semester and year after the deletions. New
                ' headers are appended in memory so the merged-class scan can find headers created
                ' earlier in this run.
                Dim dtMonHoc As DataTable = Connect.SelectTable("SELECT ID_kh_mon, Hoc_ky,Nam_hoc,ID_lop,ID_mon, ID_lop_ghep FROM PLAN_KeHoachMon WHERE Hoc_ky = " & Hocky & " AND Nam_hoc = '" & Namhoc & "'", False)

                ' Counts the week detail rows inserted; the count is shown in the progress text.
                Dim tongIMPORT As Integer = 0
                For i As Integer = 0 To dtPhan_lop.Rows.Count - 1
                    ' Pairs with an empty class name or subject code are skipped, so their rows
                    ' are neither imported nor reported.
                    If dtPhan_lop.Rows(i)("Ten_lop").ToString <> "" And dtPhan_lop.Rows(i)("Ky_hieu").ToString <> "" Then
                        If dtPhan_lop.Rows(i)("Ten_lop").ToString = "104181" Then
                            dtPhan_lop.Rows(i)("Ten_lop") = "104181"
                        End If

                        ' All sheet rows for this pair. The branches below handle one row, several
                        ' rows forming one group, and several groups.
                        Dim dr() As DataRow = dt.Select("Ten_lop = '" & dtPhan_lop.Rows(i)("Ten_lop").ToString.Replace("'", "''") & "' AND Ky_hieu = '" & dtPhan_lop.Rows(i)("Ky_hieu").ToString.Replace("'", "''") & "'")
                        ' Single-row case. Every failure inside is caught below, and the row is
                        ' copied to the error table with its message.
                        If dr.Length = 1 Then 'Đúng 1 giáo viên được xếp
                            Try
                                Dim ID_lop As Integer = 0
                                Dim ID_mon As Integer = 0
                                Dim ID_kh_mon As Integer = 0
                                Dim so_top As Integer = 0
                                Dim So_lop_LT As Integer = 0
                                Dim Ten_lop_ghep As String = ""
                                ' The text is converted to Integer implicitly. A non-numeric value
                                ' throws and the row is reported with that message; an empty cell
                                ' leaves 0.
                                If dr(0)("So_top").ToString <> "" Then
                                    so_top = dr(0)("So_top").ToString

                                End If
                                If dr(0)("So_lop_LT").ToString <> "" Then
                                    So_lop_LT = dr(0)("So_lop_LT").ToString
                                End If
                                ' Ten_lop_ghep is read only in this single-row branch. An empty
                                ' cell means the row joins no merged group.
                                If dr(0)("Ten_lop_ghep").ToString <> "" Then
                                    Ten_lop_ghep = dr(0)("Ten_lop_ghep").ToString
                                End If
                                ' The first class with exactly this name is used.
                                Dim dr_Lop() As DataRow = dtLop.Select("Ten_lop = '" & dr(0)("Ten_lop").ToString.Replace("'", "''") & "'")
                                If dr_Lop.Length > 0 Then
                                    ID_lop = dr_Lop(0)("ID_lop")
                                    ' The subject is found by class and Ky_hieu in the curriculum;
                                    ' if several match, the first is taken.
                                    Dim dr_mon() As DataRow = dtMon.Select("ID_lop = " & ID_lop & " AND Ky_hieu = '" & dr(0)("Ky_hieu").ToString.Replace("'", "''") & "'")
                                    If dr_mon.Length > 0 Then
                                        ID_mon = dr_mon(0)("ID_mon")

                                        ' Thirteen parameters for the header insert. The return
                                        ' value of PLAN_KeHoachMon_Insert is used as the new
                                        ' ID_kh_mon for everything that follows.
                                        Dim param(12) As SqlClient.SqlParameter
                                        param(0) = New SqlClient.SqlParameter("@Hoc_ky", Hocky)
                                        param(1) = New SqlClient.SqlParameter("@Nam_hoc", Namhoc)
                                        param(2) = New SqlClient.SqlParameter("@ID_lop", ID_lop)
                                        param(3) = New SqlClient.SqlParameter("@ID_mon", ID_mon)
                                        param(4) = New SqlClient.SqlParameter("@Ly_thuyet", (dr_mon(0)("Ly_thuyet")))
                                        param(5) = New SqlClient.SqlParameter("@Thuc_hanh", dr_mon(0)("Thuc_hanh"))
                                        param(6) = New SqlClient.SqlParameter("@Bai_tap", dr_mon(0)("Bai_tap"))
                                        param(7) = New SqlClient.SqlParameter("@Bai_tap_lon", dr_mon(0)("Bai_tap_lon"))
                                        param(8) = New SqlClient.SqlParameter("@Thuc_tap", dr_mon(0)("Thuc_tap"))
                                        param(9) = New SqlClient.SqlParameter("@So_hoc_trinh", dr_mon(0)("So_hoc_trinh"))
                                        param(10) = New SqlClient.SqlParameter("@So_top", so_top)
                                        param(11) = New SqlClient.SqlParameter("@STT_mon", dr_mon(0)("STT_mon"))
                                        param(12) = New SqlClient.SqlParameter("@So_lop_LT", So_lop_LT)
                                        ID_kh_mon = Connect.ExecuteSP("PLAN_KeHoachMon_Insert", param)
                                        ' The teacher is set from Ma_cb after the insert. An
                                        ' unknown code gives ID_cb 0 through ISNULL rather than an
                                        ' error.
                                        If dt.Columns.Contains("Ma_cb") Then
                                            Connect.Execute("UPDATE PLAN_KeHoachMon SET ID_cb = ISNULL((SELECT TOP 1 ID_cb FROM PLAN_GiaoVien WHERE Ma_cb = N'" & dr(0)("Ma_cb").ToString.Replace("'", "''") & "'),0) WHERE ID_kh_mon = " & ID_kh_mon)
                                        End If
                                        ' The room works the same way from So_phong, only when the
                                        ' sheet has that column, with 0 for an unknown room.
                                        If dt.Columns.Contains("So_phong") Then
                                            Connect.Execute("UPDATE PLAN_KeHoachMon SET ID_phong_hoc = ISNULL((SELECT TOP 1 ID_phong FROM dmPhongHoc WHERE So_phong = N'" & dr(0)("So_phong").ToString.Replace("'", "''") & "'),0) WHERE ID_kh_mon = " & ID_kh_mon)
                                        End If

                                        ' Mirrors the new header into dtMonHoc with ID_lop_ghep 0,
                                        ' so a later merged-class lookup for this class and
                                        ' subject reuses it instead of copying.
                                        Dim dr_mon_full As DataRow = dtMonHoc.NewRow
                                        dr_mon_full("ID_kh_mon") = ID_kh_mon
                                        dr_mon_full("Hoc_ky") = Hocky
                                        dr_mon_full("Nam_hoc") = Namhoc
                                        dr_mon_full("ID_lop") = ID_lop
                                        dr_mon_full("ID_mon") = ID_mon
                                        dr_mon_full("ID_lop_ghep") = 0
                                        dtMonHoc.Rows.Add(dr_mon_full)

                                    Else
                                        ' Exit Try skips the week loop and the merged-class scan.
                                        ' The row goes to the error table and processing moves on
                                        ' to the next pair.
                                        dr(0)("Ma_loi_import") = "Môn không có trong chương trình đào tạo"
                                        dtcheckImport.ImportRow(dr(0))
                                        Exit Try
                                    End If
                                Else
                                    ' Same path when the class name is not in STU_Lop.
                                    dr(0)("Ma_loi_import") = "Lớp không có trong hệ thống"
                                    dtcheckImport.ImportRow(dr(0))
                                    Exit Try
                                End If
                                ' Week columns are those whose name contains a dot, and the text
                                ' after the first dot becomes ID_kh_tuan; for example, a column
                                ' "W.57" gives 57. A cell "3" stores 3 theory periods. A cell
                                ' "2/4" has two parts, so only 4 is stored, as practice periods.
                                ' Text with more slashes sets neither count. Each non-empty cell
                                ' inserts one detail row and adds one to tongIMPORT.
                                For j As Integer = 0 To dt.Columns.Count - 1
                                    Dim columnName = dt.Columns(j).ColumnName
                                    If columnName.Split(".").Length > 1 Then
                                        If dr(0)(dt.Columns(j).ColumnName).ToString <> "" Then
                                            Dim strTiet As String = dr(0)(dt.Columns(j).ColumnName).ToString
                                            Dim objKeHoach As New KehoachMonChiTiet
                                            ' Implicit conversion. A non-numeric suffix throws and
                                            ' the whole row is reported, while the header and any
                                            ' earlier weeks stay inserted.
                                            objKeHoach.ID_kh_tuan = columnName.Split(".")(1)
                                            objKeHoach.ID_kh_mon = ID_kh_mon
                                            If strTiet.Split("/").Length = 1 Then
                                                objKeHoach.So_tiet_ly_thuyet = strTiet.Split("/")(0)
                                            End If
                                            If strTiet.Split("/").Length = 2 Then
                                                objKeHoach.So_tiet_thuc_hanh = strTiet.Split("/")(1)
                                            End If
                                            Dim param(5) As SqlClient.SqlParameter
                                            param(0) = New SqlClient.SqlParameter("@ID_kh_tuan", objKeHoach.ID_kh_tuan)
                                            param(1) = New SqlClient.SqlParameter("@ID_kh_mon", objKeHoach.ID_kh_mon)
                                            param(2) = New SqlClient.SqlParameter("@So_tiet_ly_thuyet", objKeHoach.So_tiet_ly_thuyet)
                                            param(3) = New SqlClient.SqlParameter("@So_tiet_thuc_hanh", objKeHoach.So_tiet_thuc_hanh)
                                            ' Phan_doan and Ghi_chu are passed with whatever
                                            ' values the new KehoachMonChiTiet holds, since
                                            ' nothing here sets them.
                                            param(4) = New SqlClient.SqlParameter("@Phan_doan", objKeHoach.Phan_doan)
                                            param(5) = New SqlClient.SqlParameter("@Ghi_chu", objKeHoach.Ghi_chu)
                                            Connect.ExecuteSP("PLAN_KehoachMonChiTiet_Insert", param)
                                            tongIMPORT += 1
                                        End If
                                    End If
                                Next
                                'Quét lớp ghép
                                If Ten_lop_ghep.Length > 0 Then
                                    ' Two comma lists are built up over the merged names: the
                                    ' header IDs and the class IDs that will form one merged
                                    ' group.
                                    Dim dr_kh_mon_ghep As String = ""
                                    Dim dr_lop_ghep As String = ""
                                    ' Names are separated by underscores, so "A1_A2" gives A1 and
                                    ' A2. Empty pieces from doubled or trailing underscores are
                                    ' skipped.
                                    Dim arr_Ten_lop_ghep() As String = Ten_lop_ghep.Split("_")
                                    For ilg As Integer = 0 To arr_Ten_lop_ghep.Length - 1
                                        If arr_Ten_lop_ghep(ilg).ToString <> "" Then
                                            ' Converted to string so the comparison is textual
                                            ' whatever type Ten_lop has. Names not found in
                                            ' STU_Lop are skipped without a report.
                                            Dim dr_lg() As DataRow = dtLop.Select("Convert(Ten_lop, 'System.String') ='" & arr_Ten_lop_ghep(ilg).Replace("'", "''") & "'")
                                            If dr_lg.Length > 0 Then
                                                ' The merged class's ID is added as soon as the name
                                                ' is found, before its header is resolved.
                                                dr_lop_ghep &= dr_lg(0)("ID_lop") & ","
                                                ' Looks for a header of the merged class for the
                                                ' same subject among headers loaded or created for
                                                ' this semester and year. If one is found, its ID
                                                ' joins the list without copying.
                                                Dim dr_lg_ten_lg() As DataRow = dtMonHoc.Select("Convert(ID_lop, 'System.String') ='" & dr_lg(0)("ID_lop") & "' AND Convert(ID_mon, 'System.String') ='" & ID_mon & "'")
                                                If dr_lg_ten_lg.Length > 0 Then
                                                    dr_kh_mon_ghep &= dr_lg_ten_lg(0)("ID_kh_mon") & ","
                                                Else
                                                    Try
                                                        ' The current class is never copied onto itself.
                                                        If dr_lg(0)("ID_lop") = ID_lop Then
                                                            Exit Try
                                                        End If
                                                        Dim ID_lg_ghep As Integer
                                                        ' One batch runs here. When the merged class has no
                                                        ' header for this subject, semester and year in the
                                                        ' database, it copies the current class's header
                                                        ' columns under the merged class's ID and returns
                                                        ' the new identity; otherwise it returns 0.
                                                        ID_lg_ghep = Connect.SelectTable(" IF (NOT EXISTS(SELECT * FROM PLAN_KeHoachMon WHERE Hoc_ky = " & Hocky & " AND Nam_hoc = '" & Namhoc & "' AND ID_lop = " & dr_lg(0)("ID_lop") & " AND ID_mon = " & ID_mon & ")) " &
                                                                                "     BEGIN " &
                                                                                "     INSERT INTO PLAN_KeHoachMon(Hoc_ky,Nam_hoc,ID_lop,ID_mon,Tong_so_tiet,Ly_thuyet,Thuc_hanh,So_hoc_trinh) " &
                                                                                "     Select Hoc_ky, Nam_hoc, " & dr_lg(0)("ID_lop") & " AS ID_lop, ID_mon, Tong_so_tiet, Ly_thuyet, Thuc_hanh, So_hoc_trinh " &
                                                                                "     FROM PLAN_KeHoachMon  " &
                                                                                "     WHERE ID_lop = " & ID_lop & " And ID_mon = " & ID_mon & " And Hoc_ky = " & Hocky & " And Nam_hoc = '" & Namhoc & "' " &
                                                                                "     SELECT @@IDENTITY " &
                                                                                "     END " &
                                                                                " ELSE " &
                                                                                "     BEGIN " &
                                                                                "         SELECT 0 " &
                                                                                "     END").Rows(0)(0)
                                                        ' Only a newly created header gets a copy of all
                                                        ' week rows of the current class's header, and only
                                                        ' then does it join the header list and dtMonHoc.
                                                        ' When 0 comes back the class is left out of the
                                                        ' header list, though its class ID is already in
                                                        ' dr_lop_ghep.
                                                        If ID_lg_ghep > 0 Then
                                                            Connect.Execute(" INSERT INTO PLAN_KehoachMonChiTiet(ID_kh_tuan,ID_kh_mon,So_tiet,So_tiet_ly_thuyet,So_tiet_thuc_hanh) " &
                                                        " Select b.ID_kh_tuan, " & ID_lg_ghep & " AS ID_kh_mon, b.So_tiet, b.So_tiet_ly_thuyet, b.So_tiet_thuc_hanh " &
                                                        " FROM PLAN_KeHoachMon a JOIN " &
                                                        " PLAN_KehoachMonChiTiet b ON b.ID_kh_mon = a.ID_kh_mon " &
                                                        " WHERE a.ID_lop = " & ID_lop & " AND a.ID_mon = " & ID_mon & " AND a.Hoc_ky = @Hoc_ky AND a.Nam_hoc = @Nam_hoc", New SqlClient.SqlParameter("@Hoc_ky", Hocky), New SqlClient.SqlParameter("@Nam_hoc", Namhoc))
                                                            ' The new header joins the list, and the next lines
                                                            ' mirror it in dtMonHoc so another row naming the
                                                            ' same class and subject reuses it.
                                                            dr_kh_mon_ghep &= ID_lg_ghep & ","
                                                            Dim dr_mon_full As DataRow = dtMonHoc.NewRow
                                                            dr_mon_full("ID_kh_mon") = ID_lg_ghep
                                                            dr_mon_full("Hoc_ky") = Hocky
                                                            dr_mon_full("Nam_hoc") = Namhoc
                                                            dr_mon_full("ID_lop") = dr_lg(0)("ID_lop")
                                                            dr_mon_full("ID_mon") = ID_mon
                                                            dr_mon_full("ID_lop_ghep") = 0
                                                            dtMonHoc.Rows.Add(dr_mon_full)
                                                        End If
                                                    Catch ex As Exception
                                                        ' A failure for one merged name reports the row and
                                                        ' moves on to the next name.
                                                        dr(0)("Ma_loi_import") = ex.Message
                                                        dtcheckImport.ImportRow(dr(0))
                                                    End Try

                                                End If
                                            End If
                                        End If
                                    Next
                                    ' The current header and class are appended after the scanned
                                    ' ones.
                                    dr_kh_mon_ghep &= ID_kh_mon & ","
                                    dr_lop_ghep &= ID_lop & ","
                                    ' Drops the trailing comma, so "101,100," becomes "101,100".
                                    If dr_kh_mon_ghep.Contains(",") Then
                                        dr_kh_mon_ghep = dr_kh_mon_ghep.Substring(0, dr_kh_mon_ghep.Length - 1)
                                    End If
                                    If dr_lop_ghep.Contains(",") Then
                                        dr_lop_ghep = dr_lop_ghep.Substring(0, dr_lop_ghep.Length - 1)
                                    End If
                                    Try
                                        ' Inserts the merged group with both lists and the sheet's
                                        ' name text, then reads its new ID through SELECT
                                        ' @@IDENTITY.
                                        Dim id_lg_ghep As Integer = Connect.SelectTable("INSERT INTO Plan_LopGhep(ID_kh_mons,ID_lops,Ten_lop_ghep) VALUES ('" & dr_kh_mon_ghep & "','" & dr_lop_ghep & "',N'" & Ten_lop_ghep.Replace("'", "''") & "') SELECT @@IDENTITY").Rows(0)(0)
                                        ' A zero ID skips the update and the linking.
                                        If id_lg_ghep > 0 Then
                                            ' Every header in the list is tied to the group, with
                                            ' the list used directly as the IN clause.
                                            Connect.Execute("UPDATE PLAN_KeHoachMon SET ID_lop_ghep = " & id_lg_ghep & " WHERE ID_kh_mon IN (" & dr_kh_mon_ghep & ")")
                                            ' One link row per listed header. The NOT EXISTS guard
                                            ' keeps a header that appears twice in the list from
                                            ' being linked twice, and a failing link only reports
                                            ' the row.
                                            For gr As Integer = 0 To dr_kh_mon_ghep.Split(",").Length - 1
                                                Try
                                                    Connect.Execute(" IF(NOT EXISTS(SELECT * FROM Plan_LopGhepChiTiet WHERE ID_lop_ghep = " & id_lg_ghep & " AND ID_kh_mon = " & dr_kh_mon_ghep.Split(",")(gr) & "))  " &
                                                                    "BEGIN " &
                                                                    "     INSERT INTO PLAN_LopGhepChiTiet(ID_lop_ghep,ID_kh_mon) VALUES (" & id_lg_ghep & "," & dr_kh_mon_ghep.Split(",")(gr) & ")  " &
                                                                    "END")
                                                Catch ex As Exception
                                                    dr(0)("Ma_loi_import") = ex.Message
                                                    dtcheckImport.ImportRow(dr(0))
                                                End Try

                                            Next

                                        End If
                                    Catch ex As Exception
                                        ' A failure creating the group reports the row; headers
                                        ' and week rows already inserted stay in place.
                                        dr(0)("Ma_loi_import") = ex.Message
                                        dtcheckImport.ImportRow(dr(0))
                                    End Try
                                End If

                            Catch ex As Exception
                                ' Any other failure in the single-row path reports the row, and
                                ' inserts already made are kept.
                                dr(0)("Ma_loi_import") = ex.Message
                                dtcheckImport.ImportRow(dr(0))
                            End Try

                        ElseIf dr.Length > 1 Then
                            ' Several rows for this pair: their distinct teacher/So_top/So_lop_LT
                            ' combinations are counted.
                            Dim dr_grv() As DataRow = dtPhan_lop_detail.Select("Ten_lop = '" & dtPhan_lop.Rows(i)("Ten_lop").ToString.Replace("'", "''") & "' AND Ky_hieu = '" & dtPhan_lop.Rows(i)("Ky_hieu").ToString.Replace("'", "''") & "'")
                            ' One combination means all rows share one header and their week
                            ' values are summed.
                            If dr_grv.Length = 1 Then 'Đúng 1 giáo viên được xếp
                                Try
                                    Dim ID_lop As Integer = 0
                                    Dim ID_mon As Integer = 0
                                    Dim ID_kh_mon As Integer = 0
                                    Dim so_top As Integer = 0
                                    Dim So_lop_LT As Integer = 0


                                    ' So_top and So_lop_LT come from the first row, which all rows
                                    ' in this branch share.
                                    If dr(0)("So_top").ToString <> "" Then
                                        so_top = dr(0)("So_top").ToString
                                    End If
                                    If dr(0)("So_lop_LT").ToString <> "" Then
                                        So_lop_LT = dr(0)("So_lop_LT").ToString
                                    End If
                                    Dim dr_Lop() As DataRow = dtLop.Select("Ten_lop = '" & dr(0)("Ten_lop").ToString.Replace("'", "''") & "'")
                                    If dr_Lop.Length > 0 Then
                                        ID_lop = dr_Lop(0)("ID_lop")
                                        Dim dr_mon() As DataRow = dtMon.Select("ID_lop = " & ID_lop & " AND Ky_hieu = '" & dr(0)("Ky_hieu").ToString.Replace("'", "''") & "'")
                                        If dr_mon.Length > 0 Then
                                            ID_mon = dr_mon(0)("ID_mon")
                                            Dim param(12) As SqlClient.SqlParameter
                                            param(0) = New SqlClient.SqlParameter("@Hoc_ky", Hocky)
                                            param(1) = New SqlClient.SqlParameter("@Nam_hoc", Namhoc)
                                            param(2) = New SqlClient.SqlParameter("@ID_lop", ID_lop)
                                            param(3) = New SqlClient.SqlParameter("@ID_mon", ID_mon)
                                            param(4) = New SqlClient.SqlParameter("@Ly_thuyet", (dr_mon(0)("Ly_thuyet")))
                                            param(5) = New SqlClient.SqlParameter("@Thuc_hanh", dr_mon(0)("Thuc_hanh"))
                                            param(6) = New SqlClient.SqlParameter("@Bai_tap", dr_mon(0)("Bai_tap"))
                                            param(7) = New SqlClient.SqlParameter("@Bai_tap_lon", dr_mon(0)("Bai_tap_lon"))
                                            param(8) = New SqlClient.SqlParameter("@Thuc_tap", dr_mon(0)("Thuc_tap"))
                                            param(9) = New SqlClient.SqlParameter("@So_hoc_trinh", dr_mon(0)("So_hoc_trinh"))
                                            param(10) = New SqlClient.SqlParameter("@So_top", so_top)
                                            param(11) = New SqlClient.SqlParameter("@STT_mon", dr_mon(0)("STT_mon"))
                                            param(12) = New SqlClient.SqlParameter("@So_lop_LT", So_lop_LT)
                                            ' Same header insert as in the single-row branch.
                                            ID_kh_mon = Connect.ExecuteSP("PLAN_KeHoachMon_Insert", param)
                                            ' Teacher and room are taken from the first row. Rows
                                            ' here share Ma_cb, but So_phong is not part of the
                                            ' grouping, so other rows' rooms are not used.
                                            If dt.Columns.Contains("Ma_cb") Then
                                                Connect.Execute("UPDATE PLAN_KeHoachMon SET ID_cb = ISNULL((SELECT TOP 1 ID_cb FROM PLAN_GiaoVien WHERE Ma_cb = N'" & dr(0)("Ma_cb").ToString.Replace("'", "''") & "'),0) WHERE ID_kh_mon = " & ID_kh_mon)
                                            End If
                                            If dt.Columns.Contains("So_phong") Then
                                                Connect.Execute("UPDATE PLAN_KeHoachMon SET ID_phong_hoc = ISNULL((SELECT TOP 1 ID_phong FROM dmPhongHoc WHERE So_phong = N'" & dr(0)("So_phong").ToString.Replace("'", "''") & "'),0) WHERE ID_kh_mon = " & ID_kh_mon)
                                            End If

                                            ' Kept in dtMonHoc so a later single row that names
                                            ' this class in its merged list finds the header
                                            ' instead of copying it.
                                            Dim dr_mon_full As DataRow = dtMonHoc.NewRow
                                            dr_mon_full("ID_kh_mon") = ID_kh_mon
                                            dr_mon_full("Hoc_ky") = Hocky
                                            dr_mon_full("Nam_hoc") = Namhoc
                                            dr_mon_full("ID_lop") = ID_lop
                                            dr_mon_full("ID_mon") = ID_mon
                                            dr_mon_full("ID_lop_ghep") = 0
                                            dtMonHoc.Rows.Add(dr_mon_full)
                                        Else
                                            ' Thrown rather than using Exit Try, so the Catch
                                            ' below marks every row of the pair.
                                            Throw New Exception("Môn không có trong chương trình đào tạo")
                                        End If
                                    Else
                                        Throw New Exception("Lớp không có trong hệ thống")
                                    End If
                                    ' For each week column, periods from all rows are summed
                                    ' before one detail row is inserted.
                                    For j As Integer = 0 To dt.Columns.Count - 1
                                        Dim columnName = dt.Columns(j).ColumnName
                                        If columnName.Split(".").Length > 1 Then
                                            Dim tong_ly_thuyet_tuan As Integer = 0
                                            Dim tong_thuc_hanh_tuan As Integer = 0

                                            ' For example, cells "2" and "3" give 5 theory
                                            ' periods. Cells "1/2" and "0/3" give 5 practice
                                            ' periods and 0 theory, since the part before the
                                            ' slash is ignored.
                                            For k As Integer = 0 To dr.Length - 1
                                                If dr(k)(dt.Columns(j).ColumnName).ToString <> "" Then
                                                    Dim strTiet As String = dr(k)(dt.Columns(j).ColumnName).ToString
                                                    If strTiet.Split("/").Length = 1 Then
                                                        tong_ly_thuyet_tuan += strTiet.Split("/")(0)
                                                    End If
                                                    If strTiet.Split("/").Length = 2 Then
                                                        tong_thuc_hanh_tuan += strTiet.Split("/")(1)
                                                    End If
                                                End If
                                            Next
                                            ' A week with no periods in any row inserts nothing
                                            ' and is not counted.
                                            If tong_ly_thuyet_tuan > 0 Or tong_thuc_hanh_tuan > 0 Then
                                                Dim objKeHoach As New KehoachMonChiTiet
                                                objKeHoach.ID_kh_tuan = columnName.Split(".")(1)
                                                objKeHoach.ID_kh_mon = ID_kh_mon
                                                objKeHoach.So_tiet_ly_thuyet = tong_ly_thuyet_tuan
                                                objKeHoach.So_tiet_thuc_hanh = tong_thuc_hanh_tuan
                                                Dim param(5) As SqlClient.SqlParameter
                                                param(0) = New SqlClient.SqlParameter("@ID_kh_tuan", objKeHoach.ID_kh_tuan)
                                                param(1) = New SqlClient.SqlParameter("@ID_kh_mon", objKeHoach.ID_kh_mon)
                                                param(2) = New SqlClient.SqlParameter("@So_tiet_ly_thuyet", objKeHoach.So_tiet_ly_thuyet)
                                                param(3) = New SqlClient.SqlParameter("@So_tiet_thuc_hanh", objKeHoach.So_tiet_thuc_hanh)
                                                param(4) = New SqlClient.SqlParameter("@Phan_doan", objKeHoach.Phan_doan)
                                                param(5) = New SqlClient.SqlParameter("@Ghi_chu", objKeHoach.Ghi_chu)

                                                Connect.ExecuteSP("PLAN_KehoachMonChiTiet_Insert", param)
                                                tongIMPORT += 1
                                            End If
                                        End If
                                    Next
                                Catch ex As Exception
                                    ' Every row of the pair gets the same message. The header and
                                    ' weeks inserted before the failure remain.
                                    For k As Integer = 0 To dr.Length - 1
                                        dr(k)("Ma_loi_import") = ex.Message
                                        dtcheckImport.ImportRow(dr(k))
                                    Next
                                End Try
                            Else
                                ' Several combinations: one header is created per combination,
                                ' numbered 1, 2 and so on through @STT_Nhom in the order of
                                ' dtPhan_lop_detail.
                                For iG As Integer = 0 To dr_grv.Length - 1
                                    Dim ID_lop As Integer = 0
                                    Dim ID_mon As Integer = 0
                                    Dim ID_kh_mon As Integer = 0
                                    Dim so_top As Integer = 0
                                    Dim So_lop_LT As Integer = 0
                                    ' dr is replaced by the rows of this combination only, so the
                                    ' Catch below reports only this group's rows.
                                    dr = dt.Select("Ten_lop = '" & dr_grv(iG)("Ten_lop").ToString.Replace("'", "''") & "' AND Ky_hieu = '" & dr_grv(iG)("Ky_hieu").ToString.Replace("'", "''") & "' AND Ma_cb = '" & dr_grv(iG)("Ma_cb").ToString.Replace("'", "''") & "' AND So_top = '" & dr_grv(iG)("So_top").ToString.Replace("'", "''") & "' AND So_lop_LT = '" & dr_grv(iG)("So_lop_LT").ToString.Replace("'", "''") & "'")
                                    If dr(0)("So_top").ToString <> "" Then
                                        so_top = dr(0)("So_top").ToString
                                    End If
                                    If dr(0)("So_lop_LT").ToString <> "" Then
                                        So_lop_LT = dr(0)("So_lop_LT").ToString
                                    End If
                                    Dim dr_Lop() As DataRow = dtLop.Select("Ten_lop = '" & dr(0)("Ten_lop").ToString.Replace("'", "''") & "'")
                                    ' The Try sits inside the group loop, so one failing group
                                    ' does not stop the others.
                                    Try
                                        If dr_Lop.Length > 0 Then
                                            ID_lop = dr_Lop(0)("ID_lop")
                                            Dim dr_mon() As DataRow = dtMon.Select("ID_lop = " & ID_lop & " AND Ky_hieu = '" & dr(0)("Ky_hieu").ToString.Replace("'", "''") & "'")
                                            If dr_mon.Length > 0 Then
                                                ID_mon = dr_mon(0)("ID_mon")
                                                Dim param(13) As SqlClient.SqlParameter
                                                param(0) = New SqlClient.SqlParameter("@Hoc_ky", Hocky)
                                                param(1) = New SqlClient.SqlParameter("@Nam_hoc", Namhoc)
                                                param(2) = New SqlClient.SqlParameter("@ID_lop", ID_lop)
                                                param(3) = New SqlClient.SqlParameter("@ID_mon", ID_mon)
                                                param(4) = New SqlClient.SqlParameter("@Ly_thuyet", (dr_mon(0)("Ly_thuyet")))
                                                param(5) = New SqlClient.SqlParameter("@Thuc_hanh", dr_mon(0)("Thuc_hanh"))
                                                param(6) = New SqlClient.SqlParameter("@Bai_tap", dr_mon(0)("Bai_tap"))
                                                param(7) = New SqlClient.SqlParameter("@Bai_tap_lon", dr_mon(0)("Bai_tap_lon"))
                                                param(8) = New SqlClient.SqlParameter("@Thuc_tap", dr_mon(0)("Thuc_tap"))
                                                param(9) = New SqlClient.SqlParameter("@So_hoc_trinh", dr_mon(0)("So_hoc_trinh"))
                                                param(10) = New SqlClient.SqlParameter("@So_top", so_top)
                                                param(11) = New SqlClient.SqlParameter("@STT_mon", dr_mon(0)("STT_mon"))
                                                param(12) = New SqlClient.SqlParameter("@So_lop_LT", So_lop_LT)
                                                param(13) = New SqlClient.SqlParameter("@STT_Nhom", iG + 1)
                                                ' The _v3 procedure also receives the group number.
                                                ' Here the teacher and room updates come later,
                                                ' inside the row loop.
                                                ID_kh_mon = Connect.ExecuteSP("PLAN_KeHoachMon_Insert_v3", param)

                                                ' Mirrored likewise. When several groups exist for
                                                ' the same class and subject, a later merged lookup
                                                ' in dtMonHoc takes the first match.
                                                Dim dr_mon_full As DataRow = dtMonHoc.NewRow
                                                dr_mon_full("ID_kh_mon") = ID_kh_mon
                                                dr_mon_full("Hoc_ky") = Hocky
                                                dr_mon_full("Nam_hoc") = Namhoc
                                                dr_mon_full("ID_lop") = ID_lop
                                                dr_mon_full("ID_mon") = ID_mon
                                                dr_mon_full("ID_lop_ghep") = 0
                                                dtMonHoc.Rows.Add(dr_mon_full)
                                            Else
                                                Throw New Exception("Môn không có trong chương trình đào tạo")
                                            End If
                                        Else
                                            Throw New Exception("Lớp không có trong hệ thống")
                                        End If
                                        ' Each row of the group inserts its own week rows under
                                        ' the shared header, so two rows with values in the same
                                        ' week give two detail rows rather than a sum. The teacher
                                        ' and room updates repeat for every row, using the first
                                        ' row's values.
                                        For row As Integer = 0 To dr.Length - 1
                                            If dt.Columns.Contains("Ma_cb") Then
                                                Connect.Execute("UPDATE PLAN_KeHoachMon SET ID_cb = ISNULL((SELECT TOP 1 ID_cb FROM PLAN_GiaoVien WHERE Ma_cb = N'" & dr(0)("Ma_cb").ToString.Replace("'", "''") & "'),0) WHERE ID_kh_mon = " & ID_kh_mon)
                                            End If
                                            If dt.Columns.Contains("So_phong") Then
                                                Connect.Execute("UPDATE PLAN_KeHoachMon SET ID_phong_hoc = ISNULL((SELECT TOP 1 ID_phong FROM dmPhongHoc WHERE So_phong = N'" & dr(0)("So_phong").ToString.Replace("'", "''") & "'),0) WHERE ID_kh_mon = " & ID_kh_mon)
                                            End If
                                            For j As Integer = 0 To dt.Columns.Count - 1
                                                Dim columnName = dt.Columns(j).ColumnName
                                                If columnName.Split(".").Length > 1 Then

                                                    If dr(row)(dt.Columns(j).ColumnName).ToString <> "" Then
                                                        Dim strTiet As String = dr(row)(dt.Columns(j).ColumnName).ToString
                                                        Dim objKeHoach As New KehoachMonChiTiet
                                                        objKeHoach.ID_kh_tuan = columnName.Split(".")(1)
                                                        objKeHoach.ID_kh_mon = ID_kh_mon
                                                        If strTiet.Split("/").Length = 1 Then
                                                            objKeHoach.So_tiet_ly_thuyet = strTiet.Split("/")(0)
                                                        End If
                                                        If strTiet.Split("/").Length = 2 Then
                                                            objKeHoach.So_tiet_thuc_hanh = strTiet.Split("/")(1)
                                                        End If
                                                        Dim param(5) As SqlClient.SqlParameter
                                                        param(0) = New SqlClient.SqlParameter("@ID_kh_tuan", objKeHoach.ID_kh_tuan)
                                                        param(1) = New SqlClient.SqlParameter("@ID_kh_mon", objKeHoach.ID_kh_mon)
                                                        param(2) = New SqlClient.SqlParameter("@So_tiet_ly_thuyet", objKeHoach.So_tiet_ly_thuyet)
                                                        param(3) = New SqlClient.SqlParameter("@So_tiet_thuc_hanh", objKeHoach.So_tiet_thuc_hanh)
                                                        param(4) = New SqlClient.SqlParameter("@Phan_doan", objKeHoach.Phan_doan)
                                                        param(5) = New SqlClient.SqlParameter("@Ghi_chu", objKeHoach.Ghi_chu)
                                                        Connect.ExecuteSP("PLAN_KehoachMonChiTiet_Insert", param)
                                                        tongIMPORT += 1
                                                    End If
                                                End If
                                            Next
                                        Next


                                    Catch ex As Exception
                                        ' Only this group's rows are reported, since dr was
                                        ' reassigned for it.
                                        For iGG As Integer = 0 To dr.Length - 1
                                            dr(iGG)("Ma_loi_import") = ex.Message
                                            dtcheckImport.ImportRow(dr(iGG))
                                        Next
                                    End Try
                                Next
                            End If
                        End If
                    End If
                    ' Progress after each pair, with the running detail count.
                    DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Quét: " & (i + 1) & " / " & dtPhan_lop.Rows.Count & " lớp, Sự kiện thành công: " & tongIMPORT)
                Next
                ' Failed rows are exported with Spire.DataExport and opened after saving. A row
                ' can appear more than once when several steps failed for it.
                If dtcheckImport.Rows.Count > 0 Then
                    Dim workbook = New Spire.DataExport.XLS.CellExport
                    Dim worksheet = New Spire.DataExport.XLS.WorkSheet
                    worksheet.DataSource = Spire.DataExport.Common.ExportSource.DataTable
                    worksheet.DataTable = dtcheckImport
                    ' Fixed sheet name; StartDataCol 0 writes from the first column.
                    worksheet.SheetName = "Erro - Loi"
                    worksheet.StartDataCol = 0
                    workbook.Sheets.Add(worksheet)
                    workbook.ActionAfterExport = Spire.DataExport.Common.ActionType.OpenView
                    ' The file goes to the application's startup folder with a
                    ' day-month-year-hour-minute stamp, so two exports in the same minute use the
                    ' same name.
                    workbook.SaveToFile(System.Windows.Forms.Application.StartupPath & "\Erro" & DateTime.Now.ToString("ddMMyyyyHHmm") & ".xls")
                Else
                    ' Success is shown only when no row failed.
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

                End If
                ' The log entry is written whether or not any rows failed.
                SaveLog(733, LoaiSuKien.Sua, gobjUser.UserName & " Import tiến độ học kỳ " & Hocky & " năm học " & Namhoc)

            End If
        Catch ex As Exception
            ' Catches anything not handled inside, such as an invalid semester entry or a failed
            ' deletion. Changes made before the failure are not undone.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Finally
            ' Runs on every path, including Exit Sub. Frm is Nothing when the user stopped before
            ' the import dialog was created.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            If Frm IsNot Nothing Then Frm.Dispose()
        End Try
    End Sub
End Class
