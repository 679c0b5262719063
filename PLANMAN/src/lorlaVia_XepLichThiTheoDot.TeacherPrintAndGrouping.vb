' Builds a printable exam schedule for invigilating teachers and maintains the room list's
' grouping and its time-slot grid for the chosen exam round. The print handler loads the round's
' exam rooms in one query. It then fills each row's subject, student count, classes, cohorts and
' campus codes from further queries and passes the table to a report. Selecting a room recomputes
' the flag columns of the slot grid: one row per period, and one set of columns per date in
' mListDate. The selected room's own slots are marked with "#". The grouping buttons regroup the
' room grid by a single column.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraSplashScreen
Imports ESSConnect

Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads every room of the round in luDot, enriches the rows in place, then prints them with
    ''' the term and school-year caption.
    ''' </summary>
    Private Sub btnInDanhSachLichThiGiaoVien_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnInDanhSachLichThiGiaoVien.ItemClick
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu...")
            ' Constant columns (Ten_mon, Ky_hieu, So_sv, Ten_lops, Khoa_hocs, Ma_co_so) reserve
            ' slots that the loop below fills. Tu_tiet is shifted by one, so a stored 2 is
            ' reported as 3. Thu shows 'CN' when DATEPART(dw) is 1 and the number otherwise. The
            ' inner JOIN to TCT_DotThi_DuKienMoPhong drops rooms whose subject has no planned
            ' entry, and DISTINCT removes the duplicates that joins can produce. Tuan_thi is the
            ' week from PLAN_KeHoachTuan whose range contains the exam date, or '' if none does.
            Dim tbPhong As DataTable = Connect.SelectTable(" SELECT DISTINCT Convert(bit,0) AS Chon, a.ID_dot_thi_phong, a.ID_dot_thi, a.ID_mons, isNull(e.ID_bm,0) as ID_bm, a.Ten_phong, a.ID_phong, a.ID_cb_coi_thi1, a.ID_cb_coi_thi2, 
 a.Ngay_thi, (a.Tu_tiet + 1) As Tu_tiet, a.So_tiet, a.Si_so, c.So_phong, ISNULL(f.ID_hinh_thuc, 0) As ID_hinh_thuc, g.Ten_hinh_thuc, 
 CASE WHEN DATEPART(dw,a.Ngay_thi) = 1 THEN 'CN' ELSE CONVERT(NVARCHAR(2),DATEPART(dw,a.Ngay_thi)) END AS Thu, '' AS Ten_mon, 
 '' AS Ky_hieu, 
 gv1.Ma_cb As Ma_cb1, gv1.Ho_ten As Giao_vien1, gv2.Ma_cb As Ma_cb2, gv2.Ho_ten As Giao_vien2, 
 f.So_tin_chi, f.Pham_vi_mon, i.Gio_bat_dau AS Gio_thi, l.Ten_khoa, 
 0 AS So_sv, 
 '' AS Ten_lops, '' AS Khoa_hocs, 
 '' AS Ma_co_so, m.Mo_ta, 
 (SELECT ISNULL((SELECT TOP 1 Tuan_thu FROM PLAN_KeHoachTuan WHERE a.Ngay_thi BETWEEN Tu_ngay And Den_ngay),'')) AS Tuan_thi 
 FROM TCT_DotThi_Phong a LEFT JOIN  
 dmPhongHoc c On c.ID_phong = a.ID_phong LEFT JOIN  
 dmHinhThucThi d On d.ID_hinh_thuc = c.ID_hinh_thuc LEFT JOIN  
 PLAN_GiaoVien gv1 On a.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN  
 PLAN_GiaoVien gv2 On a.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN  
 dmMonHoc e on a.ID_mons = e.ID_mon LEFT JOIN  
 TCT_DotThi_Mon f ON a.ID_dot_thi = f.ID_dot_thi And a.ID_mons = f.ID_mon LEFT JOIN  
 dmHinhThucThi g ON f.ID_hinh_thuc = g.ID_hinh_thuc JOIN  
 TCT_DotThi_DuKienMoPhong h on a.ID_dot_thi = h.ID_dot_thi AND a.ID_mons = h.ID_mons LEFT JOIN  
 dmGioThi i ON a.Tu_tiet = i.Tiet LEFT JOIN  
 dmBoMon k ON k.ID_bm = e.ID_bm LEFT JOIN  
 dmKhoa l ON l.ID_khoa = k.ID_khoa LEFT JOIN 
 TCT_DotThi m ON a.ID_dot_thi = m.ID_dot_thi 
 WHERE a.ID_dot_thi = " & luDot.EditValue & vbCrLf &
          " ORDER BY l.Ten_khoa, a.Ngay_thi, Tu_tiet ", False, CacheConnect.CacheExpiryTime.Medium)
            ' Both lists are spliced directly into the IN (...) clauses of the next two queries.
            Dim idMons As String = GetTableList(tbPhong, "ID_mons")
            Dim id_dot_thi_phongs As String = GetTableList(tbPhong, "ID_dot_thi_phong")
            Dim tbMons As DataTable = Connect.SelectTable("SELECT DISTINCT ID_mon, Ky_hieu, Ten_mon FROM dmMonHoc WHERE ID_mon IN (" & idMons & ")", False, CacheConnect.CacheExpiryTime.Medium)
            ' DISTINCT room/student pairs, so a student counted twice in one room's detail rows
            ' still counts once for that room.
            Dim tbSoSV As DataTable = Connect.SelectTable(" SELECT DISTINCT [phong].ID_dot_thi_phong, [chitiet].ID_sv " & _
                " FROM MARK_TochucThiPhong_TC [phong] JOIN " & _
                " MARK_TochucThiChiTiet_TC [chitiet] ON [chitiet].ID_phong_thi = [phong].ID_phong_thi " & _
                " WHERE ID_dot_thi_phong IN (" & id_dot_thi_phongs & ")", False, CacheConnect.CacheExpiryTime.Medium)

            For Each dr As DataRow In tbPhong.Rows
                ' Subject lookup is done in memory; if no subject matches, Ky_hieu and Ten_mon
                ' keep their empty placeholders.
                Dim monRows() As DataRow = tbMons.Select("ID_mon = " & dr("ID_mons"))
                If monRows.Length > 0 Then
                    dr("Ky_hieu") = monRows(0)("Ky_hieu")
                    dr("Ten_mon") = monRows(0)("Ten_mon")
                End If
                Dim svRows() As DataRow = tbSoSV.Select("ID_dot_thi_phong = " & dr("ID_dot_thi_phong"))
                ' Student count is the number of distinct students found for this room, 0 when
                ' none.
                dr("So_sv") = svRows.Length
                ' STUFF over FOR XML PATH('') joins the distinct class names with commas and
                ' removes the leading one, so classes A and B give ",A,B" and then "A,B". With no
                ' students the query yields NULL, and ToString on DBNull gives an empty string.
                ' One query runs per room.
                dr("Ten_lops") = Connect.SelectTable("SELECT STUFF((SELECT ','+ Ten_lop FROM (" & _
                                             "     SELECT DISTINCT [lop].Ten_lop FROM MARK_TochucThiPhong_TC [ph] JOIN " & _
                                             "    MARK_TochucThiChiTiet_TC [cht] ON [cht].ID_phong_thi = [ph].ID_phong_thi JOIN " & _
                                             "    STU_DanhSach [ds] ON [ds].ID_sv = [cht].ID_sv JOIN " & _
                                             "    STU_Lop [lop] ON [lop].ID_lop = [ds].ID_lop " & _
                                             "    WHERE [ph].ID_dot_thi_phong = " & dr("ID_dot_thi_phong") & ") tempDs " & _
                                             "FOR XML PATH('')),1,1,'')", False, CacheConnect.CacheExpiryTime.Medium).Rows(0)(0).ToString()
                ' Same concatenation for cohorts; CONCAT turns Khoa_hoc into text, which a plain
                ' '+' with a number would not do.
                dr("Khoa_hocs") = Connect.SelectTable("SELECT STUFF((SELECT CONCAT(',', Khoa_hoc) FROM (" & _
                                             "     SELECT DISTINCT [lop].Khoa_hoc FROM MARK_TochucThiPhong_TC [ph] JOIN " & _
                                             "    MARK_TochucThiChiTiet_TC [cht] ON [cht].ID_phong_thi = [ph].ID_phong_thi JOIN " & _
                                             "    STU_DanhSach [ds] ON [ds].ID_sv = [cht].ID_sv JOIN " & _
                                             "    STU_Lop [lop] ON [lop].ID_lop = [ds].ID_lop " & _
                                             "    WHERE [ph].ID_dot_thi_phong = " & dr("ID_dot_thi_phong") & ") tempDs " & _
                                             "FOR XML PATH('')),1,1,'')", False, CacheConnect.CacheExpiryTime.Medium).Rows(0)(0).ToString()
                ' Same concatenation for the campus codes of the students' classes, reached
                ' through dmCoSoDaoTao.
                dr("Ma_co_so") = Connect.SelectTable("SELECT STUFF((SELECT ','+ Ma_co_so FROM (" & _
                                             "     SELECT DISTINCT csdt.Ma_co_so FROM MARK_TochucThiPhong_TC [ph_] JOIN " & _
                                             "    MARK_TochucThiChiTiet_TC [cht_] ON [cht_].ID_phong_thi = [ph_].ID_phong_thi JOIN " & _
                                             "    STU_DanhSach [ds_] ON [ds_].ID_sv = [cht_].ID_sv JOIN " & _
                                             "    STU_Lop [lop_] ON [lop_].ID_lop = [ds_].ID_lop JOIN " & _
                                             "    dmCoSoDaoTao csdt ON csdt.ID_co_so = [lop_].ID_co_so_dt " & _
                                             "    WHERE [ph_].ID_dot_thi_phong = " & dr("ID_dot_thi_phong") & ") tempDsCoSo " & _
                                             "FOR XML PATH('')),1,1,'')", False, CacheConnect.CacheExpiryTime.Medium).Rows(0)(0).ToString()
            Next
            ' Closes the wait form before the report preview opens; Finally repeats the close for
            ' the error path.
            SplashScreenManager.CloseForm(False)
            Dim rpt As New rptLichThiKetThucHocPhanMauGiaoVien(tbPhong, "Học kỳ " & luHocKy.EditValue & " Năm học " & luNamHoc.Text)
            PrintXtraReport(rpt)
        Catch ex As Exception
            ' Any failure while querying or building the report is shown as a message and nothing
            ' is printed.
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the slot grid for the focused room. Each row of grvDanhSach is a period, and row
    ''' index i stands for period i + 1.
    ''' </summary>
    Private Sub grvDanhSachPhong_SelectionChanged(sender As System.Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles grvDanhSachPhong.SelectionChanged
        Try
            ' Ticking the Chon checkbox column also changes selection; leaving here keeps ticking
            ' from triggering the full recompute.
            If grvDanhSachPhong.FocusedColumn.FieldName = "Chon" Then Exit Sub
            Dim dr As DataRow = grvDanhSachPhong.GetFocusedDataRow
            ' Copy of the room grid's current view, used as the set of scheduled exams for the
            ' isLichThi marks.
            Dim tb As DataTable = DirectCast(grvDanhSachPhong.DataSource, DataView).ToTable
            ' Grid rows are edited through this view in place; the grid is rebound to a copy at
            ' the end.
            Dim dv As DataView = CType(grvDanhSach.DataSource, DataView)
            If dv Is Nothing Then Exit Sub
            If dr Is Nothing Then Exit Sub
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            Dim id_dot_thi_phong As Integer = CInt(dr("ID_dot_thi_phong"))
            For i As Integer = 0 To dv.Count - 1
                For Each dDate As Date In mListDate
                    ' Column names use unpadded day.month.year, so the 5th of March gives
                    ' "T_5.3.<year>_isShow". Dates without an isShow column are skipped.
                    If dv.Table.Columns.Contains("T_" & dDate.Day & "." & dDate.Month & "." & dDate.Year & "_isShow") Then
                        ' With no colouring requested, all flags are cleared and the conflict
                        ' checks are skipped for this date.
                        If chkKhongBoiMau.Checked Then
                            dv(i)("T_" & dDate.Day & "." & dDate.Month & "." & dDate.Year & "_isTrungGiaoVien1") = False
                            dv(i)("T_" & dDate.Day & "." & dDate.Month & "." & dDate.Year & "_isTrungGiaoVien2") = False
                            dv(i)("T_" & dDate.Day & "." & dDate.Month & "." & dDate.Year & "_isTrungPhong") = False
                            dv(i)("T_" & dDate.Day & "." & dDate.Month & "." & dDate.Year & "_isTrungLich") = False
                            dv(i)("T_" & dDate.Day & "." & dDate.Month & "." & dDate.Year & "_isLichThi") = False
                            ' isShow is cleared only when neither distribution toggle is on;
                            ' otherwise its current content stays.
                            If Not tgHienThiTuanXuatPhanBoPhong.Checked And Not tgHienThiTuanXuatPhanBoSinhVien.Checked Then dv(i)("T_" & dDate.Day & "." & dDate.Month & "." & dDate.Year & "_isShow") = String.Empty
                            Continue For
                        End If
                        ' Conflict checks need numeric start and end codes for the period.
                        ' Non-numeric teacher or room IDs on the selected room are passed as 0.
                        If IsNumeric(dv(i)("Gio_bat_dau_code").ToString()) And IsNumeric(dv(i)("Gio_ket_thuc_code").ToString()) Then
                            dv(i)("T_" & dDate.Day & "." & dDate.Month & "." & dDate.Year & "_isTrungGiaoVien1") = CheckTrungGiaoVien1(CStr(IIf(IsNumeric(dr("ID_cb_coi_thi1")), dr("ID_cb_coi_thi1"), 0)), dDate, CInt(dv(i)("Gio_bat_dau_code")), CInt(dv(i)("Gio_ket_thuc_code")), id_dot_thi_phong)
                            dv(i)("T_" & dDate.Day & "." & dDate.Month & "." & dDate.Year & "_isTrungGiaoVien2") = CheckTrungGiaoVien2(CStr(IIf(IsNumeric(dr("ID_cb_coi_thi2")), dr("ID_cb_coi_thi2"), 0)), dDate, CInt(dv(i)("Gio_bat_dau_code")), CInt(dv(i)("Gio_ket_thuc_code")), id_dot_thi_phong)
                            dv(i)("T_" & dDate.Day & "." & dDate.Month & "." & dDate.Year & "_isTrungPhong") = CheckTrungPhong(CInt(IIf(IsNumeric(dr("ID_phong")), dr("ID_phong"), 0)), dDate, CInt(dv(i)("Gio_bat_dau_code")), CInt(dv(i)("Gio_ket_thuc_code")), id_dot_thi_phong)
                        Else
                            dv(i)("T_" & dDate.Day & "." & dDate.Month & "." & dDate.Year & "_isTrungGiaoVien1") = False
                            dv(i)("T_" & dDate.Day & "." & dDate.Month & "." & dDate.Year & "_isTrungGiaoVien2") = False
                            dv(i)("T_" & dDate.Day & "." & dDate.Month & "." & dDate.Year & "_isTrungPhong") = False
                        End If
                        ' isTrungLich is reset here and not set anywhere else in this handler.
                        dv(i)("T_" & dDate.Day & "." & dDate.Month & "." & dDate.Year & "_isTrungLich") = False
                        dv(i)("T_" & dDate.Day & "." & dDate.Month & "." & dDate.Year & "_isLichThi") = False
                        If Not tgHienThiTuanXuatPhanBoPhong.Checked And Not tgHienThiTuanXuatPhanBoSinhVien.Checked Then dv(i)("T_" & dDate.Day & "." & dDate.Month & "." & dDate.Year & "_isShow") = String.Empty
                    End If
                Next
                ' Second pass: for period i, marks every date on which any listed room has an exam
                ' covering that period.
                For Each r As DataRow In tb.Rows
                    If Not IsDate(r("Ngay_thi").ToString()) Then Continue For
                    If Not dv.Table.Columns.Contains("T_" & CDate(r("Ngay_thi")).Day & "." & CDate(r("Ngay_thi")).Month & "." & CDate(r("Ngay_thi")).Year & "_isShow") Then Continue For
                    If r("Ngay_thi").ToString().Trim().Length > 0 And r("Tu_tiet").ToString().Trim.Length > 0 And r("So_tiet").ToString().Trim.Length > 0 Then
                        ' A room with Tu_tiet t and So_tiet s covers indexes t-1 to t+s-2; t = 3
                        ' and s = 2 cover indexes 2 and 3, which are periods 3 and 4.
                        If r("Tu_tiet") - 1 <= i And i <= r("Tu_tiet") + r("So_tiet") - 2 Then
                            dv(i)("T_" & CDate(r("Ngay_thi")).Day & "." & CDate(r("Ngay_thi")).Month & "." & CDate(r("Ngay_thi")).Year & "_isLichThi") = True
                            ' Only the selected room's own slots receive "#", which sets them
                            ' apart from other exams flagged isLichThi.
                            If dr("ID_dot_thi_phong") = r("ID_dot_thi_phong") Then
                                dv(i)("T_" & CDate(r("Ngay_thi")).Day & "." & CDate(r("Ngay_thi")).Month & "." & CDate(r("Ngay_thi")).Year & "_isShow") = "#"
                            End If
                        End If
                    End If
                Next
            Next
            ' Reruns the handler of the visible tab with Nothing arguments so that tab's list is
            ' refreshed for the new selection.
            If tbThongTinPhanPhong.SelectedPage.Name = "tbGiaoVien" Then
                chkHienThiGvBoMon_CheckedChanged(Nothing, Nothing)
            ElseIf tbThongTinPhanPhong.SelectedPage.Name = "tbPhongHoc" Then
                chkLocPhong_CheckedChanged(Nothing, Nothing)
            End If
            ' Rebinds the grid to a fresh table built from the edited view.
            grcDanhSach.DataSource = dv.ToTable
            ' Puts the cursor on the selected exam's first period in its date column, when the
            ' date and period are valid.
            If IsDate(dr("Ngay_thi").ToString()) And IsNumeric(dr("Tu_tiet").ToString()) Then
                Dim dateLinq As Date = CDate(dr("Ngay_thi").ToString())
                grvDanhSach.FocusedRowHandle = CInt(dr("Tu_tiet").ToString()) - 1
                grvDanhSach.FocusedColumn = grvDanhSach.Columns("T_" & dateLinq.Day & "." & dateLinq.Month & "." & dateLinq.Year & "_isShow")
            End If
        Catch ex As Exception
            ' Errors appear as a notice; Finally still closes the wait form.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Expands all groups and keeps groups created later expanded too.
    ''' </summary>
    Private Sub btnMoRong_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMoRong.ItemClick
        Try
            grvDanhSachPhong.ExpandAllGroups()
            grvDanhSachPhong.OptionsBehavior.AutoExpandAllGroups = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Collapses all groups and stops new groups from opening automatically.
    ''' </summary>
    Private Sub btnThuNho_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnThuNho.ItemClick
        Try
            grvDanhSachPhong.CollapseAllGroups()
            grvDanhSachPhong.OptionsBehavior.AutoExpandAllGroups = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Removes every grouping level and leaves a flat list.
    ''' </summary>
    Private Sub btnBoGroup_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnBoGroup.ItemClick
        Try
            grvDanhSachPhong.ClearGrouping()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clearing first leaves the subject as the only grouping level instead of adding it to an
    ''' existing one.
    ''' </summary>
    Private Sub btnGroupTheoMon_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGroupTheoMon.ItemClick
        Try
            grvDanhSachPhong.ClearGrouping()
            colTenMon.GroupIndex = 0
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, grouping by exam date alone.
    ''' </summary>
    Private Sub btnGroupTheoNgayThi_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGroupTheoNgayThi.ItemClick
        Try
            grvDanhSachPhong.ClearGrouping()
            colNgayThi.GroupIndex = 0
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, grouping by room number alone.
    ''' </summary>
    Private Sub btnGroupTheoPhong_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGroupTheoPhong.ItemClick
        Try
            grvDanhSachPhong.ClearGrouping()
            colSoPhong.GroupIndex = 0
        Catch ex As Exception
        End Try
    End Sub

End Class
