' Lets users edit exam-candidate rows in a grid and print exam-paper status confirmation sheets.
' ShowingEditor records the focused cell's value in previousCellValue before an edit starts.
' CellValueChanged then asks the user to confirm. It either writes the one changed column to
' MARK_TochucThiChiTiet_TC for that row's ID_ds_thi, or writes previousCellValue back into the
' cell. The shared isUpdatingCellValue flag keeps that write-back from being handled as a new
' edit. The print button collects the checked exams, and their checked rooms when only one exam is
' checked. It fills in duration and class data for each room before handing the table to the
' report.
Imports ESS.Business
Imports ESS.Objects
Imports ESSConnect.Connect
Imports DevExpress.Utils
Imports DevExpress.XtraRichEdit
Imports TorvoLor
Imports DevExpress.XtraSplashScreen
Imports System.ComponentModel
Imports System.Globalization
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class lorlaVia_ToChucThiDanhSach
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs after each committed cell edit and relies on previousCellValue captured by
    ''' grvDanhSachChiTiet_ShowingEditor for the same edit. Every branch also requires
    ''' isUpdatingCellValue to be False. A revert calls SetRowCellValue, which raises this event
    ''' again, and the nested call must skip all branches instead of prompting a second time.
    ''' </summary>
    Private Sub grvDanhSachChiTiet_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvDanhSachChiTiet.CellValueChanged
        Try
            ' The guard checks the focused row, but everything after it works on e.RowHandle, the
            ' row that was actually edited.
            If IsNothing(grvDanhSachChiTiet.GetFocusedDataRow) Then Return
            Dim rowHandle As Integer = e.RowHandle
            Dim fieldName As String = e.Column.FieldName
            ' The integer key is concatenated into each WHERE clause, while the new cell values go
            ' through SqlParameters. A non-numeric key throws here and lands in the Catch below.
            Dim ID_ds_thi As Integer = grvDanhSachChiTiet.GetDataRow(rowHandle)("ID_ds_thi")
            ' Each editable column follows the same pattern: confirm, write only that column for
            ' this ID_ds_thi, or restore previousCellValue if the user answers No (or, for the
            ' candidate type, clears the cell).
            If e.Column.FieldName = "Ghi_chu_thi" And isUpdatingCellValue = False Then
                Dim tra As DialogResult = MessageBox.Show("Xác nhận cập nhật ghi chú thi cho thí sinh này ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If tra = DialogResult.Yes Then
                    ' The data row already holds the new value. A DBNull becomes an empty string
                    ' through ToString, so an emptied note is saved as an empty string, not as
                    ' null.
                    Dim Ghi_chu_thi As String = grvDanhSachChiTiet.GetDataRow(rowHandle)("Ghi_chu_thi").ToString
                    Dim arg(0) As SqlClient.SqlParameter
                    arg(0) = New SqlClient.SqlParameter("@Ghi_chu_thi", Ghi_chu_thi)
                    ESSConnect.Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET Ghi_chu_thi = @Ghi_chu_thi WHERE ID_ds_thi = " & ID_ds_thi, arg)
                Else
                    ' Setting the flag first makes the CellValueChanged raised by this
                    ' SetRowCellValue fall through every branch. Clearing it afterwards re-enables
                    ' handling for the next user edit.
                    isUpdatingCellValue = True
                    grvDanhSachChiTiet.SetRowCellValue(rowHandle, fieldName, previousCellValue)
                    isUpdatingCellValue = False
                End If
            End If
            If e.Column.FieldName = "So_bao_danh" And isUpdatingCellValue = False Then
                Dim tra As DialogResult = MessageBox.Show("Xác nhận cập nhật số báo danh cho thí sinh này ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If tra = DialogResult.Yes Then
                    Dim So_bao_danh As String = grvDanhSachChiTiet.GetDataRow(rowHandle)("So_bao_danh").ToString
                    Dim arg(0) As SqlClient.SqlParameter
                    arg(0) = New SqlClient.SqlParameter("@So_bao_danh", So_bao_danh)
                    ESSConnect.Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET So_bao_danh = @So_bao_danh WHERE ID_ds_thi = " & ID_ds_thi, arg)
                Else
                    isUpdatingCellValue = True
                    grvDanhSachChiTiet.SetRowCellValue(rowHandle, fieldName, previousCellValue)
                    isUpdatingCellValue = False
                End If
            End If
            If e.Column.FieldName = "ID_loai_doi_tuong_thi" And isUpdatingCellValue = False Then
                Dim tra As DialogResult = MessageBox.Show("Xác nhận cập nhật đối tượng thi cho thí sinh này ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                ' Only a numeric type id is saved. Answering Yes with a cleared or non-numeric
                ' value falls into Else and restores the old value, as does answering No.
                If tra = DialogResult.Yes AndAlso IsNumeric(grvDanhSachChiTiet.GetDataRow(rowHandle)("ID_loai_doi_tuong_thi").ToString) Then
                    ' The string is converted implicitly to Integer, so the SQL parameter is sent
                    ' as a number rather than text.
                    Dim ID_loai_doi_tuong_thi As Integer = grvDanhSachChiTiet.GetDataRow(rowHandle)("ID_loai_doi_tuong_thi").ToString
                    Dim arg(0) As SqlClient.SqlParameter
                    arg(0) = New SqlClient.SqlParameter("@ID_loai_doi_tuong_thi", ID_loai_doi_tuong_thi)
                    ESSConnect.Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET ID_loai_doi_tuong_thi = @ID_loai_doi_tuong_thi WHERE ID_ds_thi = " & ID_ds_thi, arg)
                Else
                    isUpdatingCellValue = True
                    grvDanhSachChiTiet.SetRowCellValue(rowHandle, fieldName, previousCellValue)
                    isUpdatingCellValue = False
                End If
            End If
            ' For the term, year and period columns, a numeric value (for the year also a school
            ' year such as 2024-2025) is written, an empty value clears the column to null, and
            ' anything else is reverted.
            If e.Column.FieldName = "Hoc_ky_diem" And isUpdatingCellValue = False Then
                ' Reading the value as a string lets one variable serve both the numeric test and
                ' the empty test. DBNull turns into "" and so takes the clearing path.
                Dim Hoc_ky_diem As String = grvDanhSachChiTiet.GetDataRow(rowHandle)("Hoc_ky_diem").ToString
                ' For example, "2" passes, and a Yes saves it and returns. A No falls through, and
                ' because "2" is not empty it skips the clearing prompt and reaches the revert at
                ' the end of the block.
                If IsNumeric(Hoc_ky_diem) = True Then
                    Dim tra As DialogResult = MessageBox.Show("Xác nhận cập nhật học kỳ điểm cho thí sinh này ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If tra = DialogResult.Yes Then
                        Dim arg(0) As SqlClient.SqlParameter
                        arg(0) = New SqlClient.SqlParameter("@Hoc_ky_diem", Hoc_ky_diem)
                        ESSConnect.Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET Hoc_ky_diem = @Hoc_ky_diem WHERE ID_ds_thi = " & ID_ds_thi, arg)
                        ' Without this Return, execution would continue to the revert below and
                        ' put back the old value that was just saved.
                        Return
                    End If
                End If
                ' Reached both when the cell was emptied and when a numeric value was declined.
                ' Only the empty case prompts here, and it writes SQL null directly without a
                ' parameter.
                If String.IsNullOrEmpty(Hoc_ky_diem) Then
                    Dim tra As DialogResult = MessageBox.Show("Xác nhận xóa học kỳ điểm cho thí sinh này ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If tra = DialogResult.Yes Then
                        ESSConnect.Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET Hoc_ky_diem = null WHERE ID_ds_thi = " & ID_ds_thi)
                        Return
                    End If
                End If
                ' Reached for any value that is neither numeric nor empty, such as "abc", and
                ' whenever the user answered No to either prompt.
                isUpdatingCellValue = True
                grvDanhSachChiTiet.SetRowCellValue(rowHandle, fieldName, previousCellValue)
                isUpdatingCellValue = False
            End If
            If e.Column.FieldName = "Nam_hoc_diem" And isUpdatingCellValue = False Then
                Dim Nam_hoc_diem As String = grvDanhSachChiTiet.GetDataRow(rowHandle)("Nam_hoc_diem").ToString
                ' A plain year such as "2024" already passes IsNumeric. Any other text is offered
                ' for saving only if IsNienKhoa accepts it.
                If IsNumeric(Nam_hoc_diem) OrElse IsNienKhoa(Nam_hoc_diem) Then
                    Dim tra As DialogResult = MessageBox.Show("Xác nhận cập nhật năm học điểm cho thí sinh này ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If tra = DialogResult.Yes Then
                        Dim arg(0) As SqlClient.SqlParameter
                        arg(0) = New SqlClient.SqlParameter("@Nam_hoc_diem", Nam_hoc_diem)
                        ESSConnect.Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET Nam_hoc_diem = @Nam_hoc_diem WHERE ID_ds_thi = " & ID_ds_thi, arg)
                        Return
                    End If
                End If
                If String.IsNullOrEmpty(Nam_hoc_diem) Then
                    Dim tra As DialogResult = MessageBox.Show("Xác nhận xóa năm học điểm cho thí sinh này ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If tra = DialogResult.Yes Then
                        ESSConnect.Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET Nam_hoc_diem = null WHERE ID_ds_thi = " & ID_ds_thi)
                        Return
                    End If
                End If
                isUpdatingCellValue = True
                grvDanhSachChiTiet.SetRowCellValue(rowHandle, fieldName, previousCellValue)
                isUpdatingCellValue = False
            End If
            If e.Column.FieldName = "Dot_hoc_diem" And isUpdatingCellValue = False Then
                Dim Dot_hoc_diem As String = grvDanhSachChiTiet.GetDataRow(rowHandle)("Dot_hoc_diem").ToString
                If IsNumeric(Dot_hoc_diem) = True Then
                    Dim tra As DialogResult = MessageBox.Show("Xác nhận cập nhật đợt học điểm cho thí sinh này ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If tra = DialogResult.Yes Then
                        Dim arg(0) As SqlClient.SqlParameter
                        arg(0) = New SqlClient.SqlParameter("@Dot_hoc_diem", Dot_hoc_diem)
                        ESSConnect.Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET Dot_hoc_diem = @Dot_hoc_diem WHERE ID_ds_thi = " & ID_ds_thi, arg)
                        Return
                    End If
                End If
                If String.IsNullOrEmpty(Dot_hoc_diem) Then
                    Dim tra As DialogResult = MessageBox.Show("Xác nhận xóa đợt học điểm cho thí sinh này ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If tra = DialogResult.Yes Then
                        ESSConnect.Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET Dot_hoc_diem = null WHERE ID_ds_thi = " & ID_ds_thi)
                        Return
                    End If
                End If
                isUpdatingCellValue = True
                grvDanhSachChiTiet.SetRowCellValue(rowHandle, fieldName, previousCellValue)
                isUpdatingCellValue = False
            End If
        Catch ex As Exception
            ' On an error, such as a failed UPDATE, only the message is shown. The grid keeps the
            ' edited value because no revert is done on this path.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' ShowingEditor fires before the editor opens, so GetFocusedValue still returns the pre-edit
    ''' value. Every revert in CellValueChanged restores the value the cell had when editing began.
    ''' </summary>
    Private Sub grvDanhSachChiTiet_ShowingEditor(sender As Object, e As CancelEventArgs) Handles grvDanhSachChiTiet.ShowingEditor
        Dim view As GridView = CType(sender, GridView)
        previousCellValue = view.GetFocusedValue()
    End Sub

    ''' <summary>
    ''' Each change of the faculty lookup reloads the subject list through LoadDanhSachMon.
    ''' </summary>
    Private Sub luKhoa_EditValueChanged(sender As Object, e As EventArgs) Handles luKhoa.EditValueChanged
        LoadDanhSachMon()
    End Sub

    ''' <summary>
    ''' In design mode the report designer opens with a report built on Nothing instead of data, and
    ''' nothing is printed.
    ''' </summary>
    Private Sub btnInMauXacNhanDe_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnInMauXacNhanDe.ItemClick
        Try
            If gAllowDesign Then
                DesignXtraReport(New rptPhieuXacNhanHienTrangDeThi(Nothing))
                Return
            End If
            ' Only rows checked in the exam grid are used. If none are checked, the user gets a
            ' message and no query runs.
            Dim mDTSelect As DataTable = GetChonGirdView(grvDanhSach)
            If mDTSelect.Rows.Count > 0 Then
                'ShowWaitForm
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                Dim ListPhongHoc As String = ""
                ' The room filter applies only when exactly one exam is checked. CloseEditor first
                ' commits any pending checkbox edit in the room grid so it is counted. With
                ' several exams checked, every room of those exams is printed.
                If mDTSelect.Rows.Count = 1 Then
                    grvDanhSachPhong.CloseEditor()
                    ListPhongHoc = GetTableList(GetChonGirdView(grvDanhSachPhong), "ID_phong_thi")
                End If

                ' Returns one row per exam room. The literal columns Tieu_de_phong,
                ' Thoi_gian_lam_bai, Ten_lop and Khoa_hoc are placeholders that the loop below
                ' fills in. The start time comes from the first period and the end time from the
                ' last one: Tu_tiet 3 with So_tiet 2 looks up period 4. So_luong counts the
                ' candidates in each room, and the cast 300 sets the cache expiry.
                Dim mDT As DataTable = SelectTable(String.Format("SELECT a.ID_mon, b.ID_phong_thi, d.So_phong, c.Ten_mon, b.Ngay_thi, tg.Gio_bat_dau_code, dg.Gio_ket_thuc_code, 
a.Lan_thi, a.Hoc_ky, a.Nam_hoc, b.Gio_thi, ct.So_luong, '' Tieu_de_phong, 0 Thoi_gian_lam_bai, '' Ten_lop, '' Khoa_hoc 
FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN 
dmMonHoc c ON a.ID_mon = c.ID_mon JOIN 
dmPhongHoc d ON b.ID_phong = d.ID_phong LEFT JOIN 
dmGioThi tg ON tg.Tiet = a.Tu_tiet LEFT JOIN 
dmGioThi dg ON dg.Tiet = (a.Tu_tiet + a.So_tiet -1) AND a.Tu_tiet > -1 LEFT JOIN 
( 
  SELECT COUNT(*) AS So_luong, ID_phong_thi FROM MARK_TochucThiChiTiet_TC 
  GROUP BY ID_phong_thi 
) ct ON ct.ID_phong_thi = b.ID_phong_thi 
WHERE a.ID_thi IN ({0}) " & IIf(ListPhongHoc <> "", " AND b.ID_phong_thi IN (" & ListPhongHoc & ")", "") & vbNewLine & "ORDER BY a.Ngay_thi, a.ID_mon", GetTableList(mDTSelect, "ID_thi")), False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
                ' Class name and cohort of every candidate in the checked exams are loaded in one
                ' query. They are then filtered per room in memory, instead of running one query
                ' per room.
                Dim mDTChitiet As DataTable = SelectTable(String.Format("SELECT c.Ten_lop, c.Khoa_hoc, a.ID_phong_thi FROM MARK_TochucThiChiTiet_TC a JOIN 
STU_DanhSach b ON a.ID_sv = b.ID_sv JOIN 
STU_Lop c ON b.ID_lop = c.ID_lop JOIN 
MARK_ToChucThiPhong_TC d ON a.ID_phong_thi = d.ID_phong_thi
WHERE d.ID_thi_main IN ({0})", GetTableList(mDTSelect, "ID_thi")), False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))

                For Each r As DataRow In mDT.Rows
                    r("Tieu_de_phong") = String.Format("XÁC NHẬN HIỆN TRẠNG ĐỀ THI [{0}]", r("So_phong").ToString)

                    ' Duration is computed only when the date is valid and both time codes are
                    ' numeric and positive. Otherwise Thoi_gian_lam_bai keeps the 0 from the
                    ' query.
                    If IsDate(r("Ngay_thi").ToString) And IsNumeric(r("Gio_bat_dau_code").ToString) And IsNumeric(r("Gio_ket_thuc_code").ToString) Then
                        If r("Gio_bat_dau_code") > 0 And r("Gio_ket_thuc_code") > 0 Then
                            Dim Ngay_thi As String = CDate(r("Ngay_thi").ToString).ToString("yyyyMMdd")
                            ' The time code is appended to the yyyyMMdd date and parsed as HHmmss,
                            ' so it must be exactly six digits. For example, 093000 and 113000
                            ' give 09:30 and 11:30, which is 120 minutes. Any other length makes
                            ' ParseExact throw, and the Catch stops the whole print.
                            Dim ThoigianBD As DateTime = DateTime.ParseExact($"{Ngay_thi}{r("Gio_bat_dau_code")}", "yyyyMMddHHmmss", CultureInfo.InvariantCulture)
                            Dim ThoigianKT As DateTime = DateTime.ParseExact($"{Ngay_thi}{r("Gio_ket_thuc_code")}", "yyyyMMddHHmmss", CultureInfo.InvariantCulture)
                            Dim Thoigian As Integer = CInt((ThoigianKT - ThoigianBD).TotalMinutes)
                            r("Thoi_gian_lam_bai") = Thoigian
                        End If
                    End If

                    ' The rows of the class-detail table for this room are selected. Their class
                    ' names and cohorts are then joined into single list values for the report.
                    Dim mDTMaster As DataTable = SelectToTable(mDTChitiet, "ID_phong_thi = " & r("ID_phong_thi"))
                    If mDTMaster.Rows.Count > 0 Then
                        r("Ten_lop") = GetTableList(mDTMaster, "Ten_lop")
                        r("Khoa_hoc") = GetTableList(mDTMaster, "Khoa_hoc")
                    End If
                Next
                'CloseWaitForm
                SplashScreenManager.CloseForm(False)

                Dim rpt As New rptPhieuXacNhanHienTrangDeThi(mDT)
                PrintXtraReport(rpt)
            Else
                Thongbao("Bạn chưa chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Closing again here removes the wait form when an exception skipped the close in the
            ' normal path.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

End Class
