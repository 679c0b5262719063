' Schedules credit-class sessions by room. It colours timetable cells by conflict kind, merges
' session rows, and adds, deletes, places and clears sessions. Every edit finds the Su_kienModel
' in mListSuKien by ID, changes it in memory, saves it through mbllThoiKhoaBieu.bllSuKienTinChi,
' copies the new values into the grvSuKien row and reloads the timetable with LoadLich. mID holds
' the ID of the session touched last, and the add and delete buttons act on that session.
' Delete-key clears save a copy of the session as it was before into mListSuKienThayDoi, then
' recompute the class's period total with UpdateTietDaXep.
Imports ESS
Imports ESS.Bussines

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors


Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Colours only visible cells outside Ten_mon that are not "hide" helper columns. Each cell is
    ''' checked against its companion column: a cell in column "X" reads the display text of
    ''' "X_hide" and compares it with each eLOAI_TRUNG_SU_KIEN name, and a match sets that value's
    ''' colour pair. The empty Catch swallows any error, so a cell that fails keeps its default
    ''' look.
    ''' </summary>
    Private Sub grvLichDaoTao_RowCellStyle_1(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs)
        Try
            Dim View As GridView = CType(sender, GridView)
            If e.Column.FieldName <> "Ten_mon" And e.Column.Visible And Not e.Column.FieldName.Contains("hide") Then
                Dim vTrungSuKien = View.GetRowCellDisplayText(e.RowHandle, View.Columns(e.Column.FieldName.ToString + "_hide"))
                If vTrungSuKien = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_MON.ToString Then
                    e.Appearance.BackColor = Color.Red
                    e.Appearance.BackColor2 = Color.Red
                End If

                If vTrungSuKien = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_NHOM_LOP.ToString Then
                    e.Appearance.BackColor = Color.Yellow
                    e.Appearance.BackColor2 = Color.Yellow
                End If
                If vTrungSuKien = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CHUNG_CUNG_NHOM_LOP.ToString Then
                    e.Appearance.BackColor = Color.LightPink
                    e.Appearance.BackColor2 = Color.Violet
                End If
                If vTrungSuKien = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_TRUOC.ToString Then
                    e.Appearance.BackColor = Color.WhiteSmoke
                    e.Appearance.BackColor2 = Color.LightGray
                End If
                If vTrungSuKien = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_SAU.ToString Then
                    e.Appearance.BackColor = Color.LightCyan
                    e.Appearance.BackColor2 = Color.LightGreen
                End If
            End If
            ' The focus check runs after the conflict colours, so it overrides them. The isFocused
            ' column holds the field name of the one cell in the row to highlight, and an empty
            ' value means no highlight.
            Dim vColFocus = View.GetRowCellDisplayText(e.RowHandle, View.Columns("isFocused"))
            If vColFocus <> "" And vColFocus = e.Column.FieldName.ToString Then
                e.Appearance.BackColor2 = Color.LightSeaGreen
                e.Appearance.BackColor = Color.LightSeaGreen
            End If
        Catch ex As Exception
        End Try

    End Sub

#Region "Tooltip for data:"


    ''' <summary>
    ''' Paints the tooltip with its default background and text, then rethrows any drawing error.
    ''' </summary>
    Private Sub ttTKB_Draw(sender As Object, e As DrawToolTipEventArgs) Handles ttTKB.Draw
        Try
            e.DrawBackground()
            e.DrawText()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Adds another session for the class of session mID and saves it.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs)

        If DialogResult.Yes = MessageBox.Show("Bạn có muốn tạo thêm buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
            Dim objSuKien = mListSuKien.
                            Where(Function(x) x.ID = mID).
                            FirstOrDefault

            ' The copy gets day and period -1 and weeks 0, so it starts unscheduled.
            ' UpdateTietDaXep skips sessions in that state, so the new session adds nothing to the
            ' class total until it is placed. The ID returned by Insert replaces the copied ID
            ' before the copy joins listSuKien.
            Dim objSuKienOrg = objSuKien.Copy
            objSuKienOrg.Thu = -1
            objSuKienOrg.Tiet = -1
            objSuKienOrg.isXep = False
            objSuKienOrg.Tu_tuan = 0
            objSuKienOrg.Den_tuan = 0

            objSuKienOrg.ID = mbllThoiKhoaBieu.bllSuKienTinChi.Insert(objSuKienOrg)
            mbllThoiKhoaBieu.listSuKien.Add(objSuKienOrg)

            LoadLopTinChi()
            LoadLich()

        End If

    End Sub

    ''' <summary>
    ''' Removes session mID from storage and from listSuKien, then reloads the class list and the
    ''' timetable.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs)

        If DialogResult.Yes = MessageBox.Show("Bạn có muốn xóa buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
            Dim objSuKien = mListSuKien.
                            Where(Function(x) x.ID = mID).
                            FirstOrDefault

            mbllThoiKhoaBieu.bllSuKienTinChi.Delete(objSuKien)
            mbllThoiKhoaBieu.listSuKien.Remove(objSuKien)

            LoadLopTinChi()
            LoadLich()

        End If

    End Sub

#Region "set Buổi học:"
    ''' <summary>
    ''' Books the session at the given day and period in its current room. The inline comment marks
    ''' this as drop-and-overwrite. The booking is saved before the grid row is refreshed.
    ''' </summary>
    Private Sub Set_Buoi_hoc(ByVal sk As Su_kienModel, ByVal Thu As Integer, ByVal Tiet As Integer)

        Dim lich As New Buoi_hoc(Thu, Tiet, sk.ID_phong, 0)

        'Bỏ và ghi đè.
        mbllThoiKhoaBieu.Book(sk, lich)
        Call mbllThoiKhoaBieu.bllSuKienTinChi.Update(sk, mNam_hoc)
        ' The focused row is remembered before LoadLich and restored after it, so the user stays
        ' on the same row once the timetable is rebuilt.
        Dim idx = grvSuKien.FocusedRowHandle
        ' The grid shows the stored day plus 2. The period is stored zero-based and shown as a
        ' range: Tiet 2 with So_tiet 3 shows "3-5". Because + binds tighter than &, the upper
        ' bound is Tiet + So_tiet.
        grvSuKien.SetFocusedRowCellValue("Thu", sk.Thu + 2)
        grvSuKien.SetFocusedRowCellValue("Tiet", (sk.Tiet + 1) & "-" & sk.Tiet + sk.So_tiet)
        Call LoadLich()

        mID = sk.ID
        grvSuKien.FocusedRowHandle = idx
    End Sub

    ''' <summary>
    ''' Refused while the schedule is Locked. Otherwise it changes the room on the model, rebuilds
    ''' the schedule text, updates grid row rowIdx, and saves only the room with Update_PhongHoc.
    ''' </summary>
    Private Sub Set_phong_hoc(ByVal objSuKienIdx As Su_kienModel, ByVal ID_phong As Integer, ByVal So_phong As String, ByVal rowIdx As Integer)

        If Locked Then
            Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.",
                         MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If

        objSuKienIdx.ID_phong = ID_phong
        objSuKienIdx.So_phong = So_phong
        objSuKienIdx.SetLichHoc()

        grvSuKien.SetRowCellValue(rowIdx, "So_phong", So_phong)
        grvSuKien.SetRowCellValue(rowIdx, "ID_phong", ID_phong)

        mID = objSuKienIdx.ID
        mbllThoiKhoaBieu.bllSuKienTinChi.Update_PhongHoc(objSuKienIdx)
        Call LoadLich()

    End Sub

    ''' <summary>
    ''' Has no Locked check, which matches the lock message saying only teachers can still be
    ''' assigned. Saves the teacher with Update_GiaoVien, and also saves the lesson split
    ''' (UpdateKhauBai) when the checkbox is ticked. Then it reloads the timetable and this
    ''' teacher's timetable for the week given by mID_kh_tuan.
    ''' </summary>
    Private Sub Set_giao_vien(ByVal objSuKienIdx As Su_kienModel, ByVal ID_cb As String, ByVal Ho_ten As String, ByVal Ma_cb As String, ByVal rowIdx As Integer)

        Dim objLopTinChi = mListLopTinChi.
                            Where(Function(x) x.ID_lop_tc = objSuKienIdx.ID_lop_tc).
                            FirstOrDefault

        objSuKienIdx.ID_cb = ID_cb
        objSuKienIdx.Ho_ten = Ho_ten
        objSuKienIdx.Ma_cb = Ma_cb
        objSuKienIdx.SetLichHoc()

        grvSuKien.SetRowCellValue(rowIdx, "Ho_ten", Ho_ten)
        grvSuKien.SetRowCellValue(rowIdx, "Ma_cb", Ma_cb)
        grvSuKien.SetRowCellValue(rowIdx, "ID_cb", ID_cb)

        mID = objSuKienIdx.ID
        mbllThoiKhoaBieu.bllSuKienTinChi.Update_GiaoVien(objSuKienIdx)
        If chkChoPhepThayDoiKhauBai.Checked Then
            mbllThoiKhoaBieu.bllSuKienTinChi.UpdateKhauBai(objSuKienIdx)
        End If

        Call LoadLich()

        LoadLichGiaoVien(GetTuanThuByID_kh(mID_kh_tuan), objSuKienIdx.ID_cb)

    End Sub
#End Region

    Private Sub btnChonLop_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Resizes columns to their content whenever the data source is replaced, and ignores errors.
    ''' </summary>
    Private Sub grvSuKien_DataSourceChanged(sender As Object, e As EventArgs) Handles grvSuKien.DataSourceChanged
        Try
            grvSuKien.BestFitColumns()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Columns with AllowMerge True, and hidden columns, return without Handled, so the grid merges
    ''' them by its own rule. For every other column, two adjacent cells merge only when their own
    ''' values match and their values in the column named by this column's Tag also match. Two rows
    ''' both showing "3" stay separate if their Tag-column values differ.
    ''' </summary>
    Private Sub grvSuKien_CellMerge(sender As Object, e As CellMergeEventArgs) Handles grvSuKien.CellMerge
        Dim view As GridView = CType(sender, GridView)
        If view Is Nothing Then Return
        If (e.Column.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.True) Or Not e.Column.Visible Then Return

        Dim val1 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle1, e.Column))
        Dim tinh1 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle1, e.Column.Tag.ToString()))
        Dim val2 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle2, e.Column))
        Dim tinh2 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle2, e.Column.Tag.ToString()))

        If tinh1 = tinh2 And val1 = val2 Then
            e.Merge = True
            e.Handled = True
            Return
        End If


        e.Merge = False
        e.Handled = True
    End Sub

    ''' <summary>
    ''' The Delete key clears the focused cell of the focused session. Three checks run first, in
    ''' order: the whole schedule Locked, the row's Locked flag, and the check-in log
    ''' (CheckNhatKyTheoDoiLop returning False means the session is already checked in). The first
    ''' check stops every clear while Locked, including the teacher clear.
    ''' </summary>
    Private Sub grcSuKien_KeyDown(sender As Object, e As KeyEventArgs) Handles grcSuKien.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                If Locked Then
                    MessageBox.Show("Lịch học này đã bị khóa. Vui lòng mở khóa để có thể thay đổi lịch học.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                If CBool(grvSuKien.GetFocusedDataRow("Locked")) Then
                    MessageBox.Show("Sự kiện này đã bị khóa. Bạn không thể xóa thông tin này!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                If Not CheckNhatKyTheoDoiLop(grvSuKien.GetFocusedDataRow("ID")) Then
                    MessageBox.Show("Sự kiện này đã checkin trên cổng, bạn không thể chỉnh sửa nó nữa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' Clearing the teacher sets ID_cb to 0 and empty strings, saves the whole session
                ' and logs the prior copy as "Xóa cán bộ". The teacher timetable is then reloaded
                ' for ID_cb 0.
                If grvSuKien.FocusedColumn.FieldName = "Ho_ten" Or grvSuKien.FocusedColumn.FieldName = "Ma_cb" Then
                    Dim objSuKienIdx As Integer = grvSuKien.GetFocusedDataRow("ID")

                    Dim objSuKien = mListSuKien.
                    Where(Function(x) x.ID = objSuKienIdx).
                    FirstOrDefault

                    Dim objSuKienCopy = objSuKien.Copy()
                    objSuKien.ID_cb = 0
                    objSuKien.Ma_cb = String.Empty
                    objSuKien.Ho_ten = String.Empty
                    objSuKien.SetLichHoc()

                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(objSuKien, mNam_hoc)
                    objSuKienCopy.Mo_ta_thay_doi = "Xóa cán bộ"
                    mListSuKienThayDoi.Add(objSuKienCopy)
                    grvSuKien.SetFocusedRowCellValue("Ho_ten", objSuKien.Ho_ten)
                    grvSuKien.SetFocusedRowCellValue("Ma_cb", objSuKien.Ma_cb)
                    grvSuKien.SetFocusedRowCellValue("ID_cb", objSuKien.ID_cb)

                    ' So_tiet_da_xep is only recomputed for rows where it holds a number.
                    If IsNumeric(grvSuKien.GetFocusedDataRow("So_tiet_da_xep")) Then
                        UpdateTietDaXep(objSuKien)
                    End If

                    LoadLichGiaoVien(GetTuanThuByID_kh(mID_kh_tuan), objSuKien.ID_cb)
                End If
                If grvSuKien.FocusedColumn.FieldName = "So_phong" Then
                    If Locked Then
                        Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.",
                                 MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                    ' Clearing the room does not change day, period or weeks, which are the fields
                    ' UpdateTietDaXep reads. Calling it before SetLichHoc therefore leaves the
                    ' class total unchanged.
                    Dim objSuKienIdx As Integer = grvSuKien.GetFocusedDataRow("ID")
                    Dim objSuKien = mListSuKien.
                    Where(Function(x) x.ID = objSuKienIdx).
                    FirstOrDefault

                    Dim objSuKienCopy = objSuKien.Copy()
                    objSuKien.ID_phong = 0
                    objSuKien.So_phong = String.Empty
                    If IsNumeric(grvSuKien.GetFocusedDataRow("So_tiet_da_xep")) Then
                        UpdateTietDaXep(objSuKien)
                    End If
                    objSuKien.SetLichHoc()

                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(objSuKien, mNam_hoc)
                    objSuKienCopy.Mo_ta_thay_doi = "Xóa phòng"
                    mListSuKienThayDoi.Add(objSuKienCopy)

                    grvSuKien.SetFocusedRowCellValue("So_phong", objSuKien.So_phong)
                    grvSuKien.SetFocusedRowCellValue("ID_phong", objSuKien.ID_phong)
                End If
                If grvSuKien.FocusedColumn.FieldName = "Thu" Then
                    If Locked Then
                        Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.",
                                 MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                    Dim objSuKienIdx As Integer = grvSuKien.GetFocusedDataRow("ID")
                    Dim objSuKien = mListSuKien.
                        Where(Function(x) x.ID = objSuKienIdx).
                        FirstOrDefault

                    ' Day -1 marks the session unscheduled. The grid cell is blanked, the recount
                    ' then leaves this session out, and LoadLich takes it off the timetable.
                    Dim objSuKienCopy = objSuKien.Copy()
                    objSuKien.Thu = -1
                    objSuKien.SetLichHoc()
                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(objSuKien, mNam_hoc)
                    objSuKienCopy.Mo_ta_thay_doi = "Xóa thứ"
                    mListSuKienThayDoi.Add(objSuKienCopy)

                    grvSuKien.SetFocusedRowCellValue("Thu", String.Empty)
                    If IsNumeric(grvSuKien.GetFocusedDataRow("So_tiet_da_xep")) Then
                        UpdateTietDaXep(objSuKien)
                    End If

                    LoadLich()

                End If
                If grvSuKien.FocusedColumn.FieldName = "Tiet" Then
                    If Locked Then
                        Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.",
                                 MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                    Dim objSuKienIdx As Integer = grvSuKien.GetFocusedDataRow("ID")
                    Dim objSuKien = mListSuKien.
                       Where(Function(x) x.ID = objSuKienIdx).
                       FirstOrDefault

                    ' Like the day clear: period -1 drops the session from the class total and
                    ' from the reloaded timetable.
                    Dim objSuKienCopy = objSuKien.Copy()
                    objSuKien.Tiet = -1
                    objSuKien.SetLichHoc()
                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(objSuKien, mNam_hoc)
                    objSuKienCopy.Mo_ta_thay_doi = "Xóa tiết"
                    mListSuKienThayDoi.Add(objSuKienCopy)

                    grvSuKien.SetFocusedRowCellValue("Tiet", String.Empty)

                    If IsNumeric(grvSuKien.GetFocusedDataRow("So_tiet_da_xep")) Then
                        UpdateTietDaXep(objSuKien)
                    End If

                    LoadLich()
                End If
            End If
        Catch ex As Exception
            ' Any failure in the clear steps is shown to the user instead of being thrown.
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the scheduled period total of sk's credit class. It stores the total on the class
    ''' model and on every row of the grid's DataView with the same ID_lop_tc.
    ''' </summary>
    Private Sub UpdateTietDaXep(ByVal sk As Su_kienModel)
        ' Sessions are grouped by sk's credit class. Each counted session adds the period total
        ' computed from its own weeks and dates.
        Dim listSu_kien = mListSuKien.Where(Function(x) x.ID_lop_tc = sk.ID_lop_tc).OrderBy(Function(x) x.Buoi_so).ToList
        Dim so_tiet_cua_khoang_thoi_gian_nay = 0
        Dim so_tiet_bi_nghi = 0
        Dim so_tiet_khong_phai_xep_cua_khoang_nay = 0
        For Each item In listSu_kien
            ' A session counts only when day and period are 0 or more and both week bounds are
            ' positive.
            If item.Thu < 0 Then
                Continue For
            End If

            If item.Tiet < 0 Then
                Continue For
            End If

            If item.Tu_tuan <= 0 Then
                Continue For
            End If

            If item.Den_tuan <= 0 Then
                Continue For
            End If
            ' When a session spans two different years, weeks are counted from the week plan
            ' instead: distinct Tu_ngay dates in mdtKeHoachTuan from the session's Tu_ngay up to
            ' but not including Den_ngay. Otherwise the span is Den_tuan − Tu_tuan + 1, so 3
            ' periods over weeks 2–6 give 15.
            If item.Tu_nam <> 0 And item.Den_nam <> 0 And Not item.Tu_nam = item.Den_nam Then
                Dim listDate As New List(Of Date)
                For Each dr As DataRow In mdtKeHoachTuan.Rows
                    If CDate(dr("Tu_ngay").ToString) >= item.Tu_ngay And CDate(dr("Tu_ngay").ToString) < item.Den_ngay Then
                        If Not listDate.Contains(CDate(dr("Tu_ngay").ToString)) Then
                            listDate.Add(CDate(dr("Tu_ngay").ToString))
                        End If
                    End If
                Next

                so_tiet_cua_khoang_thoi_gian_nay += (item.So_tiet * listDate.Count)
            Else
                so_tiet_cua_khoang_thoi_gian_nay += item.So_tiet * (item.Den_tuan - item.Tu_tuan + 1)
            End If
            ' Without a holiday table, no deduction is made for this session.
            If IsNothing(mdtLichBanNgayNghi) Then
                Continue For
            End If

            For Each drNghi As DataRow In mdtLichBanNgayNghi.Rows
                If IsNumeric(drNghi("Tu_tuan").ToString) Then
                    If IsNumeric(drNghi("Den_tuan").ToString) Then
                        ' Each holiday row with numeric week bounds deducts the session's So_tiet
                        ' once, whatever the length of the overlap. To match, its comma-separated
                        ' Thus list must contain the session's day and its week range must overlap
                        ' the session's. Weeks 2–6 with holiday weeks 4–5 give 15 − 3 = 12. When
                        ' Tu_tuan > Den_tuan, the range wraps, and either bound reaching into it
                        ' counts as overlap.
                        If drNghi("Thus").ToString.Split(",").Contains(item.Thu) And
                            If(item.Tu_tuan <= item.Den_tuan, drNghi("Tu_tuan") <= item.Den_tuan And drNghi("Den_tuan") >= item.Tu_tuan,
                               drNghi("Tu_tuan") <= item.Den_tuan Or drNghi("Den_tuan") >= item.Tu_tuan) Then
                            so_tiet_bi_nghi += item.So_tiet
                        End If
                    End If
                End If
            Next

        Next
        ' The total after deductions is clamped at 0, so heavy holiday overlap cannot make it
        ' negative.
        so_tiet_khong_phai_xep_cua_khoang_nay = so_tiet_cua_khoang_thoi_gian_nay - so_tiet_bi_nghi
        If so_tiet_khong_phai_xep_cua_khoang_nay < 0 Then
            so_tiet_khong_phai_xep_cua_khoang_nay = 0
        End If
        Dim objLopTinChi = mListLopTinChi.
                           Where(Function(x) x.ID_lop_tc = sk.ID_lop_tc).
                           FirstOrDefault
        objLopTinChi.So_tiet_da_xep = so_tiet_khong_phai_xep_cua_khoang_nay

        ' The grid's DataSource must be a DataView for this write-back to work.
        Dim dv As DataView = grvSuKien.DataSource
        For i As Integer = 0 To dv.Count - 1
            If dv(i)("ID_lop_tc") = sk.ID_lop_tc Then
                dv(i)("So_tiet_da_xep") = so_tiet_khong_phai_xep_cua_khoang_nay
            End If
        Next


    End Sub
End Class
