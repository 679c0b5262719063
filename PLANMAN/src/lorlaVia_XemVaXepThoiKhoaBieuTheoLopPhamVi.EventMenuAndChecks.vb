' Form-level handlers for a timetable grid of scheduled class sessions (grvSuKien, backed by a
' DataView with Chon, Locked and ID columns, and mirrored in mListSuKien). They delete sessions,
' add sessions through a free-slot checker, lock or unlock checked rows, open read-only conflict
' reports, and export the grid to Excel. Edits go to the database through
' mbllThoiKhoaBieu.bllSuKienTinChi, and the in-memory list mbllThoiKhoaBieu.listSuKien is updated
' to match. After deleting or adding sessions, the handlers call LoadLopTinChi and then LoadLich
' to refresh the screen. Locking and unlocking instead write SQL directly and patch the Locked
' cells in place, without reloading.
Imports DevExpress.XtraEditors.CustomizationForm
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports ESS.Bussines

Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoLopPhamVi
    Inherits System.Windows.Forms.Form

#Region "Sự kiện"

    ''' <summary>
    ''' Deletes the focused session and every row returned by GetChonGirdView, after checking three
    ''' gates in order: the Locked flag, delete permission (mQuyen.Xoa), and a Yes/No confirmation.
    ''' </summary>
    Private Sub btnMnXoaSuKien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMnXoaSuKien.ItemClick
        Try
            If Locked Then
                mdlMsg.Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If Not mQuyen.Xoa Then
                mdlMsg.Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If DialogResult.Yes = MessageBox.Show("Bạn có muốn xóa buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) Then
                ' Builds a list of IDs without duplicates. For example, if mID is 5 and the
                ' selected rows are 5 and 7, the list is {5, 7}, so session 5 is deleted only
                ' once.
                Dim listID = New List(Of Integer)
                If mID > 0 Then listID.Add(mID)
                Dim dt = mdlCommon.GetChonGirdView(grvSuKien)
                For Each dr As DataRow In dt.Rows
                    If Not listID.Contains(dr("ID")) Then listID.Add(dr("ID"))
                Next
                For Each sukien In listID

                    Dim skUpdate = mListSuKien.Where(Function(x) x.ID = sukien).FirstOrDefault
                    ' Counts every session of this session's credit class as returned by
                    ' bllSuKienTinChi.GetListSuKien, not only the rows on screen.
                    Dim tongbuoi = mbllThoiKhoaBieu.bllSuKienTinChi.GetListSuKien.Where(Function(x) x.ID_lop_tc = skUpdate.ID_lop_tc).Count
                    ' A session is deleted only if its class has more than one session, so a class
                    ' always keeps its last session. A class with a single session is skipped with
                    ' no message.
                    If tongbuoi > 1 Then
                        mbllThoiKhoaBieu.bllSuKienTinChi.Delete(skUpdate)
                        mbllThoiKhoaBieu.listSuKien.Remove(skUpdate)
                        mbllThoiKhoaBieu.listSuKien.Remove(skUpdate)
                        ' Runs after the session is removed from the database and from the list,
                        ' so that UpdateTietDaXep sees the state after the deletion.
                        Call UpdateTietDaXep(skUpdate)
                        SaveLog(70102, LoaiSuKien.Xoa, gobjUser.UserName & " xóa sự kiện lớp ID_lop_tc " & skUpdate.ID_lop_tc)
                    End If
                Next
                ' Reloads the class list before the calendar, once after the whole batch rather
                ' than once per session.
                LoadLopTinChi()
                LoadLich()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the theory allocation form for the current term (mKy_dang_ky), starting at the focused
    ''' session's Tu_tuan week. If no matching session is found in mListSuKien, nothing happens.
    ''' </summary>
    Private Sub btnMnLichPhanBo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMnLichPhanBo.ItemClick
        Try
            Dim ID_su_kien As Integer = grvSuKien.GetFocusedRowCellValue("ID")
            Dim ob As ESS.Bussines.Su_kienModel = mListSuKien.Where(Function(x) x.ID = ID_su_kien).FirstOrDefault
            If Not IsNothing(ob) Then
                Dim frm As frmLichPhanBoMonHocLyThuyet = New frmLichPhanBoMonHocLyThuyet("Lý thuyết", 0, mKy_dang_ky, ob.Tu_tuan)
                frm.ShowDialog()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the free-slot checker for the focused session. Only if that dialog sets Tag to 1 are
    ''' the sessions it proposes (ListSkAdd) saved and added to the timetable.
    ''' </summary>
    Private Sub btnKiemTraLichTrong_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKiemTraLichTrong.ItemClick
        Try
            Dim ID_su_kien As Integer = grvSuKien.GetFocusedRowCellValue("ID")
            Dim sk = mListSuKien.Where(Function(x) x.ID = ID_su_kien).FirstOrDefault
            If Not IsNothing(sk) Then
                Dim frm As lorlaVia_KiemTraLichTrongTheoLopTinChi = New lorlaVia_KiemTraLichTrongTheoLopTinChi(sk, mHoc_ky, mNam_hoc)
                frm.ShowDialog()
                If frm.Tag = 1 Then
                    Dim lstSkAdd = frm.ListSkAdd
                    If lstSkAdd.Count > 0 Then
                        For i As Integer = 0 To lstSkAdd.Count - 1
                            ' The session number continues after the class's existing sessions in
                            ' mListSuKien. For example, with 3 existing sessions the new one gets
                            ' Buoi_so 4.
                            Dim soBuoi = mListSuKien.Where(Function(x) x.ID_lop_tc = sk.ID_lop_tc).ToList.Count()
                            Dim skAdd = lstSkAdd.Item(i)
                            skAdd.Buoi_so = soBuoi + 1
                            ' Insert returns the new database ID, which is stored on the object
                            ' before the week conversion and before the object is added to the
                            ' in-memory list.
                            skAdd.ID = mbllThoiKhoaBieu.bllSuKienTinChi.Insert(skAdd)
                            mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(skAdd)
                            mbllThoiKhoaBieu.listSuKien.Add(skAdd)
                        Next
                        LoadLopTinChi()
                        LoadLich()
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the session-overlap report. It receives the same in-memory session and class lists
    ''' plus term and year as the teacher and room reports below, and it writes nothing back to this
    ''' form.
    ''' </summary>
    Private Sub btnKiemTraTrungLich_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKiemTraTrungLich.ItemClick
        Try
            Dim frm As lorlaVia_ThongKeTrungSuKien = New lorlaVia_ThongKeTrungSuKien(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Teacher double-booking report, built from the current in-memory lists.
    ''' </summary>
    Private Sub btnKiemTraTrungGiaoVien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKiemTraTrungGiaoVien.ItemClick
        Try
            Dim frm As lorlaVia_ThongKeTrungGiaoVien = New lorlaVia_ThongKeTrungGiaoVien(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Room double-booking report, built from the current in-memory lists.
    ''' </summary>
    Private Sub btnKiemTraTrungPhongHoc_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKiemTraTrungPhongHoc.ItemClick
        Try
            Dim frm As lorlaVia_ThongKeTrungPhong = New lorlaVia_ThongKeTrungPhong(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets Chon only on rows that pass the grid's current filter. Each underlying row's ID is
    ''' looked up in the filtered table. For example, with 10 rows and a filter showing 4, only
    ''' those 4 change.
    ''' </summary>
    Private Sub chkCheckAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkCheckAll.CheckedChanged
        Try
            Dim dt As DataView = grvSuKien.DataSource
            Dim dtFilter = mdlCommon.GetFilteredGirdView(grvSuKien).ToTable
            For i As Integer = 0 To dt.Count - 1
                ' The ID is joined into a DataTable.Select expression, which relies on ID holding
                ' a numeric value.
                Dim drFilters = dtFilter.Select("ID = " & dt(i)("ID"))
                If drFilters.Length > 0 Then
                    dt(i)("Chon") = chkCheckAll.Checked
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Locks every checked row. The database is updated one ID at a time, and then the Locked cell
    ''' of each checked row in the bound view is set so the grid matches without a reload.
    ''' </summary>
    Private Sub btnKhoaLich_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKhoaLich.ItemClick
        Try
            ' Works on a copy of the view, so removing unchecked rows from it does not touch the
            ' grid's data.
            Dim dt As DataTable = CType(grvSuKien.DataSource, DataView).ToTable()
            Dim dv As DataView = grvSuKien.DataSource
            ' Iterates backwards so that removing a row does not shift the indexes of rows still
            ' to be visited.
            For k As Integer = dt.Rows.Count - 1 To 0 Step -1
                If Not dt.Rows(k)("Chon") Then dt.Rows.Remove(dt.Rows(k))
            Next
            If dt.Rows.Count > 0 Then
                ' The count shown in the confirmation is the number of checked rows left in the
                ' copy.
                If MessageBox.Show("Xác nhận! Bạn muốn khóa lại " & dt.Rows.Count & " sự kiện đã chọn? Khi đã khóa, sự kiện không được phép chỉnh sửa!", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    For Each r As DataRow In dt.Rows
                        ESSConnect.Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Locked = 1 WHERE ID = " & CInt(r("ID")))
                    Next
                    For i As Integer = 0 To dv.Count - 1
                        If CBool(dv(i)("Chon")) Then dv(i)("Locked") = True
                    Next
                    MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("Bạn chưa chọn sự kiện nào!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of btnKhoaLich_ItemClick that clears Locked. Unlike locking, it first requires edit
    ''' permission (mQuyen.Sua).
    ''' </summary>
    Private Sub btnMoKhoa_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMoKhoa.ItemClick
        Try
            If Not mQuyen.Sua Then
                mdlMsg.Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim dt As DataTable = CType(grvSuKien.DataSource, DataView).ToTable()
            Dim dv As DataView = grvSuKien.DataSource
            For k As Integer = dt.Rows.Count - 1 To 0 Step -1
                If Not dt.Rows(k)("Chon") Then dt.Rows.Remove(dt.Rows(k))
            Next
            If dt.Rows.Count > 0 Then
                If MessageBox.Show("Xác nhận! Bạn muốn mở khóa " & dt.Rows.Count & " sự kiện đã chọn?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    For Each r As DataRow In dt.Rows
                        ESSConnect.Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Locked = 0 WHERE ID = " & CInt(r("ID")))
                    Next
                    For i As Integer = 0 To dv.Count - 1
                        If CBool(dv(i)("Chon")) Then dv(i)("Locked") = False
                    Next
                    MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("Bạn chưa chọn sự kiện nào!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region
    ''' <summary>
    ''' Builds a workbook with three sheets in a fixed order: the grid as displayed, the raw data
    ''' for re-import, and a column guide. It then saves the workbook and opens it with the program
    ''' associated with .xlsx files.
    ''' </summary>
    Private Sub btnXuatLichRaExcel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXuatLichRaExcel.ItemClick
        Try
            Dim save = New SaveFileDialog
            save.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            If save.ShowDialog() = DialogResult.OK Then
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                Dim wbStartEx = New Spire.Xls.Workbook
                wbStartEx.Version = Spire.Xls.ExcelVersion.Version2010
                wbStartEx.Worksheets.Clear()
                ' Scratch workbook that is reloaded in each step. Each sheet is copied out of it
                ' into wbStartEx before the next load.
                Dim excelTempObject = New Spire.Xls.Workbook
                For step_export = 0 To 2
                    Select Case step_export
                        Case 0

                            ' The grid can only be exported to a file, so it goes through a
                            ' temporary file named with a timestamp accurate to the minute. The
                            ' file is deleted as soon as it has been loaded.
                            Dim _file_temp As String = Application.StartupPath & "\temp" & Date.Now.ToString("ddMMyyyyHHmm") & ".xlsx"
                            grcSuKien.ExportToXlsx(_file_temp)
                            excelTempObject.LoadFromFile(_file_temp)
                            System.IO.File.Delete(_file_temp)
                            Dim sheetTemp = excelTempObject.Worksheets.Item(0)
                            sheetTemp.Name = "Giao diện xem"
                            wbStartEx.Worksheets.AddCopy(sheetTemp)
                        Case 1
                            Dim exportStart As New Spire.DataExport.XLS.CellExport()
                            Dim wsStart As New Spire.DataExport.XLS.WorkSheet()
                            wsStart.DataSource = Spire.DataExport.Common.ExportSource.DataTable
                            ' Raw export: keeps only the columns visible in the grid, plus ID and
                            ' ID_lop_tc even if they are hidden, because the guide sheet describes
                            ' them as the keys for each session and class.
                            Dim grv As DataView = grvSuKien.DataSource
                            Dim _dt = grv.ToTable()
                            Dim _collectionNames As New List(Of String)
                            For Each c In grvSuKien.Columns
                                If CType(c, DevExpress.XtraGrid.Columns.GridColumn).Visible Then
                                    _collectionNames.Add(CType(c, DevExpress.XtraGrid.Columns.GridColumn).FieldName)
                                End If
                            Next
                            ' Enumerates a copy's columns, because removing from the collection
                            ' being enumerated would throw.
                            For Each _dc As DataColumn In _dt.Copy.Columns
                                If Not _collectionNames.Contains(_dc.ColumnName) And Not {"ID", "ID_lop_tc"}.Contains(_dc.ColumnName) Then
                                    _dt.Columns.Remove(_dc.ColumnName)
                                End If
                            Next
                            wsStart.DataTable = _dt
                            wsStart.StartDataCol = 0
                            exportStart.Sheets.Add(wsStart)
                            Dim mSreamStart = New System.IO.MemoryStream()
                            exportStart.SaveToStream(mSreamStart)
                            excelTempObject.LoadFromStream(mSreamStart)
                            For Each wsTemp As Spire.Xls.Worksheet In excelTempObject.Worksheets
                                wsTemp.Name = "Giao diện thô để Import"
                                wbStartEx.Worksheets.AddCopy(wsTemp)
                            Next
                        Case 2
                            ' Guide sheet: one row per column name with its meaning and the
                            ' catalogue its values must match.
                            Dim _dt = New DataTable
                            _dt.Columns.Add("Ten_cot")
                            _dt.Columns.Add("Mo_ta")
                            _dt.Rows.Add("ID", "Là khóa duy nhất với mỗi 1 sự kiện lịch học")
                            _dt.Rows.Add("ID_lop_tc", "Là khóa duy nhất với mỗi 1 lớp tín chỉ")
                            _dt.Rows.Add("Ten_lop_tc", "Tên lớp tín chỉ, tên lớp này phải chuẩn theo danh sách lớp lớp tín chỉ")
                            _dt.Rows.Add("Ma_cb", "Mã cán bộ, mã này phải chuẩn theo danh mục giáo viên")
                            _dt.Rows.Add("So_phong", "Tên phòng học, tên phòng phải chuẩn theo danh mục phòng học")
                            _dt.Rows.Add("Tiet", "Tiết bắt đầu")
                            _dt.Rows.Add("So_tiet", "Số tiết")
                            _dt.Rows.Add("Thu", "Thứ")
                            _dt.Rows.Add("Tu_tuan", "Từ tuần")
                            _dt.Rows.Add("Den_tuan", "Đến tuần")
                            Dim exportStart As New Spire.DataExport.XLS.CellExport()
                            Dim wsStart As New Spire.DataExport.XLS.WorkSheet()
                            wsStart.DataSource = Spire.DataExport.Common.ExportSource.DataTable
                            wsStart.DataTable = _dt
                            wsStart.StartDataCol = 0
                            exportStart.Sheets.Add(wsStart)
                            Dim mSreamStart = New System.IO.MemoryStream()
                            exportStart.SaveToStream(mSreamStart)
                            excelTempObject.LoadFromStream(mSreamStart)
                            For Each wsTemp As Spire.Xls.Worksheet In excelTempObject.Worksheets
                                wsTemp.Name = "Hướng dẫn sử dụng và lưu trữ"
                                wbStartEx.Worksheets.AddCopy(wsTemp)
                            Next
                    End Select
                Next
                wbStartEx.SaveToFile(save.FileName, Spire.Xls.ExcelVersion.Version2010)
                Process.Start(save.FileName)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Closes the wait form even when the export fails.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
