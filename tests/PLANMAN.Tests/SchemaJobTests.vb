' Seeds exam-plan, subject and curriculum rows with raw SQL, drives three WinForms screens as the
' admin user, and checks what their grids list. Each test keeps the new identity values that NewId
' returns, runs the screens inside Try, and in Finally deletes its rows, removing dependent rows
' before the rows they reference. Handlers that run inside a screen gather their results into
' string lists and turn exceptions into "! message" entries, so a failure appears in the final
' Assert.Equal. Because the class is in the xUnit "Program" collection, it does not run in
' parallel with other tests in that collection.
Imports System.Reflection
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Jobs that the schema (PLANMAN/db) must carry: the exam plan's rooms, parent and child subjects, and the
' system parameters shipped with it.
<Collection("Program")>
Public Class SchemaJobTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ' Menu 407 → "Kế hoạch thi chi tiết" → Liệt kê: the term's exam plan is listed once for each of its rooms.
    <Fact>
    Public Sub KeHoachThiTongHop_DetailListsTheTermsExamPlanWithItsRooms()
        ' A term two years ahead keeps the seeded plan apart from current data, and for year Y the
        ' school year text reads "Y-(Y+1)".
        Dim year As Integer = Date.Today.Year + 2
        Dim namHoc As String = year & "-" & (year + 1)
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'" & namHoc & "', 1, '" & year & "-09-01', '" & year & "-12-31')")
        Dim mon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'SJ-THI', N'Môn kế hoạch thi')")
        Dim montc = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon, So_tin_chi, Ky_hieu_lop_tc) VALUES (" & ky & ", " & mon & ", 3, N'SJ-THI')")
        Dim lop = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, Huy_lop) VALUES (" & montc & ", N'SJ-THI-01', 1, 0)")
        Dim thi = NewId("INSERT INTO MARK_TochucThi_TC (Hoc_ky, Nam_hoc, ID_mon_tc, ID_mon, Dot_thi, Lan_thi, Ngay_thi) VALUES (1, N'" & namHoc & "', " & montc & ", " & mon & ", 1, 1, '" & year & "-12-20')")
        ' Both rooms point ID_thi_main and ID_thi_ke_hoach at the one exam, so the same class is
        ' expected twice in the list, once per room.
        Connect.Execute("INSERT INTO MARK_ToChucThiPhong_TC (ID_thi_main, ID_thi_ke_hoach, Ten_phong, So_sv) VALUES (" & thi & ", " & thi & ", N'SJ-P1', 30), (" & thi & ", " & thi & ", N'SJ-P2', 25)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim listed As New List(Of String)
            Using frm As New lorlaVia_KeHoachThi_TongHop()
                frm.Show()
                Dim seen = CatalogueScreenTests.Through(Of lorlaVia_KeHoachThiChiTiet_TongQuat)(Sub() frm.cmdkeHoachThi_View.PerformClick(),
                    Sub(d)
                        d.cmbHoc_ky.SelectedValue = 1
                        ' The year combo takes the integer starting year, not the namHoc text.
                        d.cmbNam_hoc.SelectedValue = year
                        Try
                            d.cndLietKe.PerformClick()
                            ' Each grid row becomes "Ten_mon/STT_Lop"; the single class with
                            ' STT_lop 1 gives "Môn kế hoạch thi/1".
                            listed.AddRange(Enumerable.Range(0, d.grvDanhSach.DataRowCount).Select(Function(h) CStr(d.grvDanhSach.GetRowCellValue(h, "Ten_mon") & "/" & d.grvDanhSach.GetRowCellValue(h, "STT_Lop"))))
                        Catch ex As Exception
                            listed.Add("! " & ex.Message)
                        End Try
                    End Sub)
                Assert.Empty(seen)
            End Using
            Assert.Equal({"Môn kế hoạch thi/1", "Môn kế hoạch thi/1"}, listed)
        Finally
            ' The order is rooms, exam, class, credit subject, subject, then term, so each row is
            ' removed before the row it references.
            Connect.Execute("DELETE FROM MARK_ToChucThiPhong_TC WHERE ID_thi_main = " & thi)
            Connect.Execute("DELETE FROM MARK_TochucThi_TC WHERE ID_thi = " & thi)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & lop)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & montc)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & mon)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
        End Try
    End Sub

    ' Menu 604 → "Thêm": two subjects dropped one after the other from the catalogue become children of one parent.
    <Fact>
    Public Sub MonChaCon_TakesTwoChildrenUnderOneParent()
        Dim cha = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, So_hoc_trinh) VALUES (N'SJ-CHA', N'Môn cha hai con', 4)")
        Dim con1 = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, So_hoc_trinh) VALUES (N'SJ-CON1', N'Môn con một', 2)")
        Dim con2 = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, So_hoc_trinh) VALUES (N'SJ-CON2', N'Môn con hai', 2)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim catalogue As New List(Of String), children As New List(Of String)
            ' The ModalForms handler gets each modal form and only acts on
            ' lorlaVia_MonChaCon_Item, the form where children are added.
            Using frm As New lorlaVia_MonChaCon_DanhSach(), m As New ModalForms(
                Sub(f)
                    Dim item = TryCast(f, lorlaVia_MonChaCon_Item)
                    If item Is Nothing Then Return
                    ' The parent is set before any drop so that the dropped subjects attach to
                    ' SJ-CHA.
                    item.luID_mon_cha.EditValue = cha
                    For Each k In {"SJ-CON1", "SJ-CON2"}
                        Dim cat = item.grvDanhSachMon
                        catalogue.Add(String.Join(",", Enumerable.Range(0, cat.RowCount).Select(Function(h) CStr(cat.GetRowCellValue(h, "Ky_hieu"))).Where(Function(s) s.StartsWith("SJ-"))))
                        Dim row = Enumerable.Range(0, cat.RowCount).Select(Function(h) cat.GetDataRow(h)).First(Function(r) CStr(r("Ky_hieu")) = k)
                        ' OnDragDrop is protected on Control, so reflection calls it directly on
                        ' the grid with a DataObject that wraps the DataRow, which stands in for a
                        ' mouse drop.
                        GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(item.grcDanhSach,
                            {New DragEventArgs(New DataObject(row), 0, 10, 10, DragDropEffects.Move, DragDropEffects.Move)})
                    Next
                    catalogue.Add(String.Join(",", Enumerable.Range(0, item.grvDanhSachMon.RowCount).Select(Function(h) CStr(item.grvDanhSachMon.GetRowCellValue(h, "Ky_hieu"))).Where(Function(s) s.StartsWith("SJ-"))))
                    children.AddRange(Enumerable.Range(0, item.grvDanhSach.RowCount).Select(Function(h) CStr(item.grvDanhSach.GetRowCellValue(h, "Ky_hieu_mon_con"))))
                End Sub)
                frm.Show()
                ' Focusing the first row and pressing the GridColumn6 cell opens the item form
                ' that the handler above fills.
                frm.grvDanhSach.FocusedRowHandle = 0
                CatalogueScreenTests.PressCell(frm.grvDanhSach, frm.GridColumn6)
                Dim view = frm.grvDanhSach
                ' Once the item form closes, the list must show exactly the two children under
                ' SJ-CHA; sorting makes the check independent of grid order.
                Assert.Equal({"SJ-CON1", "SJ-CON2"}, Enumerable.Range(0, view.RowCount).Where(Function(h) CStr(view.GetRowCellValue(h, "Ky_hieu_mon_cha")) = "SJ-CHA").
                    Select(Function(h) CStr(view.GetRowCellValue(h, "Ky_hieu_mon_con"))).OrderBy(Function(s) s).ToArray())
            End Using
            Assert.Equal({"SJ-CHA,SJ-CON1,SJ-CON2", "SJ-CHA,SJ-CON2", "SJ-CHA"}, catalogue)
            Assert.Equal({"SJ-CON1", "SJ-CON2"}, children.OrderBy(Function(s) s).ToArray())
        Finally
            ' The parent-child links are removed before the subjects they name.
            Connect.Execute("DELETE FROM MARK_MonChaCon WHERE ID_mon_cha = " & cha)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon IN (" & cha & ", " & con1 & ", " & con2 & ")")
        End Try
    End Sub

    ' Menu 510 → "Thống kê dự báo" on the shipped system parameters (no minimum class size of its own): the forecast computes,
    ' listing the subject with its two students due and one class to open (the one administrative class).
    <Fact>
    Public Sub ThongKeSoLieuDuBao_ForecastComputesOnTheShippedParameters()
        ' NewRegistrations and Year are private statics on StatisticsTests, so they are reached by
        ' reflection; here ids(0) is the registration round, ids(1) the subject, ids(4) the class
        ' and ids(6) the system.
        Dim stats = GetType(StatisticsTests)
        Dim ids = CType(stats.GetMethod("NewRegistrations", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing), Integer())
        Dim year = CInt(stats.GetField("Year", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing))
        Connect.Execute("UPDATE STU_Lop SET ID_dt = 9905, Nien_khoa = N'" & year & "-" & (year + 1) & "', Lop_chuyen_nganh = 1 WHERE ID_lop = " & ids(4))
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh, Ly_thuyet, Thuc_hanh) VALUES (9905, " & ids(1) & ", 1, 3, 30, 15)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim rows As New List(Of String)
            Using frm As New lorlaVia_ThongKe_SoLieu_DuBao_DanhSach()
                frm.Show()
                Dim seen = CatalogueScreenTests.Through(Of lorlaVia_ThongKe_SoLieu_DuBao)(Sub() frm.cmdThongKe.PerformClick(),
                    Sub(d)
                        Try
                        ' Dialogs collects the messages shown during the run, and they go into
                        ' rows, so any dialog would break the expected single entry.
                        Using answer As New Dialogs()
                            ' Setting a different value first makes each following assignment a
                            ' real change of selection and not a no-op; the term is set to 2 and
                            ' then 1 for the same reason.
                            d.cmbID_he.SelectedIndex = -1
                            d.cmbID_he.SelectedValue = ids(6)
                            d.cmbNam_hoc.SelectedValue = year
                            d.cmbHoc_ky.SelectedValue = 2
                            d.cmbHoc_ky.SelectedValue = 1
                            d.cmbDot_dang_ky.SelectedValue = ids(0)
                            d.cmbTu_khoa.SelectedValue = 45
                            d.cmbDen_khoa.SelectedValue = 45
                            d.cmdThongKe.PerformClick()
                            rows.AddRange(answer.Seen)
                        End Using
                        ' Each forecast row is written as "Ky_hieu: Tong_so / So_lop_dukien_mo",
                        ' so "TK01: 2 / 1" means two students due and one class to open.
                        rows.AddRange(CType(d.fg.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) CStr(r("Ky_hieu") & ": " & r("Tong_so") & " / " & r("So_lop_dukien_mo"))))
                        Catch ex As Exception
                            rows.Add("! " & ex.Message)
                        End Try
                    End Sub)
                Assert.Empty(seen)
            End Using
            Assert.Equal({"TK01: 2 / 1"}, rows)
        Finally
            ' Cleanup removes the curriculum detail and then the seeded registrations through the
            ' private DeleteRegistrations helper, called with the same ids.
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = 9905")
            stats.GetMethod("DeleteRegistrations", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, {ids})
        End Try
    End Sub
End Class
