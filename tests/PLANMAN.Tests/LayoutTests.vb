Imports Xunit
Imports ESSConnect
Imports PLANMAN
Imports DevExpress.XtraBars

' Layout at 1280x800: the controls a job needs lie inside their form, and a click on them reaches them.
<Collection("Program")>
Public Class LayoutTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ''' <summary>The main window at 1280x800 with the screen of class T opened from its menu.</summary>
    Private Shared Function Open(Of T As Form)(main As lorlaVia_Main) As T
        main.WindowState = FormWindowState.Normal
        main.Bounds = New Rectangle(0, 0, 1280, 800)
        main.Show()
        main.MainMenuStrip.Items.OfType(Of ToolStripMenuItem)().SelectMany(Function(m) m.DropDownItems.OfType(Of ToolStripMenuItem)()).Single(Function(i) i.Name = GetType(T).Name).PerformClick()
        Application.DoEvents()
        Return main.MdiChildren.OfType(Of T)().Single()
    End Function

    ''' <summary>Asserts that r (in screen coordinates) lies inside the form's client area.</summary>
    Private Shared Sub AssertInside(form As Form, r As Rectangle, what As String)
        Dim client = form.RectangleToScreen(form.ClientRectangle)
        Assert.True(client.Contains(r), what & " at " & r.ToString() & " is outside " & form.Text & "'s client area " & client.ToString())
    End Sub

    ''' <summary>Clicks with the left button at pt (client coordinates of c) as X would: the press and release go to the
    ''' window that shows at that point, which must be target.</summary>
    Private Shared Sub ClickAt(c As Control, pt As Point, target As Control)
        Dim screenPt = c.PointToScreen(pt)
        Dim hit As Control = c.FindForm()
        Do
            Dim child = hit.GetChildAtPoint(hit.PointToClient(screenPt), GetChildAtPointSkip.Invisible)
            If child Is Nothing Then Exit Do
            hit = child
        Loop
        Assert.Same(target, hit)
        Dim at = hit.PointToClient(screenPt)
        Dim wndProc = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each msg In {&H201, &H202}
            wndProc.Invoke(hit, {Message.Create(hit.Handle, msg, New IntPtr(If(msg = &H201, 1, 0)), New IntPtr(at.Y << 16 Or at.X))})
        Next
        Application.DoEvents()
    End Sub

    Private Shared Sub Click(form As Form, b As Control)
        AssertInside(form, b.RectangleToScreen(b.ClientRectangle), b.Text)
        ClickAt(b, New Point(b.Width \ 2, b.Height \ 2), b)
    End Sub

    ' Split panels: the choose-subjects dialog of 102 lays its anchored Thêm/Xoá out in their panel, inside the dialog,
    ' and they move a subject into the class's term plan and out again.
    <Fact>
    Public Sub ChonMonLop_ThemAndXoaLieInsideTheDialog_AndMoveASubject()
        Const namHoc As String = "2099-2100"
        PlanTests.NewTermPlan(namHoc)
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he) VALUES (NULL)")
        Dim mons = {"LAY-A", "LAY-B"}.Select(Function(k) NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'" & k & "', N'Môn bố cục')")).ToArray()
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, Ly_thuyet, So_hoc_trinh) VALUES (" & idDt & ", " & mons(0) & ", 1, 30, 2), (" & idDt & ", " & mons(1) & ", 2, 30, 2)")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_dt, Khoa_hoc, Ra_truong, Lop_chuyen_nganh) VALUES (N'LAY-LOP1', " & idDt & ", 99, 0, 1)")
        Connect.Execute("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet) VALUES (" & idLop & ", " & mons(1) & ", 1, N'" & namHoc & "', 30)")
        Dim planned = Function() String.Join(",", Connect.SelectTable("SELECT m.Ky_hieu FROM PLAN_KeHoachMon k JOIN dmMonHoc m ON m.ID_mon = k.ID_mon WHERE k.ID_lop = " & idLop & " ORDER BY m.Ky_hieu").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), states As New List(Of String)
            Using frm = PlanTests.OpenTermPlan(namHoc, seen),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       Dim c = TryCast(d, frmKeHoachMonChiTietChonMonLop)
                                                       If c Is Nothing Then Return
                                                       c.luKyThu.EditValue = 1
                                                       c.chkAll.Checked = True
                                                       Click(c, c.btnThem)
                                                       states.Add(planned())
                                                       c.chkAll1.Checked = True
                                                       Click(c, c.btnXoa)
                                                       states.Add(planned())
                                                   End Sub)
                Dim view = frm.grvDanhSach
                view.FocusedRowHandle = Enumerable.Range(0, view.DataRowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ten_lop")) = "LAY-LOP1")
                frm.barChonMon.PerformClick()
            End Using
            Assert.DoesNotContain(seen, Function(s) s.StartsWith("!"))
            Assert.Equal({"LAY-A,LAY-B", ""}, states)
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon IN (" & String.Join(",", mons) & ")")
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' Tab headers: on 230 the header strip stays uncovered by the selected page and reads B1, B2, ...; a click on B2's
    ' header, next to B1's, shows B2 with its room-parameter screen.
    <Fact>
    Public Sub BangTheoDoiThamSo_AClickOnATabHeaderShowsItsPage()
        Assert.True(Program.SignIn("admin"))
        Using main As New lorlaVia_Main(), answer As New Dialogs()
            Dim frm = Open(Of lorlaVia_BangTheoDoiThamSoThoiKhoaBieu)(main)
            Dim pane = frm.TabPaneThamSos
            pane.Refresh()
            ' the user clicks along the header strip until B2 shows
            Dim shown As New List(Of String) From {pane.SelectedPage.Caption}
            Dim x = 2
            While pane.SelectedPage IsNot frm.tabPhongHoc AndAlso x < pane.Width
                ClickAt(pane, New Point(x, 12), pane)
                If pane.SelectedPage.Caption <> shown.Last() Then shown.Add(pane.SelectedPage.Caption)
                x += 8
            End While
            Assert.Equal({frm.tabGiaoVien.Caption, frm.tabPhongHoc.Caption}, shown)
            AssertInside(frm, frm.tabPhongHoc.RectangleToScreen(frm.tabPhongHoc.ClientRectangle), "B2")
            Assert.True(frm.tabPhongHoc.Controls.OfType(Of lorlaVia_ThamSoPhongs)().Single().Visible)
        End Using
    End Sub

    ' Status bar: 102's bottom bar keeps Log and Thoát in reach at 1280 px (on the bar or behind its overflow button),
    ' and they open the log and close the screen.
    <Fact>
    Public Sub KeHoachMonChiTiet_BottomBarKeepsLogAndThoatInReach()
        Assert.True(Program.SignIn("admin"))
        Using main As New lorlaVia_Main(), answer As New Dialogs()
            Dim frm = Open(Of frmKeHoachMonChiTietList_New)(main)
            Dim strip = frm.Bar1.ToolStrip
            AssertInside(frm, strip.RectangleToScreen(strip.ClientRectangle), "the bottom bar")
            Dim press = Sub(item As BarItem)
                            Dim v = strip.Items.Cast(Of ToolStripItem)().Single(Function(i) TryCast(i.Tag, BarItemLink)?.Item Is item)
                            If v.Placement = ToolStripItemPlacement.Overflow Then
                                Assert.True(strip.OverflowButton.Visible AndAlso strip.ClientRectangle.Contains(strip.OverflowButton.Bounds), item.Caption & " is cut off without an overflow button")
                                strip.OverflowButton.ShowDropDown()
                            Else
                                Assert.True(v.Placement = ToolStripItemPlacement.Main AndAlso strip.ClientRectangle.Contains(v.Bounds), item.Caption & " is cut off")
                            End If
                            v.PerformClick()
                            Application.DoEvents()
                        End Sub
            press(frm.barLog)
            Dim log = Application.OpenForms.OfType(Of lorlaVia_TraLog)().Single()
            log.Close()
            press(frm.barThoat)
            Assert.True(frm.IsDisposed)
            Assert.Empty(main.MdiChildren)
        End Using
    End Sub

    ' 705 loads its first list on a worker thread, which shows, captions and closes the wait form from there:
    ' once the list is shown no wait form stays open.
    <Fact>
    Public Sub QuanLyNotification_TheWorkersWaitFormClosesOnceTheListIsShown()
        Assert.True(Program.SignIn("admin"))
        Dim tb = NewId("INSERT INTO Plan_ThongBao (Tieu_de, ID_cb_tao, Ngay_gui) VALUES (N'TB chờ tải', N'" & gobjUser.UserID & "', GETDATE())")
        Try
            Using main As New lorlaVia_Main(), answer As New Dialogs()
                Dim frm = Open(Of lorlaVia_QuanLyNotification)(main)
                Dim loaded = GetType(lorlaVia_QuanLyNotification).GetField("mLoad", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Dim until As Date = Date.Now.AddSeconds(20)
                Do Until CBool(loaded.GetValue(frm)) OrElse Date.Now > until
                    Application.DoEvents()
                Loop
                For i = 1 To 10
                    Application.DoEvents()
                    Threading.Thread.Sleep(20)
                Next
                Assert.Contains(tb, Enumerable.Range(0, frm.grvDanhSach.RowCount).Select(Function(r) CInt(frm.grvDanhSach.GetRowCellValue(r, "ID_thong_bao"))))
                Assert.Empty(Application.OpenForms.OfType(Of DevExpress.XtraWaitForm.WaitForm)().Where(Function(f) Not f.IsDisposed))
            End Using
        Finally
            Connect.Execute("DELETE FROM Plan_ThongBao WHERE ID_thong_bao = " & tb)
        End Try
    End Sub
End Class
