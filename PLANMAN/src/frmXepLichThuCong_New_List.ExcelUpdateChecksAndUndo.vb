' Handlers on the scheduling form that bulk-load class events from an imported spreadsheet, open
' several checking and copying dialogs, back up the term's events into a timestamped table, toggle
' split panels, and step through undo and redo of single event edits. The import reads each sheet
' row and resolves teacher and room codes to IDs from two lookup tables loaded once. It converts
' day and period text to the stored values and runs one UPDATE, or UPDATE-else-INSERT, per row,
' writing a status back into the sheet for export. Undo and Redo share two lists used as stacks,
' mListSuKienThayDoi and mListSuKienReThayDoi. Each takes the newest entry, pushes the event's
' current state from mListSuKien onto the opposite list, saves the entry to the database, and then
' patches the grid row and the in-memory event so all three agree.
Imports ESS.Bussines
Imports DevExpress.XtraPrinting
Imports ESSConnect
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports System.Math
Imports DevExpress.XtraEditors
Imports API
Imports ESS.Objects
Partial Public Class frmXepLichThuCong_New_List
    Inherits System.Windows.Forms.Form

#Region "HotFix"
    ''' <summary>
    ''' Import runs for users with add or edit rights; either right alone is enough, since the check
    ''' rejects only when both are missing.
    ''' </summary>
    Private Sub btnCapNhatLichTuExcel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnCapNhatLichTuExcel.ItemClick
        Try
            If (Not mQuyen.Them And Not mQuyen.Sua) Then
                mdlMsg.Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' frmImport supplies the sheet in its dt field and signals success through Tag, which
            ' is read here as a Boolean.
            Dim newfrm As New frmImport
            newfrm.ShowDialog()
            If newfrm.Tag Then

                Dim dt2 As DataTable = newfrm.dt

                ' Every one of these columns must exist before any database work starts; the first
                ' missing one is reported by name and the import stops. Extra columns are kept and
                ' exported back unchanged.
                Dim listColumn As String() = "ID,ID_lop_tc,Ma_cb,So_phong,Thu,Tiet,So_tiet,Tu_tuan,Den_tuan".Split(",")

                For i As Integer = 0 To listColumn.Length - 1
                    If Not dt2.Columns.Contains(listColumn(i)) Then
                        mdlMsg.Thongbao("Dữ liệu không hợp lệ, thiếu cột: " & listColumn(i), MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                Next

                ' The options dialog returns 1 in Tag to proceed; its radio buttons then choose
                ' between updating existing IDs only, updating or inserting, and deleting each
                ' class's events before reloading.
                Dim newfrm2 As New lorlaVia_LuaChonPhuongAnUpdateLich
                newfrm2.StartPosition = FormStartPosition.CenterScreen
                newfrm2.ShowDialog()

                If newfrm2.Tag = 1 Then

                    'Khởi tạo
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                    SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

                    ' This status column receives "Thành công" or "Lỗi: " plus the message for
                    ' each row, and it is exported with the rest of the sheet so the user can see
                    ' which rows failed.
                    If Not dt2.Columns.Contains("Trang_thai") Then
                        dt2.Columns.Add("Trang_thai")
                    End If

                    ' Distinct class IDs in the sheet. In delete mode every event of each listed
                    ' class is removed, including events not present in the file; class IDs that
                    ' are not integers are skipped by TryParse.
                    Dim listLop As DataTable = dt2.DefaultView.ToTable(True, "ID_lop_tc")

                    ' Both lookups are loaded once with trimmed codes, so each sheet row is
                    ' matched in memory rather than by a query per row.
                    Dim tbGiaoVien As DataTable = Connect.SelectTable("SELECT ID_cb, LTRIM(RTRIM(Ma_cb)) AS Ma_cb FROM PLAN_GiaoVien", False, 300)
                    Dim tbPhong As DataTable = Connect.SelectTable("SELECT ID_phong, LTRIM(RTRIM(So_phong)) AS So_phong FROM dmPhongHoc", False, 300)

                    If newfrm2.rdXoaDiUplaiHet.Checked Then
                        For i As Integer = 0 To listLop.Rows.Count - 1
                            SplashScreenManager.Default.SetWaitFormDescription("Xóa: " & (i + 1) & " / " & listLop.Rows.Count & " lớp")
                            Dim idLop As Integer
                            If Integer.TryParse(listLop.Rows(i)("ID_lop_tc").ToString, idLop) Then
                                Connect.Execute("DELETE PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & idLop)
                            End If
                        Next
                    End If


                    ' Each row is handled in its own Try, so one bad row is marked with its error
                    ' and the loop moves on to the next.
                    For i As Integer = 0 To dt2.Rows.Count - 1
                        SplashScreenManager.Default.SetWaitFormDescription("Đang nạp sự kiện: " & (i + 1) & " / " & dt2.Rows.Count)
                        Dim item As DataRow = dt2.Rows(i)
                        Try
                            Dim o As New ESS.Bussines.Su_kienModel
                            o.ID = item("ID")
                            o.ID_lop_tc = item("ID_lop_tc")
                            ' Defaults used when a cell is blank or does not match are -1 for day
                            ' and period and 0 for IDs, period count and week range. These values
                            ' are written to the database as they are.
                            o.ID_cb = 0
                            o.ID_phong = 0
                            o.Thu = -1
                            o.Tiet = -1
                            o.So_tiet = 0
                            o.Tu_tuan = 0
                            o.Den_tuan = 0

                            ' The code is trimmed and its quotes are doubled to fit the
                            ' DataTable.Select filter syntax, and Convert makes the comparison
                            ' textual even if the column holds numbers. An unknown code leaves
                            ' ID_cb at 0.
                            If item("Ma_cb").ToString <> "" Then
                                Dim tmp As DataRow() = tbGiaoVien.Select("Convert(Ma_cb, 'System.String') = '" & item("Ma_cb").ToString.Trim.Replace("'", "''") & "'")
                                If tmp.Count > 0 Then o.ID_cb = tmp(0)("ID_cb")
                            End If

                            If item("So_phong").ToString <> "" Then
                                Dim tmp As DataRow() = tbPhong.Select("Convert(So_phong, 'System.String') = '" & item("So_phong").ToString.Trim.Replace("'", "''") & "'")
                                If tmp.Count > 0 Then o.ID_phong = tmp(0)("ID_phong")
                            End If

                            ' Day text is stored as its number minus 2, so "2" becomes 0 and "7"
                            ' becomes 5. "CN" becomes 6, the value Undo and Redo display back as
                            ' CN. Text that is neither leaves -1.
                            If String.IsNullOrEmpty(item("Thu").ToString) = False Then
                                If item("Thu").ToString.ToUpper = "CN" Then o.Thu = 6 'Chủ Nhật nhưng thực chất là 6
                                If IsNumeric(item("Thu").ToString) Then o.Thu = CInt(item("Thu").ToString) - 2
                            End If

                            ' Only the start of a range is used, made zero-based, so "4-6" gives
                            ' Tiet 3; the period count comes from So_tiet instead. A non-numeric
                            ' start throws in CInt and marks the row as failed.
                            If String.IsNullOrEmpty(item("Tiet").ToString) = False Then
                                Dim tmpTiet As String() = item("Tiet").ToString.Split("-")
                                If tmpTiet.Length > 0 Then o.Tiet = CInt(tmpTiet(0).ToString) - 1
                            End If

                            ' Non-numeric counts and weeks keep their 0 default; numeric text is
                            ' converted on assignment.
                            If IsNumeric(item("So_tiet").ToString) Then o.So_tiet = item("So_tiet").ToString
                            If IsNumeric(item("Tu_tuan").ToString) Then o.Tu_tuan = item("Tu_tuan").ToString
                            If IsNumeric(item("Den_tuan").ToString) Then o.Den_tuan = item("Den_tuan").ToString

                            ' The UPDATE matches on the sheet's ID alone and rewrites teacher,
                            ' room, day, period, count and week range. The class ID of an existing
                            ' event is not changed.
                            Dim ssSQL As String = " IF EXISTS(SELECT ID FROM PLAN_SukiensTinChi_TC WHERE ID = " & o.ID & " ) " & _
                                " BEGIN " & _
                                "     UPDATE PLAN_SukiensTinChi_TC " & _
                                "SET ID_cb = " & o.ID_cb & " , " & _
                                "ID_phong = " & o.ID_phong & " , " & _
                                "Tiet = " & o.Tiet & " ," & _
                                "So_tiet = " & o.So_tiet & "  ," & _
                                "Thu = " & o.Thu & "  ," & _
                                "Tu_tuan = " & o.Tu_tuan & " ," & _
                                "Den_tuan = " & o.Den_tuan & "  " & _
                                "WHERE ID = " & o.ID & _
                                " END "

                            ' In update-only mode there is no ELSE, so a row whose ID is not in
                            ' the table changes nothing and still gets the success status. In the
                            ' other two modes that row is inserted with Da_xep_lich 1, Loai_tiet 0
                            ' and Ca_hoc -1, and its ID is left to the table rather than taken
                            ' from the sheet.
                            If newfrm2.rdUpdateDaCoChuCoThiInsert.Checked = True Or newfrm2.rdXoaDiUplaiHet.Checked = True Then
                                ssSQL &= " ELSE " & _
                                " BEGIN " & _
                                "     SET IDENTITY_INSERT PLAN_SukiensTinChi_TC OFF " & _
                                "     INSERT INTO PLAN_SukiensTinChi_TC " & _
                                "     (ID_lop_tc,Thu,Tiet,ID_phong,So_tiet,Da_xep_lich,ID_cb,Loai_tiet,Tu_tuan,Den_tuan,Ca_hoc) " & _
                                "     VALUES " & _
                                "     (" & o.ID_lop_tc & " ," & o.Thu & " ," & o.Tiet & " ," & o.ID_phong & "," & o.So_tiet & " ,1," & o.ID_cb & ",0," & o.Tu_tuan & " ," & o.Den_tuan & " ,-1)" & _
                                "      SET IDENTITY_INSERT PLAN_SukiensTinChi_TC ON " & _
                                " END"
                            End If

                            ' The whole statement runs as one batch, so the EXISTS test and the
                            ' write it selects happen in a single call.
                            Connect.Execute(ssSQL)

                            item("Trang_thai") = "Thành công"
                        Catch ex As Exception
                            item("Trang_thai") = "Lỗi: " & ex.Message
                        End Try
                    Next

                    ' The sheet is exported after the message, and it includes the rows that
                    ' failed along with their error text.
                    MessageBox.Show("Hoàn thành!")
                    ExportDataTableToExcel(dt2)

                End If

            End If

        Catch ex As Exception
            ' Errors outside the per-row Try, such as a failed delete or lookup load, end the
            ' import and are shown here.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' CloseForm(False) does not throw when no wait form is open, so the early exits before
            ' ShowForm reach here without a second error.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
#End Region

    Private Sub btnKiemTraLopChuaXepLich_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKiemTraLopChuaXepLich.ItemClick
        Try

            ' The dialog is given the in-memory event and class lists plus the term values;
            ' nothing is read back after it closes.
            Dim newfrm As New lorlaVia_ThongKeLopChuaCoLich(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc, Ky_dang_ky)
            newfrm.StartPosition = FormStartPosition.CenterScreen
            newfrm.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnKiemTraGiaoVienDayKhacCoSo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKiemTraGiaoVienDayKhacCoSo.ItemClick
        Try

            Dim newfrm As New lorlaVia_ThongKeGiaoVienDayNhieuCoSo(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc)
            newfrm.StartPosition = FormStartPosition.CenterScreen
            newfrm.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnKiemTraLichTrungNgayNghiLe_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKiemTraLichTrungNgayNghiLe.ItemClick
        Try

            Dim newfrm As New lorlaVia_ThongKeLichTrungNgayNghiLe(mListSuKien, mListLopTinChi, Ky_dang_ky, mHoc_ky, mNam_hoc)
            newfrm.StartPosition = FormStartPosition.CenterScreen
            newfrm.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnSaoChepSuKienLopTinChi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnSaoChepSuKienLopTinChi.ItemClick
        Try

            ' Copying needs a focused event row. The dialog receives that row's class ID, not the
            ' event ID.
            If grvSuKien.GetFocusedDataRow Is Nothing Then
                Thongbao("Vui lòng chọn một sự kiện", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim Id_lop_tc As Integer = grvSuKien.GetFocusedDataRow("ID_lop_tc")

            Dim newfrm As New lorlaVia_SaoChepSuKienLopTinChi(Ky_dang_ky, Id_lop_tc)
            newfrm.StartPosition = FormStartPosition.CenterScreen
            newfrm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' btnUp and btnDown show both panels or only Panel1 of the schedule splitter; btnLeft and
    ''' btnRight do the same for the main splitter.
    ''' </summary>
    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        SplitContainerControlLich_PhamVi.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
    End Sub

    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        SplitContainerControlLich_PhamVi.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1
    End Sub

    Private Sub btnLeft_Click(sender As Object, e As EventArgs) Handles btnLeft.Click
        SplitContainerControl_Main.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
    End Sub

    Private Sub btnRight_Click(sender As Object, e As EventArgs) Handles btnRight.Click
        SplitContainerControl_Main.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1
    End Sub

#Region "ESS-SinhVien"
    Private Sub btnBackup_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnBackup.ItemClick
        Try
            ' With no registration period selected (0 or less), the backup does nothing and shows
            ' no message.
            If mKy_dang_ky > 0 Then
                If MessageBox.Show("Xác nhận, tất cả dữ liệu thời khóa biểu của đợt này sẽ được lưu lại cho đến thời điểm này?", "Xác nhận backup dữ liệu", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' A 14-digit timestamp to the second names the copy table, so each backup gets
                    ' its own table. A second backup in the same second meets the existing name,
                    ' SELECT INTO fails, and the inner Catch reports it.
                    Dim tmp As String = Date.Now.ToString("yyyyMMddHHmmss")
                    Try
                        ' SELECT INTO creates the table from the joined result. It keeps only
                        ' events whose class belongs to a subject in this registration period, and
                        ' only the event table's own columns (a.*).
                        Connect.Execute(" SELECT * INTO PLAN_SukiensTinChi_TC_" & tmp & " FROM " & _
                                    " (  " & _
                                    "    SELECT a.* FROM PLAN_SukiensTinChi_TC a JOIN " & _
                                    "    PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " & _
                                    "    Plan_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc " & _
                                    "    WHERE c.Ky_dang_ky = " & mKy_dang_ky & _
                                    " ) x")
                        ' The register row links the period, the time, the copy's table name, the
                        ' current user and the source table name. It is written only after the
                        ' copy succeeds, because a failed copy throws before reaching it.
                        Connect.Execute("INSERT INTO PLAN_DanhSachKyDangKyBackup(Ky_dang_ky, Thoi_gian_backup, Ten_bang_backup, ID_cb, Ten_bang) VALUES (" & mKy_dang_ky & ", GETDATE(), N'PLAN_SukiensTinChi_TC_" & tmp & "', " & gobjUser.UserID & ", N'PLAN_SukiensTinChi_TC')")
                        MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        Thongbao("Có lỗi phát sinh, thử lại sau: " & ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End Try
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnRetore_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnRetore.ItemClick
        Try
            If mKy_dang_ky > 0 Then
                ' The restore dialog is given the period and the source table name, the same pair
                ' the backup register stores with each copy.
                Dim newfrm As New lorlaVia_RetoreDuLieuSinhVienDangKy(mKy_dang_ky, "PLAN_SukiensTinChi_TC")
                newfrm.StartPosition = FormStartPosition.CenterScreen
                newfrm.ShowDialog()
            End If

        Catch ex As Exception

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' The index column is the entry's position in mListSuKienThayDoi and serves as the combo's
    ''' value field. The display field joins the class name and the change description, and ID is
    ''' kept in the table but not displayed.
    ''' </summary>
    Private Sub ReloadCmbChange()
        Dim table As New DataTable
        table.Columns.Add("index")
        table.Columns.Add("ID")
        table.Columns.Add("Mo_ta")

        For i As Integer = 0 To mListSuKienThayDoi.Count - 1
            Dim r As DataRow = table.NewRow
            r("index") = i
            r("ID") = mListSuKienThayDoi(i).ID
            r("Mo_ta") = mListSuKienThayDoi(i).Ten_lop_tc & ": " & mListSuKienThayDoi(i).Mo_ta_thay_doi

            table.Rows.Add(r)
        Next

        FillCombo(Me.cmbUndo, table, "index", "Mo_ta")
    End Sub
    ''' <summary>
    ''' Mirrors ReloadCmbChange over the redo list and fills cmbReUndo.
    ''' </summary>
    Private Sub ReloadCmbReChange()
        Dim table As New DataTable
        table.Columns.Add("index")
        table.Columns.Add("ID")
        table.Columns.Add("Mo_ta")

        For i As Integer = 0 To mListSuKienReThayDoi.Count - 1
            Dim r As DataRow = table.NewRow
            r("index") = i
            r("ID") = mListSuKienReThayDoi(i).ID
            r("Mo_ta") = mListSuKienReThayDoi(i).Ten_lop_tc & ": " & mListSuKienReThayDoi(i).Mo_ta_thay_doi

            table.Rows.Add(r)
        Next

        FillCombo(Me.cmbReUndo, table, "index", "Mo_ta")
    End Sub

    Private Sub btnQuayVeTruoc_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnQuayVeTruoc.ItemClick
        Try
            Undo()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Undo always takes the newest recorded change, so changes are reversed in the opposite order
    ''' to how they were recorded.
    ''' </summary>
    Private Sub Undo()
        Try
            If mListSuKienThayDoi.Count = 0 Then
                MessageBox.Show("Không ghi nhận bản ghi thay đổi nào, không thể hoàn tác", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Loading...")

            ' The entry holds the state to restore. The event's current state in mListSuKien is
            ' pushed onto the redo list before anything changes, so Redo can bring it back.
            Dim model As Su_kienModel = mListSuKienThayDoi(mListSuKienThayDoi.Count - 1)

            Dim oldmodel As Su_kienModel = mListSuKien.Where(Function(x) x.ID = model.ID).FirstOrDefault
            mListSuKienReThayDoi.Add(oldmodel.Copy)
            ' The database is written before the grid and list; if Update throws, neither is
            ' patched and the Catch shows the error.
            mbllThoiKhoaBieu.bllSuKienTinChi.Update(model, mNam_hoc)

            ' Only the first grid row with the matching ID is patched, then the loop exits. The
            ' cast expects the grid to be bound to a DataView.
            Dim tb As DataView = DirectCast(grvSuKien.DataSource, DataView)
            For i As Integer = 0 To tb.Count - 1
                If tb(i)("ID") = model.ID Then

                    ' Day and period are cleared first so a -1 value leaves them blank.
                    tb(i)("Thu") = String.Empty
                    tb(i)("Tiet") = String.Empty
                    tb(i)("So_tiet") = model.So_tiet
                    tb(i)("ID_cb") = model.ID_cb
                    tb(i)("ID_phong") = model.ID_phong
                    tb(i)("Ho_ten") = model.Ho_ten
                    tb(i)("Ma_cb") = model.Ma_cb
                    tb(i)("Tu_tuan") = model.Tu_tuan
                    tb(i)("Den_tuan") = model.Den_tuan
                    tb(i)("So_phong") = model.So_phong

                    ' The period is shown as a range, so Tiet 3 with So_tiet 3 shows "4-6".
                    If model.Tiet > -1 Then
                        tb(i)("Tiet") = model.Tiet + 1 & "-" & model.Tiet + model.So_tiet
                    End If
                    ' The day shows as the stored value plus 2, so 1 shows as 3.
                    If model.Thu > -1 Then
                        tb(i)("Thu") = model.Thu + 2
                    End If

                    ' A stored day of 6 gives 8, which is shown as CN instead.
                    If (model.Thu + 2) = 8 Then tb(i)("Thu") = "CN"

                    ' The same fields are copied into the in-memory event so the check dialogs and
                    ' the next Undo or Redo see the restored state.
                    Dim su_kien As Su_kienModel = mListSuKien.Where(Function(x) x.ID = model.ID).FirstOrDefault

                    su_kien.Thu = model.Thu
                    su_kien.Tiet = model.Tiet
                    su_kien.So_tiet = model.So_tiet
                    su_kien.ID_cb = model.ID_cb
                    su_kien.ID_phong = model.ID_phong
                    su_kien.Ho_ten = model.Ho_ten
                    su_kien.Ma_cb = model.Ma_cb
                    su_kien.Tu_tuan = model.Tu_tuan
                    su_kien.Den_tuan = model.Den_tuan
                    su_kien.So_phong = model.So_phong

                    Exit For
                End If
            Next
            ' The applied entry leaves the undo list only after the grid and list are updated; if
            ' an error occurs earlier, it stays on the list.
            mListSuKienThayDoi.Remove(model)

            ' Both combos are rebuilt because each step changes both lists.
            ReloadCmbChange()
            ReloadCmbReChange()
            ' The focused-row handler is re-run with no sender or arguments, as if focus had
            ' changed, after the data is updated.
            crdSuKien_FocusedRowChanged(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Redo mirrors Undo with the lists swapped. It applies the newest redo entry and pushes the
    ''' event's current state back onto the undo list, so the two can alternate.
    ''' </summary>
    Private Sub Redo()
        Try
            If mListSuKienReThayDoi.Count = 0 Then
                MessageBox.Show("Không ghi nhận bản ghi thay đổi nào, không thể hoàn tác", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Loading...")

            ' The same steps and display rules as Undo follow, so a change to one needs the same
            ' change in the other.
            Dim model As Su_kienModel = mListSuKienReThayDoi(mListSuKienReThayDoi.Count - 1)

            Dim oldmodel As Su_kienModel = mListSuKien.Where(Function(x) x.ID = model.ID).FirstOrDefault
            mListSuKienThayDoi.Add(oldmodel.Copy)
            mbllThoiKhoaBieu.bllSuKienTinChi.Update(model, mNam_hoc)

            Dim tb As DataView = DirectCast(grvSuKien.DataSource, DataView)
            For i As Integer = 0 To tb.Count - 1
                If tb(i)("ID") = model.ID Then

                    tb(i)("Thu") = String.Empty
                    tb(i)("Tiet") = String.Empty
                    tb(i)("So_tiet") = model.So_tiet
                    tb(i)("ID_cb") = model.ID_cb
                    tb(i)("ID_phong") = model.ID_phong
                    tb(i)("Ho_ten") = model.Ho_ten
                    tb(i)("Ma_cb") = model.Ma_cb
                    tb(i)("Tu_tuan") = model.Tu_tuan
                    tb(i)("Den_tuan") = model.Den_tuan
                    tb(i)("So_phong") = model.So_phong

                    If model.Tiet > -1 Then
                        tb(i)("Tiet") = model.Tiet + 1 & "-" & model.Tiet + model.So_tiet
                    End If
                    If model.Thu > -1 Then
                        tb(i)("Thu") = model.Thu + 2
                    End If

                    If (model.Thu + 2) = 8 Then tb(i)("Thu") = "CN"

                    Dim su_kien As Su_kienModel = mListSuKien.Where(Function(x) x.ID = model.ID).FirstOrDefault

                    su_kien.Thu = model.Thu
                    su_kien.Tiet = model.Tiet
                    su_kien.So_tiet = model.So_tiet
                    su_kien.ID_cb = model.ID_cb
                    su_kien.ID_phong = model.ID_phong
                    su_kien.Ho_ten = model.Ho_ten
                    su_kien.Ma_cb = model.Ma_cb
                    su_kien.Tu_tuan = model.Tu_tuan
                    su_kien.Den_tuan = model.Den_tuan
                    su_kien.So_phong = model.So_phong

                    Exit For
                End If
            Next
            mListSuKienReThayDoi.Remove(model)
            ReloadCmbChange()
            ReloadCmbReChange()
            crdSuKien_FocusedRowChanged(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar items and the plain buttons call the same Undo and Redo methods.
    ''' </summary>
    Private Sub btnReUndo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnReUndo.ItemClick
        Redo()
    End Sub

    Private Sub btn_Undo_Click(sender As Object, e As EventArgs) Handles btn_Undo.Click
        Undo()
    End Sub

    Private Sub btn_Redo_Click(sender As Object, e As EventArgs) Handles btn_Redo.Click
        Redo()
    End Sub

End Class
