' Menu and checkbox handlers for a form that schedules credit-class sessions by hand. The handlers
' add or delete sessions of a class, open dialogs for the allocation schedule, free-slot search
' and clash reports, tick every filtered grid row, lock or unlock the ticked sessions, and export
' the grid to an Excel workbook. They share the form's session lists (mListSuKien and
' mbllThoiKhoaBieu.listSuKien), the clicked session mID, and the DataView behind grvSuKien with
' its Chon tick column. Handlers that change sessions call LoadLopTinChi and then LoadLich so that
' the class list and the calendar are rebuilt from the updated lists.
Imports DevExpress.XtraEditors.Repository
Imports ESS.Bussines
Imports DevExpress.XtraBars
Imports System.IO
Imports Spire.Xls
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraGrid
Partial Public Class lorlaVia_XepThoiKhoaBieuThuCong
    Inherits System.Windows.Forms.Form

#Region "Button click"
    ''' <summary>
    ''' Adds one or more unplaced copies of the clicked session to the same class. The lock check
    ''' runs before the permission check, so a locked schedule shows the lock message even to a user
    ''' without add rights. Each copy is inserted into the database, converted to weeks, added to
    ''' the business list and passed to UpdateTietDaXep.
    ''' </summary>
    Private Sub btnMnThemSuKien_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnMnThemSuKien.ItemClick

        Try
            If Locked Then
                mdlMsg.Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If mQuyen.Them = False Then
                mdlMsg.Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If Windows.Forms.DialogResult.Yes = MessageBox.Show("Bạn có muốn tạo thêm buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
                ' InputBox returns text, so a non-numeric entry throws here and the Catch shows
                ' the error and ends the handler without adding anything. Zero or a negative count skips the
                ' loop but still reloads the lists.
                Dim So_Buoi_Them As Integer = InputBox("Nhập số lượng sự kiện muốn thêm", "Nhập số lượng", "1")
                For i As Integer = 0 To So_Buoi_Them - 1
                    ' The clicked session (mID) is the template for every new one. If no session
                    ' has that ID, Pro_sk is Nothing and the next line throws into the
                    ' Catch.
                    Dim Pro_sk As Su_kienModel = (From z In mListSuKien Where z.ID = mID).FirstOrDefault
                    Dim dstuan = (From x In mListSuKien Where x.ID_lop_tc = Pro_sk.ID_lop_tc).ToList

                    Dim sk = Pro_sk.Copy
                    ' Buoi_so follows the count of sessions the class already has in mListSuKien. For
                    ' example, a class with 3 sessions gives the new one Buoi_so = 4.
                    sk.Buoi_so = dstuan.Count + 1
                    ' Thu and Tiet set to -1, with isXep cleared, leave the new session without a
                    ' day or period, so it still has to be placed on the calendar.
                    sk.Thu = -1
                    sk.Tiet = -1
                    sk.isXep = False
                    ' Weeks, years, dates and campus are set from the template explicitly,
                    ' whatever Copy carries over.
                    sk.Tu_tuan = Pro_sk.Tu_tuan
                    sk.Den_tuan = Pro_sk.Den_tuan
                    sk.Tu_nam = Pro_sk.Tu_nam
                    sk.Den_nam = Pro_sk.Den_nam
                    sk.Tu_ngay = Pro_sk.Tu_ngay
                    sk.Den_ngay = Pro_sk.Den_ngay
                    sk.ID_co_so = Pro_sk.ID_co_so

                    ' The database ID returned by the insert is stored on the model before
                    ' ConvertToTuanInDB and before the model joins listSuKien, so later lookups by
                    ' ID find this row.
                    sk.ID = mbllThoiKhoaBieu.bllSuKienTinChi.InsertVALLALIN(sk)
                    mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(sk)

                    mbllThoiKhoaBieu.listSuKien.Add(sk)
                    UpdateTietDaXep(sk)
                Next
                ' The reload runs once after the loop rather than per copy. It also runs when the
                ' count is zero or negative.
                LoadLopTinChi()
                LoadLich()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the clicked session together with every ticked grid row, skipping any session whose
    ''' class has only one session left.
    ''' </summary>
    Private Sub btnMnXoaSuKien_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnMnXoaSuKien.ItemClick
        Try
            If Locked Then
                mdlMsg.Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If mQuyen.Xoa = False Then
                mdlMsg.Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If Windows.Forms.DialogResult.Yes = MessageBox.Show("Bạn có muốn xóa buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) Then
                Dim ListID As New List(Of Integer)
                ' mID of 0 or less means no session was clicked, so only ticked rows are used.
                If mID > 0 Then ListID.Add(mID)
                Dim dt As DataTable = GetChonGirdView(grvSuKien)
                For Each dr As DataRow In dt.Rows
                    ' The Contains check removes duplicates, so a session that is both clicked and
                    ' ticked is processed once.
                    If Not ListID.Contains(dr("ID")) Then
                        ListID.Add(dr("ID"))
                    End If
                Next
                For Each Su_kien_ID As Integer In ListID
                    ' An ID that is missing from mListSuKien gives Nothing, and the next line then
                    ' throws. Sessions deleted earlier in the loop stay deleted, but the lists are
                    ' not reloaded.
                    Dim Su_ki As Su_kienModel = (From zx In mListSuKien Where zx.ID = Su_kien_ID).FirstOrDefault
                    ' The class's sessions are counted from the business layer's list. A session
                    ' is deleted only when this count is above 1; for example, a class with 3
                    ' sessions gives dem = 3, so deletion goes ahead.
                    Dim dem As Integer = (From zx In mbllThoiKhoaBieu.bllSuKienTinChi.GetListSuKien() Where zx.ID_lop_tc = Su_ki.ID_lop_tc).Count
                    If dem > 1 Then
                        mbllThoiKhoaBieu.bllSuKienTinChi.Delete(Su_ki) '-- Xóa
                        mbllThoiKhoaBieu.listSuKien.Remove(Su_ki)

                        mbllThoiKhoaBieu.listSuKien.Remove(Su_ki)

                        UpdateTietDaXep(Su_ki)
                        ' Every deletion is logged with the user name and the class ID.
                        SaveLog(70102, mdlEnumNConst.LoaiSuKien.Xoa, gobjUser.UserName & " xóa sự kiện lớp ID_lop_tc " & Su_ki.ID_lop_tc)

                    End If
                Next Su_kien_ID
                LoadLopTinChi()
                LoadLich()

            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the allocation schedule dialog starting at the focused session's Tu_tuan. Nothing
    ''' opens if the focused row's ID is not in mListSuKien.
    ''' </summary>
    Private Sub btnMnLichPhanBo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnMnLichPhanBo.ItemClick
        Try
            Dim ID As Integer = grvSuKien.GetFocusedRowCellValue("ID")
            Dim sk As Su_kienModel = (From z In mListSuKien Where z.ID = ID).FirstOrDefault
            If Not IsNothing(sk) Then
                Dim frm As New frmLichPhanBoMonHocLyThuyet("Lý thuyết", 0, mKy_dang_ky, sk.Tu_tuan)
                frm.ShowDialog()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the free-slot search for the focused session. The dialog reports acceptance by setting
    ''' Tag to 1 and hands back the sessions to add in ListSkAdd. Any exception is swallowed without
    ''' a message.
    ''' </summary>
    Private Sub btnKiemTraLichTrong_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKiemTraLichTrong.ItemClick
        Try
            Dim SK_ID As Integer = grvSuKien.GetFocusedRowCellValue("ID")
            Dim sk As Su_kienModel = (From z In mListSuKien Where z.ID = SK_ID).FirstOrDefault
            If Not IsNothing(sk) Then
                Dim frm As New lorlaVia_KiemTraLichTrongTheoLopTinChi(sk, mHoc_ky, mNam_hoc)
                frm.ShowDialog()
                If frm.Tag = 1 Then
                    Dim listSkAddTam As List(Of Su_kienModel) = frm.ListSkAdd
                    If listSkAddTam.Count > 0 Then
                        For i As Integer = 0 To listSkAddTam.Count - 1
                            ' The class's session count is read again on each pass and numbers the
                            ' new session as count + 1, as in the add handler.
                            Dim dstuan = (From x In mListSuKien Where x.ID_lop_tc = sk.ID_lop_tc).ToList
                            Dim sk1 = listSkAddTam(i)
                            sk1.Buoi_so = dstuan.Count + 1
                            ' These sessions go through Insert, not InsertVALLALIN, and
                            ' UpdateTietDaXep is not called for them.
                            sk1.ID = mbllThoiKhoaBieu.bllSuKienTinChi.Insert(sk1)
                            mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(sk1)
                            mbllThoiKhoaBieu.listSuKien.Add(sk1)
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
    ''' Opens the session-clash report for the current sessions, classes, term and year. Errors are
    ''' ignored.
    ''' </summary>
    Private Sub btnKiemTraTrungLich_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKiemTraTrungLich.ItemClick
        Try
            Dim lorlaVia_ThongKeTrungSuKien As New lorlaVia_ThongKeTrungSuKien(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc)
            lorlaVia_ThongKeTrungSuKien.StartPosition = FormStartPosition.CenterScreen
            lorlaVia_ThongKeTrungSuKien.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Opens the teacher-clash report with the same inputs. Errors are ignored.
    ''' </summary>
    Private Sub btnKiemTraTrungGiaoVien_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKiemTraTrungGiaoVien.ItemClick
        Try
            Dim lorlaVia_ThongKeTrungGiaoVien As New lorlaVia_ThongKeTrungGiaoVien(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc)
            lorlaVia_ThongKeTrungGiaoVien.StartPosition = FormStartPosition.CenterScreen
            lorlaVia_ThongKeTrungGiaoVien.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Opens the room-clash report with the same inputs. Errors are ignored.
    ''' </summary>
    Private Sub btnKiemTraTrungPhongHoc_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKiemTraTrungPhongHoc.ItemClick
        Try
            Dim lorlaVia_ThongKeTrungPhong As New lorlaVia_ThongKeTrungPhong(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc)
            lorlaVia_ThongKeTrungPhong.StartPosition = FormStartPosition.CenterScreen
            lorlaVia_ThongKeTrungPhong.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Sets Chon only on rows that pass the grid's current filter. Each row of the full view is
    ''' looked up by ID in the filtered table; for example, with 5 of 20 rows shown, only those 5
    ''' change.
    ''' </summary>
    Private Sub chkCheckAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkCheckAll.CheckedChanged
        Try
            Dim dtv As DataView = grvSuKien.DataSource
            Dim dt As DataTable = GetFilteredGirdView(grvSuKien).ToTable
            For i As Integer = 0 To dtv.Count - 1
                Dim drAdd() As DataRow = dt.Select("ID = " & dtv.Item(i)("ID"))
                If drAdd.Length > 0 Then
                    dtv.Item(i)("Chon") = chkCheckAll.Checked
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Locks the ticked sessions in the database and mirrors the flag in the grid. Only the edit
    ''' permission is checked.
    ''' </summary>
    Private Sub btnKhoaLich_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKhoaLich.ItemClick
        Try
            If mQuyen.Sua = False Then
                mdlMsg.Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' ToTable gives a detached copy, so pruning it leaves the grid's rows untouched.
            Dim dt As DataTable = CType(grvSuKien.DataSource, DataView).ToTable()
            Dim dv As DataView = grvSuKien.DataSource
            ' Walking backwards keeps the indexes that are still to be visited valid as rows are
            ' removed.
            For index = dt.Rows.Count - 1 To 0 Step -1
                If (Not dt.Rows(index).Item("Chon")) Then dt.Rows.Remove(dt.Rows(index))
            Next
            If dt.Rows.Count > 0 Then
                If (MessageBox.Show("Xác nhận! Bạn muốn khóa lại " & dt.Rows.Count & " sự kiện đã chọn? Khi đã khóa, sự kiện không được phép chỉnh sửa!", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
                    For Each dr In dt.Rows()
                        ' One UPDATE is sent per selected ID. CInt makes the value spliced into
                        ' the SQL an integer.
                        ESSConnect.Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Locked = 1 WHERE ID = " & CInt(dr.Item("ID")))
                    Next
                    ' The view is updated in place so that the grid shows the lock without a
                    ' reload.
                    For index = 0 To dv.Count - 1
                        If dv.Item(index)("Chon") Then
                            dv.Item(index)("Locked") = True
                        End If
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
    ''' Mirrors the lock handler but writes Locked = 0. Errors here are swallowed without a message.
    ''' </summary>
    Private Sub btnMoKhoa_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnMoKhoa.ItemClick
        Try
            If mQuyen.Sua = False Then
                mdlMsg.Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim dt As DataTable = CType(grvSuKien.DataSource, DataView).ToTable()
            Dim dv As DataView = grvSuKien.DataSource
            For index = dt.Rows.Count - 1 To 0 Step -1
                If (Not dt.Rows(index).Item("Chon")) Then dt.Rows.Remove(dt.Rows(index))
            Next
            If dt.Rows.Count > 0 Then
                If (MessageBox.Show("Xác nhận! Bạn muốn mở khóa " & dt.Rows.Count & " sự kiện đã chọn?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
                    For Each dr In dt.Rows()
                        ESSConnect.Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Locked = 0 WHERE ID = " & CInt(dr.Item("ID")))
                    Next
                    For index = 0 To dv.Count - 1
                        If dv.Item(index)("Chon") Then
                            dv.Item(index)("Locked") = False
                        End If
                    Next
                    MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("Bạn chưa chọn sự kiện nào!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds a workbook with three sheets in order: the grid as displayed, a raw table for
    ''' re-import, and a help sheet describing the import columns. The workbook is saved to the
    ''' chosen path and then opened. The wait form appears only after a path is chosen, and Finally
    ''' closes it on every path.
    ''' </summary>
    Private Sub btnXuatLichRaExcel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnXuatLichRaExcel.ItemClick
        Try
            Dim SaveF As New SaveFileDialog()
            SaveF.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            If SaveF.ShowDialog() = Windows.Forms.DialogResult.OK Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                Dim workbook As New Workbook()
                workbook.Version = ExcelVersion.Version2013
                ' Clearing removes the new workbook's default sheets, so only the three copied
                ' sheets remain.
                workbook.Worksheets.Clear()
                Dim workbooki As New Workbook
                For i As Integer = 0 To 2

                    Select Case i
                        Case 0
                            ' The grid's own export is written to a temporary file named with the
                            ' current minute. The file is read back into a Spire workbook so its
                            ' sheet can be copied, and then deleted.
                            Dim filetemp = Application.StartupPath & "\temp" & Date.Now.ToString("ddMMyyyyHHmm") & ".xlsx"
                            grcSuKien.ExportToXlsx(filetemp)

                            workbooki.LoadFromFile(filetemp)
                            File.Delete(filetemp)
                            Dim s As Worksheet = workbooki.Worksheets(0)
                            s.Name = "Giao diện xem"
                            workbook.Worksheets.AddCopy(s)
                        Case 1
                            Dim export As New Spire.DataExport.XLS.CellExport()
                            Dim sheet As New Spire.DataExport.XLS.WorkSheet()

                            sheet.DataSource = Spire.DataExport.Common.ExportSource.DataTable
                            ' The raw sheet keeps the grid's visible columns plus ID and
                            ' ID_lop_tc, the keys the help sheet describes for re-import, even
                            ' when those keys are hidden.
                            Dim dv = CType(grvSuKien.DataSource, DataView)
                            Dim dt As DataTable = dv.ToTable
                            Dim listC As New List(Of String)
                            For Each C1 As DevExpress.XtraGrid.Columns.GridColumn In grvSuKien.Columns
                                If C1.Visible Then
                                    listC.Add(C1.FieldName)
                                End If
                            Next
                            ' The loop enumerates a copy's columns because removing columns from
                            ' the collection being enumerated would throw.
                            For Each C1 As DataColumn In dt.Copy.Columns
                                If Not listC.Contains(C1.ColumnName) And Not (("ID,ID_lop_tc").Split(",").Contains(C1.ColumnName)) Then
                                    dt.Columns.Remove(C1.ColumnName)
                                End If
                            Next
                            sheet.DataTable = dt
                            sheet.StartDataCol = 0
                            export.Sheets.Add(sheet)
                            Dim stream As New MemoryStream()
                            export.SaveToStream(stream)

                            workbooki.LoadFromStream(stream)
                            For Each s As Worksheet In workbooki.Worksheets
                                s.Name = "Giao diện thô để Import"
                                workbook.Worksheets.AddCopy(s)
                            Next

                        Case 2
                            ' The help table lists each import column with its Vietnamese
                            ' description. Its rows are exported as a plain data sheet.
                            Dim dthelp As New DataTable
                            dthelp.Columns.Add("Ten_cot")
                            dthelp.Columns.Add("Mo_ta")
                            dthelp.Rows.Add("ID", "Là khóa duy nhất với mỗi 1 sự kiện lịch học")
                            dthelp.Rows.Add("ID_lop_tc", "Là khóa duy nhất với mỗi 1 lớp tín chỉ")
                            dthelp.Rows.Add("Ten_lop_tc", "Tên lớp tín chỉ, tên lớp này phải chuẩn theo danh sách lớp lớp tín chỉ")
                            dthelp.Rows.Add("Ma_cb", "Mã cán bộ, mã này phải chuẩn theo danh mục giáo viên")
                            dthelp.Rows.Add("So_phong", "Tên phòng học, tên phòng phải chuẩn theo danh mục phòng học")
                            dthelp.Rows.Add("Tiet", "Tiết bắt đầu")
                            dthelp.Rows.Add("So_tiet", "Số tiết")
                            dthelp.Rows.Add("Thu", "Thứ")
                            dthelp.Rows.Add("Tu_tuan", "Từ tuần")
                            dthelp.Rows.Add("Den_tuan", "Đến tuần")

                            Dim export As New Spire.DataExport.XLS.CellExport()
                            Dim sheet As New Spire.DataExport.XLS.WorkSheet()

                            sheet.DataSource = Spire.DataExport.Common.ExportSource.DataTable
                            sheet.DataTable = dthelp
                            sheet.StartDataCol = 0
                            export.Sheets.Add(sheet)
                            Dim stream As New MemoryStream()
                            export.SaveToStream(stream)

                            workbooki.LoadFromStream(stream)
                            For Each s As Worksheet In workbooki.Worksheets
                                s.Name = "Hướng dẫn sử dụng và lưu trữ"
                                workbook.Worksheets.AddCopy(s)
                            Next

                    End Select
                Next
                ' The file is saved in 2013 format to the chosen name and then opened with the
                ' system's default handler for that file type.
                workbook.SaveToFile(SaveF.FileName, ExcelVersion.Version2013)
                System.Diagnostics.Process.Start(SaveF.FileName)
            End If
        Catch ex As Exception
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
