' Fills in per-room display details for an exam round's room grid, and recalculates how many
' periods each room's exam takes from its subject's exam minutes. MapThongTinPhong walks the
' grid's DataView and writes class names, campus names and credit-class names into each room row
' that has students assigned. The toolbar handler reads a session length from the exam-time table
' and turns each selected subject's minutes into a period count. It then updates the rooms of the
' round chosen in luDot and reloads the grid. Lookups are cached for five minutes.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports ESSConnect
Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Changes the bound DataView's rows in place, so the grid shows the new values without being
    ''' rebound.
    ''' </summary>
    Private Async Function MapThongTinPhong() As Task
        If IsNothing(grvDanhSachPhong.DataSource) Then Exit Function

        Dim dv As DataView = CType(grvDanhSachPhong.DataSource, DataView)
        For i = 0 To dv.Count - 1
            ' Rooms with no students assigned are skipped, and their name columns keep whatever
            ' they held before.
            If dv(i)("Si_so_da_chia") = 0 Then Continue For
            ' A single query returns distinct class and campus pairs for the room's candidates,
            ' and both columns are built from it. The campus join is a LEFT JOIN, so classes
            ' without a campus are still listed.
            Dim dt_lops = Connect.SelectTable("SELECT DISTINCT d.Ten_lop, e.Ten_co_so FROM TCT_DotThi_Phong a JOIN TCT_DotThi_ThiSinh b ON b.ID_dot_thi_phong = a.ID_dot_thi_phong JOIN STU_DanhSach c ON c.ID_sv = b.ID_sv JOIN STU_Lop d ON d.ID_lop = c.ID_lop LEFT JOIN dmCOSODAOTAO e ON d.ID_co_so_dt = e.ID_co_so WHERE a.ID_dot_thi_phong = " & dv(i)("ID_dot_thi_phong"), False, CacheConnect.CacheExpiryTime.FiveMinutes)
            dv(i)("Ten_lops") = GetTableList(dt_lops, "Ten_lop")
            dv(i)("Ten_co_so") = GetTableList(dt_lops, "Ten_co_so")

            ' FOR XML PATH joins the distinct names of the subject's uncancelled credit classes in
            ' this round that the room's students belong to, each with a leading comma. STUFF then
            ' removes the first comma, so ",A,B" becomes "A,B". When nothing matches, the result
            ' is DBNull, which ToString turns into an empty string.
            dv(i)("Ten_lop_hps") = Connect.SelectTable("SELECT STUFF((SELECT ','+ temp.Ten_lop_hp FROM " & vbNewLine &
                                     "( " & vbNewLine &
                                     "    SELECT DISTINCT b.Ten_lop_hp FROM STU_DanhSachLopTinChi a JOIN " & vbNewLine &
                                     "    PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc AND b.Huy_lop = 0 " & vbNewLine &
                                     "    WHERE b.ID_lop_tc IN " & vbNewLine &
                                     "    ( " & vbNewLine &
                                     "        SELECT ID_lop_tc FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & luDot.EditValue & " AND ID_mon = " & dv(i)("ID_mons") & vbNewLine &
                                     "    ) " & vbNewLine &
                                     "    AND " & vbNewLine &
                                     "    a.ID_sv IN " & vbNewLine &
                                     "    ( " & vbNewLine &
                                     "        SELECT a.ID_sv FROM TCT_DotThi_ThiSinh a JOIN " & vbNewLine &
                                     "        TCT_DotThi_Phong b ON b.ID_dot_thi_phong = a.ID_dot_thi_phong " & vbNewLine &
                                     "        WHERE b.ID_dot_thi_phong = " & dv(i)("ID_dot_thi_phong") & vbNewLine &
                                     "    ) " & vbNewLine &
                                     ") temp " & vbNewLine &
                                     "FOR XML PATH('')),1,1,'') AS Full__", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0).ToString()

        Next
    End Function

    Private Async Sub btnQuetLaiSoTietThiTheoSoPhutThi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnQuetLaiSoTietThiTheoSoPhutThi.ItemClick
        Try
            ' Only the rooms picked in the grid drive which subjects are scanned. With none
            ' picked, the user is told and nothing runs.
            Dim dt = GetChonGirdView(grvDanhSachPhong)

            If dt.Rows.Count = 0 Then Thongbao("Chưa chọn phòng nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter) : Exit Sub

            ' The wait form is closed again in Finally, so an exception never leaves it on screen.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Quá trình quét sẽ mất một vài phút...")

            Dim TongSoPhutSangHoacChieu = 0

            Dim dtGio As Object = Connect.SelectTable("SELECT a.Tiet AS Tiet_ID, a.Tiet +1 AS Tiet, a.Gio_bat_dau, a.Gio_ket_thuc, a.TimeStart, a.TimeEnd FROM dmGioThi a", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Only the first exam-time row whose start and end both come back as TimeSpan sets the
            ' session length. DBNull values fail the type test, and that row is passed over.
            For Each row As DataRow In dtGio.Rows
                If row("TimeStart").GetType Is GetType(TimeSpan) And row("TimeEnd").GetType Is GetType(TimeSpan) Then
                    ' For example, TimeStart 07:00 and TimeEnd 11:30 give 270 minutes.
                    TongSoPhutSangHoacChieu = Math.Round((CType(row("TimeEnd"), TimeSpan) - CType(row("TimeStart"), TimeSpan)).TotalMinutes)
                    Exit For
                End If
            Next

            ' Subject minutes come from the subject catalog, with a missing value read as 0.
            Dim dtPhut As Object = Connect.SelectTable($"SELECT ID_mon, ISNULL(So_phut_thi,0) So_phut_thi FROM dbo.dmMonHoc WHERE ID_mon IN ({GetTableList(dt, "ID_mons")})", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Round-specific durations, taken only when they are positive, replace the catalog
            ' value for the same subject below.
            Dim dtPhutDot = Connect.SelectTable("SELECT DISTINCT ID_mon, ISNULL(So_phut_thi,0) AS So_phut_thi FROM TCT_DotThi_Mon WHERE So_phut_thi > 0 AND ID_dot_thi = " & luDot.EditValue, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            For Each row As DataRow In dtPhut.Rows
                Dim So_tiet = 0
                Dim rowfind = dtPhutDot.Select($"ID_mon = {row("ID_mon")}")
                If rowfind.Length > 0 Then row("So_phut_thi") = rowfind(0)("So_phut_thi") ' Ghi đè số phút thi của dot thi

                ' If the subject has no minutes or no session length was found, the rooms keep
                ' their current So_tiet.
                If row("So_phut_thi") > 0 And TongSoPhutSangHoacChieu > 0 Then
                    ' With a 270-minute session, 180 minutes gives 0.67, which rounds to 1.
                    ' Exactly 135 minutes gives 0.5, which also rounds to 1 because of
                    ' AwayFromZero. 90 minutes gives 0, so no update is made.
                    So_tiet = Math.Round(row("So_phut_thi") / TongSoPhutSangHoacChieu, MidpointRounding.AwayFromZero)
                    If So_tiet > 0 Then
                        ' Updates every room of this subject in the round, including rooms that
                        ' were not selected.
                        Connect.Execute($"UPDATE TCT_DotThi_Phong SET So_tiet = {So_tiet} WHERE ID_dot_thi = {luDot.EditValue} AND ID_mons = " & row("ID_mon"))
                    End If
                End If
            Next

            SplashScreenManager.CloseForm(False)

            ' Reloads so the grid shows the new period counts.
            Await Reload()
            MessageBox.Show("Hoàn thành!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' Any failure during the scan is reported in a message box instead of being raised.
            Thongbao("Lỗi: " & ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub
End Class
