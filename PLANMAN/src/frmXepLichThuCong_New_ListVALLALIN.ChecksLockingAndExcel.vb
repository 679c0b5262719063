' Handles toolbar commands on the event grid: checking free and clashing schedule slots, locking
' and unlocking selected events, and moving the schedule to and from Excel. Every handler reads
' either the grid's bound DataView or the form's mListSuKien and mListLopTinChi together with
' mHoc_ky and mNam_hoc. The lock, unlock and import paths write straight to PLAN_SukiensTinChi_TC
' through Connect.Execute. Selection is carried by the boolean Chon column: chkCheckAll sets it on
' the rows it matches, and lock and unlock act only on rows where it is true. The Excel export
' writes a raw sheet whose columns the import handler requires, matching events by ID to update
' them and optionally inserting new ones.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports ESS.Bussines
Imports ESSConnect

Partial Public Class frmXepLichThuCong_New_ListVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the free-slot dialog for the focused grid event. When the dialog comes back with Tag
    ''' 1, each event it proposes is stored, then the class list and the schedule are reloaded.
    ''' </summary>
    Private Sub btnKiemTraLichTrong_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKiemTraLichTrong.ItemClick
        Try
            ' The focused row's ID is matched against mListSuKien; with no match, nothing is
            ' opened.
            Dim ID_lop_tc As Integer = grvSuKien.GetFocusedRowCellValue("ID")
            Dim findSK As Su_kienModel = mListSuKien.Where(Function(p) p.ID = ID_lop_tc).FirstOrDefault
            If Not IsNothing(findSK) Then

                ' The dialog is disposed by Using when the block ends, including when an exception
                ' leaves it.
                Using frm As New lorlaVia_KiemTraLichTrongTheoLopTinChi(findSK, mHoc_ky, mNam_hoc)
                frm.ShowDialog()
                ' Tag 1 is the only value treated as acceptance; closing the dialog any other way
                ' leaves the data unchanged.
                If frm.Tag = 1 Then
                    Dim mListSuKienAdd As List(Of Su_kienModel) = frm.ListSkAdd
                    If mListSuKienAdd.Count > 0 Then
                        For addSk As Integer = 0 To mListSuKienAdd.Count - 1
                            ' The count is taken again on each pass from mListSuKien for the
                            ' focused event's Ma_lop_tc, and Buoi_so becomes that count plus one;
                            ' with 4 matching events the new one gets 5.
                            Dim ltc_Time As List(Of Su_kienModel) = mListSuKien.Where(Function(p) p.Ma_lop_tc = findSK.Ma_lop_tc).ToList
                            With mListSuKienAdd(addSk)
                                .Buoi_so = ltc_Time.Count + 1
                                ' Insert's return value becomes the event ID before
                                ' ConvertToTuanInDB runs and before the event joins
                                ' mbllThoiKhoaBieu.listSuKien, so both receive the stored key.
                                .ID = mbllThoiKhoaBieu.bllSuKienTinChi.Insert(mListSuKienAdd(addSk))
                                mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(mListSuKienAdd(addSk))
                                mbllThoiKhoaBieu.listSuKien.Add(mListSuKienAdd(addSk))
                            End With
                        Next
                        ' Reloading runs once after all inserts rather than per event, and is
                        ' skipped when the dialog returned an empty list.
                        LoadLopTinChi()
                        LoadLich()
                    End If
                End If
                End Using
            End If

        Catch ex As Exception
            ' Any failure is shown as a message; events inserted before the failure stay in the
            ' database.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    ''' <summary>
    ''' Passes the in-memory event and class lists with the term and year to a report dialog; any
    ''' exception is swallowed without a message.
    ''' </summary>
    Private Sub btnKiemTraTrungLich_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKiemTraTrungLich.ItemClick
        Try
            Dim frt As New lorlaVia_ThongKeTrungSuKien(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc)
            frt.StartPosition = FormStartPosition.CenterScreen
            frt.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the event-clash report, with a different dialog receiving the same four
    ''' arguments.
    ''' </summary>
    Private Sub btnKiemTraTrungGiaoVien_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKiemTraTrungGiaoVien.ItemClick
        Try
            Dim frt As New lorlaVia_ThongKeTrungGiaoVien(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc)
            frt.StartPosition = FormStartPosition.CenterScreen
            frt.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same call shape again for the room report; any error is silently ignored.
    ''' </summary>
    Private Sub btnKiemTraTrungPhongHoc_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKiemTraTrungPhongHoc.ItemClick
        Try
            Dim frt As New lorlaVia_ThongKeTrungPhong(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc)
            frt.StartPosition = FormStartPosition.CenterScreen
            frt.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets Chon to the box's state on each source row whose ID also appears in the table built by
    ''' mdlCommon.GetFilteredGirdView from the grid; rows not in that table keep their value.
    ''' </summary>
    Private Sub chkCheckAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkCheckAll.CheckedChanged
        Try
            Dim mDataView As DataView = grvSuKien.DataSource
            Dim mDataTableShow As DataTable = mdlCommon.GetFilteredGirdView(grvSuKien).ToTable()
            For n = 0 To mDataView.Count - 1
                ' Each source row costs one Select over the shown table, so the work grows with
                ' source rows times shown rows.
                Dim drFinds As DataRow() = mDataTableShow.Select("ID = " & mDataView(n)("ID"))
                If drFinds.Length > 0 Then
                    mDataView(n)("Chon") = chkCheckAll.Checked
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Locks every checked event in the database and mirrors Locked = True into the grid's view.
    ''' </summary>
    Private Sub btnKhoaLich_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKhoaLich.ItemClick
        Try
            ' ToTable copies the view, so removing unchecked rows from the copy leaves the grid's
            ' data untouched. The loop runs backwards so that a removal does not shift the rows
            ' still to be visited.
            Dim mSelectData As DataTable = CType(grvSuKien.DataSource, DataView).ToTable
            Dim mSourceData As DataView = CType(grvSuKien.DataSource, DataView)
            For n = mSelectData.Rows.Count - 1 To 0 Step -1
                If Not mSelectData.Rows(n)("Chon") Then
                    mSelectData.Rows.Remove(mSelectData.Rows(n))
                End If
            Next
            ' The count in the confirmation is the number of checked rows; for example, 3 checked
            ' rows give "khóa lại 3 sự kiện".
            If mSelectData.Rows.Count > 0 Then
                If MessageBox.Show("Xác nhận! Bạn muốn khóa lại " & mSelectData.Rows.Count & " sự kiện đã chọn? " & "Khi đã khóa, sự kiện không được phép chỉnh sửa!", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    For Each ro As DataRow In mSelectData.Rows
                        ' One UPDATE is issued per checked row. If one fails, the rows before it
                        ' stay locked and the grid is not updated, because the Catch skips the
                        ' loop below.
                        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Locked = 1 WHERE ID = " & ro("ID"))
                    Next
                    ' The view is walked by Chon rather than by the copied IDs; both give the same
                    ' rows, since Chon has not changed since the copy.
                    For n = 0 To mSourceData.Count - 1
                        If mSourceData(n)("Chon") Then
                            mSourceData(n)("Locked") = True
                        End If
                    Next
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
    ''' Mirrors btnKhoaLich with Locked set to 0 and False, and is gated on mQuyen.Sua before any
    ''' selection work.
    ''' </summary>
    Private Sub btnMoKhoa_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMoKhoa.ItemClick
        Try
            If mQuyen.Sua = False Then
                Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim mSelectData As DataTable = CType(grvSuKien.DataSource, DataView).ToTable
            Dim mSourceData As DataView = CType(grvSuKien.DataSource, DataView)
            For n = mSelectData.Rows.Count - 1 To 0 Step -1
                If Not mSelectData.Rows(n)("Chon") Then
                    mSelectData.Rows.Remove(mSelectData.Rows(n))
                End If
            Next
            If mSelectData.Rows.Count > 0 Then
                If MessageBox.Show("Xác nhận! Bạn muốn mở khóa " & mSelectData.Rows.Count & " sự kiện đã chọn?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    For Each ro As DataRow In mSelectData.Rows
                        ' Same per-row update as locking. A failure part way leaves the earlier
                        ' rows unlocked in the database and the grid unchanged.
                        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Locked = 0 WHERE ID = " & ro("ID"))
                    Next
                    For n = 0 To mSourceData.Count - 1
                        If mSourceData(n)("Chon") Then
                            mSourceData(n)("Locked") = False
                        End If
                    Next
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
    ''' Builds a three-sheet workbook in wbBig, saves it to the chosen path and opens it. The sheets
    ''' are the grid as displayed, a raw data sheet for re-import and a column guide.
    ''' </summary>
    Private Sub btnXuatLichRaExcel_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXuatLichRaExcel.ItemClick
        Try
            Dim saveFile As New SaveFileDialog()
            saveFile.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            ' Cancelling the save dialog exits before the wait form appears.
            If saveFile.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            '' BEGIN EXPORT FILE TEMP
            Dim wbBig As New Spire.Xls.Workbook()
            wbBig.Version = CType(6, Spire.Xls.ExcelVersion)
            ' The new workbook's default sheets are cleared so that wbBig holds only the copied
            ' sheets, in pass order 0, 1, 2.
            wbBig.Worksheets.Clear()
            ' wb is reused by all three passes; each load replaces its contents before its sheets
            ' are copied into wbBig.
            Dim wb As New Spire.Xls.Workbook()
            For index = 0 To 2
                Select Case index
                    Case 0
                        ' The temporary file sits in the startup folder, named by the time to the
                        ' minute. It is deleted in the Finally even when loading fails.
                        Dim tempTemplate As String = Application.StartupPath + "\temp" + DateTime.Now.ToString("ddMMyyyyHHmm") + ".xlsx"
                        grcSuKien.ExportToXlsx(tempTemplate)
                        Try
                            wb.LoadFromFile(tempTemplate)
                        Finally
                            System.IO.File.Delete(tempTemplate)
                        End Try
                        Dim sheetTemp As Spire.Xls.Worksheet = wb.Worksheets(0)
                        sheetTemp.Name = "Giao diện xem"
                        wbBig.Worksheets.AddCopy(sheetTemp)
                    Case 1
                        Dim CellExport As New Spire.DataExport.XLS.CellExport
                        Dim WorkSheet As New Spire.DataExport.XLS.WorkSheet
                        WorkSheet.DataSource = Spire.DataExport.Common.ExportSource.DataTable

                        ' The raw sheet starts from a copy of the whole bound view and then drops
                        ' columns.
                        Dim dv As DataView = CType(grvSuKien.DataSource, DataView)
                        Dim d As DataTable = dv.ToTable()
                        Dim cotHienThi As New List(Of String)
                        For Each col As GridColumn In grvSuKien.Columns
                            If col.Visible = True Then cotHienThi.Add(col.FieldName)
                        Next
                        ' Columns are enumerated from a copy because removing from d.Columns while
                        ' iterating it would throw. A column survives if it is visible in the grid
                        ' or is ID or ID_lop_tc, both of which the import requires.
                        For Each c As DataColumn In d.Copy().Columns
                            If (cotHienThi.Contains(c.ColumnName) = False And "ID,ID_lop_tc".Split(",").Contains(c.ColumnName) = False) Then
                                d.Columns.Remove(c.ColumnName)
                            End If
                        Next

                        WorkSheet.DataTable = d
                        WorkSheet.StartDataCol = CByte(0)
                        CellExport.Sheets.Add(WorkSheet)
                        ' CellExport writes to the memory stream and wb reads it back as a
                        ' Spire.Xls workbook, so its sheet can be renamed and copied as in the
                        ' first pass.
                        Dim ms As New System.IO.MemoryStream
                        CellExport.SaveToStream(ms)
                        wb.LoadFromStream(ms)
                        For Each sheet As Spire.Xls.Worksheet In wb.Worksheets
                            sheet.Name = "Giao diện thô để Import"
                            wbBig.Worksheets.AddCopy(sheet)
                        Next
                    Case 2
                        ' The guide sheet is a two-column table of field names and descriptions
                        ' built in code, not read from the grid.
                        Dim mahd As New DataTable
                        mahd.Columns.Add("Ten_cot")
                        mahd.Columns.Add("Mo_ta")
                        mahd.Rows.Add("ID", "Là khóa duy nhất với mỗi 1 sự kiện lịch học")
                        mahd.Rows.Add("ID_lop_tc", "Là khóa duy nhất với mỗi 1 lớp tín chỉ")
                        mahd.Rows.Add("Ten_lop_tc", "Tên lớp tín chỉ, tên lớp này phải chuẩn theo danh sách lớp lớp tín chỉ")
                        mahd.Rows.Add("Ma_cb", "Mã cán bộ, mã này phải chuẩn theo danh mục giáo viên")
                        mahd.Rows.Add("So_phong", "Tên phòng học, tên phòng phải chuẩn theo danh mục phòng học")
                        mahd.Rows.Add("Tiet", "Tiết bắt đầu")
                        mahd.Rows.Add("So_tiet", "Số tiết")
                        mahd.Rows.Add("Thu", "Thứ")
                        mahd.Rows.Add("Tu_tuan", "Từ tuần")
                        mahd.Rows.Add("Den_tuan", "Đến tuần")
                        Dim CellExport As New Spire.DataExport.XLS.CellExport
                        Dim WorkSheet As New Spire.DataExport.XLS.WorkSheet
                        WorkSheet.DataSource = Spire.DataExport.Common.ExportSource.DataTable
                        WorkSheet.DataTable = mahd
                        WorkSheet.StartDataCol = CByte(0)
                        CellExport.Sheets.Add(WorkSheet)
                        Dim ms2 As New System.IO.MemoryStream
                        CellExport.SaveToStream(ms2)
                        wb.LoadFromStream(ms2)
                        For Each sheet As Spire.Xls.Worksheet In wb.Worksheets
                            sheet.Name = "Hướng dẫn sử dụng và lưu trữ"
                            wbBig.Worksheets.AddCopy(sheet)
                        Next
                End Select
            Next
            wbBig.SaveToFile(saveFile.FileName, CType(6, Spire.Xls.ExcelVersion))
            ' Process.Start with a file path opens the file in the program associated with its
            ' extension.
            System.Diagnostics.Process.Start(saveFile.FileName)
        Catch ex As Exception
            ' The wait form is closed here and again in Finally, so both the error path and the
            ' success path end with it closed.
            SplashScreenManager.CloseForm(False)
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Imports an edited schedule sheet. It validates the columns, optionally deletes the listed
    ''' classes' events, then updates or inserts one event per row and exports the rows with a
    ''' Trang_thai result column.
    ''' </summary>
    Private Sub btnCapNhatLichTuExcel_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCapNhatLichTuExcel.ItemClick
        Try
            ' Either add or edit permission is enough; only a user with neither is stopped.
            If mQuyen.Them = False And mQuyen.Sua = False Then
                Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim frm As New frmImport
            frm.ShowDialog()
            If frm.Tag Then
                Dim mDataTable As DataTable = frm.dt
                ' The file must have these nine columns; Ten_lop_tc from the guide sheet is not
                ' required. The first missing column is reported before anything is written.
                Dim ArrField As String() = "ID,ID_lop_tc,Ma_cb,So_phong,Thu,Tiet,So_tiet,Tu_tuan,Den_tuan".Split(",")
                For find = 0 To ArrField.Length - 1
                    If Not mDataTable.Columns.Contains(ArrField(find)) Then
                        Thongbao("Dữ liệu không hợp lệ, thiếu cột: " & ArrField(find), MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                Next
                Dim FRMchonXoaHayUpdate As New lorlaVia_LuaChonPhuongAnUpdateLich()
                FRMchonXoaHayUpdate.StartPosition = FormStartPosition.CenterScreen
                FRMchonXoaHayUpdate.ShowDialog()
                ' Tag 1 means an option was confirmed. The chosen radio button decides whether
                ' classes are cleared first and whether unmatched IDs are inserted.
                If FRMchonXoaHayUpdate.Tag = 1 Then
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                    SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                    If Not mDataTable.Columns.Contains("Trang_thai") Then
                        mDataTable.Columns.Add("Trang_thai")
                    End If

                    ' Distinct ID_lop_tc values from the file, used only by the delete option.
                    Dim dataIdLopTC As DataTable = mDataTable.DefaultView.ToTable(True, "ID_lop_tc")
                    ' Codes and room numbers are trimmed in SQL so that they match file values
                    ' without padding spaces. Both tables are loaded once and serve all rows.
                    Dim dataCanBo As DataTable = Connect.SelectTable("SELECT ID_cb, LTRIM(RTRIM(Ma_cb)) AS Ma_cb FROM PLAN_GiaoVien", False, 300)
                    Dim dataPhongHoc As DataTable = Connect.SelectTable("SELECT ID_phong, LTRIM(RTRIM(So_phong)) AS So_phong FROM dmPhongHoc", False, 300)
                    If FRMchonXoaHayUpdate.rdXoaDiUplaiHet.Checked Then
                        For re As Integer = 0 To dataIdLopTC.Rows.Count - 1
                            SplashScreenManager.Default.SetWaitFormDescription("Xóa: " & re + 1 & " / " & dataIdLopTC.Rows.Count & " lớp")
                            Dim idLopTcXoa As Integer
                            ' Values that do not parse as integers are skipped, so no DELETE is
                            ' sent for them.
                            If Integer.TryParse(dataIdLopTC.Rows(re)("ID_lop_tc").ToString(), idLopTcXoa) Then
                                Connect.Execute("DELETE PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & idLopTcXoa)
                            End If
                        Next
                    End If
                    For i = 0 To mDataTable.Rows.Count - 1
                        SplashScreenManager.Default.SetWaitFormDescription("Đang nạp sự kiện: " & i + 1 & " / " & mDataTable.Rows.Count)
                        Dim row As DataRow = mDataTable.Rows(i)
                        'KIỂM TRA THEO ID SỰ KIỆN TỒN TẠI
                        Try
                            ''PHẦN BUSSLINES
                            Dim SuKien As New Su_kienModel
                            ' The defaults below stand for empty or unmatched cells: no teacher
                            ' and no room are 0, Thu and Tiet are -1, and counts and weeks are 0.
                            SuKien.ID = row("ID")
                            SuKien.ID_lop_tc = row("ID_lop_tc")
                            SuKien.ID_cb = 0
                            SuKien.ID_phong = 0
                            SuKien.Thu = -1
                            SuKien.Tiet = -1
                            SuKien.So_tiet = 0
                            SuKien.Tu_tuan = 0
                            SuKien.Den_tuan = 0
                            ''END BUSSINES
                            Dim FindCanBo As DataRow()
                            Dim FindPhongHoc As DataRow()
                            If row("Ma_cb").ToString() <> "" Then
                                ' Single quotes are doubled for the DataTable filter syntax, and
                                ' only the first match is used.
                                FindCanBo = dataCanBo.Select("Convert(Ma_cb, 'System.String') = '" & row("Ma_cb").ToString().Replace("'", "''") & "'")
                                If FindCanBo.Count > 0 Then
                                    SuKien.ID_cb = FindCanBo(0)("ID_cb")
                                End If
                            End If
                            If row("So_phong").ToString() <> "" Then
                                FindPhongHoc = dataPhongHoc.Select("Convert(So_phong, 'System.String') = '" & row("So_phong").ToString().Replace("'", "''") & "'")
                                If FindPhongHoc.Count > 0 Then
                                    SuKien.ID_phong = FindPhongHoc(0)("ID_phong")
                                End If
                            End If
                            ' CN gives 6, and a number n gives n - 2, so "2" gives 0 and "7" gives
                            ' 5; any other text keeps -1.
                            If Not String.IsNullOrEmpty(row("Thu").ToString) Then
                                If row("Thu").ToString.ToUpper = "CN" Then
                                    SuKien.Thu = 6
                                End If
                                If IsNumeric(row("Thu").ToString) Then
                                    SuKien.Thu = CInt(row("Thu").ToString) - 2
                                End If
                            End If
                            If Not String.IsNullOrEmpty(row("Tiet").ToString) Then
                                ' Only the part before the first "-" counts: "1-3" gives 0 and "4"
                                ' gives 3. A non-numeric start throws and marks the row with an
                                ' error.
                                Dim tietArr As String() = row("Tiet").ToString.Split("-")
                                If tietArr.Length > 0 Then
                                    SuKien.Tiet = CType(tietArr(0).ToString, Integer) - 1
                                End If
                            End If
                            ' Non-numeric So_tiet, Tu_tuan and Den_tuan cells leave their 0
                            ' default.
                            If IsNumeric(row("So_tiet").ToString) Then
                                SuKien.So_tiet = row("So_tiet").ToString
                            End If
                            If IsNumeric(row("Tu_tuan").ToString) Then
                                SuKien.Tu_tuan = row("Tu_tuan").ToString
                            End If
                            If IsNumeric(row("Den_tuan").ToString) Then
                                SuKien.Den_tuan = row("Den_tuan").ToString
                            End If


                            ' The UPDATE branch keys on the sheet's ID and changes only teacher,
                            ' room, periods, day and weeks; the row's ID_lop_tc is used only by
                            ' the insert branch.
                            Dim txtQ As String = " IF EXISTS(SELECT ID FROM PLAN_SukiensTinChi_TC WHERE ID = " & SuKien.ID & " ) " & 'KIỂM TRA TỒN TẠI ID BẢNG LỊCH
                                           " BEGIN " & 'thì làm trên bảng lịch (!!!KHÔNG SỬ DỤNG XÓA INSERT LẠI VÌ KHÔNG NÊN THAY ĐỔI ID)
                                           "     UPDATE PLAN_SukiensTinChi_TC" &
                                           " SET ID_cb = '" & SuKien.ID_cb & "'" & _
                                           " , ID_phong = " & SuKien.ID_phong & "" & _
                                           " , Tiet = " & SuKien.Tiet & "" & _
                                           " ,So_tiet = " & SuKien.So_tiet & " " & _
                                           " ,Thu = " & SuKien.Thu & " " & _
                                           " ,Tu_tuan = " & SuKien.Tu_tuan & "" & _
                                           " ,Den_tuan = " & SuKien.Den_tuan & " " & _
                                           " WHERE ID = " & SuKien.ID & _
                                           " END "

                            'Nếu nó không tồn tại sự kiện đó: (Xử lý trong trường hợp update đè và insert lại)
                            If FRMchonXoaHayUpdate.rdUpdateDaCoChuCoThiInsert.Checked Or FRMchonXoaHayUpdate.rdXoaDiUplaiHet.Checked Then
                                ' The ELSE insert is appended only for the update-or-insert and
                                ' delete-then-reload options. With the update-only choice, a row
                                ' whose ID is not found changes nothing yet is still marked
                                ' successful. Inserted rows get fixed Da_xep_lich 1, Loai_tiet 0
                                ' and Ca_hoc -1, and take no ID from the sheet; after the delete
                                ' option, rows of deleted classes reach this branch.
                                txtQ += " ELSE " & _
                                     " BEGIN " & _
                                     "     SET IDENTITY_INSERT PLAN_SukiensTinChi_TC OFF " & _
                                     "     INSERT INTO PLAN_SukiensTinChi_TC " & _
                                     "     (ID_lop_tc,Thu,Tiet,ID_phong,So_tiet,Da_xep_lich,ID_cb,Loai_tiet,Tu_tuan,Den_tuan,Ca_hoc) " & _
                                     "     VALUES " & _
                                     "     (" & SuKien.ID_lop_tc & " ," & SuKien.Thu & " ," & SuKien.Tiet & " ," & SuKien.ID_phong & "," & SuKien.So_tiet & " ,1,'" & SuKien.ID_cb & "',0," & SuKien.Tu_tuan & " ," & SuKien.Den_tuan & " ,-1)" & _
                                     "     SET IDENTITY_INSERT PLAN_SukiensTinChi_TC ON " & _
                                     " END"
                            End If

                            ' Each row runs in its own Try, so a failing row records its message
                            ' in Trang_thai and the loop goes on to the next row.
                            Connect.Execute(txtQ)
                            row("Trang_thai") = "Thành công"
                        Catch ex As Exception
                            row("Trang_thai") = "Lỗi: " & ex.Message
                        End Try

                    Next
                    MessageBox.Show("Hoàn thành!")
                    ' The export includes Trang_thai, so the user can see which rows failed.
                    ExportDataTableToExcel(mDataTable)
                End If
            End If
        Catch ex As Exception
            SplashScreenManager.CloseForm(False)
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

End Class
