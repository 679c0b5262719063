' Handles the toolbar actions of the manual-scheduling list form that work on the event grid
' grvSuKien. These actions open related dialogs for the focused event, add the sessions returned
' by the free-slot check, tick rows, lock and unlock ticked events, and export to Excel. Several
' actions find the focused event by reading its ID cell and looking it up in mListSuKien. Others
' read the ticked rows through the Chon column of the DataView bound to the grid. Locking and
' unlocking write straight to PLAN_SukiensTinChi_TC through Connect.Execute and then patch the
' bound view, so the grid changes without a reload. Most handlers report errors through Thongbao
' with the exception message.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports Bussines = ESS.Bussines
Imports Objects = ESS.Objects
Imports System.IO
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports Spire.Xls
Imports ESSConnect

Partial Public Class frmXepLichThuCong_New_List
    Inherits System.Windows.Forms.Form

    Private Sub btnMnLichPhanBo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnMnLichPhanBo.ItemClick
        Try
            Dim skID As Integer = grvSuKien.GetFocusedRowCellValue("ID")
            ' FirstOrDefault yields Nothing when the focused ID is not in mListSuKien, and then no
            ' dialog opens.
            Dim sk As Bussines.Su_kienModel = mListSuKien.Where(Function(t) t.ID = skID).FirstOrDefault
            If Not IsNothing(sk) Then
                Dim frm As New frmLichPhanBoMonHocLyThuyet("Lý thuyết", 0, mKy_dang_ky, sk.Tu_tuan)
                frm.ShowDialog()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub btnKiemTraLichTrong_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKiemTraLichTrong.ItemClick
        Try
            Dim skID As Integer = grvSuKien.GetFocusedRowCellValue("ID")
            Dim sk As Bussines.Su_kienModel = mListSuKien.Where(Function(t) t.ID = skID).FirstOrDefault
            If Not IsNothing(sk) Then
                Using frm As New lorlaVia_KiemTraLichTrongTheoLopTinChi(sk, mHoc_ky, mNam_hoc)
                frm.ShowDialog()
                ' The dialog reports that sessions were picked by setting its Tag to 1; with any
                ' other Tag nothing is inserted.
                If frm.Tag = 1 Then
                    Dim listAddSk = frm.ListSkAdd
                    If listAddSk.Count > 0 Then
                        Try
                        For i = 0 To listAddSk.Count - 1
                            ' The class's session count is recomputed for each new session, and
                            ' the new session is numbered after it; e.g. with 5 sessions of that
                            ' ID_lop_tc in mListSuKien, Buoi_so becomes 6.
                            Dim listAuto = mListSuKien.Where(Function(t) t.ID_lop_tc = sk.ID_lop_tc).ToList
                            Dim skLTAdd = listAddSk(i)
                            skLTAdd.Buoi_so = listAuto.Count + 1

                            ' Insert returns the new database key, which is stored on the object
                            ' before ConvertToTuanInDB and before the object joins the in-memory
                            ' list, so both see the real ID.
                            skLTAdd.ID = mbllThoiKhoaBieu.bllSuKienTinChi.Insert(skLTAdd)
                            mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(skLTAdd)
                            mbllThoiKhoaBieu.listSuKien.Add(skLTAdd)
                        Next
                        Finally
                        ' The grid reloads once, after the inserts end or one fails, and only if at least one
                        ' session was added.
                        LoadLopTinChi()
                        LoadLich()
                        End Try
                    End If
                End If
                End Using
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub btnKiemTraTrungLich_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKiemTraTrungLich.ItemClick
        Try
            ' Passes the whole event and class lists, with term and year, to the
            ' duplicate-statistics dialog; any error here is swallowed with no message.
            Dim frm = New lorlaVia_ThongKeTrungSuKien(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub chkCheckAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkCheckAll.CheckedChanged
        Try
            ' dt is the full bound view, while dtView holds only the rows the grid shows after its
            ' filter, so Check all leaves filtered-out rows ticked or unticked as they were.
            Dim dt As DataView = grvSuKien.DataSource
            Dim dtView = GetFilteredGirdView(grvSuKien).ToTable
            For i As Integer = 0 To dt.Count - 1
                ' Select builds a filter expression from the row's ID, e.g. "ID = 42", and an
                ' empty result means the row is hidden by the grid filter.
                Dim skt = dtView.Select("ID = " & dt(i)("ID"))
                If Not skt.Length = 0 Then
                    dt(i)("Chon") = chkCheckAll.Checked
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnKhoaLich_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKhoaLich.ItemClick
        Try
            ' Works on a copy of the view, so removing unticked rows does not touch the grid's
            ' data; dv still points at the live view for the later update.
            Dim dtChon = CType(grvSuKien.DataSource, DataView).ToTable
            Dim dv As DataView = grvSuKien.DataSource
            ' Walks backward because each Remove shifts the later rows down; going forward would
            ' skip the row after each removed one.
            For i As Integer = dtChon.Rows.Count - 1 To 0 Step -1
                If Not dtChon.Rows(i)("Chon") Then
                    dtChon.Rows.Remove(dtChon.Rows(i))
                End If
            Next
            ' When nothing is ticked, no SQL runs and only the reminder is shown.
            If dtChon.Rows.Count > 0 Then
                If MessageBox.Show("Xác nhận! Bạn muốn khóa lại " & dtChon.Rows.Count & " sự kiện đã chọn? Khi đã khóa, sự kiện không được phép chỉnh sửa!", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    ' Each row is sent as its own UPDATE. If one fails, rows already updated stay
                    ' locked, and the grid still shows them locked.
                    Dim daKhoa As New List(Of Integer)
                    Try
                        For Each row As DataRow In dtChon.Rows
                            ' The ID goes through CInt before it is joined into the SQL text, so a
                            ' value that is not a number throws before any statement is built.
                            Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Locked = 1 WHERE ID = " & CInt(row("ID")))
                            daKhoa.Add(CInt(row("ID")))
                        Next
                    Finally
                        ' Sets the updated rows to locked in the view, so the grid shows the new
                        ' state without a reload.
                        For i As Integer = 0 To dv.Count - 1
                            If daKhoa.Contains(CInt(dv(i)("ID"))) Then
                                dv(i)("Locked") = True
                            End If
                        Next
                    End Try
                    ' Reached only when every UPDATE succeeded; after a failure the Finally block
                    ' still runs, and the exception then goes to the outer Catch instead.
                    MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("Bạn chưa chọn sự kiện nào!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnMoKhoa_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnMoKhoa.ItemClick
        Try
            ' Unlocking needs the Sua right in mQuyen, and the check comes before any row is read,
            ' so a user without it changes nothing; locking has no such check here.
            If Not mQuyen.Sua Then
                Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Same ticked-row filtering as btnKhoaLich: copy the view, then drop unticked rows
            ' from the back.
            Dim dtChon = CType(grvSuKien.DataSource, DataView).ToTable
            Dim dv As DataView = grvSuKien.DataSource
            For i As Integer = dtChon.Rows.Count - 1 To 0 Step -1
                If Not dtChon.Rows(i)("Chon") Then
                    dtChon.Rows.Remove(dtChon.Rows(i))
                End If
            Next
            If dtChon.Rows.Count > 0 Then
                If MessageBox.Show("Xác nhận! Bạn muốn mở khóa " & dtChon.Rows.Count & " sự kiện đã chọn?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    Dim daMoKhoa As New List(Of Integer)
                    Try
                        For Each row As DataRow In dtChon.Rows
                            Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Locked = 0 WHERE ID = " & CInt(row("ID")))
                            daMoKhoa.Add(CInt(row("ID")))
                        Next
                    Finally
                        ' As in locking, only the IDs whose UPDATE ran are set back to unlocked in
                        ' the live view, even when a later one failed.
                        For i As Integer = 0 To dv.Count - 1
                            If daMoKhoa.Contains(CInt(dv(i)("ID"))) Then
                                dv(i)("Locked") = False
                            End If
                        Next
                    End Try
                    MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("Bạn chưa chọn sự kiện nào!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a workbook of three sheets in this order: the grid as displayed, the raw bound data
    ''' with its keys, and a column guide; it then saves the workbook and opens it.
    ''' </summary>
    Private Sub btnXuatLichRaExcel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnXuatLichRaExcel.ItemClick
        Try
            Dim saver As New SaveFileDialog
            saver.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            If saver.ShowDialog() = Windows.Forms.DialogResult.OK Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

                Dim workbook As New Workbook()
                workbook.Version = ExcelVersion.Version2013

                ' Cleared so the saved file holds only the sheets copied in below.
                workbook.Worksheets.Clear()

                ' omniBook serves as a loading buffer in each pass; its sheets are copied into
                ' workbook rather than saved themselves.
                Dim omniBook As New Workbook() ' Create 1 cai workbook

                For y As Integer = 0 To 2
                    Select Case y
                        Case 0
                            Dim fileName As String = Application.StartupPath & "\temp" & Date.Now.ToString("ddMMyyyyHHmm") & ".xlsx"
                            ' The grid exports with its current layout and filter to a temporary
                            ' file in the startup folder, named with the current minute.
                            grcSuKien.ExportToXlsx(fileName)
                            Try
                                omniBook.LoadFromFile(fileName)
                            Finally
                                ' Delete sits in Finally so the temporary file is removed even if
                                ' loading it fails.
                                File.Delete(fileName)
                            End Try
                            ' Only the first sheet of the loaded export is used.
                            Dim sheet = omniBook.Worksheets(0)
                            sheet.Name = "Giao diện xem"
                            workbook.Worksheets.AddCopy(sheet)
                        Case 1
                            Dim exportService = New Spire.DataExport.XLS.CellExport()
                            Dim shee1t = New Spire.DataExport.XLS.WorkSheet()
                            shee1t.DataSource = Spire.DataExport.Common.ExportSource.DataTable

                            ' Rows come from the bound DataView rather than through
                            ' GetFilteredGirdView as in chkCheckAll, and columns are cut down to
                            ' those visible in the grid.
                            Dim dtGocView = DirectCast(grvSuKien.DataSource, DataView)
                            Dim dtGoc = dtGocView.ToTable
                            Dim lstDisplayColumnName = New List(Of String)
                            For Each col As GridColumn In grvSuKien.Columns
                                If col.Visible Then
                                    lstDisplayColumnName.Add(col.FieldName)
                                End If
                            Next
                            ' Enumerates the columns of a copy because removing from the
                            ' collection being walked would throw; ID and ID_lop_tc stay even when
                            ' hidden, since the guide sheet describes them as the keys.
                            For Each col As DataColumn In dtGoc.Copy.Columns
                                If (Not lstDisplayColumnName.Contains(col.ColumnName) And Not "ID,ID_lop_tc".Split(",").Contains(col.ColumnName)) Then
                                    dtGoc.Columns.Remove(col.ColumnName)
                                End If
                            Next
                            shee1t.DataTable = dtGoc
                            shee1t.StartDataCol = 0
                            exportService.Sheets.Add(shee1t)
                            Dim ms = New MemoryStream
                            exportService.SaveToStream(ms)
                            ' The exported bytes are loaded back into omniBook so Spire.Xls can
                            ' rename each sheet and copy it into workbook.
                            omniBook.LoadFromStream(ms)
                            '' gui toan bo sheet vao 
                            For Each sheetfrom As Worksheet In omniBook.Worksheets
                                sheetfrom.Name = "Giao diện thô để Import"
                                workbook.Worksheets.AddCopy(sheetfrom)
                            Next
                        Case 2
                            ' The guide is a two-column table of column name and description, with
                            ' one row for each listed column.
                            Dim dtHuongDan = New DataTable()
                            dtHuongDan.Columns.Add("Ten_cot")
                            dtHuongDan.Columns.Add("Mo_ta")
                            dtHuongDan.Rows.Add("ID", "Là khóa duy nhất với mỗi 1 sự kiện lịch học")
                            dtHuongDan.Rows.Add("ID_lop_tc", "Là khóa duy nhất với mỗi 1 lớp tín chỉ")
                            dtHuongDan.Rows.Add("Ten_lop_tc", "Tên lớp tín chỉ, tên lớp này phải chuẩn theo danh sách lớp lớp tín chỉ")
                            dtHuongDan.Rows.Add("Ma_cb", "Mã cán bộ, mã này phải chuẩn theo danh mục giáo viên")
                            dtHuongDan.Rows.Add("So_phong", "Tên phòng học, tên phòng phải chuẩn theo danh mục phòng học")
                            dtHuongDan.Rows.Add("Tiet", "Tiết bắt đầu")
                            dtHuongDan.Rows.Add("So_tiet", "Số tiết")
                            dtHuongDan.Rows.Add("Thu", "Thứ")
                            dtHuongDan.Rows.Add("Tu_tuan", "Từ tuần")
                            dtHuongDan.Rows.Add("Den_tuan", "Đến tuần")

                            Dim exportService = New Spire.DataExport.XLS.CellExport()
                            Dim shee3t = New Spire.DataExport.XLS.WorkSheet()
                            shee3t.DataSource = Spire.DataExport.Common.ExportSource.DataTable
                            shee3t.DataTable = dtHuongDan
                            shee3t.StartDataCol = 0
                            exportService.Sheets.Add(shee3t)
                            Dim ms = New MemoryStream
                            exportService.SaveToStream(ms)
                            omniBook.LoadFromStream(ms)
                            '' gui toan bo sheet vao 
                            For Each sheetfrom As Worksheet In omniBook.Worksheets
                                sheetfrom.Name = "Hướng dẫn sử dụng và lưu trữ"
                                workbook.Worksheets.AddCopy(sheetfrom)
                            Next

                    End Select

                Next

                ' Saves in the same 2013 format set on the workbook, then opens the file with the
                ' program Windows associates with it.
                workbook.SaveToFile(saver.FileName, ExcelVersion.Version2013)

                Process.Start(saver.FileName)
            End If

        Catch ex As Exception
            ' The wait form is closed before the message so it does not stay over the error;
            ' Finally closes it again on every path.
            SplashScreenManager.CloseForm(False)
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
