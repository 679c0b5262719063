' Lets a user split one subject of an exam session into several exam versions ("Group" values) and
' keep those versions in TCT_DotThi_Mon. Load fills the subject grid for the session given to the
' constructor. Moving focus in that grid loads the session's version rows for the ticked subjects,
' or for the focused subject if none are ticked, into grcDanhSach. The menu and buttons then
' change Group in memory, save it, or add and delete version rows; add and delete reload by
' calling the focus handler directly. mLoad gates that handler until the subject grid is bound,
' and mID_dot_thi scopes every session query.
Imports DevExpress.XtraSplashScreen
Imports ESSConnect

Public Class lorlaVia_TachDe
    ''' <summary>
    ''' mID_dot_thi is joined as text into the load and focus queries, so every list on the form is
    ''' limited to this one session.
    ''' </summary>
    Dim mID_dot_thi As Integer, mHoc_ky As Integer, mNam_hoc As String
    ''' <summary>
    ''' Stays False until the subject list is bound, so focus events raised during binding do not
    ''' run the detail query; if loading fails it stays False and the detail grid is never filled.
    ''' </summary>
    Dim mLoad As Boolean
    Public Sub New(ID_dot_thi As Integer, Hoc_ky As Integer, Nam_hoc As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        mID_dot_thi = ID_dot_thi
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
    End Sub
    ''' <summary>
    ''' Binds the subject list once; the detail grid fills only when the focus handler later runs
    ''' with mLoad True.
    ''' </summary>
    Private Sub lorlaVia_ChonMon_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            mLoad = False
            ' Convert(Bit,0) Chon gives each subject an unticked check column. DISTINCT folds the
            ' session's several version rows of one subject into one line, unless they differ in
            ' So_tin_chi, in which case that subject appears once per value.
            Dim tblDanhSachMonThiTrongDot As DataTable = Connect.SelectTable("SELECT DISTINCT Convert(Bit,0) Chon, a.ID_mon, b.Ten_mon, b.Ky_hieu, a.So_tin_chi, a.ID_dot_thi " & vbCrLf &
                                                                "FROM TCT_DotThi_Mon a JOIN  " & vbCrLf &
                                                                "dmMonHoc b ON b.ID_mon = a.ID_mon " & vbCrLf &
                                                                "WHERE ID_dot_thi = " & mID_dot_thi, False, 300)
            grcDanhSachMon.DataSource = tblDanhSachMonThiTrongDot

            ' Set only after binding succeeds, so from here on focus changes in the subject grid
            ' load detail rows.
            mLoad = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Fills Ngay_ket_thuc for the selected class rows with one scalar-function query per matching
    ''' row, writing only to the bound DataView; nothing is saved to the database here.
    ''' </summary>
    Private Sub btnLoadNgayKetThuc__ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnLoadNgayKetThuc_.ItemClick
        Try
            Dim dataView As DataView = grvDanhSach.DataSource
            Dim tbl As DataTable = GetChonGirdView(grvDanhSach)
            ' Stops before the wait form is shown when the selection table returned by
            ' GetChonGirdView has no rows.
            If tbl.Rows.Count = 0 Then
                MessageBox.Show("Bạn chưa tích chọn lớp nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            ' Walks every row of the view, not only the selected ones, and uses the selection
            ' table as a lookup by ID_lop_tc, so each selected class row gets its own end date.
            For i = 0 To dataView.Count - 1
                ' Shows progress as a count, for example "Tiến độ: 3 / 10" on the third of ten
                ' rows.
                SplashScreenManager.Default.SetWaitFormDescription("Tiến độ: " & (i + 1).ToString + " / " + dataView.Count.ToString)
                Dim rows() As DataRow = tbl.Select("ID_lop_tc = " & dataView(i)("ID_lop_tc"))
                If rows.Length > 0 Then
                    dataView(i)("Ngay_ket_thuc") = Connect.SelectTable("SELECT dbo.getNgayKetThucLopTinChi(" & dataView(i)("ID_lop_tc") & ")", False, 300).Rows(0)(0)
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Runs on success, on error and on the early exit above, so the wait form is closed on
            ' every path out of the handler.
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub
    ''' <summary>
    ''' Sets Chon on each row of the detail view whose ID_dot_thi_mon also occurs in the table built
    ''' from GetFilteredGirdView, matching grid rows to that table by key; any error is silently
    ''' ignored.
    ''' </summary>
    Private Sub chkChonTatCa_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCa.CheckedChanged
        Try
            Dim dataView As DataView = grvDanhSach.DataSource
            Dim tblX As DataTable = GetFilteredGirdView(grvDanhSach).ToTable
            For i = 0 To dataView.Count - 1
                Dim rows() As DataRow = tblX.Select("ID_dot_thi_mon = " & dataView(i)("ID_dot_thi_mon"))
                If rows.Length > 0 Then
                    dataView(i)("Chon") = chkChonTatCa.Checked
                End If
            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens the context menu holding the version actions on right-click, but only over a real,
    ''' existing data row.
    ''' </summary>
    Private Sub grvDanhSach_MouseUp_1(sender As Object, e As MouseEventArgs) Handles grvDanhSach.MouseUp
        Try
            If e.Button = MouseButtons.Right Then
                Dim i = grvDanhSach.FocusedRowHandle
                Dim row = grvDanhSach.GetFocusedRow

                ' A new-item row has nothing saved to act on, so no menu is offered for it.
                If row Is Nothing OrElse row.IsNew Then Exit Sub

                ' Group rows and other non-data rows have negative handles, so the menu is hidden
                ' for them.
                If i >= 0 Then
                    PopupMenu1.ShowPopup(BarManager1, New Point(Control.MousePosition.X, Control.MousePosition.Y))
                Else
                    PopupMenu1.HidePopup()
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets one Group value on every row in the GetChonGirdView table, in memory only; the database
    ''' changes when btnCapNhat is clicked.
    ''' </summary>
    Private Sub btnNhapMaDe_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnNhapMaDe.ItemClick
        Try
            Dim tbl As DataTable = GetChonGirdView(grvDanhSach)

            If tbl.Rows.Count = 0 Then
                Thongbao("Bạn chưa chọn lớp nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' The prompt defaults to the first selected row's Group. The answer is converted to
            ' Integer, so an empty answer (Cancel) or non-numeric text throws, and the empty Catch
            ' leaves every row unchanged.
            Dim mGroup As Integer = InputBox("Nhập mã đề cho " & tbl.Rows.Count & " đã chọn", "Nhập kiểu số", tbl.Rows(0)("Group").ToString)

            Dim dataView As DataView = grvDanhSach.DataSource

            ' For example, with three rows ticked and 2 entered, each of those three rows gets
            ' Group 2 in the view.
            For i = 0 To dataView.Count - 1
                Dim rows() As DataRow = tbl.Select("ID_dot_thi_mon = " & dataView(i)("ID_dot_thi_mon"))
                If rows.Length > 0 Then
                    dataView(i)("Group") = mGroup
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes each row's Group back to TCT_DotThi_Mon by ID_dot_thi_mon, one parameterised UPDATE
    ''' per row.
    ''' </summary>
    Private Sub btnCapNhat_Click(sender As Object, e As EventArgs) Handles btnCapNhat.Click
        Try
            Dim dataView As DataView = grvDanhSach.DataSource
            For i = 0 To dataView.Count - 1
                ' Rows whose Group is empty or not numeric are skipped, so a blank cell never
                ' overwrites the stored value.
                If IsNumeric(dataView(i)("Group").ToString) Then
                    Dim sArrPara(1) As SqlClient.SqlParameter
                    sArrPara(0) = New SqlClient.SqlParameter("@Group", dataView(i)("Group"))
                    sArrPara(1) = New SqlClient.SqlParameter("@ID_dot_thi_mon", dataView(i)("ID_dot_thi_mon"))
                    Connect.Execute("UPDATE TCT_DotThi_Mon SET [Group] = @Group WHERE ID_dot_thi_mon = @ID_dot_thi_mon", sArrPara)
                End If
            Next


            ' The log entry and the success message appear only when the view has rows; the log
            ' names the subject from the first row.
            If dataView.Count > 0 Then
                SaveLog(701037, mdlEnumNConst.LoaiSuKien.Sua, gobjUser.FullName & " tách đề môn " & dataView(0)("Ten_mon_full"))
                Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds a new version row for the focused row's subject, class, form, component, duration and
    ''' data source, in the same session.
    ''' </summary>
    Private Sub btnThemMaDe_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnThemMaDe.ButtonClick
        Try
            Dim row As DataRow = grvDanhSach.GetFocusedDataRow

            If IsNothing(row) Then Exit Sub

            If MessageBox.Show("Xác nhận bổ sung thêm mã đề cho môn này?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim sArrPara(8) As SqlClient.SqlParameter
                sArrPara(0) = New SqlClient.SqlParameter("@ID_dot_thi", row("ID_dot_thi"))
                sArrPara(1) = New SqlClient.SqlParameter("@ID_mon", row("ID_mon"))
                sArrPara(2) = New SqlClient.SqlParameter("@ID_lop_tc", row("ID_lop_tc"))
                sArrPara(3) = New SqlClient.SqlParameter("@ID_hinh_thuc", row("ID_hinh_thuc"))
                sArrPara(4) = New SqlClient.SqlParameter("@So_tin_chi", row("So_tin_chi"))
                ' The new Group is getMaxFilter's result for the Group column of the whole detail
                ' table plus one; if it returns 2, the new row gets Group 3, so it does not reuse
                ' a number already shown.
                sArrPara(5) = New SqlClient.SqlParameter("@Group", (mdlCommon.getMaxFilter(CType(grvDanhSach.DataSource, DataView).ToTable, "Group") + 1))
                sArrPara(6) = New SqlClient.SqlParameter("@ID_thanh_phan_thi", row("ID_thanh_phan_thi"))
                sArrPara(7) = New SqlClient.SqlParameter("@So_phut_thi", row("So_phut_thi"))
                sArrPara(8) = New SqlClient.SqlParameter("@ID_nguon_du_lieu", row("ID_nguon_du_lieu"))
                Connect.Execute("INSERT INTO TCT_DotThi_Mon(ID_dot_thi, ID_mon, ID_lop_tc, ID_hinh_thuc, So_tin_chi, [Group], ID_thanh_phan_thi, So_phut_thi, ID_nguon_du_lieu) VALUES (@ID_dot_thi, @ID_mon, @ID_lop_tc, @ID_hinh_thuc, @So_tin_chi, @Group, @ID_thanh_phan_thi, @So_phut_thi, @ID_nguon_du_lieu)", sArrPara)
                ' Calls the focus handler directly to re-query the detail grid; that handler
                ' ignores sender and e, but it still needs mLoad True and a focused subject row.
                grvDanhSachMon_FocusedRowChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the focused version row and its planning and room rows, unless the planning for that
    ''' version is already generated or locked.
    ''' </summary>
    Private Sub btnXoaMaDe_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnXoaMaDe.ButtonClick
        Try
            Dim row As DataRow = grvDanhSach.GetFocusedDataRow

            If IsNothing(row) Then Exit Sub

            ' Selects planning rows by session, subject, component and Group. ID_mons is compared
            ' with the single subject ID as text, so only rows whose ID_mons equals that one ID
            ' are found.
            Dim tblDuKienMoPhong As DataTable = Connect.SelectTable(String.Format("SELECT * FROM TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = {0} AND ID_mons = '{1}' AND ID_thanh_phan_thi = {2} AND [Group] = {3}", row("ID_dot_thi"), row("ID_mon"), row("ID_thanh_phan_thi"), row("Group")), False, 300)
            ' The generated check runs first, so when a version is both generated and locked, the
            ' "gen" message is the one shown.
            If tblDuKienMoPhong.Select("isGen = 1").Length > 0 Then
                MessageBox.Show("Mã đề này đã tổ chức và gen lịch thi, không thể xóa", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Question)
                Exit Sub
            End If
            If tblDuKienMoPhong.Select("isLock = 1").Length > 0 Then
                MessageBox.Show("Mã đề này đã tổ chức và khóa lịch thi, không thể xóa", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Question)
                Exit Sub
            End If

            If MessageBox.Show("Xác nhận xóa mã đề cho môn này?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim sArrParaMon(0) As SqlClient.SqlParameter
                sArrParaMon(0) = New SqlClient.SqlParameter("@ID_dot_thi_mon", row("ID_dot_thi_mon"))
                ' Deletes the planning and room rows that share this version's session, subject,
                ' component and Group first, then the version row itself, so no rows are left
                ' keyed to a version that no longer exists.

                Dim sArrParaDuKien(3) As SqlClient.SqlParameter
                sArrParaDuKien(0) = New SqlClient.SqlParameter("@ID_dot_thi", row("ID_dot_thi"))
                sArrParaDuKien(1) = New SqlClient.SqlParameter("@ID_mons", CStr(row("ID_mon")))
                sArrParaDuKien(2) = New SqlClient.SqlParameter("@ID_thanh_phan_thi", row("ID_thanh_phan_thi"))
                sArrParaDuKien(3) = New SqlClient.SqlParameter("@Group", row("Group"))
                Connect.Execute("DELETE TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = @ID_dot_thi AND ID_mons = @ID_mons AND ID_thanh_phan_thi = @ID_thanh_phan_thi AND [Group] = @Group", sArrParaDuKien)

                Dim sArrParaPhong(3) As SqlClient.SqlParameter
                sArrParaPhong(0) = New SqlClient.SqlParameter("@ID_dot_thi", row("ID_dot_thi"))
                sArrParaPhong(1) = New SqlClient.SqlParameter("@ID_mons", CStr(row("ID_mon")))
                sArrParaPhong(2) = New SqlClient.SqlParameter("@ID_thanh_phan_thi", row("ID_thanh_phan_thi"))
                sArrParaPhong(3) = New SqlClient.SqlParameter("@Group", row("Group"))
                Connect.Execute("DELETE TCT_DotThi_Phong WHERE ID_dot_thi = @ID_dot_thi AND ID_mons = @ID_mons AND ID_thanh_phan_thi = @ID_thanh_phan_thi AND [Group] = @Group", sArrParaPhong)

                Connect.Execute("DELETE TCT_DotThi_Mon WHERE ID_dot_thi_mon = @ID_dot_thi_mon", sArrParaMon)

                grvDanhSachMon_FocusedRowChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Loads version rows for the session and shapes the detail grid around what they contain; also
    ''' called with Nothing arguments after adding or deleting a version.
    ''' </summary>
    Private Sub grvDanhSachMon_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvDanhSachMon.FocusedRowChanged

        Try
            If mLoad And Not IsNothing(grvDanhSachMon.GetFocusedDataRow) Then
                Dim tblDanhSachMonThiTrongDot As DataTable = GetChonGirdView(grvDanhSachMon)
                Dim listMonID As New List(Of Integer)
                ' Ticked subjects take priority and duplicates are dropped; with nothing ticked,
                ' only the focused subject is used, so the list is never empty.
                If tblDanhSachMonThiTrongDot.Rows.Count > 0 Then
                    For Each row As DataRow In tblDanhSachMonThiTrongDot.Rows
                        If Not listMonID.Contains(row("ID_mon")) Then listMonID.Add(row("ID_mon"))
                    Next
                Else
                    listMonID.Add(grvDanhSachMon.GetFocusedDataRow("ID_mon"))
                End If


                ' The integer IDs are joined into the IN list, for example subjects 4 and 9 give
                ' "IN (4,9)". The LEFT JOINs keep versions that have no class or component, and
                ' each row also calls two per-class list functions.
                Dim tblKQ As DataTable = Connect.SelectTable("SELECT CONVERT(BIT,0) AS Chon, a.*, d.Ten_thanh_phan, b.Ten_lop_hp, dbo.getListKhoaHoc(a.ID_lop_tc) AS Khoa_hoc, " & vbCrLf &
                                                             "dbo.getListTenLopHC(a.ID_lop_tc) AS Ten_lops, e.Ky_hieu, e.Ten_mon, CONCAT(e.Ky_hieu, ' - ', e.Ten_mon) Ten_mon_full " & vbCrLf &
                                                             "FROM TCT_DotThi_Mon a LEFT JOIN " & vbCrLf &
                                                             "PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc LEFT JOIN " & vbCrLf &
                                                             "Plan_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc LEFT JOIN " & vbCrLf &
                                                             "dmThanhPhanThi d ON a.ID_thanh_phan_thi = d.ID_thanh_phan_thi JOIN " & vbCrLf &
                                                             "dmMonHoc e ON a.ID_mon = e.ID_mon " & vbCrLf &
                                                             "WHERE a.ID_dot_thi = " & mID_dot_thi &
                                                             String.Format(" And a.ID_mon IN ({0}) ", String.Join(",", listMonID)) & vbCrLf &
                                                             "ORDER BY Khoa_hoc", False, 300)
                grcDanhSach.DataSource = tblKQ

                ' Each optional column is shown only if some row has a value for it, so columns
                ' that are empty for the whole result stay hidden.
                Dim rows() As DataRow = tblKQ.Select("Ten_thanh_phan IS NOT NULL")
                If rows.Length > 0 Then
                    colThanhPhanThi.Visible = True
                Else
                    colThanhPhanThi.Visible = False
                End If

                rows = tblKQ.Select("Ten_lop_hp IS NOT NULL")
                If rows.Length > 0 Then
                    colTen_lop_hp.Visible = True
                Else
                    colTen_lop_hp.Visible = False
                End If
                ' Ten_lops is hidden when every row is null or empty, which includes an empty
                ' result, where 0 matching rows equals 0 total rows.
                rows = tblKQ.Select("Ten_lops IS NULL OR Ten_lops = ''")
                If rows.Length = tblKQ.Rows.Count Then
                    colTen_lops.Visible = False
                Else
                    colTen_lops.Visible = True
                End If
                ' Khoa_hoc is shown only if some row has a value above zero.
                rows = tblKQ.Select("Khoa_hoc > 0")
                If rows.Length > 0 Then
                    colKhoa_hoc.Visible = True
                Else
                    colKhoa_hoc.Visible = False
                End If

                ' With more than one subject, rows are grouped by the "code - name" column so each
                ' subject's versions stay together; with one subject, grouping is removed and the
                ' subject grid caption shows that subject's name.
                If listMonID.Count > 1 Then
                    colTen_mon_full.Visible = True
                    colTen_mon_full.GroupIndex = 0
                    grvDanhSachMon.ViewCaption = "....."
                Else
                    colTen_mon_full.Visible = False
                    colTen_mon_full.GroupIndex = -1
                    grvDanhSachMon.ViewCaption = IIf(tblKQ.Rows.Count > 0, tblKQ.Rows(0)("Ten_mon"), "")

                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Ticks or unticks every subject row whose ID_mon occurs in the table built from
    ''' GetFilteredGirdView; the detail grid is not reloaded until focus next changes in the subject
    ''' grid.
    ''' </summary>
    Private Sub chkChonTatCaMon_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCaMon.CheckedChanged
        Try
            Dim dataView As DataView = grvDanhSachMon.DataSource
            Dim tblX As DataTable = GetFilteredGirdView(grvDanhSachMon).ToTable
            For i = 0 To dataView.Count - 1
                Dim rows() As DataRow = tblX.Select("ID_mon = " & dataView(i)("ID_mon"))
                If rows.Length > 0 Then
                    dataView(i)("Chon") = chkChonTatCaMon.Checked
                End If
            Next

        Catch ex As Exception

        End Try

    End Sub
End Class
