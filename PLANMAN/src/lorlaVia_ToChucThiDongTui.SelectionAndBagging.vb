' Drives the screen for exam organisation and exam bagging. Changing the school year or semester
' loads the exam periods into luDot, which reloads the subject list. Focusing a subject row loads
' its rooms, and room selection loads the students. cmdDong_tui then takes the ticked students and
' writes a bag number (Tui_so) and a sequential code (So_phach) for each one. mChon_lai_mon is
' shared between the two SelectionChanged handlers, and mLoad is cleared while cmbTui_thi is
' refilled; luHocKy_EditValueChanged only acts while mLoad is True.
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils
Imports ESSConnect

Partial Public Class lorlaVia_ToChucThiDongTui
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a new exam from the focused row: its values are copied into a fresh row with the same
    ''' columns, then the exam, subject and exam-form IDs are set to 0 so the add/edit dialog gets a
    ''' row with no IDs. The list is reloaded only when the dialog leaves a True Tag; a Tag of
    ''' Nothing converts to False.
    ''' </summary>
    Private Sub btnThemToChucThi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnThemToChucThi.ItemClick
        Try
            If IsNothing(grvDanhSach.GetFocusedDataRow) Then Exit Sub
            ' ToTable is used only to get a table with the grid's columns; the new row is never
            ' added to it.
            Dim dt As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
            Dim objRow As DataRow = dt.NewRow
            objRow.ItemArray = CType(grvDanhSach.GetFocusedDataRow, DataRow).ItemArray

            objRow("ID_thi") = 0
            objRow("ID_mon") = 0
            objRow("Hinh_thuc_thi") = 0

            Dim frm As New lorlaVia_ToChucThiAddEdit(objRow)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If CBool(frm.Tag) Then
                LoadDanhSachMon()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the add button, the focused row itself is handed to the dialog, so the dialog sees
    ''' the grid's own row.
    ''' </summary>
    Private Sub btnSuaToChucThi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSuaToChucThi.ItemClick
        Try
            Dim frm As New lorlaVia_ToChucThiAddEdit(grvDanhSach.GetFocusedDataRow)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If CBool(frm.Tag) Then
                LoadDanhSachMon()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnXoaToChucThi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXoaToChucThi.ItemClick
        Try
            Dim drw As DataRow = grvDanhSach.GetFocusedDataRow
            ' Rows with ID_thi of 0 or less are guide rows, not stored exams, so they cannot be
            ' deleted.
            If drw("ID_thi") > 0 Then
                If MessageBox.Show(("Xác nhận bạn muốn xóa tổ chức thi này không ?"), "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' Student detail rows and room rows are deleted before the exam header they
                    ' belong to.
                    Connect.Execute("DELETE MARK_TochucThiChiTiet_TC WHERE ID_thi = " & drw("ID_thi"))
                    Connect.Execute("DELETE MARK_TochucThiPhong_TC WHERE ID_thi_main = " & drw("ID_thi"))
                    Connect.Execute("DELETE MARK_TochucThi_TC WHERE ID_thi = " & drw("ID_thi"))
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    SaveLog(701040, LoaiSuKien.Xoa, gobjUser.FullName + " xóa tổ chức thi " & drw("Ten_mon"))
                    LoadDanhSachMon()
                End If
            Else
                Thongbao("Dòng này là dòng hướng dẫn, không xóa được", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the rooms of the focused exam. Tu_tiet is shown one higher than stored, and
    ''' So_sv_da_chia counts the detail rows already assigned to each room of this exam.
    ''' </summary>
    Private Sub grvDanhSach_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles grvDanhSach.SelectionChanged
        Try
            Dim drw As DataRow = grvDanhSach.GetFocusedDataRow
            If IsNothing(drw) Then Return
            If drw("ID_thi") > 0 Then
                Dim dt As DataTable = Connect.SelectTable("SELECT CONVERT(BIT,0) AS Chon, (a.Tu_tiet +1) AS Tu_tiet, a.*, gv1.Ma_cb as Ma_cb1, gv1.Ho_ten as Ho_ten1, gv2.Ma_cb as Ma_cb2, gv2.Ho_ten as Ho_ten2, p.So_phong, (SELECT COUNT(*) FROM MARK_TochucThiChiTiet_TC WHERE ID_phong_thi = a.ID_phong_thi AND ID_thi = a.ID_thi_main) As So_sv_da_chia FROM MARK_ToChucThiPhong_TC a LEFT JOIN Plan_GiaoVien gv1 ON gv1.ID_cb = a.ID_cb_coi_thi1 LEFT JOIN Plan_GiaoVien gv2 ON gv2.ID_cb = a.ID_cb_coi_thi2 LEFT JOIN dmPhongHoc p ON a.ID_phong = p.ID_phong WHERE a.ID_thi_main = " & drw("ID_thi"), False, ESSConnect.CacheConnect.CacheExpiryTime.Default)

                ' Tells grvDanhSachPhong_SelectionChanged that the exam just changed, so its next
                ' run clears the room selection and lists every student of the exam instead of one
                ' room.
                mChon_lai_mon = True
                grcDanhSachPhong.DataSource = dt
            Else
                ' A guide row has no rooms or students, so both lower grids are emptied.
                grcDanhSachPhong.DataSource = Nothing
                grcDanhSachChiTiet.DataSource = Nothing
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the students of the focused exam, limited to the focused room unless the exam was just
    ''' changed. The flag is reset on every call, so only the first run after an exam change ignores
    ''' the room.
    ''' </summary>
    Private Sub grvDanhSachPhong_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles grvDanhSachPhong.SelectionChanged
        Try
            Dim drw As DataRow = grvDanhSach.GetFocusedDataRow
            Dim ID_phong_thi As Integer = 0
            If Not mChon_lai_mon Then
                ' When no room row is focused the value converts to 0, and the query then has no
                ' room filter.
                ID_phong_thi = grvDanhSachPhong.GetFocusedRowCellValue("ID_phong_thi")
            Else
                grvDanhSachPhong.ClearSelection()
            End If
            mChon_lai_mon = False
            If IsNothing(drw) Then Return
            If drw("ID_thi") > 0 Then
                Dim sSql As String = "Select CONVERT(BIT, 1) As Chon, a.*, b.Ma_sv, b.Ho_ten, b.Ngay_sinh, d.Ten_lop, e.Ten_phong " & vbNewLine &
                "FROM MARK_TochucThiChiTiet_TC a JOIN " & vbNewLine &
                "STU_HoSoSinhVien b On b.ID_sv = a.ID_sv JOIN " & vbNewLine &
                "STU_DanhSach c On c.ID_sv = b.ID_sv JOIN " & vbNewLine &
                "STU_Lop d On d.ID_lop = c.ID_lop " & vbNewLine &
                "JOIN MARK_ToChucThiPhong_TC e ON e.ID_phong_thi = a.ID_phong_thi " & vbNewLine &
                "WHERE a.ID_thi = " & drw("ID_thi") & IIf(ID_phong_thi > 0, " AND a.ID_phong_thi = " & ID_phong_thi, "")

                ' With this toggle on, only students whose exam note (Ghi_chu_thi) is empty or
                ' NULL are listed.
                If tgLocDanhSachCoGhiChuThi.Checked Then
                    sSql = sSql + " And  ISNULL(a.Ghi_chu_thi,'') = ''"
                End If

                ' The sort is chosen by where btnSapXepTheo's value sits in cmbSapXepTheo's items:
                ' 0 numeric candidate number, 1 student code, 2 class then name, 3 name. A value
                ' not in the list (index -1) falls to Case Else: room, candidate number, then
                ' name.
                Select Case cmbSapXepTheo.Items.IndexOf(btnSapXepTheo.EditValue)
                    Case 0
                        sSql = sSql + " ORDER BY CONVERT(INT,a.So_bao_danh)"
                    Case 1
                        sSql = sSql + " ORDER BY b.Ma_sv"
                    Case 2
                        sSql = sSql + " ORDER BY d.Ten_lop, Left(dbo.getName(b.Ho_ten), 1), dbo.getName(b.Ho_ten), b.Ho_ten "
                    Case 3
                        sSql = sSql + " ORDER BY Left(dbo.getName(b.Ho_ten), 1), dbo.getName(b.Ho_ten), b.Ho_ten"
                    Case Else
                        sSql = sSql + " ORDER BY a.ID_phong_thi, So_bao_danh, Left(dbo.getName(b.Ho_ten), 1), dbo.getName(b.Ho_ten) "
                End Select

                Dim dt As DataTable = Connect.SelectTable(sSql, False, ESSConnect.CacheConnect.CacheExpiryTime.Default)
                grcDanhSachChiTiet.DataSource = dt
                grvDanhSachChiTiet.ViewCaption = "DANH SÁCH SINH VIÊN: " & dt.Rows.Count
                ' The distinct bag numbers in the list fill cmbTui_thi; bags 3, 3 and 4 give the
                ' two items 3 and 4.
                Dim col As String() = {"Tui_so"}
                Dim colCount As DataTable = dt.DefaultView.ToTable(True, col)
                mLoad = False
                FillCombo(cmbTui_thi, colCount)
                mLoad = True
            Else
                grcDanhSachChiTiet.DataSource = Nothing
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grvDanhSachChiTiet_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles grvDanhSachChiTiet.MouseUp

    End Sub

    ''' <summary>
    ''' Only rows that pass the grid's current filter are changed. Each row of the full view is
    ''' matched by ID_ds_thi against the filtered table, so ticks on hidden rows stay as they were.
    ''' </summary>
    Private Sub chkChonTatCaSinhVien_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCaSinhVien.CheckedChanged
        Try
            Dim dv As DataView = grvDanhSachChiTiet.DataSource
            Dim dt As DataTable = GetFilteredGirdView(grvDanhSachChiTiet).ToTable
            For i As Integer = 0 To dv.Count - 1
                Dim drw As DataRow() = dt.Select("ID_ds_thi = " & dv(i)("ID_ds_thi"))
                If drw.Length > 0 Then
                    dv(i)("Chon") = chkChonTatCaSinhVien.Checked
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged
        LoadDanhSachMon()
    End Sub

    Private Sub luDot_KeyDown(sender As Object, e As KeyEventArgs) Handles luDot.KeyDown
        ' Setting the period to 0 raises luDot_EditValueChanged, which reloads the subject list.
        If e.KeyCode = Windows.Forms.Keys.Delete Then
            luDot.EditValue = 0
        End If
    End Sub

    Private Sub cmbTui_thi_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbTui_thi.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Delete Then
            cmbTui_thi.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Handles both the year and semester pickers. Users named in the list below see every exam
    ''' period of the term; other users see only periods they created (ID_cb_tao) or whose
    ''' comma-separated ID_cb_pham_vi contains their ID.
    ''' </summary>
    Private Sub luHocKy_EditValueChanged(sender As Object, e As EventArgs) Handles luNamHoc.EditValueChanged, luHocKy.EditValueChanged
        Try
            If mLoad Then
                Dim dt_dot As DataTable
                Dim sDsChucVu As String = "supportuser,admin,adminsite"
                ' The lower-cased user name must match a whole entry of the list.
                If sDsChucVu.Split(",").Contains(gobjUser.UserName.ToLower) Then
                    dt_dot = Connect.SelectTable("SELECT ID_dot_thi, CONCAT(N'Đợt ',Ten_dot, ': ', CONVERT(NVARCHAR(50),Tu_ngay, 103),'-',CONVERT(NVARCHAR(50),Den_ngay, 103)) as Ten_dot, " & vbNewLine &
                    "Ten_dot As Dot_thi, Mo_ta, Tu_ngay, Den_ngay " & vbNewLine &
                    "FROM TCT_DotThi WHERE Hoc_ky = " & CInt(luHocKy.EditValue) & " AND Nam_hoc = '" & Replace(luNamHoc.Text, "'", "''") & "'", False, ESSConnect.CacheConnect.CacheExpiryTime.Default)
                Else
                    dt_dot = Connect.SelectTable("SELECT ID_dot_thi, CONCAT(N'Đợt ',Ten_dot, ': ', CONVERT(NVARCHAR(50),Tu_ngay, 103),'-',CONVERT(NVARCHAR(50),Den_ngay, 103)) as Ten_dot, " & vbNewLine &
                    "Ten_dot As Dot_thi, Mo_ta, Tu_ngay, Den_ngay " & vbNewLine &
                    "FROM TCT_DotThi WHERE Hoc_ky = " & CInt(luHocKy.EditValue) & " AND Nam_hoc = '" & Replace(luNamHoc.Text, "'", "''") & "' AND (ID_cb_tao = '" & Replace(gobjUser.UserID, "'", "''") & "' OR ( '" & Replace(gobjUser.UserID, "'", "''") & "' IN (SELECT ID_ FROM dbo.SplitString(ID_cb_pham_vi,','))))", False, ESSConnect.CacheConnect.CacheExpiryTime.Default)
                End If
                With luDot
                    .Properties.DataSource = dt_dot
                End With
                LoadDanhSachMon()
                ' The chosen term is kept in the global values after the subject list has been
                ' reloaded.
                getGlobalHocKy = luHocKy.EditValue
                getGlobalNamHoc = luNamHoc.EditValue
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDong_tui_Click(sender As Object, e As EventArgs) Handles cmdDong_tui.Click
        ' The grid's view is filtered to ticked rows for the whole operation, and the Finally
        ' block removes the filter, whatever the outcome.
        Dim dvDanhSach As DataView = GetFilteredGirdView(grvDanhSachChiTiet)
        dvDanhSach.RowFilter = "Chon = 1"
        Try
            Dim ID_thi As Integer = grvDanhSach.GetFocusedRowCellValue("ID_thi")
            If ID_thi > 0 Then
                Dim sSv_live As String = ""
                ' Collects the ticked student IDs as a comma list, e.g. "12,15". If any ticked row
                ' has Locked_tui, the method stops without changing anything.
                For i As Integer = 0 To dvDanhSach.Count - 1
                    If dvDanhSach(i)("Chon") Then
                        sSv_live = IIf(sSv_live <> "", sSv_live & ",", "") & dvDanhSach(i)("ID_sv").ToString
                    End If
                    If dvDanhSach(i)("Locked_tui") Then
                        Thongbao("Danh sách này đã khóa lập phách!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                Next
                If sSv_live = "" Then
                    Thongbao("Vui lòng chọn danh sách sinh viên đóng túi", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                Dim dt_dsthi As DataTable = Connect.SelectTable("SELECT * FROM STU_HoSoSinhVien where ID_sv IN (SELECT ID_ FROM dbo.SplitString('" & sSv_live & "',','))", False, ESSConnect.CacheConnect.CacheExpiryTime.Default)
                ' Bagging is refused when any of the selected students already has scores entered
                ' for this exam.
                If DaNhapDiem(ID_thi, sSv_live) Then
                    Thongbao("Sinh viên trong Tổ chức thi này đã được nhập điểm không thể Đóng túi lập phách lại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                Dim frm As New lorlaVia_ToChucThiDongTui_ChonLoai

                frm.ShowDialog()
                ' A Tag of 1 means the user confirmed the options dialog; any other value leaves
                ' the data unchanged.
                If frm.Tag = 1 Then
                    Dim sDsTui_da_dong As String = ""
                    ' Bags by room with the dialog's start code, prefix, start bag and student
                    ' count; otherwise DongTuiThi_Automatic also gets a maximum students-per-bag
                    ' value. Either way, sDsTui_da_dong comes back with the bag numbers used.
                    If frm.otpDongTuiTheoPhong.Checked Then
                        DongTuiThi_TheoPhong(dvDanhSach.ToTable, frm.txtSophach_tu.Text, frm.txtTien_to.Text, frm.txtTui_so_tu.Text, frm.txtSo_sv_cat.Text, frm.chkNhatNgauNhien.Checked, sDsTui_da_dong)
                    Else
                        DongTuiThi_Automatic(dvDanhSach.ToTable, frm.txtSo_sinhvien_Max.Text.Trim, frm.txtSo_sv_cat.Text, frm.txtSophach_tu.Text.Trim, frm.txtTien_to.Text, frm.txtTui_so_tu.Text, sDsTui_da_dong)
                    End If
                    Dim db As New ESS.Bussines.DanhMuc_Bussines
                    ' After bagging, the exam header gets an empty bag prefix, the current user's
                    ' full name as the person who made the codes, and the server's current time as
                    ' the bagging date.
                    db.Execute("UPDATE MARK_TochucThi_TC SET Tien_to_tui=N'',Can_bo_lap_phach=N'" & Replace(gobjUser.FullName, "'", "''") & "', Ngay_dong_tui= Getdate() WHERE ID_thi=" & ID_thi)

                    ' The log entry names the subject, its code, the attempt, the term and the
                    ' bags used, followed by the exam ID.
                    Dim sSQLSave As String = "Lập phách cho môn " & CType(grvDanhSach.GetFocusedRowCellValue("Ten_mon"), Object).ToString & "|" & CType(grvDanhSach.GetFocusedRowCellValue("Ky_hieu"), Object).ToString & " -Lần thi " & CType(grvDanhSach.GetFocusedRowCellValue("Lan_thi"), Object).ToString & " -HK " & luHocKy.Text & " -NH " & luNamHoc.Text & " -Túi:" & sDsTui_da_dong & "; ID_thi=" & ID_thi
                    SaveLog(701040, LoaiSuKien.Them, sSQLSave)
                    Thongbao("Đã đóng túi - lập số phách thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    ' The room handler is called directly to reload the student list with the new
                    ' codes and bags; it reads only grid state, so the Nothing arguments are never
                    ' used.
                    grvDanhSachPhong_SelectionChanged(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            dvDanhSach.RowFilter = ""
        End Try
    End Sub

    ''' <summary>
    ''' Counts detail rows of this exam whose student, from the comma list in ID_sv, already has an
    ''' exam score for the same subject, semester, year and attempt. The sub-term must match or
    ''' Ky_dang_ky must be 0, scores noted 'K' do not count, and students listed in
    ''' STU_DanhSachKhongThi are left out. Any count above zero returns True.
    ''' </summary>
    Private Function DaNhapDiem(ID_thi As Integer, ID_sv As String) As Boolean
        Try
            Dim sSql As String = "SELECT COUNT(b.ID_thi) FROM dbo.MARK_TochucThi_TC a " & vbNewLine &
            "JOIN dbo.MARK_TochucThiChiTiet_TC b ON a.ID_thi = B.ID_thi " & vbNewLine &
            "LEFT JOIN dbo.PLAN_HocKyDangKy_TC c On c.Ky_dang_ky = a.Ky_dang_ky " & vbNewLine &
            "JOIN dbo.MARK_Diem_TC d ON d.ID_sv = b.ID_sv AND d.ID_mon = a.ID_mon " & vbNewLine &
            "JOIN dbo.MARK_DiemThi_TC e ON e.ID_diem = d.ID_diem And (e.Ky_phu = C.Dot Or a.Ky_dang_ky = 0) and e.Ghi_chu <> 'K'" & vbNewLine &
            "AND e.Hoc_ky_thi = a.Hoc_ky AND e.Nam_hoc_thi = a.Nam_hoc AND e.Lan_thi = a.Lan_thi " & vbNewLine &
            "WHERE b.ID_thi = " & ID_thi & " And b.ID_sv Not IN (SELECT ID_sv FROM dbo.STU_DanhSachKhongThi WHERE ID_mon = A.ID_mon And Hoc_ky = a.Hoc_ky And Nam_hoc = a.Nam_hoc And Ky_phu = A.Ky_dang_ky ) " & vbNewLine &
            "AND b.ID_sv IN (SELECT ID_ FROM dbo.SplitString('" & ID_sv & "',','))"
            Dim dt As DataTable = Connect.SelectTable(sSql, False, ESSConnect.CacheConnect.CacheExpiryTime.Default)
            If dt.Rows(0)(0) > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' The exception is passed on to the caller's handler, which shows the message.
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Gives every row of dt_dsthi a bag number and a zero-padded code, one bag per room, and
    ''' writes each to its detail row by ID_ds_thi. The table must have a writable OrderBy column,
    ''' which decides the order of students within each room.
    ''' </summary>
    Public Sub DongTuiThi_TheoPhong(dt_dsthi As DataTable, So_phach_tu As Integer, Tien_to_phach As String, Tu_tui_so As Integer, SoSV_LanChia_TuiThi As Integer, isDongTuiNgauNhien As Boolean, ByRef dsTui_da_dong As String)
        Try
            Dim maxPhong As Integer = 0
            Dim curThiSinh As Integer = 0
            Dim tmp As String = ""
            ' Lowered by one so the first student gets exactly the requested start code.
            So_phach_tu = So_phach_tu - 1
            Dim max As Integer
            ' In random mode each row's OrderBy is the hash code of its ID_sv and ID_ds_thi
            ' joined, which mixes students within a room regardless of list order.
            If isDongTuiNgauNhien Then
                For i As Integer = 0 To dt_dsthi.Rows.Count - 1
                    dt_dsthi.Rows(i)("OrderBy") = (dt_dsthi.Rows(i)("ID_sv").ToString & dt_dsthi.Rows(i)("ID_ds_thi")).GetHashCode
                Next
            Else
                ' Otherwise, in each room the first SoSV_LanChia_TuiThi rows of the current order
                ' get OrderBy 1 and the rest get 0. After sorting, the rest come first: with five
                ' students and a count of 2, students three to five are coded before one and two.
                Dim dtPhong As DataTable = dt_dsthi.DefaultView.ToTable(True, New String() {"ID_phong_thi"})
                For i As Integer = 0 To dtPhong.Rows.Count - 1
                    dt_dsthi.DefaultView.RowFilter = "ID_phong_thi = " & dtPhong.Rows(i)("ID_phong_thi")
                    For ii As Integer = 0 To dt_dsthi.DefaultView.Count - 1
                        If ii < SoSV_LanChia_TuiThi Then
                            dt_dsthi.DefaultView.Item(ii)("OrderBy") = 1
                        Else
                            dt_dsthi.DefaultView.Item(ii)("OrderBy") = 0
                        End If
                    Next
                Next
            End If
            dt_dsthi.DefaultView.RowFilter = ""
            dt_dsthi.DefaultView.Sort = "ID_phong_thi,OrderBy"

            ' Codes are padded to the length of the highest code. For 120 students from 1 the
            ' highest is 120, giving 001 to 120; for 10 students from 95 the highest is 104,
            ' giving 095 to 104.
            max = (dt_dsthi.DefaultView.Count + So_phach_tu).ToString.Length
            For i As Integer = 0 To dt_dsthi.DefaultView.Count - 1
                ' maxPhong holds the previous row's room, so the bag number goes up by one at each
                ' change of room and the first room uses Tu_tui_so itself.
                If i > 0 And maxPhong <> dt_dsthi.DefaultView.Item(i)("ID_phong_thi") Then
                    Tu_tui_so = Tu_tui_so + 1
                End If
                Dim ID_ds_thi As Integer = dt_dsthi.DefaultView.Item(i)("ID_ds_thi")
                curThiSinh = curThiSinh + 1
                maxPhong = dt_dsthi.DefaultView.Item(i)("ID_phong_thi")
                ' Each bag number is added once to the comma list returned to the caller, e.g.
                ' "5,6,7".
                If Not dsTui_da_dong.Split(",").Contains(Tu_tui_so) Then
                    dsTui_da_dong = IIf(dsTui_da_dong <> "", dsTui_da_dong & ",", "") & Tu_tui_so
                End If
                ' The code is the prefix followed by the padded running number; quotes are doubled
                ' before it is placed in the UPDATE.
                Dim sSQL As String = String.Format("UPDATE MARK_ToChucThiChiTiet_TC SET So_phach = '{0}', Tui_so = {1} WHERE ID_ds_thi = {2}", Replace(Tien_to_phach & (curThiSinh + So_phach_tu).ToString("D" & max), "'", "''"), Tu_tui_so, ID_ds_thi)
                Connect.Execute(sSQL)
            Next
        Catch ex As Exception
            ' Rows already updated before the error keep their new codes; the exception goes to
            ' cmdDong_tui_Click, which shows it.
            Throw (ex)
        End Try
    End Sub

End Class
