' Builds and prints an exam schedule for the selected exam round, and also handles grid editing,
' clearing an exam date, and form closing. The print path has four steps. It queries every room
' booking of the round, keeps only the rows still visible in grvDanhSachPhong, and fills each row
' with subject names, seated candidate counts, class, campus and faculty lists and class-section
' names. It then numbers consecutive rows that share a subject and hands the table to the report.
' The handlers share form state such as mLoadDot, mID_khoas, luDot and previousCellValue.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel
Imports DevExpress.XtraRichEdit.API.Word
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSplashScreen
Imports ESSConnect

Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Collects the room rows for the round picked in luDot and fills the empty placeholder columns
    ''' that the first query returns. It then builds the subtitle text and prints
    ''' rptBELTAREX_LichThiTheoLopTinChi from the filtered, filled table.
    ''' </summary>
    Private Sub btnInLichThiTheoLopTinChi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnInLichThiTheoLopTinChi.ItemClick
        Try
            ' luDot.EditValue is concatenated straight into several SQL statements, so a
            ' non-numeric value would produce invalid SQL; the handler exits silently instead.
            If Not mLoadDot Then Exit Sub
            If Not IsNumeric(luDot.EditValue) Then Exit Sub

            ' The Finally block closes this wait form as well, so it does not stay open when any
            ' step throws.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Step 1: Đang nạp dữ liệu lịch thi ...")

            ' Gathers each distinct Khoa_hoc value met across all rooms, in first-seen order, for
            ' the subtitle's list.
            Dim CacKhoa As New List(Of String)

            ' Tu_tiet is returned one higher than stored. Idex strips "P " from the room name and
            ' converts it, so "P 12" sorts as 12; a name not in that form makes the conversion
            ' fail and ends up in the Catch message. The end-period join uses Tu_tiet + So_tiet -
            ' 1, so start 2 with 3 periods looks up period 4. The inner join to
            ' TCT_DotThi_DuKienMoPhong drops rooms that have no matching planned entry.
            Dim sSQL As String = "SELECT DISTINCT Convert(bit,0) AS Chon, 0 AS TT, a.ID_dot_thi_phong, a.ID_dot_thi, a.ID_mons, a.[Group], a.ID_thanh_phan_thi, isNull(e.ID_bm,0) as ID_bm, " & vbCrLf & _
                                 "a.Ten_phong, a.ID_phong, a.ID_cb_coi_thi1, a.ID_cb_coi_thi2, a.Ngay_thi, (a.Tu_tiet + 1) As Tu_tiet, a.So_tiet, a.Si_so, a.Ghi_chu, " & vbCrLf & _
                                 "c.So_phong, ISNULL(f.ID_hinh_thuc, 0) As ID_hinh_thuc, g.Ten_hinh_thuc, CONVERT(INT,REPLACE(a.Ten_phong,'P ','')) AS Idex, " & vbCrLf & _
                                 "'' AS Ky_hieu, '' AS _Ten_mon, '' AS Ten_mon, '' Ten_lops, '' Ten_lop_hps, '' Ten_co_so, '' Ten_khoa, CONCAT(e.Ky_hieu,kht.Ky_hieu,a.Ten_phong) Ma_ca_thi, " & vbCrLf & _
                                 "gv1.Ma_cb As Ma_cb1, gv1.Ho_ten As Giao_vien1, gv2.Ma_cb As Ma_cb2, gv2.Ho_ten As Giao_vien2, " & vbCrLf & _
                                 "f.So_tin_chi, f.Pham_vi_mon, " & vbCrLf & _
                                 "0 AS Si_so_da_chia, kht.Ky_hieu AS Ky_hieu_ca_thi, " & vbCrLf & _
                                 "tg.Gio_bat_dau, ct.Ten_ca, ISNULL(tg.Gio_bat_dau_code,0) AS Gio_bat_dau_code, dg.Gio_ket_thuc, ISNULL(dg.Gio_ket_thuc_code,0) AS Gio_ket_thuc_code, " & vbCrLf & _
                                 "DATEDIFF( MINUTE , tg.TimeStart , dg.TimeEnd ) Thoi_gian_lam_bai, CONCAT('Ca ',tg.Thu_tu_ca, '(', LEFT(tg.TimeStart,5) , '-', LEFT(dg.TimeEnd,5) ,')') CaThi_GioThi " & vbCrLf & _
                                 "FROM TCT_DotThi_Phong a LEFT JOIN " & vbCrLf & _
                                 "dmPhongHoc c On c.ID_phong = a.ID_phong LEFT JOIN " & vbCrLf & _
                                 "dmHinhThucThi d On d.ID_hinh_thuc = c.ID_hinh_thuc LEFT JOIN " & vbCrLf & _
                                 "PLAN_GiaoVien gv1 On a.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN " & vbCrLf & _
                                 "PLAN_GiaoVien gv2 On a.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN " & vbCrLf & _
                                 "dmMonHoc e on a.ID_mons = e.ID_mon LEFT JOIN " & vbCrLf & _
                                 "dmBoMon bm on e.ID_bm = bm.ID_bm LEFT JOIN " & vbCrLf & _
                                 "TCT_DotThi_Mon f ON a.ID_dot_thi = f.ID_dot_thi And a.ID_mons = f.ID_mon AND a.[Group] = f.[Group] AND a.ID_thanh_phan_thi = f.ID_thanh_phan_thi LEFT JOIN " & vbCrLf & _
                                 "dmHinhThucThi g ON f.ID_hinh_thuc = g.ID_hinh_thuc JOIN " & vbCrLf & _
                                 "TCT_DotThi_DuKienMoPhong h on a.ID_dot_thi = h.ID_dot_thi And a.ID_mons = h.ID_mons AND h.[Group] = f.[Group] AND h.ID_thanh_phan_thi = f.ID_thanh_phan_thi LEFT JOIN " & vbCrLf & _
                                 "dmGioThi tg ON tg.Tiet = a.Tu_tiet LEFT JOIN " & vbCrLf & _
                                 "dmGioThi dg ON dg.Tiet = (a.Tu_tiet + a.So_tiet -1) AND a.Tu_tiet > -1 LEFT JOIN " & vbCrLf & _
                                 "dmCaHoc ct ON tg.Ca = ct.Ca LEFT JOIN" & vbCrLf & _
                                 "TCT_KyHieuGioThi kht ON a.Tu_tiet = kht.Tu_tiet AND a.So_tiet = kht.So_tiet" & vbCrLf & _
                                 "WHERE a.ID_dot_thi = " & luDot.EditValue
            ' mID_khoas is inserted as a raw IN list; when it is empty, no faculty filter is
            ' applied.
            If Not String.IsNullOrEmpty(mID_khoas) Then
                sSQL += " AND bm.ID_khoa IN (" & mID_khoas & ")"
            End If
            ' This order matters: the TT numbering below depends on rows of the same subject lying
            ' next to each other.
            sSQL &= vbCrLf & "ORDER BY a.Ngay_thi, g.Ten_hinh_thuc, Tu_tiet, a.ID_mons, a.[Group], Idex "

            Dim dt As DataTable = Connect.SelectTable(sSQL)
            ' A snapshot of only the grid rows that pass the user's current filter; the printout
            ' follows what the grid shows.
            Dim dtmp As DataTable = mdlCommon.GetFilteredGirdView(grvDanhSachPhong).ToTable()

            ' Iterates backwards so that removing a row does not shift the indexes of rows not yet
            ' visited.
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                Dim dRow As DataRow = dt.Rows(i)
                Dim row() As DataRow = dtmp.Select("ID_dot_thi_phong = " & dRow.Item("ID_dot_thi_phong"))
                If row.Length = 0 Then
                    dt.Rows.Remove(dRow)
                    Continue For
                Else

                End If
            Next

            Dim ID_mons As String = mdlCommon.GetTableList(dt, "ID_mons")
            ' Falls back to 0 so that the IN (...) clause below stays valid SQL when no rows are
            ' left.
            If ID_mons = "" Then ID_mons = 0

            Dim sID_dot_thi_phong As String = mdlCommon.GetTableList(dt, "ID_dot_thi_phong")
            If sID_dot_thi_phong = "" Then sID_dot_thi_phong = 0

            Dim dtMon As DataTable = Connect.SelectTable("SELECT DISTINCT ID_mon, Ky_hieu, Ten_mon FROM dmMonHoc WHERE ID_mon IN (" & ID_mons & ")")
            ' One row per distinct candidate per room; the number of matches for a room becomes
            ' its Si_so_da_chia.
            Dim dtSiso As DataTable = Connect.SelectTable("SELECT DISTINCT ID_dot_thi_phong, ID_sv FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong IN (" & sID_dot_thi_phong & ")")

            Dim sID_mon As String = ""
            Dim sGroup As String = ""
            Dim sTT As Integer = 0

            For i As Integer = 0 To dt.Rows.Count - 1
                Dim rRow As DataRow = dt.Rows(i)
                SplashScreenManager.Default.SetWaitFormDescription(String.Format("Step 2: Xử lý dữ liệu từng phòng {0} / {1}", i + 1, dt.Rows.Count))

                Dim rMon() As DataRow = dtMon.Select("ID_mon = " & rRow.Item("ID_mons"))
                If rMon.Length > 0 Then
                    rRow.Item("_Ten_mon") = rMon(0).Item("Ten_mon")
                    ' _Ten_mon keeps the plain subject name, while Ten_mon appends the Group as
                    ' the exam-paper code, for example "Name - Mã đề 2".
                    rRow.Item("Ten_mon") = rMon(0).Item("Ten_mon") & " - Mã đề " & rRow.Item("Group")
                    rRow.Item("Ky_hieu") = rMon(0).Item("Ky_hieu")
                End If

                Dim rSiSo() As DataRow = dtSiso.Select("ID_dot_thi_phong = " & rRow.Item("ID_dot_thi_phong"))
                ' Rooms with no seated candidates keep Si_so_da_chia at 0 and empty class, campus
                ' and faculty fields, and skip the per-room queries below.
                If rSiSo.Length > 0 Then
                    rRow.Item("Si_so_da_chia") = rSiSo.Length

                    ' Runs one query per room, so the number of database round trips grows with
                    ' the number of rooms printed.
                    Dim dsopens As DataTable = Connect.SelectTable("SELECT DISTINCT d.Ten_lop, e.Ten_co_so, f.Ten_khoa, d.Khoa_hoc FROM TCT_DotThi_Phong a JOIN " & vbCrLf & _
                                                                   "TCT_DotThi_ThiSinh b ON b.ID_dot_thi_phong = a.ID_dot_thi_phong JOIN " & vbCrLf & _
                                                                   "STU_DanhSach c ON c.ID_sv = b.ID_sv JOIN " & vbCrLf & _
                                                                   "STU_Lop d ON d.ID_lop = c.ID_lop LEFT JOIN " & vbCrLf & _
                                                                   "dmCOSODAOTAO e ON d.ID_co_so_dt = e.ID_co_so LEFT JOIN " & vbCrLf & _
                                                                   "dmKhoa f ON f.ID_khoa = d.ID_khoa " & vbCrLf & _
                                                                   "WHERE a.ID_dot_thi_phong = " & rRow.Item("ID_dot_thi_phong"))

                    Dim distinctkhoahoc As DataTable = dsopens.DefaultView.ToTable(True, "Khoa_hoc")
                    For Each drr As DataRow In distinctkhoahoc.Rows
                        If Not CacKhoa.Contains(drr("Khoa_hoc").ToString) Then
                            CacKhoa.Add(drr("Khoa_hoc").ToString)
                        End If
                    Next

                    rRow.Item("Ten_khoa") = mdlCommon.GetTableList(dsopens, "Ten_khoa")
                    rRow.Item("Ten_lops") = mdlCommon.GetTableList(dsopens, "Ten_lop")
                    rRow.Item("Ten_co_so") = mdlCommon.GetTableList(dsopens, "Ten_co_so")

                    ' FOR XML PATH('') joins names as ",A,B" and STUFF removes the leading comma,
                    ' giving "A,B". It lists non-cancelled sections (Huy_lop = 0) of this round's
                    ' subject whose students sit in this room. If nothing matches, the result is
                    ' NULL, and its ToString gives an empty string.
                    rRow.Item("Ten_lop_hps") = Connect.SelectTable("SELECT STUFF((SELECT ','+ temp.Ten_lop_hp FROM " & vbCrLf & _
                                                                   "( " & vbCrLf & _
                                                                   "    SELECT DISTINCT b.Ten_lop_hp FROM STU_DanhSachLopTinChi a JOIN " & vbCrLf & _
                                                                   "    PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc AND b.Huy_lop = 0 " & vbCrLf & _
                                                                   "    WHERE b.ID_lop_tc IN " & vbCrLf & _
                                                                   "    ( " & vbCrLf & _
                                                                   "        SELECT ID_lop_tc FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & luDot.EditValue & " AND ID_mon = " & rRow.Item("ID_mons") & vbCrLf & _
                                                                   "    ) " & vbCrLf & _
                                                                   "    AND " & vbCrLf & _
                                                                   "    a.ID_sv IN " & vbCrLf & _
                                                                   "    ( " & vbCrLf & _
                                                                   "        SELECT a.ID_sv FROM TCT_DotThi_ThiSinh a JOIN " & vbCrLf & _
                                                                   "        TCT_DotThi_Phong b ON b.ID_dot_thi_phong = a.ID_dot_thi_phong " & vbCrLf & _
                                                                   "        WHERE b.ID_dot_thi_phong = " & rRow.Item("ID_dot_thi_phong") & vbCrLf & _
                                                                   "    ) " & vbCrLf & _
                                                                   ") temp " & vbCrLf & _
                                                                   "FOR XML PATH('')),1,1,'') AS Full__").Rows(0).Item(0).ToString()
                End If

                ' The Group test is true whichever way it compares, so the counter advances only
                ' when ID_mons differs from the previous row. For example, subjects 5, 5, 7, 5 in
                ' row order get TT 1, 1, 2, 3.
                If rRow.Item("ID_mons").ToString() <> sID_mon And (rRow.Item("Group").ToString() <> sGroup Or rRow.Item("Group").ToString() = sGroup) Then
                    sID_mon = rRow.Item("ID_mons")
                    sGroup = rRow.Item("Group")
                    sTT += 1
                End If

                rRow.Item("TT") = sTT
                ' Prefixes a two-digit number, so TT 3 gives "03 Name - Mã đề 2". A row with no
                ' matching subject gets only the number and the group suffix.
                rRow.Item("Ten_mon") = sTT.ToString("d2") & " " & rRow.Item("Ten_mon")
            Next

            SplashScreenManager.CloseForm(False)

            ' Round start and end dates come from the data row selected in luDot and feed the date
            ' line of the report.
            Dim dotThi As Date = luDot.GetSelectedDataRow()("Tu_ngay")
            Dim dotThiEnd As Date = luDot.GetSelectedDataRow()("Den_ngay")

            ' Combines the semester value, the year text and the comma-joined Khoa_hoc list
            ' gathered above.
            Dim sSubtitle As String = String.Format("KẾT THÚC HỌC PHẦN HỌC KỲ {0} NĂM HỌC {1} (KHÓA TS NĂM {2})", luHocKy.EditValue, luNamHoc.Text, String.Join(",", CacKhoa))
            Dim sSubDate As String = String.Format("TỪ NGÀY {0} ĐẾN NGÀY {1}", dotThi.ToString("dd/MM/yyyy"), dotThiEnd.ToString("dd/MM/yyyy"))

            Dim rpt As New rptBELTAREX_LichThiTheoLopTinChi(dt, sSubtitle, sSubDate)
            PrintXtraReport(rpt)

        Catch ex As Exception
            ' Every failure, including SQL and conversion errors, reaches the user only as an
            ' information message box.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the focused cell's value into previousCellValue before the editor opens, so the field
    ''' holds the value from before the edit.
    ''' </summary>
    Private Sub grvDanhSachPhong_ShowingEditor(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grvDanhSachPhong.ShowingEditor
        Dim view As GridView = sender
        Me.previousCellValue = view.GetFocusedValue()
    End Sub

    ''' <summary>
    ''' Pressing Delete clears the focused room's date, but only when the focused column is Ngay_thi
    ''' and the user confirms.
    ''' </summary>
    Private Sub luNgayThi_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles luNgayThi.KeyDown
        If e.KeyCode = Keys.[Delete] Then
            Dim dRow As DataRow = grvDanhSachPhong.GetFocusedDataRow()
            If IsNothing(dRow) Then Exit Sub

            If grvDanhSachPhong.FocusedColumn.FieldName = "Ngay_thi" Then
                If MessageBox.Show("Xác nhận xóa ngày thi của môn này?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

                Dim id As Integer = dRow.Item("ID_dot_thi_phong")
                ' The database row is updated first, with both Ngay_thi and Tu_tiet set to NULL.
                ' The grid cell for Tu_tiet is then cleared to match before the follow-up calls
                ' run.
                Connect.Execute("UPDATE TCT_DotThi_Phong SET Ngay_thi = NULL, Tu_tiet = NULL WHERE ID_dot_thi_phong = " & id)
                grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Tu_tiet", String.Empty)

                RemoveNgayThi(dRow)
                SetViewLich()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes this form from FormManager and then saves the form's settings whenever a close is
    ''' handled.
    ''' </summary>
    Private Sub lorlaVia_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        FormManager.RemoveForm(Me)
        SaveSettingForm()
    End Sub

End Class
