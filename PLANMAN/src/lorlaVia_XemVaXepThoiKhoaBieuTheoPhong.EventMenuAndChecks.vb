' Handles the menu commands of a form that shows credit-class events (Su_kienModel) on a
' timetable. Adding and deleting sessions first refuse when Locked is set or the user lacks the
' matching mQuyen right. They then write through mbllThoiKhoaBieu.bllSuKienTinChi and update
' mbllThoiKhoaBieu.listSuKien: adds refresh through UpdateTietDaXep, and deletes also reload
' through LoadLopTinChi and LoadLich. The check commands open report dialogs built from
' mListSuKien, mListLopTinChi, the semester and the school year. Lock and unlock write the Locked
' column per checked row and then mirror it into the grid's DataView, and the export command
' builds a three-sheet Excel workbook.
Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports ESS
Imports ESS.Bussines
Imports ESS.Objects
Imports ESSConnect
Imports Spire.Xls

Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tạo thêm sự kiện cho lớp tín chỉ
    ''' </summary>
    Private Sub btnMnThemSuKien_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnMnThemSuKien.ItemClick
        Try
            ' The lock check and the permission check both run before any prompt, so a locked
            ' schedule or a user without the Them right never reaches the confirmation.
            If Locked Then
                Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If mQuyen.Them = False Then
                Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If MessageBox.Show("Bạn có muốn tạo thêm buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                ' InputBox returns text that is converted implicitly to Integer. Blank or
                ' non-numeric text throws and is shown by the Catch below, and zero or a negative
                ' number runs no iterations.
                Dim buoiso As Integer = InputBox("Nhập số lượng sự kiện muốn thêm", "Nhập số lượng", 1)
                For i As Integer = 0 To buoiso - 1
                    ' The template is the event whose ID equals mID and is looked up again on each
                    ' pass. If none matches, aItem is Nothing and the next line throws into the
                    ' Catch.
                    Dim aItem = mListSuKien.Where(Function(a As Su_kienModel) a.ID = mID).FirstOrDefault()
                    Dim lstBuoiCu = mListSuKien.Where(Function(a As Su_kienModel) a.ID_lop_tc = aItem.ID_lop_tc).ToList()
                    ' Copy supplies the class and the other fields. The lines below clear the
                    ' placement: Thu and Tiet are set to -1 and isXep to False, so the new session
                    ' carries no day or period.
                    Dim Newbg = aItem.Copy()
                    ' Buoi_so follows the current session count for the class. With 3 sessions listed,
                    ' the copy gets Buoi_so 4.
                    Newbg.Buoi_so = lstBuoiCu.Count + 1
                    Newbg.Thu = -1
                    Newbg.Tiet = -1
                    Newbg.isXep = False
                    ' The week range, year range, date range and ID_co_so are reassigned
                    ' explicitly from the template after the copy.
                    Newbg.Tu_tuan = aItem.Tu_tuan
                    Newbg.Den_tuan = aItem.Den_tuan
                    Newbg.Tu_nam = aItem.Tu_nam
                    Newbg.Den_nam = aItem.Den_nam
                    Newbg.Tu_ngay = aItem.Tu_ngay
                    Newbg.Den_ngay = aItem.Den_ngay
                    Newbg.ID_co_so = aItem.ID_co_so
                    ' The database ID returned by InsertVALLALIN is written onto the copy before
                    ' it enters listSuKien, so the in-memory item matches its stored row.
                    Newbg.ID = mbllThoiKhoaBieu.bllSuKienTinChi.InsertVALLALIN(Newbg)
                    mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(Newbg)
                    mbllThoiKhoaBieu.listSuKien.Add(Newbg)
                    ' Each added copy is refreshed only through UpdateTietDaXep. This handler does
                    ' not call LoadLopTinChi or LoadLich.
                    UpdateTietDaXep(Newbg)
                Next
            End If
        Catch ex As Exception
            ' Any failure in the loop, including a bad count or a missing template, ends the
            ' remaining iterations and shows the exception text.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the focused event together with every checked event, keeping at least one event per
    ''' credit class.
    ''' </summary>
    Private Sub btnMnXoaSuKien_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnMnXoaSuKien.ItemClick
        Try
            If Locked Then
                Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If mQuyen.Xoa = False Then
                Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If MessageBox.Show("Bạn có muốn xóa buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then


                ' The focused event mID goes in first when positive. The checked rows from
                ' GetChonGirdView follow, and IDs already in the list are skipped.
                Dim lstID As New List(Of Integer)
                If mID > 0 Then
                    lstID.Add(mID)
                End If
                Dim dt As DataTable
                dt = GetChonGirdView(grvSuKien)


                For Each dr As DataRow In dt.Rows
                    If lstID.Contains(CInt(dr("ID"))) = False Then
                        lstID.Add(CInt(dr("ID")))
                    End If
                Next
                For Each sk In lstID
                    ' If an ID is not in mListSuKien, aItemsk is Nothing and the next line throws.
                    ' The Catch has no body, so the handler ends without a message and without the
                    ' reload below.
                    Dim aItemsk = mListSuKien.Where(Function(a As Su_kienModel) a.ID = sk).FirstOrDefault()
                    ' The count comes from bllSuKienTinChi.GetListSuKien(), not from mListSuKien.
                    ' A class with exactly one event is skipped with no message.
                    Dim tongsk = mbllThoiKhoaBieu.bllSuKienTinChi.GetListSuKien().Where(Function(a As Su_kienModel) a.ID_lop_tc = aItemsk.ID_lop_tc).Count()
                    If tongsk > 1 Then
                        ' The database row is deleted first, then the in-memory entry. After that,
                        ' UpdateTietDaXep runs and a log entry records the user name and the class
                        ' ID.
                        mbllThoiKhoaBieu.bllSuKienTinChi.Delete(aItemsk)
                        mbllThoiKhoaBieu.listSuKien.Remove(aItemsk)
                        mbllThoiKhoaBieu.listSuKien.Remove(aItemsk)

                        UpdateTietDaXep(aItemsk)

                        SaveLog(70102, LoaiSuKien.Xoa, gobjUser.UserName & " xóa sự kiện lớp ID_lop_tc " & CStr(aItemsk.ID_lop_tc))
                    End If

                Next
                ' The reload runs once, after all deletions, rather than once per item.
                LoadLopTinChi()
                LoadLich()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnSaoChepSuKienLopTinChi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnSaoChepSuKienLopTinChi.ItemClick
        Try
            ' Passes the focused row's class ID as a string, together with Ky_dang_ky, to the copy
            ' dialog. With no focused row the indexer throws and the handler ends silently.
            Dim ID_lop_tc As Integer = CInt(grvSuKien.GetFocusedDataRow()("ID_lop_tc"))
            Dim frm As New lorlaVia_SaoChepSuKienLopTinChi(Ky_dang_ky, CStr(ID_lop_tc))
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the theory allocation form for mKy_dang_ky, starting at the focused event's Tu_tuan.
    ''' Nothing opens when the focused ID is not in mListSuKien.
    ''' </summary>
    Private Sub btnMnLichPhanBo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnMnLichPhanBo.ItemClick
        Try
            Dim ID As Integer = CInt(grvSuKien.GetFocusedRowCellValue("ID"))
            Dim aItem = mListSuKien.Where(Function(a As Su_kienModel) a.ID = ID).FirstOrDefault()
            If Not IsNothing(aItem) Then
                Dim frm As New frmLichPhanBoMonHocLyThuyet("Lý thuyết", 0, mKy_dang_ky, aItem.Tu_tuan)
                frm.ShowDialog()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Kiểm tra lịch rỗi 
    ''' </summary>
    Private Sub btnKiemTraLichTrong_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKiemTraLichTrong.ItemClick
        Try
            Dim ID As Integer = CInt(grvSuKien.GetFocusedRowCellValue("ID"))
            Dim aItem = mListSuKien.Where(Function(a As Su_kienModel) a.ID = ID).FirstOrDefault()
            If Not IsNothing(aItem) Then
                Dim Frm As New lorlaVia_KiemTraLichTrongTheoLopTinChi(aItem, mHoc_ky, mNam_hoc)
                Frm.ShowDialog()
                ' Only a Tag of 1, set by the dialog, leads to inserting the dialog's ListSkAdd
                ' events. Any other value discards them.
                If Frm.Tag = 1 Then
                    Dim lstSkAdd = Frm.ListSkAdd
                    If lstSkAdd.Count > 0 Then
                        For i As Integer = 0 To lstSkAdd.Count - 1
                            ' Buoi_so is recomputed from mListSuKien on every pass. These events
                            ' come from the dialog, use Insert rather than InsertVALLALIN, and get
                            ' no UpdateTietDaXep. The grid reloads once after the loop.
                            Dim lstBuoiCu = mListSuKien.Where(Function(a As Su_kienModel) a.ID_lop_tc = aItem.ID_lop_tc).ToList()
                            Dim Newbg = lstSkAdd(i)
                            Newbg.Buoi_so = lstBuoiCu.Count + 1
                            Newbg.ID = mbllThoiKhoaBieu.bllSuKienTinChi.Insert(Newbg)
                            mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(Newbg)
                            mbllThoiKhoaBieu.listSuKien.Add(Newbg)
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
    ''' Kiểm tra các sự kiện bị trùng lịch
    ''' </summary>
    Private Sub btnKiemTraTrungLich_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKiemTraTrungLich.ItemClick
        Try
            ' Each check dialog gets the full in-memory event and class lists plus mHoc_ky and
            ' mNam_hoc. Nothing is read back from these dialogs here.
            Dim frm As New lorlaVia_ThongKeTrungSuKien(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Kiểm tra lịch một giáo viên có 2 lớp cùng dạy
    ''' </summary>
    Private Sub btnKiemTraTrungGiaoVien_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKiemTraTrungGiaoVien.ItemClick
        Try
            ' Same pattern as the schedule-overlap check, with the teacher-overlap dialog.
            Dim frm As New lorlaVia_ThongKeTrungGiaoVien(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Kiểm tra lịch một phòng có 2 lớp cùng dạy
    ''' </summary>
    Private Sub btnKiemTraTrungPhongHoc_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKiemTraTrungPhongHoc.ItemClick
        Try
            ' Same pattern, with the room-overlap dialog.
            Dim frm As New lorlaVia_ThongKeTrungPhong(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Những lớp chưa xếp lịch
    ''' </summary>
    Private Sub btnKiemTraLopChuaXepLich_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKiemTraLopChuaXepLich.ItemClick
        Try
            ' This dialog also receives Ky_dang_ky along with the lists, semester and year.
            Dim frm As New lorlaVia_ThongKeLopChuaCoLich(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc, Ky_dang_ky)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Kiểm tra giáo viên dạy nhiều cở sở
    ''' </summary>
    Private Sub btnKiemTraGiaoVienDayKhacCoSo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKiemTraGiaoVienDayKhacCoSo.ItemClick
        Try
            ' Same pattern, with the dialog for teachers working at several campuses.
            Dim frm As New lorlaVia_ThongKeGiaoVienDayNhieuCoSo(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Kiểm tra lịch trung ngày nghỉ lễ
    ''' </summary>
    Private Sub btnKiemTraLichTrungNgayNghiLe_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKiemTraLichTrungNgayNghiLe.ItemClick
        Try
            ' Receives Ky_dang_ky before mHoc_ky and mNam_hoc, an argument order that differs from
            ' the other check dialogs.
            Dim frm As New lorlaVia_ThongKeLichTrungNgayNghiLe(mListSuKien, mListLopTinChi, Ky_dang_ky, mHoc_ky, mNam_hoc)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Khóa lịch
    ''' </summary>
    Private Sub btnKhoaLich_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKhoaLich.ItemClick
        Try
            ' ToTable makes a separate table, so unchecked rows can be removed to count the
            ' selection without touching the grid. dv keeps the live view for the later update.
            Dim dt = CType(grvSuKien.DataSource, DataView).ToTable
            Dim dv As DataView
            dv = CType(grvSuKien.DataSource, DataView)
            ' The loop walks backward, so removing row i does not shift rows still to be visited.
            ' For example, with 5 rows and 2 checked, 2 remain and the prompt says 2.
            For i = dt.Rows.Count - 1 To 0 Step -1
                If Not dt.Rows(i)("Chon") Then dt.Rows.Remove(dt.Rows(i))
            Next
            If dt.Rows.Count > 0 Then
                If MessageBox.Show("Xác nhận! Bạn muốn khóa lại " & dt.Rows.Count & " sự kiện đã chọn? Khi đã khóa, sự kiện không được phép chỉnh sửa!", "Xác nhận",
                              MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    For Each r As DataRow In dt.Rows
                        ' Sends one UPDATE statement per checked row to set Locked = 1. No right
                        ' from mQuyen is checked before this.
                        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Locked = 1 WHERE ID = " & CInt(r("ID")))
                    Next
                    ' Sets Locked on the live view rows whose Chon is true, so the grid shows the
                    ' lock without reloading.
                    For i = 0 To dv.Count - 1
                        If dv(i)("Chon") Then
                            dv(i)("Locked") = True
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
    ''' Mở khóa
    ''' </summary>
    Private Sub btnMoKhoa_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnMoKhoa.ItemClick
        Try
            ' Unlocking requires the Sua right. Otherwise it mirrors locking, writing Locked = 0
            ' and False.
            If mQuyen.Sua = False Then
                Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim dt = CType(grvSuKien.DataSource, DataView).ToTable
            Dim dv As DataView
            dv = CType(grvSuKien.DataSource, DataView)
            ' Uses the same backward removal on a copied table to count the checked rows without
            ' changing the grid.
            For i = dt.Rows.Count - 1 To 0 Step -1
                If Not dt.Rows(i)("Chon") Then dt.Rows.Remove(dt.Rows(i))
            Next
            If dt.Rows.Count > 0 Then
                If MessageBox.Show("Xác nhận! Bạn muốn mở khóa " & dt.Rows.Count & " sự kiện đã chọn?", "Xác nhận",
                              MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    For Each r As DataRow In dt.Rows
                        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Locked = 0 WHERE ID = " & CInt(r("ID")))
                    Next
                    ' Clears Locked in the view only for the checked rows, after the database
                    ' updates have all run.
                    For i = 0 To dv.Count - 1
                        If dv(i)("Chon") Then
                            dv(i)("Locked") = False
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
    ''' Xuất lịch ra Excel
    ''' </summary>
    Private Sub btnXuatLichRaExcel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnXuatLichRaExcel.ItemClick
        Try
            ' Everything below runs only after a file is chosen. The wait form opened next is
            ' closed in Finally, whether the export succeeds or fails.
            Dim saveFile As New SaveFileDialog With {.Filter = "Excel Files (*.xlsx*)|*.xlsx"}
            If saveFile.ShowDialog() = DialogResult.OK Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                Dim newXls As New Workbook
                newXls.Version = ExcelVersion.Version2010
                ' Clearing the default sheets leaves only the copied sheets, in this order: the
                ' view, the raw import data, then the guide.
                newXls.Worksheets.Clear()
                ' newXlsTempt is a staging workbook that is reloaded in each case, and its sheets
                ' are copied into newXls.
                Dim newXlsTempt As New Workbook
                For i As Integer = 0 To 2
                    Select Case i
                        Case 0
                            ' The grid's own layout is exported to an xlsx in the startup folder,
                            ' named by the current minute, and then loaded back to be copied as
                            ' the first sheet.
                            Dim infilename As String = Application.StartupPath & "\temp" & DateTime.Now.ToString("ddMMyyyyHHmm") & ".xlsx"
                            grcSuKien.ExportToXlsx(infilename)
                            newXlsTempt.LoadFromFile(infilename)
                            Dim sheetTempt As Worksheet = newXlsTempt.Worksheets(0)
                            sheetTempt.Name = "Giao diện xem"
                            newXls.Worksheets.AddCopy(sheetTempt)
                        Case 1
                            Dim exportTxt As New Spire.DataExport.XLS.CellExport()
                            Dim ect As New Spire.DataExport.XLS.WorkSheet
                            ect.DataSource = Spire.DataExport.Common.ExportSource.DataTable
                            ' The raw sheet keeps the columns visible in the grid plus ID and
                            ' ID_lop_tc. It iterates over a copy's columns because the loop
                            ' removes columns from dt itself.
                            Dim dv As DataView = CType(grvSuKien.DataSource, DataView)
                            Dim dt As DataTable = dv.ToTable()
                            Dim lstCotChon = New List(Of String)()
                            For Each column As GridColumn In grvSuKien.Columns
                                If column.Visible = True Then
                                    lstCotChon.Add(column.FieldName)
                                End If
                            Next
                            For Each coll As DataColumn In dt.Copy.Columns
                                If Not lstCotChon.Contains(coll.ColumnName) And Not "ID,ID_lop_tc".Split(","c).Contains(coll.ColumnName) Then
                                    dt.Columns.Remove(coll.ColumnName)
                                End If
                            Next
                            ect.DataTable = dt
                            ect.StartDataCol = CByte(0)
                            exportTxt.Sheets.Add(ect)
                            ' CellExport writes the table to a memory stream. That stream is
                            ' loaded into the staging workbook, and each of its sheets is copied
                            ' under the import name.
                            Dim streamButList As MemoryStream = New MemoryStream()
                            exportTxt.SaveToStream(streamButList)
                            newXlsTempt.LoadFromStream(streamButList)
                            For Each shTempt As Worksheet In newXlsTempt.Worksheets
                                shTempt.Name = "Giao diện thô để Import"
                                newXls.Worksheets.AddCopy(shTempt)
                            Next
                        Case 2
                            ' Builds a two-column guide that describes each import column,
                            ' exported the same way as the raw sheet.
                            Dim dtNote As New DataTable
                            dtNote.Columns.Add("Ten_cot")
                            dtNote.Columns.Add("Mo_ta")
                            dtNote.Rows.Add("ID", "Là khóa duy nhất với mỗi 1 sự kiện lịch học")
                            dtNote.Rows.Add("ID_lop_tc", "Là khóa duy nhất với mỗi 1 lớp tín chỉ")
                            dtNote.Rows.Add("Ten_lop_tc", "Tên lớp tín chỉ, tên lớp này phải chuẩn theo danh sách lớp lớp tín chỉ")
                            dtNote.Rows.Add("Ma_cb", "Mã cán bộ, mã này phải chuẩn theo danh mục giáo viên")
                            dtNote.Rows.Add("So_phong", "Tên phòng học, tên phòng phải chuẩn theo danh mục phòng học")
                            dtNote.Rows.Add("Tiet", "Tiết bắt đầu")
                            dtNote.Rows.Add("So_tiet", "Số tiết")
                            dtNote.Rows.Add("Thu", "Thứ")
                            dtNote.Rows.Add("Tu_tuan", "Từ tuần")
                            dtNote.Rows.Add("Den_tuan", "Đến tuần")
                            Dim exportTxt As New Spire.DataExport.XLS.CellExport()
                            Dim ect As New Spire.DataExport.XLS.WorkSheet
                            ect.DataSource = Spire.DataExport.Common.ExportSource.DataTable
                            ect.DataTable = dtNote
                            ect.StartDataCol = CByte(0)
                            exportTxt.Sheets.Add(ect)
                            Dim streamButList As MemoryStream = New MemoryStream()
                            exportTxt.SaveToStream(streamButList)
                            newXlsTempt.LoadFromStream(streamButList)
                            For Each shTempt As Worksheet In newXlsTempt.Worksheets
                                shTempt.Name = "Hướng dẫn sử dụng và lưu trữ"
                                newXls.Worksheets.AddCopy(shTempt)
                            Next
                    End Select
                Next
                ' Saves in the 2010 format and then opens the file with the program associated
                ' with xlsx.
                newXls.SaveToFile(saveFile.FileName, ExcelVersion.Version2010)
                Process.Start(saveFile.FileName)
            End If

        Catch ex As Exception
            ' Errors from any step show their message, and the wait form is still closed by
            ' Finally.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

End Class
