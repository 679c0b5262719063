' Shows, for one credit-class event passed in, a grid of 17 periods by 7 days that marks when
' students of that class are already busy in a chosen term and week range, and can also include a
' chosen teacher's or room's events. btnTai_Click loads the matching events into Data and builds
' the grid; isCheck flags each cell that some event covers, and isDemSinhVien counts the distinct
' classes behind it and their students from the student list. A right-click opens PopupMenu1,
' where Thêm queues a copy of the event into ListSkAdd and marks its cells with "#", and
' btnXemDanhSachTrung lists the students behind the focused cell. Tag stays 0 unless btnLuu sets
' it to 1.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraSplashScreen
Imports ESS.Bussines
Imports ESSConnect
Imports System.ComponentModel
Imports DevExpress.XtraEditors


Public Class lorlaVia_KiemTraLichTrongTheoLopTinChi
    ''' <summary>
    ''' The event being placed. Its ID_lop_tc picks the students, So_tiet is how many periods Thêm
    ''' reserves, Tu_tuan and Den_tuan seed the week spinners, and ID_cb and ID_phong seed the
    ''' teacher and room combos.
    ''' </summary>
    Private mSk As Su_kienModel
    ''' <summary>
    ''' Term and year only seed the combos at load; every query reads cmbHoc_ky and cmbNam_hoc, so
    ''' the user can change them before loading.
    ''' </summary>
    Private mHoc_ky As Integer
    Private mNam_hoc As String
    Sub New(sk As Su_kienModel, Hoc_ky As Integer, Nam_hoc As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mSk = sk
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc

    End Sub
    ''' <summary>
    ''' Gets one entry for each Thêm that passes the overlap test; btnTai_Click and
    ''' btnXemDanhSachTrung both clear it.
    ''' </summary>
    Public ListSkAdd As New List(Of Su_kienModel)
    ''' <summary>
    ''' Public like ListSkAdd and cleared together with it.
    ''' </summary>
    Public ListSkEdit As New List(Of Su_kienModel)

    Private Sub lorlaVia_MucDoTrungPhong_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' 0 means not saved; only btnLuu_Click sets 1, so closing the form any other way leaves 0.
        Me.Tag = 0

        mdlCommon.FillComboHocky(cmbHoc_ky)
        mdlCommon.FillComboNamhoc(cmbNam_hoc)
        cmbHoc_ky.Text = mHoc_ky
        cmbNam_hoc.Text = mNam_hoc
        txtTu_tuan.Value = mSk.Tu_tuan
        txtDen_tuan.Value = mSk.Den_tuan
        ' LOAD DANH MỤC GIÁO VIÊN
        Dim dtGv = Connect.SelectTable("SELECT ID_cb, Ma_cb, Ho_ten, Ngay_sinh, CASE ID_gioi_tinh WHEN 1 THEN N'Nữ' ELSE N'Nam' END AS Gioi_tinh FROM PLAN_GiaoVien", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        ' The lookup's EditValue is the ID_cb, which the teacher filter accepts only when IsGuid
        ' passes and then quotes as a string.
        mdlCommon.FillGirdLookupEdit(cmbGiaoVien, dtGv, "ID_cb", "Ho_ten", False)

        ' LOAD DANH MỤC PHÒNG HỌC
        Dim dtPhongHoc = Connect.SelectTable(" SELECT a.ID_phong,a.So_phong,a.Suc_chua, b.Ten_tang, c.Ten_nha,d.Ten_co_so " & " FROM dmPhongHoc a JOIN " & " dmTang b ON b.ID_tang = a.ID_tang JOIN " & " dmToaNha c ON c.ID_nha = a.ID_nha JOIN " & " dmCoSoDaoTao d ON d.ID_co_so = a.ID_co_so " & " ORDER BY a.ID_co_so, a.ID_nha, a.ID_tang, a.So_phong", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        ' The EditValue here is the ID_phong, which the room filter only uses when it is positive.
        mdlCommon.FillGirdLookupEdit(cmbPhongHoc, dtPhongHoc, "ID_phong", "So_phong", False)

        ' Both lookups stay disabled until their checkbox is ticked; the CheckedChanged handlers
        ' below enable them.
        cmbGiaoVien.Enabled = False
        cmbPhongHoc.Enabled = False

    End Sub
    ''' <summary>
    ''' Rebuilds the grid. It queries the students of the chosen class with their other classes in
    ''' the term, then the events in the term and week range that matter for them, and then asks
    ''' isCheck and isDemSinhVien about each cell.
    ''' </summary>
    Private Sub btnTai_Click(sender As Object, e As EventArgs) Handles btnTai.Click
        Try
            ' Only empty text is caught here; text that CInt cannot read fails further down and
            ' ends in the Catch message.
            If cmbHoc_ky.Text = "" Or cmbNam_hoc.Text = "" Then
                mdlMsg.Thongbao("Các thông tin không được để trống", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            ' The grid is rebuilt from scratch, so earlier "#" marks vanish and the queued events
            ' are dropped with them.
            If Not ListSkAdd Is Nothing Then
                ListSkAdd.Clear()
            End If

            If Not ListSkEdit Is Nothing Then
                ListSkEdit.Clear()
            End If

            Dim tu_tuan As Integer = Convert.ToInt32(txtTu_tuan.Value)
            Dim den_tuan As Integer = Convert.ToInt32(txtDen_tuan.Value)
            ' The wait form is closed in the Finally block, so an error in a query still removes
            ' it.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            ' The self-join gives one row per student of the chosen class per class that student
            ' takes this term. isDemSinhVien and the overlap list look students up by b.ID_lop_tc.
            ' Both registrations (a and b) leave out cancelled ones (Huy_dang_ky).
            Dim dtSinhVien As DataTable = Connect.SelectTable(" SELECT DISTINCT a.ID_sv, f.Ma_sv, f.Ho_ten, b.ID_lop_tc, c.Ten_lop_hp" & _
                                                              " FROM STU_DanhSachLopTinChi a JOIN " & _
                                                              " STU_DanhSachLopTinChi b ON a.ID_sv = b.ID_sv JOIN " & _
                                                              " PLAN_LopTinChi_TC c ON c.ID_lop_tc = b.ID_lop_tc JOIN " & _
                                                              " PLAN_MonTinChi_TC d ON d.ID_mon_tc = c.ID_mon_tc JOIN " & _
                                                              " PLAN_HocKyDangKy_TC e ON e.Ky_dang_ky = d.Ky_dang_ky JOIN " & _
                                                              " STU_HoSoSinhVien f on f.ID_sv = b.ID_sv " & _
                                                              " WHERE a.ID_lop_tc = " & mSk.ID_lop_tc & " And a.Huy_dang_ky = 0 And b.Huy_dang_ky = 0 And e.Hoc_ky = " & CInt(cmbHoc_ky.Text) & " And e.Nam_hoc = '" & cmbNam_hoc.Text.Replace("'", "''") & "' " & _
                                                              " ORDER BY a.ID_sv", False, CacheConnect.CacheExpiryTime.FiveMinutes)

            Dim Data As DataTable
            ' An event's weeks overlap the chosen range when any of the four clauses holds.
            ' Example with range 5 to 8: weeks 3 to 6 pass the first, 7 to 10 the second, 6 to 7
            ' the third, 1 to 12 the fourth, and 9 to 12 none. Events with a negative Tiet or Thu
            ' are left out.
            Dim sql = " SELECT a.*, b.ID_lops" & _
                          " FROM PLAN_SukiensTinChi_TC a JOIN " & _
                          " PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " & _
                          " PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN " & _
                          " PLAN_HocKyDangKy_TC d ON d.Ky_dang_ky = c.Ky_dang_ky " & _
                          " WHERE a.Tiet >= 0 AND a.Thu >= 0 AND d.Nam_hoc = '" & cmbNam_hoc.Text.Trim.Replace("'", "''") & "' AND d.Hoc_ky = " & CInt(cmbHoc_ky.Text) & _
                          " AND " & _
                          " ( " & _
                          " (a.Tu_tuan <= " + tu_tuan.ToString + " And a.Den_tuan >= " + tu_tuan.ToString + ") Or " & _
                          " (a.Tu_tuan <= " + den_tuan.ToString + " And a.Den_tuan >= " + den_tuan.ToString + ") Or " & _
                          " (a.Tu_tuan >= " + tu_tuan.ToString + " And a.Den_tuan <=" + den_tuan.ToString + ") Or " & _
                          " (a.Tu_tuan <= " + tu_tuan.ToString + " And a.Den_tuan >= " + den_tuan.ToString + ") " & _
                          " )"
            Dim bl As Boolean = True

            ' Keeps only events of classes that share at least one student with the chosen class
            ' in this term, cancelled registrations left out on both sides.
            sql = sql & " AND (a.ID_lop_tc IN (SELECT DISTINCT x.ID_lop_tc FROM STU_DanhSachLopTinChi x JOIN " & _
                            " PLAN_LopTinChi_TC y On y.ID_lop_tc = x.ID_lop_tc JOIN " & _
                            " PLAN_MonTinChi_TC z ON z.ID_mon_tc = y.ID_mon_tc JOIN " & _
                            " PLAN_HocKyDangKy_TC w ON w.Ky_dang_ky = z.Ky_dang_ky " & _
                            " WHERE x.Huy_dang_ky = 0 AND x.ID_sv IN (SELECT ID_sv FROM STU_DanhSachLopTinChi WHERE Huy_dang_ky = 0 AND ID_lop_tc IN (" & mSk.ID_lop_tc & ")) " & _
                            " And w.Hoc_ky = " & CInt(cmbHoc_ky.Text) & " AND w.Nam_hoc = '" & cmbNam_hoc.Text.Replace("'", "''") & "')"

            ' The teacher subquery is joined with OR inside the parenthesis that the class filter
            ' opened, so that teacher's events in the term show even without shared students, and
            ' the outer week filter still applies.
            If chkChieuGiaoVien.Checked Then
                ' Only added when the lookup holds a GUID; otherwise the checkbox has no effect on
                ' the query.
                If IsGuid(cmbGiaoVien.EditValue) Then
                    sql = sql & " OR a.ID IN(SELECT [1].ID FROM PLAN_SukiensTinChi_TC [1] JOIN " & _
                                " PLAN_LopTinChi_TC [2] On [2].ID_lop_tc = [1].ID_lop_tc JOIN " & _
                                " PLAN_MonTinChi_TC [3] ON [3].ID_mon_tc = [2].ID_mon_tc JOIN " & _
                                " PLAN_HocKyDangKy_TC [4] ON [4].Ky_dang_ky = [3].Ky_dang_ky " & _
                                " WHERE [4].Hoc_ky = " & CInt(cmbHoc_ky.Text) & " AND [4].Nam_hoc = '" & cmbNam_hoc.Text.Replace("'", "''") & "' AND [1].ID_cb = '" & cmbGiaoVien.EditValue & "' ) "
                End If
            End If
            ' Same as the teacher branch, but for the room; the room ID goes into the SQL as a
            ' number.
            If chkChieuPhong.Checked Then
                If CInt(cmbPhongHoc.EditValue) > 0 Then
                    sql = sql & " OR a.ID IN(SELECT [11].ID FROM PLAN_SukiensTinChi_TC [11] JOIN " & _
                            " PLAN_LopTinChi_TC [12] On [12].ID_lop_tc = [11].ID_lop_tc JOIN " & _
                            " PLAN_MonTinChi_TC [13] ON [13].ID_mon_tc = [12].ID_mon_tc JOIN " & _
                            " PLAN_HocKyDangKy_TC [14] ON [14].Ky_dang_ky = [13].Ky_dang_ky " & _
                            " WHERE [14].Hoc_ky = " & CInt(cmbHoc_ky.Text) & " AND [14].Nam_hoc = '" & cmbNam_hoc.Text.Replace("'", "''") & "' AND [11].ID_phong = " & cmbPhongHoc.EditValue & " ) "
                End If
            End If
            ' Closes the parenthesis opened by "AND (a.ID_lop_tc IN", so the optional OR branches
            ' stay inside the AND and cannot escape the term and week conditions.
            sql = sql & ")"
            Data = Connect.SelectTable(sql, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' With no matching events the message is shown and the grid keeps whatever it showed
            ' before.
            If Data.Rows.Count > 0 Then
                ' One row per period; each day th from 0 to 6 gets a text column T_th for the
                ' counts and a Boolean T_th_show that says whether any event covers that cell.
                Dim dtSuKien As New DataTable()
                dtSuKien.Columns.Add("Ca")
                dtSuKien.Columns.Add("Tiet")
                dtSuKien.Columns.Add("T_0")
                dtSuKien.Columns.Add("T_0_show", GetType(Boolean))
                dtSuKien.Columns.Add("T_1")
                dtSuKien.Columns.Add("T_1_show", GetType(Boolean))
                dtSuKien.Columns.Add("T_2")
                dtSuKien.Columns.Add("T_2_show", GetType(Boolean))
                dtSuKien.Columns.Add("T_3")
                dtSuKien.Columns.Add("T_3_show", GetType(Boolean))
                dtSuKien.Columns.Add("T_4")
                dtSuKien.Columns.Add("T_4_show", GetType(Boolean))
                dtSuKien.Columns.Add("T_5")
                dtSuKien.Columns.Add("T_5_show", GetType(Boolean))
                dtSuKien.Columns.Add("T_6")
                dtSuKien.Columns.Add("T_6_show", GetType(Boolean))
                ' Seventeen rows, t from 0 to 16. Tiet shows t + 1, and Ca depends on t: 0 to 5
                ' morning, 6 to 11 afternoon, 12 to 16 evening. Example: t = 7 shows Tiet 8 in
                ' "Chiều".
                For t = 0 To 16
                    Dim dr As DataRow = dtSuKien.NewRow
                    dr("Tiet") = t + 1
                    If "0,1,2,3,4,5".Split(",").Contains(CStr(t)) Then dr("Ca") = "Sáng"
                    If "6,7,8,9,10,11".Split(",").Contains(CStr(t)) Then dr("Ca") = "Chiều"
                    If "12,13,14,15,16".Split(",").Contains(CStr(t)) Then dr("Ca") = "Tối"

                    For th = 0 To 6
                        ' The zero-based t and th are matched directly against the events' Tiet
                        ' and Thu, the same scale Thêm later stores into skAdd.
                        dr("T_" & th & "_show") = isCheck(Data, th, t)
                        ' Cells with no covering event keep an empty T_th, and RowCellStyle leaves
                        ' them unshaded.
                        If dr("T_" & th & "_show") Then
                            dr("T_" & th) = isDemSinhVien(Data, th, t, dtSinhVien)
                        End If
                    Next
                    dtSuKien.Rows.Add(dr)
                Next
                grcDanhSach.DataSource = dtSuKien
                ' The title names the class and any teacher or room filter that was ticked, and
                ' ends with the week range.
                Dim sTitle As String = "Độ phủ lịch của các sinh viên trong lớp " & mSk.Ten_lop_tc
                If chkChieuGiaoVien.Checked Then
                    sTitle = sTitle & " - Lịch của giáo viên " & cmbGiaoVien.Text
                End If
                If chkChieuPhong.Checked Then
                    sTitle = sTitle & " - Lịch phòng học " & cmbPhongHoc.Text
                End If
                sTitle = sTitle & " từ tuần " & txtTu_tuan.Value & " đến tuần " & txtDen_tuan.Value
                grvDanhSach.ViewCaption = sTitle
            Else
                mdlMsg.Thongbao("Không tìm thấy lịch trong phạm vi lọc này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Finally
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub
    ''' <summary>
    ''' True when at least one event on day Thu covers period Tiet. In the filter, the bare Tiet is
    ''' the column and the inserted numbers are literals: an event covers periods Tiet to Tiet +
    ''' So_tiet - 1. Example: an event at Tiet 2 with So_tiet 3 covers 2, 3 and 4, so Tiet 4 matches
    ''' and Tiet 5 does not.
    ''' </summary>
    Private Function isCheck(dtSk As DataTable, Thu As Integer, Tiet As Integer) As Boolean
        Dim sql As String = "Thu = " & Thu & " AND ( Tiet <= " & Tiet & " AND " & Tiet & " <= (Tiet + So_tiet -1))"
        Dim drs As DataRow() = dtSk.Select(sql)
        If drs.Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns "" when no event covers the cell. Otherwise it collects the distinct ID_lop_tc of
    ''' the covering events and adds up the rows that dtSv holds for each. A class with no rows
    ''' there, such as one pulled in only by the teacher or room filter, is not counted. Example:
    ''' two events of class 10 and one of class 12, with 30 rows for 10 and none for 12, give
    ''' "S.lớp: 1 / S.viên: 30".
    ''' </summary>
    Private Function isDemSinhVien(dtSk As DataTable, Thu As Integer, Tiet As Integer, dtSv As DataTable) As String
        Dim sReturn As String = ""
        Dim SoSinhVien As Integer = 0
        Dim SoLop As Integer = 0
        Dim sql As String = "Thu = " & Thu & " AND ( Tiet <= " & Tiet & " AND " & Tiet & " <= (Tiet + So_tiet -1))"
        Dim drs As DataRow() = dtSk.Select(sql)
        If drs.Length > 0 Then
            Dim dsLop As New List(Of Integer)

            For i = 0 To drs.Length - 1 Step 1
                If Not dsLop.Contains(drs(i)("ID_lop_tc")) Then
                    dsLop.Add(drs(i)("ID_lop_tc"))
                End If
            Next

            For l = 0 To dsLop.Count - 1
                Dim drsv = dtSv.Select("ID_lop_tc = " & dsLop(l))
                If drsv.Length > 0 Then
                    ' The sum is taken per class, so a student who is in two covering classes is
                    ' counted twice.
                    SoSinhVien = SoSinhVien + drsv.Count
                    SoLop = SoLop + 1
                End If
            Next
            sReturn = ("S.lớp: " & SoLop & vbCrLf & " / S.viên: " & SoSinhVien)
        End If
        Return sReturn

    End Function

    ''' <summary>
    ''' With AllowColoring set, a BackColor given to a column header's appearance is painted;
    ''' headers without one keep the default drawing.
    ''' </summary>
    Private Sub grvDanhSach_CustomDrawColumnHeader(sender As Object, e As DevExpress.XtraGrid.Views.Grid.ColumnHeaderCustomDrawEventArgs) Handles grvDanhSach.CustomDrawColumnHeader
        If (e.Column Is Nothing) Then Return
        If (e.Column.AppearanceHeader.BackColor <> Color.Empty) Then
            Dim obj As HeaderObjectInfoArgs = e.Info
            obj.AllowColoring = True
        End If
    End Sub
    ''' <summary>
    ''' Shades a day cell when its T_n_show flag is True. The flag is read as text, so True becomes
    ''' "true". Cells marked "#" by Thêm keep a False flag and stay unshaded. Any error in this
    ''' handler is ignored.
    ''' </summary>
    Private Sub grvDanhSach_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grvDanhSach.RowCellStyle
        Try
            Dim View As GridView = CType(sender, GridView)
            ' Tiet, Ca, hidden columns and the _show columns themselves are skipped, so only the
            ' T_0 to T_6 cells are styled.
            If (e.Column.FieldName <> "Tiet" And e.Column.FieldName <> "Ca") And (e.Column.Visible And Not e.Column.FieldName.Contains("_show")) Then
                Dim istrung As String = CType(View.GetRowCellValue(e.RowHandle, View.Columns(e.Column.FieldName.ToString & "_show")), String)
                If istrung Is Nothing Then Return
                If istrung.ToLower() = "true" Then
                    e.Appearance.BackColor = ColorTranslator.FromHtml("#c2c2d6")
                    e.Appearance.BackColor2 = ColorTranslator.FromHtml("#c2c2d6")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens PopupMenu1 at the cursor's screen position after a right-click, but only when the
    ''' focused row is an existing data row.
    ''' </summary>
    Private Sub grvDanhSach_MouseUp(sender As Object, e As MouseEventArgs) Handles grvDanhSach.MouseUp
        Try
            If (e.Button = MouseButtons.Right) = False Then
                Return
            End If
            Dim RowHandle As Object = grvDanhSach.FocusedRowHandle
            Dim View As Object = CType(grvDanhSach.GetFocusedRow(), DataRowView)
            If (View Is Nothing OrElse View.IsNew) Then
                Return
            End If
            ' Negative handles are rows that are not data rows, such as the new-item row; for
            ' those the menu is hidden instead.
            If (RowHandle >= 0) Then
                PopupMenu1.ShowPopup(BarManager1, New Point(Control.MousePosition.X, Control.MousePosition.Y))
            Else
                PopupMenu1.HidePopup()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Queues a copy of the event starting at the focused cell, but refuses if any of the So_tiet
    ''' cells from there down is busy or already marked.
    ''' </summary>
    Private Sub btmThemSuKien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btmThemSuKien.ItemClick
        Try
            Dim TongSoTietCoDinh As Integer = mSk.So_tiet
            Dim dem As Integer = 0
            Dim col As Object = grvDanhSach.FocusedColumn.FieldName
            Dim row As Object = grvDanhSach.FocusedRowHandle
            ' Only day columns T_n can be a start cell; Tiet and Ca are ignored.
            If Not col.ToString().Contains("T_") Then Return
            ' The focused cell and the following cells covered by So_tiet are tested, both for a
            ' busy flag and for a "#" mark left by an earlier Thêm; a row past the last one reads
            ' Nothing, which CBool takes as False.
            For m = CInt(row) To CInt(row) + TongSoTietCoDinh - 1
                If CBool(grvDanhSach.GetRowCellValue(m, col & "_show")) = True Or grvDanhSach.GetRowCellDisplayText(m, col) = "#" Then
                    mdlMsg.Thongbao("Thời điểm này trùng, không cho phép xếp đè", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Return
                End If
            Next
            ' The copy keeps mSk's other fields. The weeks come from the spinners, and the teacher
            ' and room are replaced only when their checkbox is ticked and the lookup holds a
            ' valid value.
            Dim skAdd As Su_kienModel = mSk.Copy
            skAdd.Tu_tuan = txtTu_tuan.Value
            skAdd.Den_tuan = txtDen_tuan.Value
            If chkChieuGiaoVien.Checked Then
                If IsGuid(cmbGiaoVien.EditValue) Then
                    skAdd.ID_cb = cmbGiaoVien.EditValue
                End If
            End If
            If chkChieuPhong.Checked Then
                If cmbPhongHoc.EditValue > 0 Then
                    skAdd.ID_phong = cmbPhongHoc.EditValue
                End If
            End If
            ' The row handle is the zero-based period index, the same scale isCheck tests against.
            skAdd.Tiet = CInt(row)
            ' The day number is the rest of the field name; for example "T_3" gives Thu 3.
            skAdd.Thu = CInt(col.ToString().Replace("T_", ""))

            Dim dv As DataView = DirectCast(grvDanhSach.DataSource, DataView)
            ' Writes "#" into the focused cell and the next So_tiet - 1 rows of the same day,
            ' stopping at the last row. Example: row 4 with So_tiet 3 marks rows 4, 5 and 6. Only
            ' the display text changes; T_n_show stays False, and the test above refuses these
            ' cells by their "#".
            For m = 0 To dv.Count - 1 Step 1
                If m >= row Then
                    If (dem < TongSoTietCoDinh) Then
                        dv(m).Item(col) = "#"
                        dem = dem + 1
                    End If
                End If
            Next

            ' Added only after the marking loop; an exception before this point keeps the event
            ' out of the list and shows its message.
            ListSkAdd.Add(skAdd)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnSuaSuKien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSuaSuKien.ItemClick
        Try
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Unticking disables the lookup but keeps its value; the queries ignore it because they test
    ''' Checked first.
    ''' </summary>
    Private Sub chkChieuGiaoVien_CheckedChanged(sender As Object, e As EventArgs) Handles chkChieuGiaoVien.CheckedChanged
        cmbGiaoVien.Enabled = chkChieuGiaoVien.Checked
        ' On ticking, the event's own teacher is preselected, but only when its ID_cb is a GUID.
        If chkChieuGiaoVien.Checked And IsGuid(mSk.ID_cb) Then
            cmbGiaoVien.EditValue = mSk.ID_cb
        End If
    End Sub


    Private Sub chkChieuPhong_CheckedChanged(sender As Object, e As EventArgs) Handles chkChieuPhong.CheckedChanged
        cmbPhongHoc.Enabled = chkChieuPhong.Checked
        ' On ticking, the event's own room is preselected, but only when its ID_phong is positive.
        If chkChieuPhong.Checked And mSk.ID_phong > 0 Then
            cmbPhongHoc.EditValue = mSk.ID_phong
        End If
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            Me.Close()
            ' The form sets Tag to 1 after Close, the only place where it becomes 1.
            Me.Tag = 1
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lists the students behind the focused cell. It runs the same two queries with the same
    ''' filters as btnTai_Click and clears ListSkAdd and ListSkEdit in the same way, but leaves the
    ''' grid as it is. Errors are swallowed without a message.
    ''' </summary>
    Private Sub btnXemDanhSachTrung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXemDanhSachTrung.ItemClick
        Try
            If cmbHoc_ky.Text = "" Or cmbNam_hoc.Text = "" Then
                mdlMsg.Thongbao("Các thông tin không được để trống", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            If Not ListSkAdd Is Nothing Then
                ListSkAdd.Clear()
            End If

            If Not ListSkEdit Is Nothing Then
                ListSkEdit.Clear()
            End If

            Dim tu_tuan As Integer = Convert.ToInt32(txtTu_tuan.Value)
            Dim den_tuan As Integer = Convert.ToInt32(txtDen_tuan.Value)

            Dim dtSinhVien As DataTable = Connect.SelectTable(" SELECT DISTINCT a.ID_sv, f.Ma_sv, f.Ho_ten, b.ID_lop_tc, c.Ten_lop_hp" & _
                                                              " FROM STU_DanhSachLopTinChi a JOIN " & _
                                                              " STU_DanhSachLopTinChi b ON a.ID_sv = b.ID_sv JOIN " & _
                                                              " PLAN_LopTinChi_TC c ON c.ID_lop_tc = b.ID_lop_tc JOIN " & _
                                                              " PLAN_MonTinChi_TC d ON d.ID_mon_tc = c.ID_mon_tc JOIN " & _
                                                              " PLAN_HocKyDangKy_TC e ON e.Ky_dang_ky = d.Ky_dang_ky JOIN " & _
                                                              " STU_HoSoSinhVien f on f.ID_sv = b.ID_sv " & _
                                                              " WHERE a.ID_lop_tc = " & mSk.ID_lop_tc & " And a.Huy_dang_ky = 0 And b.Huy_dang_ky = 0 And e.Hoc_ky = " & CInt(cmbHoc_ky.Text) & " And e.Nam_hoc = '" & cmbNam_hoc.Text.Replace("'", "''") & "' " & _
                                                              " ORDER BY a.ID_sv", False, CacheConnect.CacheExpiryTime.FiveMinutes)

            Dim Data As DataTable
            Dim sql = " SELECT a.*, b.ID_lops" & _
                          " FROM PLAN_SukiensTinChi_TC a JOIN " & _
                          " PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " & _
                          " PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN " & _
                          " PLAN_HocKyDangKy_TC d ON d.Ky_dang_ky = c.Ky_dang_ky " & _
                          " WHERE a.Tiet >= 0 AND a.Thu >= 0 AND d.Nam_hoc = '" & cmbNam_hoc.Text.Trim.Replace("'", "''") & "' AND d.Hoc_ky = " & CInt(cmbHoc_ky.Text) & _
                          " AND " & _
                          " ( " & _
                          " (a.Tu_tuan <= " + tu_tuan.ToString + " And a.Den_tuan >= " + tu_tuan.ToString + ") Or " & _
                          " (a.Tu_tuan <= " + den_tuan.ToString + " And a.Den_tuan >= " + den_tuan.ToString + ") Or " & _
                          " (a.Tu_tuan >= " + tu_tuan.ToString + " And a.Den_tuan <=" + den_tuan.ToString + ") Or " & _
                          " (a.Tu_tuan <= " + tu_tuan.ToString + " And a.Den_tuan >= " + den_tuan.ToString + ") " & _
                          " )"
            Dim bl As Boolean = True

            sql = sql & " AND (a.ID_lop_tc IN (SELECT DISTINCT x.ID_lop_tc FROM STU_DanhSachLopTinChi x JOIN " & _
                            " PLAN_LopTinChi_TC y On y.ID_lop_tc = x.ID_lop_tc JOIN " & _
                            " PLAN_MonTinChi_TC z ON z.ID_mon_tc = y.ID_mon_tc JOIN " & _
                            " PLAN_HocKyDangKy_TC w ON w.Ky_dang_ky = z.Ky_dang_ky " & _
                            " WHERE x.Huy_dang_ky = 0 AND x.ID_sv IN (SELECT ID_sv FROM STU_DanhSachLopTinChi WHERE Huy_dang_ky = 0 AND ID_lop_tc IN (" & mSk.ID_lop_tc & ")) " & _
                            " And w.Hoc_ky = " & CInt(cmbHoc_ky.Text) & " AND w.Nam_hoc = '" & cmbNam_hoc.Text.Replace("'", "''") & "')"

            If chkChieuGiaoVien.Checked Then
                If IsGuid(cmbGiaoVien.EditValue) Then
                    sql = sql & " OR a.ID IN(SELECT [1].ID FROM PLAN_SukiensTinChi_TC [1] JOIN " & _
                                " PLAN_LopTinChi_TC [2] On [2].ID_lop_tc = [1].ID_lop_tc JOIN " & _
                                " PLAN_MonTinChi_TC [3] ON [3].ID_mon_tc = [2].ID_mon_tc JOIN " & _
                                " PLAN_HocKyDangKy_TC [4] ON [4].Ky_dang_ky = [3].Ky_dang_ky " & _
                                " WHERE [4].Hoc_ky = " & CInt(cmbHoc_ky.Text) & " AND [4].Nam_hoc = '" & cmbNam_hoc.Text.Replace("'", "''") & "' AND [1].ID_cb = '" & cmbGiaoVien.EditValue & "' ) "
                End If
            End If
            If chkChieuPhong.Checked Then
                If CInt(cmbPhongHoc.EditValue) > 0 Then
                    sql = sql & " OR a.ID IN(SELECT [11].ID FROM PLAN_SukiensTinChi_TC [11] JOIN " & _
                            " PLAN_LopTinChi_TC [12] On [12].ID_lop_tc = [11].ID_lop_tc JOIN " & _
                            " PLAN_MonTinChi_TC [13] ON [13].ID_mon_tc = [12].ID_mon_tc JOIN " & _
                            " PLAN_HocKyDangKy_TC [14] ON [14].Ky_dang_ky = [13].Ky_dang_ky " & _
                            " WHERE [14].Hoc_ky = " & CInt(cmbHoc_ky.Text) & " AND [14].Nam_hoc = '" & cmbNam_hoc.Text.Replace("'", "''") & "' AND [11].ID_phong = " & cmbPhongHoc.EditValue & " ) "
                End If
            End If
            sql = sql & ")"
            Data = Connect.SelectTable(sql, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' Here t is the day, taken from a column name such as "T_2", and th is the zero-based
            ' period (Tiet minus 1), the opposite roles from the loop in btnTai_Click. A non-day
            ' column fails to convert and ends silently in the Catch.
            Dim t As Integer = grvDanhSach.FocusedColumn.FieldName.Replace("T_", "")
            Dim th As Integer = CInt((grvDanhSach.GetFocusedDataRow.Item("Tiet") - 1))

            Dim dtLs As New DataTable
            dtLs.Columns.Add("Ten_lop_hp")
            dtLs.Columns.Add("Ma_sv")
            dtLs.Columns.Add("Ho_ten")

            ' The same coverage test as isCheck, applied to the focused cell only.
            Dim drs As DataRow() = Data.Select("Thu = " & t & " AND ( Tiet <= " & th & " AND " & th & " <= (Tiet + So_tiet -1))")
            ' When no event covers the cell, no list is shown.
            If drs.Length > 0 Then
                Dim dsLop As New List(Of Integer)

                For i = 0 To drs.Length - 1 Step 1
                    If Not dsLop.Contains(drs(i)("ID_lop_tc")) Then
                        dsLop.Add(drs(i)("ID_lop_tc"))
                    End If
                Next

                ' Adds one row for each student in each covering class, so a student in two of
                ' them appears twice; classes with no rows in dtSinhVien add nothing.
                For i1 = 0 To dsLop.Count - 1 Step 1
                    Dim drsv = dtSinhVien.Select("ID_lop_tc = " & dsLop(i1))
                    For i2 = 0 To drsv.Length - 1 Step 1
                        Dim drLs As DataRow = dtLs.NewRow
                        drLs("Ten_lop_hp") = drsv(i2)("Ten_lop_hp")
                        drLs("Ma_sv") = drsv(i2)("Ma_sv")
                        drLs("Ho_ten") = drsv(i2)("Ho_ten")
                        dtLs.Rows.Add(drLs)


                    Next


                Next
                ' The list goes to lorlaVia_XemDataTable, shown modally in the middle of the
                ' screen.
                Dim frm As New lorlaVia_XemDataTable(dtLs)
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()

            End If

        Catch ex As Exception

        End Try
    End Sub
End Class
