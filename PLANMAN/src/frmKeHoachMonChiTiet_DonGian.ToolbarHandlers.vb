' Handlers for the simplified subject-plan form. The save button turns each edited grid row with a
' section count and capacity into a new credit subject, a registration scope and a run of numbered
' sections, and then reloads the plan. The export button writes a workbook with two sheets: one
' exported from the grid as displayed, and one built from the grid's raw table. Other buttons add
' or remove supplementary subjects for the chosen period through PLAN_MonNgoaiKeHoach and then
' reload the grid. The save loop relies on two cached DataTables that are kept in step with each
' insert.
Imports System.IO
Imports Spire.DataExport.Common
Imports Spire.DataExport.XLS
Imports Spire.Xls
Imports DevExpress.XtraSplashScreen
Imports ESSConnect
Imports ESS.Bussines
Partial Public Class frmKeHoachMonChiTiet_DonGian
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pressing Delete clears the major selection, which raises EditValueChanged and so reloads the
    ''' plan with no major filter.
    ''' </summary>
    Private Sub luID_chuyen_nganh_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_chuyen_nganh.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_chuyen_nganh.EditValue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Pressing Delete clears the period selection; nothing in this file reloads the grid when it
    ''' changes.
    ''' </summary>
    Private Sub luDot_KeyDown(sender As Object, e As KeyEventArgs) Handles luDot.KeyDown
        If e.KeyCode = Keys.Delete Then
            luDot.EditValue = Nothing
        End If
    End Sub

    Private Sub luID_chuyen_nganh_EditValueChanged(sender As Object, e As EventArgs) Handles luID_chuyen_nganh.EditValueChanged
        HienThiKeHoachMon()
    End Sub

    ''' <summary>
    ''' Outlines the two editable input columns, So_lop_mo and So_sv_max, with a 2-pixel SandyBrown
    ''' frame so users can see where to type. Negative row handles are excluded, so only data rows
    ''' are drawn.
    ''' </summary>
    Private Sub grvDanhSach_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles grvDanhSach.CustomDrawCell
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        If e.RowHandle >= 0 Then
            If e.Column.FieldName = "So_lop_mo" Or e.Column.FieldName = "So_sv_max" Then
                e.Graphics.DrawRectangle(e.Cache.GetPen(Color.SandyBrown, 2), e.Bounds)
                e.Appearance.BackColor = Color.Transparent
            End If
        End If
    End Sub

    ''' <summary>
    ''' The save flow validates the period, loads cached lookups and asks for confirmation. Then,
    ''' for each qualifying row, it creates the credit subject, sets its registration scope and
    ''' creates sections. The Finally block closes the wait form on every exit, including the early
    ''' returns after confirmation and after a scope failure.
    ''' </summary>
    Private Sub barLuu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barLuu.ItemClick
        Try
            ' Commits any cell still being edited, so its value is in the DataView and the row
            ' counts as Modified below.
            grvDanhSach.CloseEditor()
            ' Blocks saving when the period is 0 or has no text, or when no level is selected.
            If luDot.EditValue = 0 Or luDot.Text = "" Or luID_he.EditValue <= 0 Then
                MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                Exit Sub
            End If
            Dim vw As DataView = grvDanhSach.DataSource
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Xử lý dữ liệu...")

            Dim mDot As Int32 = luDot.EditValue
            Dim mBus As New MonTinChi_Bussines
            ' Credit subjects already registered for this level and period. The five-minute cache
            ' means the table can lag the database, which is why ImportMonTinChi appends each new
            ' subject to it locally.
            Dim dtCheck As DataTable = Connect.SelectTable("SELECT Ky_dang_ky,a.ID_mon_tc, ID_mon, So_tin_chi, Ly_thuyet, Thuc_hanh, ID_co_so_dao_tao " &
                                                           "FROM PLAN_MonTinChi_TC a " &
                                                           "JOIN PLAN_PhamViDangKy_TC b ON a.ID_mon_tc = b.ID_mon_tc " &
                                                           "WHERE b.ID_he = " & luID_he.EditValue &
                                                           " AND Ky_dang_ky = " & mDot, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Active (Huy_lop = 0) top-level (ID_lop_lt = 0) sections in the period. They are used
            ' to pick the next STT_lop and the name suffix, and ImportLopTinChi appends each new
            ' section so that later iterations see it.
            Dim dtLop_TC As DataTable = Connect.SelectTable("SELECT a.ID_lop_tc, a.STT_lop, a.Ten_lop_hp , b.ID_mon_tc FROM PLAN_LopTinChi_TC a JOIN PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc WHERE a.Huy_lop = 0 AND b.Ky_dang_ky = " + CStr(mDot) + " AND a.ID_lop_lt = 0", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            If Thongbao("Bạn chắc chắn muốn tạo lớp tín chỉ có các môn chọn với phạm vi Hệ: " + luID_he.Text &
                        IIf(luKhoa.EditValue > 0, " Khoa: " + luKhoa.Text, "") &
                        IIf(luKhoaHoc.EditValue > 0, " Khoá: " & luKhoaHoc.EditValue, ""),
                        MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then
                Exit Sub
            End If
            ' Loops over the rows in view order; rows the user did not edit are ignored.
            For i = 0 To vw.Count - 1
                If vw(i).Row.RowState = DataRowState.Modified Then
                    ' Both the section count and the capacity must be non-blank and greater than
                    ' zero; a row with only one of them filled is skipped silently.
                    If vw(i)("So_lop_mo").ToString <> "" And vw(i)("So_sv_Max").ToString <> "" AndAlso (vw(i)("So_lop_mo") > 0 And vw(i)("So_sv_Max") > 0) Then
                        Dim drsCheck() As Data.DataRow = dtCheck.Select("ID_mon='" & vw(i)("ID_mon") & "' AND ID_co_so_dao_tao = " & luID_co_so.EditValue)
                        Dim ID_mon_TC As Integer = 0
                        If drsCheck.Length = 0 Or True Then
                            Dim insert As New ESS.Objects.ESSMonTinChi
                            insert.ID_co_so = luID_co_so.EditValue
                            insert.Ky_dang_ky = mDot
                            insert.Ky_hieu_lop_tc = vw(i)("Ky_hieu").ToString
                            insert.So_tien = 0
                            insert.ID_mon = vw(i)("ID_mon")
                            insert.So_hoc_trinh = vw(i)("So_hoc_trinh")
                            insert.He_so = 1
                            insert.Ly_thuyet = vw(i)("Ly_thuyet")
                            insert.Thuc_hanh = vw(i)("Thuc_hanh")
                            insert.Thao_luan = vw(i)("Thao_luan")
                            ' Saves the subject and takes back its new ID, which the scope and
                            ' every section of this row depend on.
                            ID_mon_TC = mBus.ThemMoi_ESSMonTinChi(insert)
                            insert.ID_mon_tc = ID_mon_TC
                            ImportMonTinChi(insert, dtCheck)
                        Else
                            ID_mon_TC = drsCheck(0)("ID_mon_tc")
                        End If
                        ' Ties the subject to the selected level, faculty and cohort, with the
                        ' major fixed at 0. A False result stops the whole run, so sections for
                        ' this row are never created, though subjects and sections saved for
                        ' earlier rows remain.
                        If InsertUpdatePhamViDangKy(ID_mon_TC, luID_he.EditValue, luKhoa.EditValue, luKhoaHoc.EditValue, 0) = False Then
                            Thongbao("Phân phạm vi môn tín chỉ thất bại. Vui lòng thử lại", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            Exit Sub
                        End If
                        ' Creates exactly So_lop_mo sections for this subject.
                        For lop = 0 To CInt(vw(i)("So_lop_mo")) - 1
                            Dim objLop_TC As New ESS.Objects.ESSLopTinChi
                            objLop_TC.ID_mon_tc = ID_mon_TC
                            objLop_TC.ID_mon = vw(i)("ID_mon")
                            objLop_TC.ID_lop_lt = 0
                            Dim dvLopTC As DataView = dtLop_TC.DefaultView
                            ' Filters the shared table to this subject and sorts by STT_lop, so
                            ' the last row holds the highest number. If the existing numbers are 1
                            ' and 2, the new section gets 3; with no sections yet it gets 1.
                            dvLopTC.RowFilter = "ID_mon_tc=" & ID_mon_TC
                            dvLopTC.Sort = "STT_lop"
                            Dim STT_lop = 1
                            If dvLopTC.Count > 0 Then
                                STT_lop = dvLopTC(dvLopTC.Count - 1)("STT_lop") + 1
                            End If
                            objLop_TC.STT_lop = STT_lop
                            objLop_TC.Ca_hoc = -1
                            objLop_TC.So_tiet_tuan = 0
                            objLop_TC.Ten_lop_hp = vw(i)("Ky_hieu").ToString + "_"
                            ' Counts every section name in the period starting with "Ky_hieu_".
                            ' With "CS1_ 1" and "CS1_ 2" present, the new name is "CS1_ 3".
                            Dim dem As Integer = 0
                            ' The count scans the whole period table rather than the filtered
                            ' view, so sections of other subjects whose names share the prefix
                            ' also raise the number.
                            For ii = 0 To dtLop_TC.Rows.Count - 1
                                If dtLop_TC.Rows(ii)("Ten_lop_hp").ToString.StartsWith(objLop_TC.Ten_lop_hp, StringComparison.Ordinal) Then
                                    dem += 1
                                End If

                            Next
                            objLop_TC.Ten_lop_hp += " " & dem + 1
                            objLop_TC.Nhom_nganh = ""
                            objLop_TC.Nhom_chuyen_nganh = ""
                            objLop_TC.Tu_tuan = 0
                            objLop_TC.Den_tuan = 0
                            objLop_TC.So_sv_min = 0
                            objLop_TC.So_sv_max = vw(i)("So_sv_Max")
                            objLop_TC.Tu_ngay = Nothing
                            objLop_TC.Den_ngay = Nothing
                            objLop_TC.ID_dts = ""
                            ' Inserts the section and returns its ID, which is stored on the
                            ' object before the local table is updated.
                            Dim ID_lop_tc As Integer = mBus.ThemMoi_ESSLopTinChiThucHanh(objLop_TC)
                            objLop_TC.ID_lop_tc = ID_lop_tc
                            ImportLopTinChi(objLop_TC, dtLop_TC)
                        Next
                    End If
                End If


            Next
            SplashScreenManager.CloseForm(False)

            MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Reloads the grid so that it reflects the saved data and the edited rows lose their
            ' Modified state.
            HienThiKeHoachMon()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Appends the newly created subject to the cached lookup table. AcceptChanges leaves the new
    ''' row Unchanged, so the table never carries pending edits. The ID_co_so_dao_tao column is set
    ''' only when the query returned it.
    ''' </summary>
    Private Sub ImportMonTinChi(objMonTC As ESS.Objects.ESSMonTinChi, dt As DataTable)
        Dim row As DataRow = dt.NewRow()
        row("ID_mon_tc") = objMonTC.ID_mon_tc
        row("Ky_dang_ky") = objMonTC.Ky_dang_ky
        row("ID_mon") = objMonTC.ID_mon
        row("So_tin_chi") = objMonTC.So_tin_chi
        If dt.Columns.Contains("ID_co_so_dao_tao") Then
            row("ID_co_so_dao_tao") = objMonTC.ID_co_so
        End If

        dt.Rows.Add(row)

        dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Appends the new section to the cached section table, so the next loop pass computes STT_lop
    ''' and the name count including it.
    ''' </summary>
    Private Sub ImportLopTinChi(obj As ESS.Objects.ESSLopTinChi, dt As DataTable)
        Dim row As DataRow = dt.NewRow()
        row("ID_mon_tc") = obj.ID_mon_tc
        row("STT_lop") = obj.STT_lop
        row("Ten_lop_hp") = obj.Ten_lop_hp

        dt.Rows.Add(row)

        dt.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Builds the output workbook from scratch. Worksheets.Clear removes the default sheets, so the
    ''' file holds only the copied sheets.
    ''' </summary>
    Private Sub barXuatExcel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barXuatExcel.ItemClick
        Try
            SaveFileDialog1.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                Dim Workbook = New Workbook()
                Workbook.Version = ExcelVersion.Version2016
                Workbook.Worksheets.Clear()
                Dim wbTemp As New Workbook
                For i = 0 To 1
                    If i = 0 Then
                        ' The grid export goes through a temporary file in the application folder,
                        ' named to the minute, which Spire then loads back as the first sheet
                        ' "Giao diện xem".
                        Dim strFile As String = Application.StartupPath & "\temp" & Date.Now.ToString("ddMMyyyyHHmm") & ".xlsx"
                        grcDanhSach.ExportToXlsx(strFile)
                        wbTemp.LoadFromFile(strFile)
                        Dim Worksheet = wbTemp.Worksheets(0)
                        Worksheet.Name = "Giao diện xem"
                        Workbook.Worksheets.AddCopy(Worksheet)
                    Else
                        Dim expToExcel As CellExport = New CellExport()
                        Dim exportWS As Spire.DataExport.XLS.WorkSheet = New Spire.DataExport.XLS.WorkSheet()
                        exportWS.DataSource = ExportSource.DataTable
                        Dim vw As DataView = grvDanhSach.DataSource
                        ' The second sheet starts from the full underlying table, not from what
                        ' the grid shows on screen.
                        Dim table As DataTable = vw.ToTable()

                        Dim lstColumnName As New List(Of String)
                        For Each col As DevExpress.XtraGrid.Columns.GridColumn In grvDanhSach.Columns
                            If col.Visible Then
                                lstColumnName.Add(col.FieldName)
                            End If
                        Next
                        ' Xóa các cột không cần thiết
                        For Each col As DataColumn In table.Copy.Columns
                            If Not lstColumnName.Contains(col.ColumnName) Then
                                table.Columns.Remove(col.ColumnName)
                            End If
                        Next
                        ' Adds empty Ma_cb and So_phong columns when absent, so the raw sheet
                        ' always ends with these two headings.
                        If Not table.Columns.Contains("Ma_cb") Then table.Columns.Add("Ma_cb")
                        If Not table.Columns.Contains("So_phong") Then table.Columns.Add("So_phong")

                        exportWS.DataTable = table
                        exportWS.StartDataCol = 0
                        expToExcel.Sheets.Add(exportWS)
                        Dim ms As New MemoryStream
                        expToExcel.SaveToStream(ms)
                        ' Reuses wbTemp by loading the in-memory export into it, then copies its
                        ' sheets into the result under the name "Giao diện thô".
                        wbTemp.LoadFromStream(ms)
                        For Each w As Spire.Xls.Worksheet In wbTemp.Worksheets
                            w.Name = "Giao diện thô"
                            Workbook.Worksheets.AddCopy(w)
                        Next

                    End If
                Next

                Workbook.SaveToFile(SaveFileDialog1.FileName, ExcelVersion.Version2016)
                ' Opens the saved file with the program Windows associates with .xlsx.
                Process.Start(SaveFileDialog1.FileName)

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub barThoat_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barThoat.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' The chooser dialog receives the current filters and returns the chosen subject IDs as a
    ''' comma-separated string in its Tag; an empty Tag means nothing was chosen.
    ''' </summary>
    Private Sub barChonMon_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barChonMon.ItemClick
        Try
            Dim frm As New frmChonMonTrongChuongTrinhDaoTao
            frm.ShowDialog(luID_he.EditValue, luKhoa.EditValue, luKhoaHoc.EditValue, luID_chuyen_nganh.EditValue, mHoc_ky, mNam_hoc, luDot.EditValue)
            If frm.Tag <> "" Then
                Dim lstMon() As String = frm.Tag.ToString.Split(",")
                For i = 0 To lstMon.Length - 1
                    ' Each ID goes through CInt before it is placed into the SQL. A non-numeric
                    ' entry throws and is reported by the Catch, but IDs inserted before it
                    ' remain.
                    Dim str As String = String.Format("INSERT INTO PLAN_MonNgoaiKeHoach (Ky_dang_ky, ID_mon) VALUES ({0}, {1})", luDot.EditValue, CInt(lstMon(i)))
                    Connect.Execute(str)
                Next
                HienThiKeHoachMon()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub barXoaMonHocBoSung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barXoaMonHocBoSung.ItemClick
        Try
            ' With no focused row the value converts to 0, so the delete is skipped without a
            ' prompt.
            Dim ID_mon As Int32 = grvDanhSach.GetFocusedRowCellValue("ID_mon")
            If ID_mon > 0 Then
                If Thongbao("Bạn chắc chắn muốn xóa môn học bổ sung này khỏi kế hoạch", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub
                ' Deletes the subject from the supplementary list for the current period only; the
                ' grid is then reloaded.
                Dim str As String = String.Format("DELETE PLAN_MonNgoaiKeHoach WHERE Ky_dang_ky = {0} AND ID_mon = {1}", luDot.EditValue, ID_mon)
                Connect.Execute(str)
                HienThiKeHoachMon()

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when it writes a scope row and Connect.Execute reports a positive result.
    ''' It returns False for a zero subject or level ID, and also when a row for this subject and
    ''' level already exists, in which case nothing is written.
    ''' </summary>
    Public Function InsertUpdatePhamViDangKy(ID_mon_tc As Integer, ID_he As Integer, ID_khoa As Integer, Khoa_hoc As Integer, ID_chuyen_nganh As Integer) As Boolean
        Try
            If ID_mon_tc = 0 Or ID_he = 0 Then Return False
            Dim strQuery As String = ""
            Dim dtCheckExists As DataTable = Connect.SelectTable("SELECT * FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = " & ID_mon_tc & " AND ID_he = " & ID_he, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            If dtCheckExists.Rows.Count = 0 Then
                ' The SQL checks existence by subject alone. If subject 5 already has a scope for
                ' level 2 and this call passes level 3, the pre-check finds no (5, 3) row, so the
                ' statement updates the level-2 row to level 3 instead of adding a second row.
                strQuery = String.Format("IF NOT EXISTS (SELECT * FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = {0}) 
                                        INSERT INTO PLAN_PhamViDangKy_TC  (ID_mon_tc, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh) VALUES ({0}, {1}, {2}, {3}, {4})
                                        ELSE
                                        UPDATE PLAN_PhamViDangKy_TC SET ID_he = {1}, ID_khoa = {2}, Khoa_hoc = {3} , ID_chuyen_nganh = {4} WHERE ID_mon_tc = {0} 
                                        ", ID_mon_tc, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh)

                If Connect.Execute(strQuery) > 0 Then
                    Return True
                End If
            End If


            Return False
        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Class
