' Handlers on the room timetable form: they import schedule events from a spreadsheet into
' PLAN_SukiensTinChi_TC, export the two grids into one workbook, highlight over-scheduled event
' rows, and print two free-room reports. The import runs from frmImport's DataTable through a
' column check and a mode choice in lorlaVia_LuaChonPhuongAnUpdateLich. It then resolves teacher
' codes and room numbers to IDs and writes each row with an update-or-insert batch, recording a
' per-row status that is exported at the end. The free-room reports read the week selectors and
' the form fields mKy_dang_ky, mdtKeHoachTuan, mThu_bat_dau and mThu_ket_thuc, which must already
' hold the current term and week plan.
Imports ESS.Bussines
Imports ESS.Bussines.Common
Imports PLANMAN.PLANMANBusiness
Imports TorvoLor
Imports ESSConnect
Imports ESS.Objects
Imports System.IO
Imports Spire.Xls
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports ESS.DBManager
Imports Newtonsoft.Json

Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoPhong
    Inherits System.Windows.Forms.Form

    Private Sub btnCapNhatLichTuExcel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCapNhatLichTuExcel.ItemClick
        Try
            ' Either the add or the edit right is enough to run the import; only a user with
            ' neither is stopped.
            If mQuyen.Them = False And mQuyen.Sua = False Then
                mdlMsg.Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim frm As New frmImport
            frm.ShowDialog()
            ' The import form signals confirmation through Tag; a Tag of Nothing converts to
            ' False, so closing that dialog without confirming does nothing.
            If CBool(frm.Tag) Then
                Dim dt = frm.dt
                ' These columns are required; extra columns are ignored, and Trang_thai is added
                ' later if the file lacks it.
                Dim str = "ID,ID_lop_tc,Ma_cb,So_phong,Thu,Tiet,So_tiet,Tu_tuan,Den_tuan".Split(",")
                For i = 0 To str.Length - 1
                    If dt.Columns.Contains(str(i)) = False Then
                        mdlMsg.Thongbao("Dữ liệu không hợp lệ, thiếu cột: " & str(i), MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                Next
                Dim frm1 = New lorlaVia_LuaChonPhuongAnUpdateLich()
                frm1.StartPosition = Windows.Forms.FormStartPosition.CenterScreen
                frm1.ShowDialog()
                ' Tag = 1 means the user confirmed one of the update modes; any other value ends
                ' the handler with nothing written.
                If frm1.Tag = 1 Then
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                    SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                    If dt.Columns.Contains("Trang_thai") = False Then
                        dt.Columns.Add("Trang_thai")
                    End If
                    ' Distinct class IDs in the file, used only by the delete-everything mode.
                    Dim dtLop = dt.DefaultView.ToTable(True, "ID_lop_tc")
                    ' Codes and room numbers are trimmed on the database side so stored values
                    ' with surrounding spaces still match the spreadsheet text.
                    Dim dtGiaoVien = Connect.SelectTable("SELECT ID_cb, LTRIM(RTRIM(Ma_cb)) AS Ma_cb FROM PLAN_GiaoVien", False, 300)
                    Dim dtPhong = Connect.SelectTable("SELECT ID_phong, LTRIM(RTRIM(So_phong)) AS So_phong FROM dmPhongHoc", False, 300)

                    ' In delete-everything mode every existing event of each class that appears in
                    ' the file is removed first, so events of those classes missing from the file
                    ' are lost, while classes absent from the file are untouched.
                    If frm1.rdXoaDiUplaiHet.Checked = True Then
                        For i = 0 To dtLop.Rows.Count - 1
                            SplashScreenManager.Default.SetWaitFormDescription($"Xóa: {i + 1} / {dtLop.Rows.Count} lớp")
                            Connect.Execute($"DELETE PLAN_SukiensTinChi_TC WHERE ID_lop_tc = {CInt(dtLop.Rows(i)("ID_lop_tc"))}")
                        Next
                    End If
                    For i = 0 To dt.Rows.Count - 1
                        SplashScreenManager.Default.SetWaitFormDescription($"Đang nạp sự kiện: {i + 1} / {dt.Rows.Count}")
                        Dim row = dt.Rows(i)
                        ' Each row has its own Try, so one bad row only gets an error status and
                        ' the loop continues with the next.
                        Try
                            Dim obj = New Su_kienModel
                            obj.ID = row("ID")
                            obj.ID_lop_tc = row("ID_lop_tc")
                            ' Defaults used when a cell is blank or unmatched: 0 for teacher and
                            ' room, -1 for day and period, 0 for counts and weeks.
                            obj.ID_cb = 0
                            obj.ID_phong = 0
                            obj.Thu = -1
                            obj.Tiet = -1
                            obj.So_tiet = 0
                            obj.Tu_tuan = 0
                            obj.Den_tuan = 0
                            If row("Ma_cb").ToString <> "" Then
                                ' Single quotes are doubled for the DataTable filter syntax; if a
                                ' code matches several rows, the first match wins.
                                Dim rowsGV = dtGiaoVien.Select($"Convert(Ma_cb, 'System.String') = '{row("Ma_cb").ToString.Replace("'", "''")}'")
                                If rowsGV.Count > 0 Then
                                    obj.ID_cb = rowsGV(0)("ID_cb")
                                End If
                            End If
                            If row("So_phong").ToString <> "" Then
                                Dim rowsP = dtPhong.Select($"Convert(So_phong, 'System.String') = '{row("So_phong").ToString.Replace("'", "''")}'")
                                If rowsP.Count > 0 Then
                                    obj.ID_phong = rowsP(0)("ID_phong")
                                End If
                            End If
                            ' Day mapping: "CN" gives 6 and a number n gives n - 2, so "2" becomes
                            ' 0 and "7" becomes 5; any other text leaves -1.
                            If String.IsNullOrEmpty(row("Thu").ToString) = False Then
                                If row("Thu").ToString.ToUpper = "CN" Then
                                    obj.Thu = 6
                                End If
                                If IsNumeric(row("Thu").ToString) Then
                                    obj.Thu = CInt(row("Thu").ToString) - 2
                                End If
                            End If
                            If String.IsNullOrEmpty(row("Tiet").ToString) = False Then
                                ' Only the first part of a range is used and made zero-based, so
                                ' "1-3" gives Tiet 0; a non-numeric first part throws and the row
                                ' is marked with the error.
                                Dim strTiet = row("Tiet").ToString.Split("-")
                                If strTiet.Length > 0 Then
                                    obj.Tiet = CInt(strTiet(0).ToString) - 1
                                End If
                            End If
                            If IsNumeric(row("So_tiet").ToString) Then
                                obj.So_tiet = CInt(row("So_tiet").ToString)
                            End If
                            If IsNumeric(row("Tu_tuan").ToString) Then
                                obj.Tu_tuan = CInt(row("Tu_tuan").ToString)
                            End If
                            If IsNumeric(row("Den_tuan").ToString) Then
                                obj.Den_tuan = CInt(row("Den_tuan").ToString)
                            End If
                            Dim strQuery As String
                            ' Existing events are matched by the spreadsheet ID; the teacher ID is
                            ' written as a quoted literal.
                            strQuery = $" IF EXISTS(SELECT ID FROM PLAN_SukiensTinChi_TC WHERE ID = {CLng(obj.ID)} ) " &
                                 $" BEGIN" &
                                 $"      UPDATE PLAN_SukiensTinChi_TC SET ID_cb = '{obj.ID_cb}' , ID_phong = {obj.ID_phong} , Tiet = {obj.Tiet} ,So_tiet = {obj.So_tiet} " &
                                 $" ,Thu = {obj.Thu} " &
                                 $" ,Tu_tuan = {obj.Tu_tuan} ,Den_tuan = {obj.Den_tuan} " &
                                 $" WHERE ID = {CLng(obj.ID)}" &
                                 $" END "

                            ' The insert branch is added only in the update-then-insert and
                            ' delete-everything modes; in the remaining mode an unknown ID
                            ' executes nothing, yet the row is still marked successful.
                            If frm1.rdUpdateDaCoChuCoThiInsert.Checked = True Or frm1.rdXoaDiUplaiHet.Checked = True Then
                                ' New rows leave out the spreadsheet ID and are stored with
                                ' Da_xep_lich 1, Loai_tiet 0 and Ca_hoc -1.
                                strQuery = strQuery & $" ELSE " &
                                  $" BEGIN" &
                                  $"      SET IDENTITY_INSERT PLAN_SukiensTinChi_TC OFF" &
                                  $"      INSERT INTO PLAN_SukiensTinChi_TC" &
                                  $"      (ID_lop_tc,Thu,Tiet,ID_phong,So_tiet,Da_xep_lich,ID_cb,Loai_tiet,Tu_tuan,Den_tuan,Ca_hoc)" &
                                  $"      VALUES" &
                                  $"      ({CInt(obj.ID_lop_tc)} ,{obj.Thu} ,{obj.Tiet} ,{obj.ID_phong},{obj.So_tiet} ,1,'{obj.ID_cb}',0,{obj.Tu_tuan} ,{obj.Den_tuan} ,-1)" &
                                  $"      SET IDENTITY_INSERT PLAN_SukiensTinChi_TC ON " &
                                  $" END"
                            End If

                            Connect.Execute(strQuery)
                            dt.Rows(i)("Trang_thai") = "Thành công"
                        Catch ex As Exception
                            dt.Rows(i)("Trang_thai") = "Lỗi: " & ex.Message
                        End Try
                    Next
                    MessageBox.Show("Hoàn thành!")
                    ' The exported table carries the Trang_thai column, so the user can see which
                    ' rows failed and why.
                    mdlCommon.ExportDataTableToExcel(dt)

                End If
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Closes the wait form on every path, including an exception partway through the loop.
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub

    Private Sub btnExcel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExcel.ItemClick
        Try
            ' The Spire workbook starts with no sheets; each grid is exported to xlsx in memory
            ' through DevExpress, loaded into a scratch workbook, and its first sheet is copied in
            ' under a new name.
            Dim exportWorkbook As New Workbook
            exportWorkbook.Version = 6
            exportWorkbook.Worksheets.Clear()
            Dim template As New Workbook
            Dim xlsOptions As New XlsxExportOptionsEx()
            Dim ms As New MemoryStream
            grvTKB.ExportToXlsx(ms, xlsOptions)
            template.LoadFromStream(ms)
            Dim sheet = template.Worksheets(0)
            sheet.Name = "Lịch hiển thị"
            exportWorkbook.Worksheets.AddCopy(sheet)

            ' Truncating and rewinding the stream lets the second grid's export replace the first
            ' before the scratch workbook is reloaded.
            ms.SetLength(0)
            grvSuKien.ExportToXlsx(ms, xlsOptions)
            ms.Position = 0
            template.LoadFromStream(ms)
            Dim sheet1 = template.Worksheets(0)
            sheet1.Name = "Sự kiện"
            exportWorkbook.Worksheets.AddCopy(sheet1)
            ms.Close()
            Dim fileSave = New SaveFileDialog()
            fileSave.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            ' The default file name carries the selected from-week and to-week values.
            fileSave.FileName = $"TKB Tuần {luTu_tuan.EditValue} - {luDen_tuan.EditValue}"
            If fileSave.ShowDialog = DialogResult.OK Then
                exportWorkbook.SaveToFile(fileSave.FileName, ExcelVersion.Version2010)
                ' Opens the saved file with the program the system associates with xlsx.
                System.Diagnostics.Process.Start(fileSave.FileName)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Shown here: both count cells turn red when more periods are scheduled than the total, e.g.
    ''' Tong_tiet 45 with So_tiet_da_xep 48.
    ''' </summary>
    Private Sub grvSuKien_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grvSuKien.RowCellStyle
        Dim tong_tiet = Convert.ToInt32(grvSuKien.GetRowCellValue(e.RowHandle, "Tong_tiet"))
        Dim tiet_da_xep = Convert.ToInt32(grvSuKien.GetRowCellValue(e.RowHandle, "So_tiet_da_xep"))
        If tong_tiet < tiet_da_xep Then
            If e.Column.FieldName = "Tong_tiet" Or e.Column.FieldName = "So_tiet_da_xep" Then
                e.Appearance.BackColor = Color.LightCoral
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counts free rooms per building and floor for a typed date range and period range.
    ''' </summary>
    Private Sub btnInDanhSachPhongTrong_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnInDanhSachPhongTrong.ItemClick
        Try
            If luTu_tuan.EditValue <= 0 Or luDen_tuan.EditValue <= 0 Then
                mdlMsg.Thongbao("Vui lòng chọn từ tuần, đến tuần", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The default text is the from-week's start and end dates joined by "-"; the answer is
            ' split on "-", so the dates themselves must not contain "-", and a cancelled box
            ' returns an empty string that fails the split and reaches the catch.
            Dim kq = InputBox("Nhập từ ngày, đến ngày", "Thông báo", luTu_tuan.GetSelectedDataRow()("Tu_ngay") & "-" & luTu_tuan.GetSelectedDataRow()("Den_ngay"))

            ' Periods are entered one-based as "from-to", defaulting to 1-8.
            Dim kq1 = InputBox("Nhập từ tiết, đến tiết", "Thông báo", $"{1}-{8}")

            ' A room counts as free when no event of the term uses it with overlapping dates and
            ' periods. Stored Tiet is zero-based, so an event covers periods Tiet+1 through
            ' Tiet+So_tiet. For example, Tiet 2 with So_tiet 3 covers 3–5: a request for 1-8
            ' overlaps it, while a request for 6-8 fails 6 <= 5 and leaves the room free. Rooms
            ' without a matching floor or building drop out through the inner joins.
            Dim sqlQuery = $"SELECT Ten_nha, Ten_tang, COUNT(*) So_phong_trong FROM dmPhongHoc 
                                JOIN dmTang b ON dmPhongHoc.ID_tang = b.ID_tang
                                JOIN dmToaNha c ON c.ID_nha = dmPhongHoc.ID_nha
                                WHERE NOT EXISTS 
                                (SELECT a.ID_phong FROM PLAN_SukiensTinChi_TC a
                                JOIN PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc
                                JOIN PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc
                                WHERE Ky_dang_ky = {mKy_dang_ky} AND
                                a.ID_phong = dmPhongHoc.ID_phong AND a.Tu_ngay <= '{mdlCommon.ConvertDateToStringSql(CDate(kq.Split("-")(1)))}' AND '{mdlCommon.ConvertDateToStringSql(CDate(kq.Split("-")(0)))}' <= a.Den_ngay
                                AND {CInt(kq1.Split("-")(0))}<=    (Tiet + So_tiet) AND (Tiet + 1)  <= {CInt(kq1.Split("-")(1))})
GROUP BY Ten_nha, Ten_tang"
            Dim dtPhongTrong = Connect.SelectTable(sqlQuery, False, 300)
            Dim strTitle = "DANH SÁCH PHÒNG CÒN TRỐNG" & vbNewLine &
                "TÍNH TỪ NGÀY " & kq.Split("-")(0) & " ĐẾN NGÀY " & kq.Split("-")(1)
            Dim rpt = New rptPLHD_DanhSachPhongTrong(dtPhongTrong, strTitle)
            mdlCommon.PrintXtraReport(rpt)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Counts, per room, the free half-day sessions over the selected weeks and days within a typed
    ''' date range.
    ''' </summary>
    Private Sub btnInDanhSachPhongTrongChiTiet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnInDanhSachPhongTrongChiTiet.ItemClick
        Try
            If luTu_tuan.EditValue <= 0 Or luDen_tuan.EditValue <= 0 Then
                mdlMsg.Thongbao("Vui lòng chọn từ tuần, đến tuần", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim kq = InputBox("Nhập từ ngày, đến ngày", "Thông báo", luTu_tuan.GetSelectedDataRow()("Tu_ngay") & "-" & luTu_tuan.GetSelectedDataRow()("Den_ngay"))

            Dim sql As String = $"SELECT Ten_nha, Ten_tang, So_phong, 0 So_tiet_trong, 0 So_buoi_trong, dmPhongHoc.ID_phong FROM dmPhongHoc 
                               JOIN dmTang b ON dmPhongHoc.ID_tang = b.ID_tang
                               JOIN dmToaNha c ON c.ID_nha = dmPhongHoc.ID_nha"

            Dim dtAllPhong = Connect.SelectTable(sql, False, 300)
            ' Every event of the term that overlaps the typed dates is loaded once, then filtered
            ' in memory per room, week and day.
            sql = $"SELECT a.* FROM PLAN_SukiensTinChi_TC a
                    JOIN PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc
                    JOIN PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc
                    WHERE Ky_dang_ky = {mKy_dang_ky} AND a.Tu_ngay <= '{mdlCommon.ConvertDateToStringSql(CDate(kq.Split("-")(1)))}' AND '{mdlCommon.ConvertDateToStringSql(CDate(kq.Split("-")(0)))}' <= a.Den_ngay"
            Dim dtSuKien = Connect.SelectTable(sql, False, 300)
            For i = 0 To dtAllPhong.Rows.Count - 1
                Dim dem = 0
                ' Only weeks whose start lies from the start of the selected from-week to the
                ' start of the selected to-week are counted.
                For k = 0 To mdtKeHoachTuan.Rows.Count - 1
                    If mdtKeHoachTuan.Rows(k)("Tu_ngay") >= luTu_tuan.GetSelectedDataRow()("Tu_ngay") AndAlso mdtKeHoachTuan.Rows(k)("Tu_ngay") <= luDen_tuan.GetSelectedDataRow()("Tu_ngay") Then
                        ' Days run from mThu_bat_dau to mThu_ket_thuc inclusive, using the same
                        ' zero-based Thu as the import.
                        For j = mThu_bat_dau To mThu_ket_thuc
                            ' The morning session is zero-based periods 0–4; it is free when no
                            ' event for this room, week and day overlaps it. An event at Tiet 3
                            ' with So_tiet 3 covers 3–5 and so blocks both the morning and the
                            ' afternoon.
                            If dtSuKien.Select($"ID_phong = {dtAllPhong.Rows(i)("ID_phong")} And Tu_ngay <= '{CDate(mdtKeHoachTuan.Rows(k)("Den_ngay")).ToString("yyyy-MM-dd")}' AND '{CDate(mdtKeHoachTuan.Rows(k)("Tu_ngay")).ToString("yyyy-MM-dd")}' <= Den_ngay " &
                  $" And Thu = {j} AND 0 <= (Tiet + So_tiet - 1) AND Tiet <= 4").Length = 0 Then
                                dem = dem + 1
                            End If
                            ' The afternoon session is zero-based periods 5–9 and is tested the
                            ' same way.
                            If dtSuKien.Select($"ID_phong = {dtAllPhong.Rows(i)("ID_phong")} AND Tu_ngay <= '{CDate(mdtKeHoachTuan.Rows(k)("Den_ngay")).ToString("yyyy-MM-dd")}' AND '{CDate(mdtKeHoachTuan.Rows(k)("Tu_ngay")).ToString("yyyy-MM-dd")}' <= Den_ngay " &
                  $" And Thu = {j} AND 5 <= (Tiet + So_tiet - 1) AND Tiet <= 9").Length = 0 Then
                                dem = dem + 1
                            End If
                        Next

                    End If
                Next
                dtAllPhong.Rows(i)("So_buoi_trong") = dem
                ' Each free session counts as five periods, so 4 free sessions give 20 free
                ' periods.
                dtAllPhong.Rows(i)("So_tiet_trong") = dem * 5

            Next
            Dim strTitle = "DANH SÁCH SỐ BUỔI,TIẾT TRÔNG THEO PHÒNG" & vbNewLine &
                 "TÍNH TỪ NGÀY " & kq.Split("-")(0) & " ĐẾN NGÀY " & kq.Split("-")(1)
            ' Rooms with no free session are left out of the report.
            dtAllPhong.DefaultView.RowFilter = "So_buoi_trong > 0"
            Dim rpt = New rptPLHD_DanhSachPhongTrong_ThongKeTheoBuoi(dtAllPhong.DefaultView.ToTable(), strTitle)
            mdlCommon.PrintXtraReport(rpt)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
