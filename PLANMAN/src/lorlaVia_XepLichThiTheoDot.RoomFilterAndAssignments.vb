' Manages the room side of exam scheduling. It clears a stored exam date, refreshes the room
' lookup when a filter box changes, and prints invigilator assignment lists. RemoveNgayThi writes
' to TCT_DotThi_Phong first and then copies the change into grvDanhSachPhong, and
' chkChoPhepXepLichTheoTungPhong decides whether one room or its whole group is affected. The room
' filter reads the focused row of grvDanhSachPhong, and the print handler turns choices from
' frmTuyChonInTCT into SQL conditions. It then splits the rows by campus and date and merges one
' report per pair into a single document.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraWaitForm
Imports DevExpress.XtraSplashScreen
Imports ESS.DBMANAGER
Imports DevExpress.XtraReports.UI
Imports System.Linq

Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form


#Region "Methods"

    ''' <summary>
    ''' Turns a comma list into plain integers, trimming each item and dropping blanks, so " 3,
    ''' 5,,7" becomes "3,5,7". Because every item goes through Long.Parse, only digits reach the IN
    ''' clause, and a non-number throws into the caller's Catch.
    ''' </summary>
    Private Shared Function ToNumberList(values As String) As String
        Return String.Join(",", values.Split(","c).
            Select(Function(v) v.Trim()).
            Where(Function(v) v.Length > 0).
            Select(Function(v) Long.Parse(v, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)))
    End Function

    ''' <summary>
    ''' In per-room mode only this row is cleared, and the grid write goes to FocusedRowHandle, so
    ''' callers must pass the focused row. Otherwise every room with the same ID_dot_thi, ID_mons,
    ''' ID_thanh_phan_thi and Group is cleared in the database and in each matching grid row.
    ''' Exceptions are swallowed, so a failed update gives no message.
    ''' </summary>
    Private Sub RemoveNgayThi(row As DataRow)
        Try
            If chkChoPhepXepLichTheoTungPhong.Checked = True Then
                ESSConnect.Connect.Execute("UPDATE TCT_DotThi_Phong SET Ngay_thi = NULL WHERE ID_dot_thi_phong = " & row("ID_dot_thi_phong"))
                grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Ngay_thi", String.Empty)
            Else
                ESSConnect.Connect.Execute("UPDATE TCT_DotThi_Phong SET Ngay_thi = NULL WHERE ID_dot_thi = " & row("ID_dot_thi") & " AND ID_mons = '" & row("ID_mons").ToString().Replace("'", "''") & "' AND ID_thanh_phan_thi = " & row("ID_thanh_phan_thi") & " AND [Group] = " & row("Group"))
                For i As Integer = 0 To grvDanhSachPhong.DataRowCount - 1
                    If grvDanhSachPhong.GetRowCellValue(i, "ID_dot_thi") = row("ID_dot_thi") And grvDanhSachPhong.GetRowCellValue(i, "ID_mons") = row("ID_mons") And grvDanhSachPhong.GetRowCellValue(i, "ID_thanh_phan_thi") = row("ID_thanh_phan_thi") And grvDanhSachPhong.GetRowCellValue(i, "Group") = row("Group") Then
                        grvDanhSachPhong.SetRowCellValue(i, "Ngay_thi", String.Empty)
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Control event handcles"
    ''' <summary>
    ''' Both filter boxes share this handler. With no focused row, the room lookup keeps its current
    ''' source.
    ''' </summary>
    Private Sub chkLocPhong_CheckedChanged(sender As Object, e As EventArgs) Handles chkLocPhongTheoHinhThucThi.CheckedChanged, chkLocPhongTrongLich.CheckedChanged
        Try
            Dim row As DataRow = grvDanhSachPhong.GetFocusedDataRow
            If row Is Nothing Then Exit Sub

            Dim dt As DataTable
            ' The database is queried only when the row already has a date and a numeric Tu_tiet,
            ' because the clash subqueries need a date and a time span. Otherwise the cached room
            ' list is used.
            If IsDate(row("Ngay_thi").ToString()) And IsNumeric(row("Tu_tiet").ToString()) Then
                Dim gioBatDau As Integer = row("Gio_bat_dau_code")
                Dim gioKetThuc As Integer = row("Gio_ket_thuc_code")
                Dim dateThi As Date = row("Ngay_thi")
                ' This value is compared with PLAN_SukiensTinChi_TC.Thu in the timetable subquery
                ' below.
                Dim Thu As Integer = ConvertDateToInteger(dateThi)

                Dim query As String =
                    "SELECT b.ID_co_so, b.Ten_co_so, a.ID_phong, a.So_phong, a.ID_hinh_thuc, c.Ten_hinh_thuc, a.Suc_chua " & vbCrLf &
                    "FROM dmPhongHoc a JOIN " & vbCrLf &
                    "dmCOSODAOTAO b ON b.ID_co_so = a.ID_co_so LEFT JOIN " & vbCrLf &
                    "dmHinhThucThi c ON c.ID_hinh_thuc = a.ID_hinh_thuc " & vbCrLf &
                    "WHERE 1=1"
                ' The type filter is skipped when the row has no numeric ID_hinh_thuc, so every
                ' room type stays listed.
                If chkLocPhongTheoHinhThucThi.Checked Then
                    If IsNumeric(row("ID_hinh_thuc")) = True Then
                        query &= vbCrLf &
                        "AND c.ID_hinh_thuc = " & row("ID_hinh_thuc")
                    End If
                End If
                ' Rooms are dropped when they are busy with another exam or a class that overlaps
                ' this one. A slot overlaps when it starts at or before this end and ends at or
                ' after this start. For example, against codes 10 to 20, a slot from 18 to 25 is
                ' excluded and one from 21 to 30 is not. This row's own ID_dot_thi_phong is left
                ' out so its room does not block itself.
                If chkLocPhongTrongLich.Checked Then
                    query &= vbCrLf &
                    "AND a.ID_phong NOT IN " & vbCrLf &
                        "( " & vbCrLf &
                        "    SELECT DISTINCT tctp.ID_phong FROM TCT_DotThi_Phong tctp JOIN " & vbCrLf &
                        "    dmGioThi tg ON tg.Tiet = tctp.Tu_tiet LEFT JOIN " & vbCrLf &
                        "    dmGioThi dg ON dg.Tiet = (tctp.Tu_tiet + tctp.So_tiet -1) AND tctp.Tu_tiet > -1 " & vbCrLf &
                        "    WHERE tctp.ID_phong > 0 AND tctp.ID_dot_thi_phong <> " & row("ID_dot_thi_phong") & " And tctp.Ngay_thi = '" & ConvertDateToStringSql(dateThi) & "' " &
                            vbCrLf &
                            "    AND CONVERT(INT,tg.Gio_bat_dau_code) <= " & gioKetThuc & " AND CONVERT(INT,dg.Gio_ket_thuc_code) >= " & gioBatDau & " " &
                        vbCrLf &
                        ") " & vbCrLf &
                        "AND a.ID_phong NOT IN " & vbCrLf &
                        "( " & vbCrLf &
                        "    SELECT DISTINCT sk.ID_phong FROM PLAN_SukiensTinChi_TC sk JOIN " & vbCrLf &
                        "    dmGioHoc tg ON tg.Tiet = sk.Tiet LEFT JOIN " & vbCrLf &
                        "    dmGioHoc dg ON dg.Tiet = (sk.Tiet + sk.So_tiet -1) AND sk.Tiet > -1 " & vbCrLf &
                        "    WHERE sk.ID_phong > 0 And sk.Thu = " & Thu & " And " & vbCrLf &
                        "    (sk.Tu_ngay <= '" & ConvertDateToStringSql(dateThi) & "' AND sk.Den_ngay >= '" & ConvertDateToStringSql(dateThi) & "') " & vbCrLf &
                        "    AND " & vbCrLf &
                        "    (CONVERT(INT,tg.Gio_bat_dau_code) <= " & gioKetThuc & " AND CONVERT(INT,dg.Gio_ket_thuc_code) >= " & gioBatDau & " ) " & vbCrLf &
                        ")"
                End If
                dt = ESSConnect.Connect.SelectTable(query, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            Else
                ' Copying keeps the RowFilter from changing the shared mDsPhongHoc.
                dt = mDsPhongHoc.Copy
                If chkLocPhongTheoHinhThucThi.Checked = True Then
                    ' A null ID_hinh_thuc makes this filter invalid, and the swallowed exception
                    ' leaves the grid on its previous source.
                    dt.DefaultView.RowFilter = "ID_hinh_thuc = " & row("ID_hinh_thuc")
                    dt = dt.DefaultView.ToTable
                End If
            End If
            grcPhongHoc.DataSource = dt
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnDanhSachPhanCongCanBoCoiThi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDanhSachPhanCongCanBoCoiThi.ItemClick

        Try
            ' Nothing is printed until a round is chosen, because the query is bound to
            ' luDot.EditValue.
            If Not IsNumeric(luDot.EditValue) Then Exit Sub
            Dim frm As frmTuyChonInTCT = New frmTuyChonInTCT(grcDanhSachPhong.DataSource)
            frm.ShowDialog()
            ' The option form reports confirmation through Tag, and the wait form is shown only
            ' after that.
            If frm.Tag Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu lịch thi ...")

                ' Tu_tiet is shown one higher than stored. Idex strips "P " from the room name and
                ' converts the rest to INT for the final ORDER BY, so a room name that is not a
                ' number makes the query fail and its message appears through the Catch.
                Dim query As String =
                   "SELECT DISTINCT cs.Ten_co_so, e.Ky_hieu, e.Ten_mon,a.Ten_phong, c.So_phong,  a.ID_dot_thi_phong, a.ID_dot_thi, a.ID_mons, a.[Group], isNull(e.ID_bm,0) as ID_bm, " & vbCrLf &
                   "a.ID_phong, a.ID_cb_coi_thi1, a.ID_cb_coi_thi2, a.Ngay_thi, (a.Tu_tiet + 1) As Tu_tiet, a.So_tiet, a.Si_so, ISNULL(f.ID_hinh_thuc, 0) As ID_hinh_thuc, g.Ten_hinh_thuc, " & vbCrLf &
                   "CONVERT(INT,REPLACE(a.Ten_phong,'P ','')) AS Idex, " & vbCrLf &
                   "gv1.Ma_cb As Ma_cb1, gv1.Ho_ten As Giao_vien1, gv2.Ma_cb As Ma_cb2, gv2.Ho_ten As Giao_vien2, " & vbCrLf &
                   "f.So_tin_chi, tg.Gio_bat_dau, ISNULL(tg.Gio_bat_dau_code,0) AS Gio_bat_dau_code, dg.Gio_ket_thuc, ISNULL(dg.Gio_ket_thuc_code,0) AS Gio_ket_thuc_code " & vbCrLf &
                   "FROM TCT_DotThi_Phong a LEFT JOIN " & vbCrLf &
                   "dmPhongHoc c On c.ID_phong = a.ID_phong LEFT JOIN " & vbCrLf &
                   "dmHinhThucThi d On d.ID_hinh_thuc = c.ID_hinh_thuc LEFT JOIN " & vbCrLf &
                   "PLAN_GiaoVien gv1 On a.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN " & vbCrLf &
                   "PLAN_GiaoVien gv2 On a.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN " & vbCrLf &
                   "dmMonHoc e on a.ID_mons = e.ID_mon LEFT JOIN " & vbCrLf &
                   "TCT_DotThi_Mon f ON a.ID_dot_thi = f.ID_dot_thi And a.ID_mons = f.ID_mon LEFT JOIN " & vbCrLf &
                   "dmHinhThucThi g ON f.ID_hinh_thuc = g.ID_hinh_thuc JOIN " & vbCrLf &
                   "TCT_DotThi_DuKienMoPhong h on a.ID_dot_thi = h.ID_dot_thi And a.ID_mons = h.ID_mons LEFT JOIN " & vbCrLf &
                   "dmGioThi tg ON tg.Tiet = a.Tu_tiet LEFT JOIN " & vbCrLf &
                   "dmGioThi dg ON dg.Tiet = (a.Tu_tiet + a.So_tiet -1) And a.Tu_tiet > -1 LEFT JOIN " & vbCrLf &
                   "dmCOSODAOTAO cs ON cs.ID_co_so = c.ID_co_so " & vbCrLf &
                   "WHERE a.ID_dot_thi = " & luDot.EditValue


                ' The value ", " counts as no selection. Each chosen date is rewritten as
                ' yyyy-MM-dd so SQL Server reads it the same way under any culture.
                If Not String.IsNullOrEmpty(frm.Ngay_this) And frm.Ngay_this <> ", " Then
                    Dim daThiList = frm.Ngay_this.Split(","c).ToList()
                    Dim daThiListQuery As New List(Of String)
                    For Each daThi As String In daThiList
                        daThiListQuery.Add("'" + CDate(daThi).ToString("yyyy-MM-dd") + "'")
                    Next
                    query &= $" AND a.Ngay_thi IN ({String.Join(",", daThiListQuery)})"
                End If
                If Not String.IsNullOrEmpty(frm.Cas) And frm.Cas <> ", " Then query &= $" AND tg.Ca IN ({ToNumberList(frm.Cas)})"
                If Not String.IsNullOrEmpty(frm.Tiets) And frm.Tiets <> ", " Then query &= $" AND tg.Tiet IN ({ToNumberList(frm.Tiets)})"


                query &= vbCrLf & "ORDER BY cs.Ten_co_so, a.ID_mons, a.[Group], Idex"

                Dim tableList As DataTable = ESSConnect.Connect.SelectTable(query, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                ' The rows are reduced to distinct campus and date pairs, and each pair becomes
                ' one report section.
                Dim ngayThis As DataTable = tableList.DefaultView.ToTable(True, "Ten_co_so", "Ngay_thi")
                Dim xtraReport = New XtraReport
                ' The empty container gets its document built first so report pages can be
                ' appended to it.
                xtraReport.CreateDocument()
                For Each dr As DataRow In ngayThis.Rows
                    ' Rows with no campus or no date are skipped, because they cannot form a
                    ' section title or a filter.
                    If Not String.IsNullOrEmpty(dr("Ten_co_so").ToString()) And Not String.IsNullOrEmpty(dr("Ngay_thi").ToString()) Then
                        ' The DataTable filter syntax needs a #MM-dd-yyyy# literal for the date
                        ' match.
                        Dim dt As DataTable = SelectToTable(tableList, $"Ten_co_so = '{dr("Ten_co_so")}' AND Ngay_thi = #{CDate(dr("Ngay_thi")).ToString("MM-dd-yyyy")}#")
                        Dim tutdDV As String = $"KỲ THI KTHP HỌC KỲ {luHocKy.EditValue} NĂM HỌC {luNamHoc.Text}"
                        Dim tutdDD As String = $"ĐỊA ĐIỂM THI {dr("Ten_co_so").ToString().ToUpper()}"
                        Dim tutdDT As String = $"NGÀY THI {CDate(dr("Ngay_thi")).ToString("dd/MM/yyyy")}"
                        Dim report = New rptBELTAREX_DanhSachPhanCongCanBoCoiThi(dt, tutdDV, tutdDD, tutdDT)
                        report.CreateDocument()
                        xtraReport.Pages.AddRange(report.Pages)
                    End If

                Next
                ' The wait form is closed before the preview opens. Finally calls CloseForm again
                ' on every exit, including errors.
                SplashScreenManager.CloseForm(False)
                ' Page numbers run on across the merged sections instead of restarting in each
                ' one.
                xtraReport.PrintingSystem.ContinuousPageNumbering = True
                PrintXtraReport(xtraReport)

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub
#End Region

End Class
