' Builds one combined printable timetable with a section per selected room, and opens two dialogs
' fed with the current term's schedule data. The print path starts at a room-picker dialog, whose
' Tag carries the chosen rooms as a DataTable. Each room then goes through three queries, a
' grouping step that merges events sharing class, subject, day, room, period and lecturer, and the
' GetListTiet and GetListTuan helpers. The result is one rptThoiKhoaBieuTheoLop per room, whose
' pages are appended to a single report. All three handlers read the term, school year and
' Ky_dang_ky from the form's state, and each shows any exception through Thongbao instead of
' letting it escape.
Imports System.Data.OleDb
Imports System.IO
Imports ADODB
Imports API
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports ESS.Bussines
Imports ESSConnect
Imports TorvoLor
Imports ESSUtility
Imports Newtonsoft.Json.Linq
Imports Spire.Xls
Imports Newtonsoft.Json
Imports System.Security.Cryptography.X509Certificates

Partial Public Class frmXepThoiKhoaBieuTinChi
    Inherits System.Windows.Forms.Form

    Private Sub btnInTheoPhong_Click(sender As Object, e As EventArgs) Handles btnInTheoPhong.Click
        Try
            ' Nothing happens until a batch is picked in luDot; a value of zero or below counts as
            ' none.
            If luDot.EditValue <= 0 Then Exit Sub
            Dim lorlaVia_ChonPhongHoc As New lorlaVia_ChonPhongHoc
            lorlaVia_ChonPhongHoc.ShowDialog()
            ' A Tag left as Nothing means the picker was closed without a choice, so printing
            ' stops before any query runs.
            If lorlaVia_ChonPhongHoc.Tag Is Nothing Then Exit Sub
            Dim dt As DataTable = lorlaVia_ChonPhongHoc.Tag
            ' An empty report is created and rendered so each room's report pages can be appended
            ' to it in turn.
            Dim repXlsx As New DevExpress.XtraReports.UI.XtraReport
            repXlsx.CreateDocument()
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim hDG_phong As Integer = dt.Rows(i).Item("ID_phong")
                ' Rows with an ID_phong of zero or less are skipped and get no section.
                If hDG_phong > 0 Then
                    ' Period list: VALUE shifts the stored Tiet up by one and NAME keeps its last
                    ' digit, so stored Tiet 11 gives VALUE 12 and NAME 2.
                    Dim dtHDG As DataTable = Connect.SelectTable("SELECT (Tiet +1) AS VALUE, RIGHT((Tiet +1),1) AS NAME,'-' AS SYS FROM dmGioHoc", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    ' Weeks of the chosen school year's plan that fall between the selected term's
                    ' Tu_tuan and Den_tuan; NAME is the week number's last digit, so week 15 gives
                    ' 5. The year text has its quotes doubled, while the term value is inserted as
                    ' is.
                    Dim dt_tuan As DataTable = Connect.SelectTable(" SELECT c.Tuan_thu AS VALUE, " &
                                                           "RIGHT((c.Tuan_thu),1) AS NAME, " &
                                                           "'-' AS SYS, c.Tu_ngay, c.Den_ngay" &
                                                           " FROM PLAN_KeHoachNam a " &
                                                           "JOIN  Plan_KeHoachKy b " &
                                                           "ON b.Nam_hoc = a.Nam_hoc " &
                                                           "And b.Hoc_ky = " & cmbHocKy.SelectedValue & " And b.Nam_hoc = '" & cmbNamHoc.Text.Replace("'", "''") & "' JOIN " &
                                                           " PLAN_KeHoachTuan c ON c.ID_kh = a.ID_kh AND c.Tuan_thu >= b.Tu_tuan AND c.Tuan_thu <= b.Den_tuan ", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    ' Events scheduled in this room for the current Ky_dang_ky, skipping classes
                    ' with Huy_lop set. Day and period are shifted for display: stored Thu 0 shows
                    ' as 2, Thu 6 as CN, and Thu -2 or -1 as blank; Tiet -1 shows blank. INDEX
                    ' gives every event with a negative Thu the value 999, so those sort last.
                    ' Ten_lop and Ma_co_so join the names and distinct campus codes of every class
                    ' in the comma-separated ID_lops. Si_so counts students neither cancelled nor
                    ' withdrawn.
                    Dim dtThoiKhoadBieu As DataTable = Connect.SelectTable(" SELECT a.ID, b.ID_lops, (SELECT STUFF((SELECT ',' +Ten_lop FROM STU_Lop WHERE ID_lop IN (SELECT * FROM dbo.SplitString(b.ID_lops,',')) FOR XML PATH('')),1,1,'')) AS Ten_lop, " &
                                                           " d.Ky_hieu, d.Ten_mon, ISNULL(e.Ma_cb,'') AS Ma_cb, ISNULL(e.Ho_ten,'') AS Ho_ten, ISNULL(dbo.getName(e.Ho_ten),'') As Ten, ISNULL(f.So_phong,'') AS So_phong, " &
                                                           "CASE CONVERT(NVARCHAR(50),(a.Thu + 2)) WHEN N'0' THEN N'' WHEN N'1' THEN N'' WHEN N'8' THEN N'CN' ELSE CONVERT(NVARCHAR(50),(a.Thu +2)) END AS Thu, " &
                                                           " CASE CONVERT(NVARCHAR(50),(a.Tiet +1)) WHEN '0' THEN '' ELSE CONVERT(NVARCHAR(50),(a.Tiet +1)) END AS Tiet, " &
                                                           "IIF(CONVERT(NVARCHAR(50),a.So_tiet) = '0','',CONVERT(NVARCHAR(50),a.So_tiet)) AS So_tiet, " &
                                                           " a.Tu_ngay, a.Den_ngay, a.Tu_tuan, a.Den_tuan,b.Ten_lop_hp,(SELECT COUNT(ID_sv) FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = b.ID_lop_tc AND Huy_dang_ky = 0 AND Rut_bot_hoc_phan = 0) AS Si_so, " &
                                                           " CASE WHEN a.Thu < 0 THEN 999 ELSE a.Thu END AS [INDEX], " &
                                                           " CASE WHEN b.isThuc_hanh = 1 Then CONCAT('TH ', '') ELSE CONCAT('LT ', '') END as Tinh_chat, " &
                                                           "(SELECT STUFF((SELECT ',' + Ma_co_so FROM " &
                                                           " ( " &
                                                           "     SELECT DISTINCT cs.Ma_co_so FROM STU_Lop lop JOIN " &
                                                           "     dmCoSoDaoTao cs ON lop.ID_co_so_dt = cs.ID_co_so WHERE ID_lop IN (SELECT * FROM dbo.SplitString(b.ID_lops,',')) " &
                                                           " ) tbCoSo " &
                                                           " FOR XML PATH('')),1,1,'')) as Ma_co_so FROM PLAN_SukiensTinChi_TC a JOIN " &
                                                           " PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " &
                                                           " PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN " &
                                                           " dmMonHoc d ON d.ID_mon = c.ID_mon LEFT JOIN " &
                                                           " PLAN_GiaoVien e ON e.ID_cb = a.ID_cb " &
                                                           "LEFT JOIN  dmPhongHoc f ON f.ID_phong = a.ID_phong WHERE b.Huy_lop = 0 " &
                                                           "AND a.ID_phong = " & hDG_phong & " AND c.Ky_dang_ky = " & Ky_dang_ky & " ORDER BY [INDEX], a.Thu, a.Tiet", False, CacheConnect.CacheExpiryTime.FiveMinutes)

                    ' Distinct rows over the display columns, so events that differ only in dates
                    ' or week range collapse into one line; the two added columns then hold each
                    ' line's merged periods and weeks.
                    Dim dtData As DataTable = dtThoiKhoadBieu.DefaultView.ToTable(True, "Ky_hieu", "Ten_mon", "Ten_lop", "Ma_cb", "Ho_ten", "Ten", "Thu", "Tiet", "So_tiet", "So_phong", "Tinh_chat", "Ma_co_so", "Ten_lop_hp")
                    dtData.Columns.Add("Tiets")
                    dtData.Columns.Add("Tuans")

                    For Each row As DataRow In dtData.Rows
                        ' The filter finds the original events behind this line by matching seven
                        ' of its columns. Quotes are doubled so a value containing an apostrophe
                        ' doesn't break the DataTable expression.
                        Dim stSelect As String = "Ten_lop_hp = '" & row.Item("Ten_lop_hp").ToString.Replace("'", "''") & "' AND Ky_hieu = '" & row.Item("Ky_hieu").ToString.Replace("'", "''") & "' AND Thu = '" & row.Item("Thu").ToString.Replace("'", "''") & "' AND So_phong = '" & row.Item("So_phong").ToString.Replace("'", "''") & "' AND So_tiet = '" & row.Item("So_tiet").ToString.Replace("'", "''") & "' AND Tiet = '" & row.Item("Tiet").ToString.Replace("'", "''") & "' AND Ma_cb = '" & row.Item("Ma_cb").ToString.Replace("'", "''") & "'"
                        Dim rowsSelect As DataRow() = dtThoiKhoadBieu.Select(stSelect)
                        If rowsSelect.Length > 0 Then
                            ' Each helper gets its own copy of the period or week table, so
                            ' anything it changes there doesn't reach the next line or the header
                            ' strings built from dtHDG and dt_tuan below.
                            row.Item("Tiets") = GetListTiet(rowsSelect, dtHDG.Copy())
                            row.Item("Tuans") = GetListTuan(rowsSelect, dt_tuan.Copy())
                        End If
                    Next
                    ' The subtitle uses the first week row. If the term has no weeks in the plan,
                    ' this index throws and the Catch reports it, so nothing is printed.
                    Dim rpt As New rptThoiKhoaBieuTheoLop(dtData, "HỌC KỲ: " & cmbHocKy.SelectedValue & " - NĂM HỌC: " & cmbNamHoc.Text, "Phòng: " & dt.Rows(i).Item("So_phong"), GetChuoi(dtHDG), GetChuoi(dt_tuan), "Tuần " & dt_tuan.Rows(0).Item("VALUE") & " - ngày " & CDate(dt_tuan.Rows(0).Item("Tu_ngay")).ToString("dd/MM/yyyy"))
                    rpt.CreateDocument()
                    ' Pages are appended in the order rooms appear in the picker's table.
                    repXlsx.Pages.AddRange(rpt.Pages)
                End If
            Next
            ' Page numbers run on across room sections instead of restarting for each one.
            repXlsx.PrintingSystem.ContinuousPageNumbering = True
            PrintXtraReport(repXlsx)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Opens the weekly room schedule for the term, school year, Ky_dang_ky and week currently
    ''' selected on the form.
    ''' </summary>
    Private Sub mnKiemTraLichBanPhong_Click(sender As Object, e As EventArgs) Handles mnKiemTraLichBanPhong.Click
        Try
            ' An empty or non-numeric term or week makes CInt throw. The Catch shows the message,
            ' and no window opens.
            Dim frmPhong As New lorlaVia_LichPhongTheoTuanThu(CInt(cmbHocKy.Text), cmbNamHoc.Text, Ky_dang_ky, CInt(cmbTuanThu.SelectedValue))
            frmPhong.StartPosition = FormStartPosition.CenterScreen
            frmPhong.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub mnKiemTraLichTrung_Click(sender As Object, e As EventArgs) Handles mnKiemTraLichTrung.Click
        Try
            ' Builds the schedule for Ky_dang_ky across mTu_tuan to mDen_tuan, with the selected
            ' week passed through GetTuanThu.
            Dim tkb As New ESS.Bussines.ThoiKhoaBieu_SYVEREL(Ky_dang_ky, mTu_tuan, mDen_tuan, GetTuanThu(CInt(cmbTuanThu.SelectedValue)), False)

            ' Both lists are stored in form fields, replacing whatever they held before this
            ' click, and then handed with Hoc_ky and Nam_hoc to the dialog.
            mListLopTinChi = tkb.bllLopTinChi.GetListLopTinChi
            mlistSuKien = tkb.GetListSuKien
            Dim frmThongKeTrung As New lorlaVia_ThongKeTrungSuKien(mlistSuKien, mListLopTinChi, Hoc_ky, Nam_hoc)
            frmThongKeTrung.StartPosition = FormStartPosition.CenterScreen
            frmThongKeTrung.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
