' Checks the room week schedule screen and the query forms its SQL depends on. The screen test
' builds a year plan and a credit class through TimetableGridTests and TimetableScreenTests, adds
' period rows, a room loan and an exam, loads the screen, reads the room's seven day strings and
' exports them to Excel. The other tests run each query form directly through Connect.SelectTable.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Kiểm tra lịch phòng (lorlaVia_LichPhongTheoTuanThu, opened by the credit timetable screens' mnKiemTraLichBanPhong):
' a room's periods in use on each day of the chosen weeks, from credit sessions, room loans (a day-by-day recursive CTE)
' and exams; and the two rewrites of the SQL Server stand-in that its query needs.
<Collection("Program")>
Public Class RoomWeekScheduleTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ' Week 1 of 2029 runs Monday 3 to Sunday 9 September. The room holds the credit session of TimetableScreenTests
    ' (Tuesday, periods 1-3), a loan from Thursday to Friday (periods 4-5) and an exam on Saturday (period 2). The year,
    ' term, round and week come from the caller (the lists' defaults must not take their place).
    <Fact>
    Public Sub Tai_ShowsTheRoomsPeriodsInUseOnEachDay_Xuat_SavesThem()
        Dim ids = TimetableGridTests.MakePlan(2029)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        Dim cs = NewId("INSERT INTO dmCoSoDaoTao (Ma_co_so, Ten_co_so) VALUES (N'CS-LP', N'Cơ sở LP')")
        ' Six dmGioHoc rows in all, periods 0 to 5 of shift 0, one per character of a day string;
        ' gio is the first ID, so the cleanup's ID >= gio removes all six.
        Dim gio = NewId("INSERT INTO dmGioHoc (Ca, Tiet) VALUES (0, 0)")
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "lich-phong-" & Guid.NewGuid().ToString("N") & ".xlsx")
        Try
            For t = 1 To 5
                Connect.Execute("INSERT INTO dmGioHoc (Ca, Tiet) VALUES (0, " & t & ")")
            Next
            Connect.Execute("UPDATE dmPhongHoc SET ID_co_so = " & cs & " WHERE ID_phong = " & tc(4))
            ' The loan is stored as periods 3 to 4 and shows as "45" in T_3 and T_4: each
            ' character is one period, '-' when free, the period number plus one when in use.
            Connect.Execute("INSERT INTO PLAN_MuonPhongHoc (ID_phong, Ngay_muon, Ngay_tra, Tiet_bat_dau, Tiet_ket_thuc, Trang_thai) VALUES (" & tc(4) & ", '2029-09-06', '2029-09-07', 3, 4, 1)")
            ' The exam covers period 1 only (So_tiet 1), hence "-2----" on Saturday.
            Connect.Execute("INSERT INTO TCT_DotThi_Phong (ID_phong, Ngay_thi, Tu_tiet, So_tiet) VALUES (" & tc(4) & ", '2029-09-08', 1, 1)")
            Assert.True(Program.SignIn("admin"))
            Using answer As New TimetableGridTests.Modals(Function(f) SaveTo(f, file)), frm As New lorlaVia_LichPhongTheoTuanThu(1, "2029-2030", tc(0), 1)
                frm.Show()
                frm.btnTai.PerformClick()
                ' No modal form appeared while loading.
                Assert.Equal("", String.Join("; ", answer.Seen))
                Dim v = frm.grvDanhSach
                Dim h = Enumerable.Range(0, v.RowCount).Single(Function(r) Convert.ToString(v.GetRowCellValue(r, "So_phong")) = "P-TKB")
                ' T_0 to T_6 run Monday to Sunday: the session on Tuesday, the loan on Thursday
                ' and Friday, the exam on Saturday.
                Assert.Equal({"------", "123---", "------", "---45-", "---45-", "-2----", "------"}, Enumerable.Range(0, 7).Select(Function(t) Convert.ToString(v.GetRowCellValue(h, "T_" & t))))
                frm.btnXuat.PerformClick()
                Using book As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                    Dim cells = book.Workbook.Worksheets.First().Cells.Select(Function(c) c.Text).ToList()
                    Assert.Contains("P-TKB", cells)
                    Assert.Contains("---45-", cells)
                End Using
            End Using
        Finally
            IO.File.Delete(file)
            Connect.Execute("DELETE FROM TCT_DotThi_Phong WHERE ID_phong = " & tc(4))
            Connect.Execute("DELETE FROM PLAN_MuonPhongHoc WHERE ID_phong = " & tc(4))
            Connect.Execute("DELETE FROM dmGioHoc WHERE ID >= " & gio)
            Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE ID_co_so = " & cs)
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' ---- the stand-in's rewrites that the screen's query needs (the query's own parts) ----

    <Fact>
    Public Sub SelfReferencingCte_RunsAsRecursive()
        Dim id = NewId("INSERT INTO PLAN_MuonPhongHoc (ID_phong, Ngay_muon, Ngay_tra) VALUES (0, '2029-09-06', '2029-09-08')")
        Try
            ' The anchor gives the loan's first day; the recursive part adds one day while the
            ' next day is not past Ngay_tra, so days 6, 7 and 8 come out and day 9 stops it.
            Dim dt = Connect.SelectTable("WITH tableMuonPhong AS ( (SELECT ID_muonphong AS ID, a.Ngay_muon Tu_ngay FROM PLAN_MuonPhongHoc a WHERE a.ID_muonphong = " & id & ") " &
                                         "UNION ALL (SELECT ID, DATEADD(DAY, 1, Tu_ngay) AS Tu_ngay FROM tableMuonPhong WHERE DATEADD(DAY, 1, Tu_ngay) <= (SELECT Ngay_tra FROM PLAN_MuonPhongHoc WHERE ID_muonphong = tableMuonPhong.ID)) ) " &
                                         "SELECT * FROM tableMuonPhong ORDER BY Tu_ngay")
            Assert.Equal({6, 7, 8}, dt.Rows.Cast(Of DataRow)().Select(Function(r) CDate(r("Tu_ngay")).Day))
        Finally
            Connect.Execute("DELETE FROM PLAN_MuonPhongHoc WHERE ID_muonphong = " & id)
        End Try
    End Sub

    <Fact>
    Public Sub UnionOfNumberWithBitColumn_GivesIntegers()
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Da_xep_lich) VALUES (-9071, 1)")
        Try
            ' Da_xep_lich is a bit column; UNION ALL with the literal 0 must yield an Integer
            ' column holding 0 then 1.
            Dim dt = Connect.SelectTable("SELECT a.Da_xep_lich FROM PLAN_SukiensTinChi_TC a WHERE a.ID_lop_tc = -9071 UNION ALL (SELECT 0 Da_xep_lich) ORDER BY Da_xep_lich")
            Assert.Equal(GetType(Integer), dt.Columns("Da_xep_lich").DataType)
            Assert.Equal({0, 1}, dt.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))))
        Finally
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = -9071")
        End Try
    End Sub

    <Fact>
    Public Sub NullColumnOfCte_TakesTheSchemasType()
        Dim id = NewId("INSERT INTO TCT_DotThi_Phong (ID_phong, Ngay_thi) VALUES (0, '2029-09-08')")
        Try
            ' Tu_ngay_dk is a bare NULL in the CTE; the union must keep that row NULL and give the
            ' exam row its date, in ID order.
            Dim dt = Connect.SelectTable("WITH tableMuonPhong AS (SELECT 0 ID, NULL Tu_ngay_dk) SELECT * FROM tableMuonPhong UNION ALL (SELECT a.ID_dot_thi_phong, a.Ngay_thi FROM TCT_DotThi_Phong a WHERE a.ID_dot_thi_phong = " & id & ") ORDER BY ID")
            Assert.Equal(DBNull.Value, dt.Rows(0)("Tu_ngay_dk"))
            Assert.Equal(New Date(2029, 9, 8), dt.Rows(1)("Tu_ngay_dk"))
        Finally
            Connect.Execute("DELETE FROM TCT_DotThi_Phong WHERE ID_dot_thi_phong = " & id)
        End Try
    End Sub

    ' A save dialog gets the file name and is saved.
    Private Shared Function SaveTo(f As Form, file As String) As Boolean
        ' Looks one level deep: the form's controls and their direct children.
        Dim all = f.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control)())).ToList()
        Dim box = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
        If box Is Nothing Then Return False
        box.Text = file
        ' A mnemonic's & is removed before the button text is compared.
        all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
        Return True
    End Function

End Class
