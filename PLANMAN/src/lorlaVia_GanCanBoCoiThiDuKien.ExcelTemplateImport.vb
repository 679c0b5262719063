' Lets staff exchange planned invigilator counts for the selected exam round through Excel. The
' export handler builds a workbook whose first sheet lists each distinct exam date and period of
' the round, with one empty column per unit code from mdtDonVi, and whose second sheet lists those
' units. The import handler reads the filled sheet back through frmImport, finds or creates the
' planned row for each date and period, sets each unit's count, then tops up per-unit detail rows
' to that count. Both handlers do nothing unless luDot holds a numeric round ID, and they show any
' exception as a message.
Imports DevExpress.XtraSplashScreen
Imports ESSConnect

Partial Public Class lorlaVia_GanCanBoCoiThiDuKien
    Inherits Form

    Private Sub btnXuatTemplateExcel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXuatTemplateExcel.ItemClick
        Try
            If IsNumeric(luDot.EditValue) Then
                ' Tiet is shown one-based (Tu_tiet + 1) and the date as dd/mm/yyyy text.
                ' Ngay_thi_sort keeps the raw date in the select list so the DISTINCT query can
                ' order by it. Rows with no date or a negative period are left out.
                Dim dtTemplate = Connect.SelectTable(String.Format("SELECT DISTINCT CONVERT(VARCHAR, a.Ngay_thi, 103) Ngay_thi, a.Ngay_thi AS Ngay_thi_sort, ch.Ten_ca, (a.Tu_tiet +1) Tiet, gt.Gio_bat_dau FROM TCT_DotThi_Phong a JOIN 
dmGioThi gt ON a.Tu_tiet = gt.Tiet JOIN 
dmCaHoc ch ON gt.Ca = ch.Ca 
WHERE ID_dot_thi = {0} And a.Ngay_thi Is Not NULL And Tu_tiet >=0 
ORDER BY a.Ngay_thi, a.Tu_tiet +1", luDot.EditValue), False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' The sort column is dropped once the ordering is done, so it does not appear in
                ' the template.
                dtTemplate.Columns.Remove("Ngay_thi_sort")
                For Each row As DataRow In mdtDonVi.Rows
                    ' Each unit code becomes a blank column header, and the import later matches
                    ' cells back to units by these exact names.
                    dtTemplate.Columns.Add(row("Ma_dv"))
                Next

                Dim xls As New Spire.Xls.Workbook
                xls.Version = Spire.Xls.ExcelVersion.Version2010
                ' Removes the new workbook's default sheets so the file holds only the two copied
                ' sheets.
                xls.Worksheets.Clear()


                Dim dw_xls As New Spire.Xls.Workbook
                dw_xls = ExportToStream(dtTemplate)
                For Each sheets As Spire.Xls.Worksheet In dw_xls.Worksheets
                    sheets.Name = "Template Import"
                    xls.Worksheets.AddCopy(sheets)
                Next

                Dim dtDonVi = mdtDonVi.Copy()
                ' The internal unit ID is left out of the reference sheet, because the import
                ' looks units up by code instead.
                dtDonVi.Columns.Remove("ID_dv")

                dw_xls = ExportToStream(dtDonVi)
                For Each sheets As Spire.Xls.Worksheet In dw_xls.Worksheets
                    sheets.Name = "Danh mục đơn vị"
                    xls.Worksheets.AddCopy(sheets)
                Next

                Dim saveFile As New SaveFileDialog
                saveFile.Filter = "Excel Files (*.xlsx*)|*.xlsx"
                If saveFile.ShowDialog() = DialogResult.OK Then
                    xls.SaveToFile(saveFile.FileName, Spire.Xls.ExcelVersion.Version2010)
                    ' Opens the saved file with the program associated with .xlsx.
                    Process.Start(saveFile.FileName)
                End If
            Else
                Exit Sub
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub btnImportCanBoDuKien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnImportCanBoDuKien.ItemClick
        Try
            If IsNumeric(luDot.EditValue) Then
                Dim frm As New frmImport
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
                ' Tag is expected to be True only when the import dialog finished with data in
                ' frm.dt.
                If frm.Tag Then
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                    SplashScreenManager.Default.SetWaitFormDescription("Vui lòng chờ giây lát.")
                    Dim dt As DataTable = frm.dt
                    ' This table is loaded once before the loop, and rows inserted below are not
                    ' added to it.
                    Dim dtCanBoNgayThi = Connect.SelectTable("SELECT * FROM TCT_DotThi_CanBoCoiThiDuKien WHERE ID_dot_thi = " & luDot.EditValue, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    For Each row As DataRow In dt.Rows
                        ' Rows whose date or period can't be parsed are skipped without notice.
                        ' IsDate and CDate parse using the current culture.
                        If Not IsDate(row("Ngay_thi").ToString()) Then
                            Continue For
                        ElseIf Not IsNumeric(row("Tiet").ToString()) Then
                            Continue For
                        Else
                            Dim id_gan_cb As Integer = 0
                            ' This converts back to the stored zero-based period, so a template
                            ' Tiet of 3 matches Tiet = 2. The date is written MM-dd-yyyy inside #
                            ' because DataTable.Select date literals use that invariant form.
                            Dim rowCoi = dtCanBoNgayThi.Select(String.Format("Ngay_thi = #{0}# AND Tiet = {1}", CDate(row("Ngay_thi").ToString()).ToString("MM-dd-yyyy"), CInt(row("Tiet").ToString()) - 1)).FirstOrDefault
                            If Not IsNothing(rowCoi) Then id_gan_cb = rowCoi("ID_gan_cb")
                            ' There is no planned row for this date and period yet, so one is
                            ' created with zero placeholders for ID_he, ID_khoa, ID_bm and
                            ' So_luong, and its new identity is used from here on.
                            If id_gan_cb = 0 Then
                                Dim param1(2) As SqlClient.SqlParameter
                                param1(0) = New SqlClient.SqlParameter("@ID_dot_thi", luDot.EditValue)
                                param1(1) = New SqlClient.SqlParameter("@Ngay_thi", CDate(row("Ngay_thi").ToString()))
                                param1(2) = New SqlClient.SqlParameter("@Tiet", CInt(row("Tiet").ToString()) - 1)
                                id_gan_cb = Connect.ExecuteScalar("INSERT INTO TCT_DotThi_CanBoCoiThiDuKien(ID_dot_thi,ID_he,ID_khoa,ID_bm,Ngay_thi,Tiet,So_luong) VALUES(@ID_dot_thi,0,0,0,@Ngay_thi,@Tiet,0) 
SELECT @@identity", param1)
                            End If
                            For Each col As DataColumn In dt.Columns
                                ' Only columns whose name equals a unit code are treated as
                                ' counts; the date, shift, period and start-time columns find no
                                ' match and are skipped. Quotes are doubled so the code is valid
                                ' inside the filter expression.
                                Dim row_dv = mdtDonVi.Select(String.Format("Ma_dv = '{0}'", col.ColumnName.Replace("'", "''"))).FirstOrDefault
                                If IsNothing(row_dv) Then Continue For
                                If Not IsNumeric(row(col.ColumnName).ToString()) Then
                                    Continue For
                                Else
                                    Dim So_luong As Integer = CInt(row(col.ColumnName).ToString())
                                    Dim param(2) As SqlClient.SqlParameter
                                    param(0) = New SqlClient.SqlParameter("@ID_gan_cb", id_gan_cb)
                                    param(1) = New SqlClient.SqlParameter("@ID_dv", row_dv("ID_dv"))
                                    param(2) = New SqlClient.SqlParameter("@So_luong", So_luong)
                                    ' Sets this unit's count for the slot, updating the existing
                                    ' row or inserting a new one.
                                    Connect.Execute("IF EXISTS(SELECT * FROM TCT_DotThi_CanBoCoiThiDuKienDonVi WHERE ID_gan_cb = @ID_gan_cb AND ID_dv = @ID_dv) 
  BEGIN
    UPDATE TCT_DotThi_CanBoCoiThiDuKienDonVi SET So_luong = @So_luong WHERE ID_gan_cb = @ID_gan_cb AND ID_dv = @ID_dv
  END
ELSE
  BEGIN
    INSERT INTO TCT_DotThi_CanBoCoiThiDuKienDonVi(ID_gan_cb,ID_dv,So_luong) VALUES (@ID_gan_cb,@ID_dv,@So_luong)
  END", param)

                                    ' The row is read back to get the ID_gan_du_kien of the row
                                    ' just written.
                                    Dim dtID_gan_du_kien = Connect.SelectTable(String.Format("SELECT * FROM TCT_DotThi_CanBoCoiThiDuKienDonVi WHERE ID_gan_cb = {0} AND ID_dv = ", id_gan_cb) & row_dv("ID_dv"), False, CacheConnect.CacheExpiryTime.FiveMinutes)
                                    If dtID_gan_du_kien.Rows.Count > 0 Then
                                        Dim ID_gan_du_kien As Integer = dtID_gan_du_kien.Rows(0)("ID_gan_du_kien")
                                        Dim dtChiTiet = Connect.SelectTable("SELECT * FROM TCT_DotThi_CanBoCoiThiDuKienChiTiet WHERE ID_gan_du_kien = " & ID_gan_du_kien, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                                        ' Detail rows are only added, never removed. With So_luong
                                        ' 3 and one existing row, the loop runs for i = 0 to 1 and
                                        ' inserts two rows with an empty ID_cb, while a lower
                                        ' count leaves the extra rows in place.
                                        If dtChiTiet.Rows.Count < So_luong Then
                                            For i As Integer = 0 To So_luong - dtChiTiet.Rows.Count - 1
                                                Connect.Execute(String.Format("INSERT INTO TCT_DotThi_CanBoCoiThiDuKienChiTiet(ID_gan_du_kien, ID_cb) VALUES({0},'')", ID_gan_du_kien))
                                            Next
                                        End If

                                    End If
                                End If
                            Next

                        End If

                    Next
                    SplashScreenManager.CloseForm(False)
                    MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                Exit Sub
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Closes the wait form on the error path too, since the Catch shows its message
            ' without closing it.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

End Class
