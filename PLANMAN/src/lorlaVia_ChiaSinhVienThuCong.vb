' Lets a user place students into exam rooms by hand, and take them out again, for one exam round,
' subject, exam component and group. LoadPhong fills cmbID_phong with that round's rooms. The
' chosen room IDs are kept as a comma-separated string in mID_dot_thi_phongs, which the selection
' handlers, the combo handler and the buttons all read and write. Load then re-reads the chosen
' rooms' candidates into grcDanhSach and the unplaced students into grcDanhSachTapSinhVien. Each
' button writes to the database and then calls Load or LoadPhong to refresh. Nothing is queried by
' Load until the form's Load event sets mLoad.
Imports System.Text
Imports DevExpress.XtraGrid.Views.Base
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports ESSConnect

Public Class lorlaVia_ChiaSinhVienThuCong
    Dim gridCheckPhong As GridCheckMarksSelection
    ''' <summary>
    ''' Comma-separated room IDs, for example "5,8". The constructor writes it, and so do the room
    ''' selection handlers and cmbID_phong_EditValueChanged. DanhSachIDPhong turns it into the list
    ''' used in every IN clause.
    ''' </summary>
    Dim mID_dot_thi_phongs As String = ""
    ''' <summary>
    ''' Identify the round, subject, exam component and group whose rooms LoadPhong lists. Load does
    ''' not use these; it reads its own copies from the first selected room.
    ''' </summary>
    Private mID_dot_thi As Integer = 0, mID_mon As Integer = 0, mID_thanh_phan_thi As Integer = 0, mGroup As Integer = 0
    ''' <summary>
    ''' Guard read by Load and the edit-value handlers. It stays False until the form's Load event,
    ''' so value changes raised while the form is being built cause no queries.
    ''' </summary>
    Dim mLoad As Boolean = False
    ''' <summary>
    ''' Highest SBD found and its character width. They keep their last values between Load calls,
    ''' and the width starts at 3, so a maximum of 7 is captioned as "007".
    ''' </summary>
    Dim mSbdMax As Integer = 0
    Dim mDoDaiSbd As Integer = 3
    ''' <summary>
    ''' Room rows last read by LoadPhong. btnThemPhong copies the first of them as the template for
    ''' a new room.
    ''' </summary>
    Dim mdtPhong As DataTable

    Public Sub New(ID_dot_thi_phong As Integer, ID_dot_thi As Integer, ID_mon As Integer, ID_thanh_phan_thi As Integer, Group As Integer)
        InitializeComponent()
        ' The integer ID is stored as text, so a single room becomes the one-element list "5".
        mID_dot_thi_phongs = ID_dot_thi_phong
        mID_dot_thi = ID_dot_thi
        mID_mon = ID_mon
        mID_thanh_phan_thi = ID_thanh_phan_thi
        mGroup = Group

        ' LoadPhong runs before DisplayMember and ValueMember are set. mLoad is still False here,
        ' so no candidate query follows from binding the rooms.
        LoadPhong()

        cmbID_phong.Properties.DisplayMember = "Ten_phong"
        cmbID_phong.Properties.ValueMember = "ID_dot_thi_phong"
    End Sub

    Private Sub lorlaVia_XemDanhSachThiSinh_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' mLoad is set before the room value is applied. cmbID_phong_EditValueChanged exits while
        ' mLoad is False, so setting it first lets that handler reach Load for the preselected
        ' room.
        mLoad = True
        If IsNumeric(mID_dot_thi_phongs) Then
            cmbID_phong.SetEditValue(mID_dot_thi_phongs)
        End If
        ' The resize handler is attached here rather than with Handles, so resizes that happen
        ' before the form loads never move the splitter.
        AddHandler Me.SizeChanged, AddressOf lorlaVia_SizeChanged
    End Sub

    Private Sub LoadPhong()
        Try
            ' The display text combines the room name, the current candidate count over Si_so, and
            ' the credit-class names, for example "P 3 (28/30) | ...". The sort takes the number
            ' after "P ", so names must follow the "P n" form that btnThemPhong writes; "P 2" then
            ' sorts before "P 10".
            Dim SQL As String = String.Format("SELECT CONCAT(a.Ten_phong, ' (', (SELECT COUNT(ID_sv) FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = a.ID_dot_thi_phong), '/', a.Si_so, ') | ', a.Ten_lop_hps) AS Ten_phong, a.* 
FROM TCT_DotThi_Phong a 
WHERE a.ID_dot_thi = {0} And a.ID_mons = '{1}' AND a.ID_thanh_phan_thi = {2} AND a.[Group] = {3} 
ORDER BY CONVERT(INT, Replace(a.Ten_phong,'P ',''))", mID_dot_thi, mID_mon, mID_thanh_phan_thi, mGroup)

            ' Any failure is swallowed by the empty Catch, and mdtPhong then keeps whatever it
            ' held before.
            mdtPhong = Connect.SelectTable(SQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            cmbID_phong.Properties.DataSource = mdtPhong
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the display text for a checked room lookup and keeps the chosen IDs in step with it.
    ''' </summary>
    Private Sub luPhong_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs)
        Try
            Dim vChuoiHienThi As New StringBuilder
            Dim vChuoiLuu As New StringBuilder

            Dim gridCheckMarks As GridCheckMarksSelection
            ' The check-mark helper may sit on a standalone GridLookUpEdit or on a repository item
            ' used inside a grid, so both Tag locations are tried.
            If TypeOf sender Is DevExpress.XtraEditors.GridLookUpEdit Then
                gridCheckMarks = TryCast(TryCast(sender, DevExpress.XtraEditors.GridLookUpEdit).Properties.Tag, GridCheckMarksSelection)
            Else
                gridCheckMarks = TryCast(TryCast(sender, DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit).Tag, GridCheckMarksSelection)
            End If

            ' Without a helper there is no selection to show, so the display text is left as the
            ' editor produced it.
            If gridCheckMarks Is Nothing Then Exit Sub

            ' The separators are added before every item except the first. Rooms "P 1" and "P 2"
            ' with IDs 5 and 8 give "P 1, P 2" for display and "5,8" for storage.
            For Each item As DataRowView In gridCheckMarks.Selection
                If vChuoiHienThi.ToString.Length > 0 Then
                    vChuoiHienThi.Append(", ")
                    vChuoiLuu.Append(",")
                End If
                Dim row As DataRow = item.Row
                vChuoiHienThi.Append(row("Ten_phong"))
                vChuoiLuu.Append(row("ID_dot_thi_phong"))
            Next

            If String.IsNullOrEmpty(vChuoiHienThi.ToString) Then
                ' With no room checked, the placeholder "Phòng" is shown instead of an empty box.
                e.DisplayText = "Phòng"
            Else
                e.DisplayText = vChuoiHienThi.ToString
            End If

            ' Drawing the text also overwrites the shared ID list, so whatever the editor last
            ' painted is what later queries use.
            mID_dot_thi_phongs = vChuoiLuu.ToString
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs when the check-mark selection changes. It acts only while a GridLookUpEdit has focus,
    ''' because it writes to that control's text.
    ''' </summary>
    Private Sub luPhong_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If TypeOf Me.ActiveControl Is DevExpress.XtraEditors.GridLookUpEdit Then
                Dim vChuoiHienThi As New StringBuilder
                Dim vChuoiLuu As New StringBuilder

                For Each item As DataRowView In TryCast(sender, GridCheckMarksSelection).Selection
                    If vChuoiHienThi.ToString.Length > 0 Then
                        vChuoiHienThi.Append(", ")
                        vChuoiLuu.Append(",")
                    End If
                    Dim row As DataRow = item.Row
                    vChuoiHienThi.Append(row("Ten_phong"))
                    vChuoiLuu.Append(row("ID_dot_thi_phong"))
                Next

                TryCast(Me.ActiveControl, DevExpress.XtraEditors.GridLookUpEdit).Text = vChuoiHienThi.ToString
                mID_dot_thi_phongs = vChuoiLuu.ToString
                ' Unlike luID_phong_SelectionChanged, this handler reloads both grids as soon as
                ' the selection changes.
                Load()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same join as luPhong_CustomColumnDisplayText, but an empty selection shows empty text rather
    ''' than a placeholder.
    ''' </summary>
    Private Sub luID_phong_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs)
        Try
            Dim vChuoiHienThi As New StringBuilder
            Dim vChuoiLuu As New StringBuilder

            Dim gridCheckMarks As GridCheckMarksSelection
            If TypeOf sender Is DevExpress.XtraEditors.GridLookUpEdit Then
                gridCheckMarks = TryCast(TryCast(sender, DevExpress.XtraEditors.GridLookUpEdit).Properties.Tag, GridCheckMarksSelection)
            Else
                gridCheckMarks = TryCast(TryCast(sender, DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit).Tag, GridCheckMarksSelection)
            End If

            If gridCheckMarks Is Nothing Then Exit Sub

            For Each item As DataRowView In gridCheckMarks.Selection
                If vChuoiHienThi.ToString.Length > 0 Then
                    vChuoiHienThi.Append(", ")
                    vChuoiLuu.Append(",")
                End If
                Dim row As DataRow = item.Row
                vChuoiHienThi.Append(row("Ten_phong"))
                vChuoiLuu.Append(row("ID_dot_thi_phong"))
            Next

            e.DisplayText = vChuoiHienThi.ToString
            mID_dot_thi_phongs = vChuoiLuu.ToString
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Updates the text and the ID list only, and leaves reloading to the edit-value handlers.
    ''' </summary>
    Private Sub luID_phong_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If TypeOf Me.ActiveControl Is DevExpress.XtraEditors.GridLookUpEdit Then
                Dim vChuoiHienThi As New StringBuilder
                Dim vChuoiLuu As New StringBuilder

                For Each item As DataRowView In TryCast(sender, GridCheckMarksSelection).Selection
                    If vChuoiHienThi.ToString.Length > 0 Then
                        vChuoiHienThi.Append(", ")
                        vChuoiLuu.Append(",")
                    End If
                    Dim row As DataRow = item.Row
                    vChuoiHienThi.Append(row("Ten_phong"))
                    vChuoiLuu.Append(row("ID_dot_thi_phong"))
                Next

                TryCast(Me.ActiveControl, DevExpress.XtraEditors.GridLookUpEdit).Text = vChuoiHienThi.ToString
                mID_dot_thi_phongs = vChuoiLuu.ToString
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Load()
        Try
            ' Calls made before the form's Load event are ignored.
            If mLoad = False Then Exit Sub

            ' An empty selection clears the placed-student grid and skips every query. This also
            ' keeps an empty IN list out of the SQL below.
            If mID_dot_thi_phongs = "" Then
                grcDanhSach.DataSource = Nothing
                Exit Sub
            End If

            Dim dt As DataTable = Connect.SelectTable("SELECT a.Ten_dot, a.Lan_thi, b.* FROM TCT_DotThi a JOIN 
TCT_DotThi_Phong b ON a.ID_dot_thi = b.ID_dot_thi 
WHERE b.ID_dot_thi_phong IN (" & DanhSachIDPhong() & ")", False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' Only the first row supplies subject, round, group, component and attempt number. The
            ' selected rooms are expected to share them, as they all come from the same LoadPhong
            ' filter.
            If dt.Rows.Count > 0 Then
                Dim ID_mon As Integer = CType(dt.Rows(0)("ID_mons"), Integer)
                Dim ID_dot_thi As Integer = CType(dt.Rows(0)("ID_dot_thi"), Integer)
                Dim Group As Integer = CType(dt.Rows(0)("Group"), Integer)
                Dim ID_thanh_phan_thi As Integer = CType(dt.Rows(0)("ID_thanh_phan_thi"), Integer)
                Dim Lan_thi As Integer = CType(dt.Rows(0)("Lan_thi"), Integer)

                ' Registered, approved and not-cancelled credit-class students whose status is 0
                ' or 4. This table is used only to look up each candidate's credit-class name.
                Dim dtSinhVien As DataTable = Connect.SelectTable(" SELECT DISTINCT a.ID_dot_thi, a.ID_mon, e.Ten_lop, f.Ten_lop_hp, c.ID_sv, d.Ma_sv, d.Ngay_sinh, d.Ho_ten " &
                    " FROM TCT_DotThi_Mon a JOIN " &
                    " STU_DanhSachLopTinChi b ON b.ID_lop_tc = a.ID_lop_tc And b.Huy_dang_ky = 0 And b.Duyet = 1 JOIN " &
                    " STU_DanhSach c ON c.ID_sv = b.ID_sv JOIN " &
                    " STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN " &
                    " STU_Lop e ON e.ID_lop = c.ID_lop JOIN " &
                    " PLAN_LopTinChi_TC f ON f.ID_lop_tc = b.ID_lop_tc " &
                    " WHERE c.Trang_thai IN(0,4) AND a.ID_dot_thi = " & ID_dot_thi & " AND a.ID_mon = " & ID_mon & " AND a.ID_thanh_phan_thi = " & ID_thanh_phan_thi & " AND a.[Group] = " & Group, False, CacheConnect.CacheExpiryTime.FiveMinutes)

                ' Chon starts False as the row check box, and Ten_lop_hp starts as an empty
                ' placeholder that the loop below fills in. The order is room, then class, then
                ' the first letter of dbo.getName(Ho_ten), then the full dbo.getName value.
                Dim dtThiSinh As DataTable = Connect.SelectTable("SELECT CONVERT(BIT, 0) As Chon, a.ID, c.ID_sv, c.Ma_sv, c.Ho_ten, c.Ngay_sinh, d.Ten_lop, a.SBD, a.Ghi_chu, N'' AS Ten_lop_hp, e.Ten_phong, a.ID_loai_doi_tuong_thi, IIF(a.ID_loai_doi_tuong_thi = 0, N'Lớp tín chỉ',f.Ten_loai_doi_tuong) AS Ten_loai_doi_tuong 
FROM TCT_DotThi_ThiSinh a JOIN 
STU_DanhSach b On a.ID_sv = b.ID_sv JOIN 
STU_HoSoSinhVien c On c.ID_sv = b.ID_sv JOIN 
STU_Lop d On d.ID_lop = b.ID_lop JOIN 
TCT_DotThi_Phong e ON a.ID_dot_thi_phong = e.ID_dot_thi_phong LEFT JOIN 
TCT_PhanLoaiDoiTuongThi f ON a.ID_loai_doi_tuong_thi = f.ID_loai_doi_tuong_thi 
WHERE b.Trang_thai IN(0,4) AND a.ID_dot_thi_phong IN (" & DanhSachIDPhong() & ") 
ORDER BY e.Ten_phong, d.Ten_lop, LEFT(dbo.getName(c.Ho_ten),1), dbo.getName(c.Ho_ten)", False, CacheConnect.CacheExpiryTime.FiveMinutes)

                ' The highest SBD is taken in the column's sort order across every room of this
                ' subject, round, group and component, not just the selected rooms.
                Dim dtSbdMax As DataTable = Connect.SelectTable(String.Format("SELECT TOP 1 a.SBD FROM TCT_DotThi_ThiSinh a JOIN 
TCT_DotThi_Phong b ON a.ID_dot_thi_phong = b.ID_dot_thi_phong 
WHERE ISNULL(a.SBD,'') <> '' AND b.ID_mons = {0} AND b.ID_dot_thi = {1} AND b.[Group] = {2} AND b.ID_thanh_phan_thi = {3} ORDER BY a.SBD DESC", ID_mon, ID_dot_thi, Group, ID_thanh_phan_thi), False, CacheConnect.CacheExpiryTime.FiveMinutes)

                ' A value such as "0125" gives mSbdMax 125 and a length of 4, so the caption
                ' shows "0125" again. A non-numeric SBD keeps the previous maximum, as no SBD does.
                Dim sbdMax As Integer
                If dtSbdMax.Rows.Count = 1 AndAlso Integer.TryParse(dtSbdMax.Rows(0)(0).ToString, sbdMax) Then
                    mSbdMax = sbdMax
                    mDoDaiSbd = dtSbdMax.Rows(0)(0).ToString.Length
                End If

                For Each rSv As DataRow In dtThiSinh.Rows
                    ' When a student sits in several credit classes, the first match supplies the
                    ' name. Candidates with no match keep the empty placeholder.
                    Dim rSinhVien() As DataRow = dtSinhVien.Select("ID_sv = '" & rSv("ID_sv") & "'")
                    If rSinhVien.Length > 0 Then
                        rSv("Ten_lop_hp") = rSinhVien(0)("Ten_lop_hp")
                    End If
                Next

                grcDanhSach.DataSource = dtThiSinh
                ' The "D" format pads to the stored width. A maximum of 125 read from "0125" is
                ' shown as "0125".
                grvDanhSach.ViewCaption = "Danh sách sinh viên trong phòng thi: " & dtThiSinh.Rows.Count & " | SBD Max: " & mSbdMax.ToString("D" & mDoDaiSbd)

                Dim param(3) As SqlParameter
                param(0) = New SqlParameter("ID_dot_thi", ID_dot_thi)
                param(1) = New SqlParameter("ID_mon", ID_mon)
                param(2) = New SqlParameter("ID_thanh_phan_thi", ID_thanh_phan_thi)
                param(3) = New SqlParameter("Group", Group)
                ' The stored procedure receives the same four keys and returns the students not
                ' yet placed for this subject; its rows feed the right-hand grid.
                Dim dsSinhVienTapChuaDuyet As DataTable = Connect.SelectTableSP("TCT_DanhSachSinhVienChuaPhanPhong", param, False, CacheConnect.CacheExpiryTime.FiveMinutes)

                ' Nếu là bài thi lần 2 sẽ xóa loại đối tượng xoa_luot_1
                If Lan_thi > 1 Then
                    ' Type 0 is the one the candidate query labels "Lớp tín chỉ".
                    RemoveDataByDoiTuong(dsSinhVienTapChuaDuyet, 0)
                End If

                grcDanhSachTapSinhVien.DataSource = dsSinhVienTapChuaDuyet
                grvDanhSachTapSinhVien.ViewCaption = "Danh sách sinh viên chưa phân phòng thi: " & dsSinhVienTapChuaDuyet.Rows.Count
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Removes from an in-memory table every row whose ID_loai_doi_tuong_thi matches the given
    ''' type. The database is not touched.
    ''' </summary>
    Private Sub RemoveDataByDoiTuong(dt As DataTable, ID_loai_doi_tuong_thi As Integer)
        ' Remove dữ liệu theo đối tượng
        If dt.Rows.Count = 0 Then
            Exit Sub
        End If

        ' A table without the column is left unchanged.
        If Not dt.Columns.Contains("ID_loai_doi_tuong_thi") Then
            Exit Sub
        End If

        ' The loop walks backwards so that RemoveAt does not shift rows that have not been checked
        ' yet.
        For k As Integer = dt.Rows.Count - 1 To 0 Step -1
            ' Values are compared as text, so a DBNull type becomes "" and never matches 0.
            If dt.Rows(k)("ID_loai_doi_tuong_thi").ToString = ID_loai_doi_tuong_thi.ToString Then
                dt.Rows.RemoveAt(k)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the shared ID list with every piece parsed as an integer, so only digits reach the
    ''' IN clauses. For example " 5, ,8" becomes "5,8". A non-numeric piece throws a
    ''' FormatException, which the caller's Try catches.
    ''' </summary>
    Private Function DanhSachIDPhong() As String
        Dim ids As New List(Of String)
        For Each s As String In mID_dot_thi_phongs.Split(","c)
            If s.Trim() <> "" Then ids.Add(Integer.Parse(s.Trim()).ToString())
        Next
        Return String.Join(",", ids)
    End Function

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal: O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function ChuoiSql(value As Object) As String
        Return value.ToString().Replace("'", "''")
    End Function

    ''' <summary>
    ''' Sets Chon on every placed row that is still visible under the grid's current filter.
    ''' </summary>
    Private Sub chkChonTatCaDaDuyet_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCaDaDuyet.CheckedChanged
        Try
            Dim dtAfterFilter As DataTable = GetFilteredGirdView(grvDanhSach).ToTable
            ' The view's DataSource is cast to a DataView and walked in that view's order. A row
            ' is changed only if its ID_sv appears among the filtered rows.
            Dim dv As DataView = CType(grvDanhSach.DataSource, DataView)
            For i As Integer = 0 To dv.Count - 1
                Dim rDSSV() As DataRow = dtAfterFilter.Select("ID_sv = '" & dv(i)("ID_sv") & "'")
                If rDSSV.Length > 0 Then
                    dv(i)("Chon") = chkChonTatCaDaDuyet.Checked
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Checks or clears Chon on unplaced rows. The number box can cap how many rows are considered.
    ''' </summary>
    Private Sub chkChonTatCaChuaDuyet_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCaChuaDuyet.CheckedChanged
        Try
            Dim dtAfterFilter As DataTable = GetFilteredGirdView(grvDanhSachTapSinhVien).ToTable

            ' Số lượng dòng muốn tích
            Dim rowCount As Integer = 0

            Dim dv As DataView = CType(grvDanhSachTapSinhVien.DataSource, DataView)

            rowCount = dv.Count

            ' A value of 0 means all rows. With 10 entered and 25 rows, only the first 10 rows of
            ' the DataView are considered. Rows among those 10 that the filter hides are skipped,
            ' so fewer than 10 may change.
            If nrSoLuongChonTatTapSinhVien.Value > 0 Then
                rowCount = Math.Min(Convert.ToInt32(nrSoLuongChonTatTapSinhVien.Value), dv.Count)
            End If

            For i As Integer = 0 To rowCount - 1
                Dim rDSSV() As DataRow = dtAfterFilter.Select("ID_sv = '" & dv(i)("ID_sv") & "'")
                If rDSSV.Length > 0 And i <= dv.Count - 1 Then
                    dv(i)("Chon") = chkChonTatCaChuaDuyet.Checked
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Removes each checked candidate from the selected rooms, then reloads both grids.
    ''' </summary>
    Private Sub btnXoaSv_Click(sender As Object, e As EventArgs) Handles btnXoaSv.Click
        Try
            Dim dtCheck As DataTable = GetChonGirdView(grvDanhSach)
            If dtCheck.Rows.Count > 0 Then
                If MessageBox.Show("Xác nhận xóa " & dtCheck.Rows.Count & " sinh viên ra khỏi phòng ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    For Each row As DataRow In dtCheck.Rows
                        ' One DELETE runs per student and covers every selected room, so a student
                        ' is removed from each of them.
                        Connect.Execute("DELETE TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong IN (" & DanhSachIDPhong() & ") And ID_sv = '" & ChuoiSql(row("ID_sv")) & "'")
                    Next
                    Load()
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Chưa chọn sinh viên nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' The full exception text is shown, not only the message.
            Thongbao(ex.ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Spreads the checked unplaced students across the selected rooms. It makes an even first pass
    ''' capped by each room's free seats, then a second pass that fills any seats still free.
    ''' </summary>
    Private Sub btnThemSv_Click(sender As Object, e As EventArgs) Handles btnThemSv.Click
        Try
            Dim dtCheck As DataTable = GetChonGirdView(grvDanhSachTapSinhVien)
            If dtCheck.Rows.Count > 0 Then

                ' Free seats per room are Si_so minus the number of distinct students already in
                ' that room.
                Dim dtPhong As DataTable = Connect.SelectTable("SELECT *, TCT_DotThi_Phong.Si_so - (SELECT COUNT(DISTINCT ID_sv) FROM TCT_DotThi_ThiSinh WHERE TCT_DotThi_ThiSinh.ID_dot_thi_phong = TCT_DotThi_Phong.ID_dot_thi_phong) AS Si_so_con_lai FROM TCT_DotThi_Phong WHERE ID_dot_thi_phong IN (" & DanhSachIDPhong() & ")", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' If none of the selected rooms is found, nothing is inserted and no message is
                ' shown.
                If dtPhong.Rows.Count > 0 Then
                    ' The sum of free seats across rooms is what the warning compares against.
                    ' Going over it is allowed once the user confirms.
                    Dim Si_so_con_lai As Integer = Convert.ToInt32(dtPhong.Compute("SUM(Si_so_con_lai)", String.Empty))
                    If dtCheck.Rows.Count > Si_so_con_lai Then
                        If MessageBox.Show("Tổng sinh viên chọn vượt quá tổng sức chứa còn lại(" & dtCheck.Rows.Count & " > " & Si_so_con_lai & "). Bạn vẫn muốn tiếp tục thao tác này?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    Else
                        If MessageBox.Show("Xác bổ sung thêm " & dtCheck.Rows.Count & " sinh viên vào phòng đã tích chọn ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                    ' Chia đều luôn, sau đó chạy vòng 2 để fill vào chỗ còn trống (Do dò theo từng phòng nên sẽ bị thiếu sv ở phòng chia sau)
                    Dim SoLuongCanChiaTren1Phong As Integer = CInt(dtCheck.Rows.Count / dtPhong.Rows.Count)

                    ' Đánh dấu cột Da_chia ban đầu = 1 là chưa chia => Nếu sau khi chia đủ số lượng yêu cầu mà vẫn nhảy tiếp vòng for để chia thì sẽ bỏ qua, vì đã chia đủ
                    Dim columnCheckState As New DataColumn("Da_chia", GetType(Integer))
                    ' Inverted flag: 1 means still waiting and 0 means handled. The SUM further
                    ' down therefore counts the students still waiting.
                    columnCheckState.DefaultValue = 1

                    dtCheck.Columns.Add(columnCheckState)

                    For Each row As DataRow In dtPhong.Rows
                        Dim DaChiaSv As Integer = 0
                        Dim SoLuongCanChia As Integer = row("Si_so_con_lai")
                        Dim SoLuongMoiPhongCanPhaiChia As Integer = 0

                        ' For the single school code compared here, the even share is used even
                        ' when it exceeds the room's free seats. For every other code the quota is
                        ' the smaller of the two.
                        If Not mdlCommon.gMa_truong = "PELRINO" Then
                            If SoLuongCanChia > SoLuongCanChiaTren1Phong Then
                                SoLuongMoiPhongCanPhaiChia = SoLuongCanChiaTren1Phong
                            Else
                                SoLuongMoiPhongCanPhaiChia = SoLuongCanChia
                            End If
                        Else
                            SoLuongMoiPhongCanPhaiChia = SoLuongCanChiaTren1Phong
                        End If

                        ' Students are taken in table order. Each room takes the next waiting
                        ' students until its quota is reached.
                        For i As Integer = 0 To dtCheck.Rows.Count - 1
                            ' Nếu đã chia được đủ số lượng ở 1 phòng rồi thì giờ nhảy sang phòng khác
                            If DaChiaSv >= SoLuongMoiPhongCanPhaiChia Then
                                Exit For
                            End If
                            If dtCheck.Rows(i)("Da_chia") = 0 Then
                                ' Nếu đã chia rồi sẽ sang sinh viên tiếp theo
                                Continue For
                            End If

                            ' IF NOT EXISTS skips a student already in this room. The student is
                            ' still counted toward the quota and still marked as handled.
                            Connect.Execute(" IF NOT EXISTS(SELECT * FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = " & row("ID_dot_thi_phong") & " AND ID_sv = '" & ChuoiSql(dtCheck.Rows(i)("ID_sv")) & "') " &
                                            " BEGIN " &
                                            "     INSERT INTO TCT_DotThi_ThiSinh(ID_dot_thi_phong,ID_sv,ID_loai_doi_tuong_thi,Hoc_ky_diem, Nam_hoc_diem, Dot_hoc_diem) VALUES (" & row("ID_dot_thi_phong") & ",'" & ChuoiSql(dtCheck.Rows(i)("ID_sv")) & "', " & dtCheck.Rows(i)("ID_loai_doi_tuong_thi") & String.Format(",{0}, '{1}', {2}) ", dtCheck.Rows(i)("Hoc_ky_diem"), ChuoiSql(dtCheck.Rows(i)("Nam_hoc_diem")), dtCheck.Rows(i)("Dot_hoc_diem")) &
                                            " END")
                            DaChiaSv = DaChiaSv + 1
                            ' Đánh dấu đã chia để lần sau ko chia lại
                            dtCheck.Rows(i)("Da_chia") = 0
                        Next
                    Next

                    ' Kiểm tra lại lần nữa xem đã chia đủ hết chưa
                    ' Nếu chưa sẽ tự fill vào chỗ còn trống
                    Dim DaChia As Integer = Convert.ToInt32(dtCheck.Compute("SUM(Da_chia)", String.Empty))
                    If DaChia > 0 Then
                        ' Free seats are re-read after the first pass's inserts, so the second
                        ' pass works from the current counts.
                        dtPhong = Connect.SelectTable("SELECT *, TCT_DotThi_Phong.Si_so - (SELECT COUNT(DISTINCT ID_sv) FROM TCT_DotThi_ThiSinh WHERE TCT_DotThi_ThiSinh.ID_dot_thi_phong = TCT_DotThi_Phong.ID_dot_thi_phong) AS Si_so_con_lai FROM TCT_DotThi_Phong WHERE ID_dot_thi_phong IN (" & DanhSachIDPhong() & ")", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                        Si_so_con_lai = Convert.ToInt32(dtPhong.Compute("SUM(Si_so_con_lai)", String.Empty))
                        If Si_so_con_lai > 0 Then
                            For Each row As DataRow In dtPhong.Rows
                                Dim DaChiaSv As Integer = 0
                                ' In this pass a room takes up to its full free seats, regardless
                                ' of the even share.
                                Dim SoLuongCanChia As Integer = row("Si_so_con_lai")

                                For i As Integer = 0 To dtCheck.Rows.Count - 1
                                    ' Nếu đã chia được đủ số lượng ở 1 phòng rồi thì giờ nhảy sang phòng khác
                                    If DaChiaSv >= SoLuongCanChia Then
                                        Exit For
                                    End If
                                    If dtCheck.Rows(i)("Da_chia") = 0 Then
                                        ' Nếu đã chia rồi sẽ sang sinh viên tiếp theo
                                        Continue For
                                    End If

                                    Connect.Execute(" IF NOT EXISTS(SELECT * FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = " & row("ID_dot_thi_phong") & " AND ID_sv = '" & ChuoiSql(dtCheck.Rows(i)("ID_sv")) & "') " &
                                            " BEGIN " &
                                            "     INSERT INTO TCT_DotThi_ThiSinh(ID_dot_thi_phong,ID_sv,ID_loai_doi_tuong_thi,Hoc_ky_diem, Nam_hoc_diem, Dot_hoc_diem) VALUES (" & row("ID_dot_thi_phong") & ",'" & ChuoiSql(dtCheck.Rows(i)("ID_sv")) & "', " & dtCheck.Rows(i)("ID_loai_doi_tuong_thi") & String.Format(",{0}, '{1}', {2}) ", dtCheck.Rows(i)("Hoc_ky_diem"), ChuoiSql(dtCheck.Rows(i)("Nam_hoc_diem")), dtCheck.Rows(i)("Dot_hoc_diem")) &
                                            " END")
                                    DaChiaSv = DaChiaSv + 1
                                    ' Đánh dấu đã chia để lần sau ko chia lại
                                    dtCheck.Rows(i)("Da_chia") = 0
                                Next
                            Next
                        End If
                    End If

                    ' Load refreshes both grids, so the students just placed leave the right-hand
                    ' list.
                    Load()
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Chưa chọn sinh viên nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Writes back the SBD and Ghi_chu of every row in the placed grid's view, matched by ID,
    ''' including rows the user did not edit.
    ''' </summary>
    Private Sub btnCapNhatThongTin_Click(sender As Object, e As EventArgs) Handles btnCapNhatThongTin.Click
        Try
            Dim dv As DataView = CType(grvDanhSach.DataSource, DataView)
            For i As Integer = 0 To dv.Count - 1
                ' The N prefix keeps Unicode text, and doubled quotes keep the values inside their
                ' literals.
                Connect.Execute("UPDATE TCT_DotThi_ThiSinh SET SBD = N'" & dv(i)("SBD").ToString.Replace("'", "''") & "', Ghi_chu = N'" & dv(i)("Ghi_chu").ToString.Replace("'", "''") & "' WHERE ID = " & dv(i)("ID").ToString)
            Next
            ' Reloading also recomputes the SBD maximum from the newly saved values.
            Load()
            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads on a value change once the form has loaded. It does not change the stored ID list.
    ''' </summary>
    Private Sub luID_phong_EditValueChanged(sender As Object, e As EventArgs)
        Try
            If mLoad = False Then Exit Sub

            Load()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbID_phong_EditValueChanged(sender As Object, e As EventArgs) Handles cmbID_phong.EditValueChanged
        Try
            If mLoad = False Then Exit Sub

            ' The combo's value becomes the room ID list, so it must be a comma-separated list of
            ' integers for DanhSachIDPhong to parse.
            mID_dot_thi_phongs = cmbID_phong.EditValue

            Load()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lorlaVia_SizeChanged(sender As Object, e As EventArgs)
        Try

            Dim ktX As Double
            ktX = Me.Width
            ' Keeps the splitter at half the form width, so both grids get equal space.
            SplitContainerControl1.SplitterPosition = ktX / 2
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one room by copying the first listed room's round, subject, capacity, component, group
    ''' and So_tiet under the next numbered name.
    ''' </summary>
    Private Sub btnThemPhong_Click(sender As Object, e As EventArgs) Handles btnThemPhong.Click
        Try
            ' Lấy dữ liệu của phòng đầu tiên để làm mẫu cho record mới thêm vào 
            ' kèm theo tên phòng tăng tiến
            If Not IsNothing(mdtPhong) Then
                ' An empty room list makes Rows(0) throw. The Catch below shows that error, and no
                ' room is added.
                Dim row As DataRow = mdtPhong.Rows(0)
                ' The name uses the current count plus one: with 3 rooms listed, the new room is
                ' "P 4".
                Connect.Execute("INSERT INTO TCT_DotThi_Phong(ID_dot_thi, ID_mons, Ten_phong, Si_so, ID_thanh_phan_thi, [Group], So_tiet) VALUES (" & row("ID_dot_thi") & ", " & row("ID_mons") & ", N'P " & mdtPhong.Rows.Count + 1 & "'," & row("Si_so") & "," & row("ID_thanh_phan_thi") & "," & row("Group") & "," & row("So_tiet") & ")")
                LoadPhong()
                ' The earlier choice is reapplied only when the stored ID string passes IsNumeric.
                If IsNumeric(mID_dot_thi_phongs) Then
                    cmbID_phong.SetEditValue(mID_dot_thi_phongs)
                End If

                MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the filtered count while a non-empty filter is active, and the total row count
    ''' otherwise.
    ''' </summary>
    Private Sub grvDanhSachTapSinhVien_ColumnFilterChanged(sender As Object, e As EventArgs) Handles grvDanhSachTapSinhVien.ColumnFilterChanged
        Try
            If Not grvDanhSachTapSinhVien.ActiveFilter Is Nothing AndAlso grvDanhSachTapSinhVien.ActiveFilterEnabled AndAlso Not grvDanhSachTapSinhVien.ActiveFilter.Expression = "" Then
                Dim dtAfterFilter As DataTable = GetFilteredGirdView(grvDanhSachTapSinhVien).ToTable
                grvDanhSachTapSinhVien.ViewCaption = "Đang lọc: " & dtAfterFilter.Rows.Count & " sinh viên"
            Else
                grvDanhSachTapSinhVien.ViewCaption = "Danh sách sinh viên chưa phân phòng thi " & grvDanhSachTapSinhVien.RowCount
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every selected room together with the students already placed in it.
    ''' </summary>
    Private Sub btnXoaPhong_Click(sender As Object, e As EventArgs) Handles btnXoaPhong.Click
        Try
            If String.IsNullOrEmpty(mID_dot_thi_phongs) Then
                MessageBox.Show("Chưa tích chọn phòng cần xóa", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If


            If MessageBox.Show("Xác nhận xóa phòng đã tích chọn. Thao tác này sẽ xóa cả những sinh viên đã chia", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Dim lstRoom As List(Of String) = mID_dot_thi_phongs.Split(",").ToList()
            For Each r As String In lstRoom
                ' A piece that is not an integer throws. Rooms processed before that point stay
                ' deleted.
                Dim idPhong As Integer = Integer.Parse(r.Trim())
                ' Candidates are removed before their room, so no candidate rows are left pointing
                ' at a deleted room.
                Connect.Execute("DELETE TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = " & idPhong.ToString())
                Connect.Execute("DELETE TCT_DotThi_Phong WHERE ID_dot_thi_phong = " & idPhong.ToString())
            Next

            ' Reloads the room list, so the deleted rooms disappear from the combo.
            LoadPhong()
            If IsNumeric(mID_dot_thi_phongs) Then
                cmbID_phong.SetEditValue(mID_dot_thi_phongs)
            End If

            MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Changes the select-all label so it shows whether the number box caps the selection; 0 means
    ''' all rows.
    ''' </summary>
    Private Sub nrSoLuongChonTatTapSinhVien_ValueChanged(sender As Object, e As EventArgs) Handles nrSoLuongChonTatTapSinhVien.ValueChanged
        If nrSoLuongChonTatTapSinhVien.Value > 0 Then
            chkChonTatCaChuaDuyet.Text = "Chọn tất cả theo lượng dòng nhập"
        Else
            chkChonTatCaChuaDuyet.Text = "Chọn tất cả"
        End If
    End Sub
End Class
