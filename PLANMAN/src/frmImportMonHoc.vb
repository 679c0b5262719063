' Imports subjects from an Excel sheet into dmMonHoc and builds a blank template workbook for that
' import. Loading a file fills the combo box with sheet names from the shared workbook field.
' Picking a sheet copies it into the shared DataTable dt and warns about missing key columns. The
' sync button then walks dt row by row, inserting or updating subjects matched on Ky_hieu and
' resolving lookup codes against tables read once up front; failed rows collect a message in
' Ma_loi and are exported to Excel. The handlers must run in that order: load, select, then sync.
Imports System.Data.OleDb
Imports Spire.Xls
Imports ESS.Objects
Imports ESS.Bussines
Imports ESSConnect

Public Class frmImportMonHoc

    ''' <summary>
    ''' Path of the last chosen workbook, empty until a file is picked. It is assigned before
    ''' LoadFromFile, so it stays set even when loading fails, and the sheet handler only checks it
    ''' is non-blank.
    ''' </summary>
    Dim xlsFileName As String = ""
    ''' <summary>
    ''' Rows of the selected sheet, read by the sync handler. Before any sheet is chosen it has no
    ''' columns, so sync only adds Ma_loi, loops zero times and reports success.
    ''' </summary>
    Public dt As New DataTable
    ''' <summary>
    ''' One workbook instance, reloaded by each file pick and read by the sheet selection handler.
    ''' </summary>
    Dim workbook As New Workbook
    Dim objMonHoc_bll As New MonHoc_Bussines
    ''' <summary>
    ''' Shows the open dialog; on OK, loads the file and lists its sheet names. Any load error is
    ''' shown as a message, and Finally restores the cursor on both paths.
    ''' </summary>
    Private Sub btnImport_Click(sender As System.Object, e As EventArgs) Handles btnImport.Click
        With dlgOpenFile
            .InitialDirectory = Application.StartupPath
            ' FilterIndex 1 makes the .xls filter the default.
            .Filter = "Tệp Excel Cũ (*.xls)|*.xls|Tệp Excel Mới (*.xlsx)|*.xlsx"
            .FilterIndex = 1
        End With
        If (dlgOpenFile.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Me.Cursor = Cursors.WaitCursor
            Try
            xlsFileName = dlgOpenFile.FileName
            workbook.LoadFromFile(xlsFileName)
            ' Clearing first drops the sheet names of a previously loaded file.
            cmbChonFile.Items.Clear()
            Dim j As Integer
            For j = 0 To workbook.Worksheets.Count - 1
                cmbChonFile.Items.Add(workbook.Worksheets.Item(j).Name)
            Next
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Finally
            Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Exports the chosen sheet into dt. Only the header names matter downstream, and they must
    ''' match the names the sync handler reads, such as those in the template.
    ''' </summary>
    Private Sub cmbChonFile_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbChonFile.SelectedIndexChanged
        If cmbChonFile.SelectedIndex >= 0 Then
            Me.Cursor = Cursors.WaitCursor
            If xlsFileName.Trim <> "" Then
                Try
                    ' dt is reset first. If the export throws, dt stays empty and the error
                    ' message is shown to the user.
                    dt = New DataTable
                    Dim s As Worksheet
                    ' SelectedItem is the sheet name added at load time, so the lookup is by name.
                    s = workbook.Worksheets.Item(cmbChonFile.SelectedItem)
                    dt = CType(s, Worksheet).ExportDataTable
                    ' A missing-column warning does not block sync. If a required column is
                    ' absent, each row fails in the sync loop on the dr(...) lookup and is
                    ' reported through Ma_loi instead.
                    If Check_file_excel() <> "" Then
                        Thongbao(Check_file_excel, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                Catch ex As Exception
                    Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End Try
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Syncs every row of dt into dmMonHoc and collects failed rows. A per-row Try lets one bad row
    ''' be recorded without stopping the rest.
    ''' </summary>
    Private Sub btnDong_bo_Click(sender As Object, e As EventArgs) Handles btnDong_bo.Click
        Try
            ' Ma_loi must exist before Clone so dt_loi has the column too. The guard lets sync run
            ' again on the same dt without a duplicate-column error.
            If Not dt.Columns.Contains("Ma_loi") Then
                dt.Columns.Add("Ma_loi")
            End If
            ' Clone copies only the schema; dt_loi starts with zero rows.
            Dim dt_loi As DataTable = dt.Clone
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption("Loading ...")

            ' Lookup tables are loaded once, and all code matching below runs in memory with
            ' DataTable.Select.
            Dim dttc As DataTable = Connect.SelectTable("SELECT * FROM Mark_TinhChatMon")
            Dim dths As DataTable = Connect.SelectTable("SELECT * FROM dmHinhThucThi")
            Dim dtbm As DataTable = Connect.SelectTable("SELECT * FROM dbo.dmBoMon")
            Dim dtmh As DataTable = ESSConnect.Connect.SelectTable("SELECT ID_mon, Ky_hieu, Ten_mon FROM dbo.dmMonHoc")

            For i = 0 To dt.Rows.Count - 1
                Dim dr = dt.Rows(i)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Tiến trình " & CStr(i + 1) & " / " & CStr(dt.Rows.Count))
                Try
                    ' A blank or DBNull Ky_hieu gives "" here and goes to the error branch. The
                    ' template's hint row has Ky_hieu filled, so it is processed like data unless
                    ' removed.
                    If Not String.IsNullOrEmpty(dr("Ky_hieu").ToString()) Then
                        ' Zero matches inserts a new subject, one match updates it, and two or
                        ' more mark the row as an error. dtmh is read once before the loop, and
                        ' subjects inserted here are added to it so a Ky_hieu repeated later
                        ' in the sheet updates that subject.
                        Dim drArr = dtmh.Select("Ky_hieu = '" & FilterText(dr("Ky_hieu").ToString()) & "'")
                        ' The object is only filled and saved in the insert branch.
                        Dim objESSMonHoc As New ESSMonHoc
                        If drArr.Length = 0 Then
                            objESSMonHoc.Ky_hieu = dr("Ky_hieu").ToString()
                            objESSMonHoc.Ten_viet_tat = dr("Ten_viet_tat").ToString()
                            objESSMonHoc.Ten_mon = dr("Ten_mon").ToString()
                            ' Numeric fields are set only when the cell passes IsNumeric; other
                            ' values leave the property unset, with no error recorded.
                            If IsNumeric(dr("So_tin_chi").ToString()) Then objESSMonHoc.So_tin_chi = CDbl(dr("So_tin_chi").ToString())
                            If IsNumeric(dr("Ly_thuyet").ToString()) Then objESSMonHoc.Ly_thuyet = CDbl(dr("Ly_thuyet").ToString())
                            If IsNumeric(dr("Thuc_hanh").ToString()) Then objESSMonHoc.Thuc_hanh = CDbl(dr("Thuc_hanh").ToString())
                            If IsNumeric(dr("Tu_hoc").ToString()) Then objESSMonHoc.Tu_hoc = CDbl(dr("Tu_hoc").ToString())
                            If IsNumeric(dr("Huong_dan_hoc_tap").ToString()) Then objESSMonHoc.Huong_dan_hoc_tap = CDbl(dr("Huong_dan_hoc_tap").ToString())
                            If IsNumeric(dr("Thuc_tap").ToString()) Then objESSMonHoc.Thuc_tap = CDbl(dr("Thuc_tap").ToString())

                            ' A lookup code sets an ID only on exactly one match. Zero or several
                            ' matches leave the field unset and do not flag the row.
                            If Not String.IsNullOrEmpty(dr("Ky_hieu_tinh_chat_mon").ToString()) Then
                                Dim tinhchatmon = dttc.Select("Ky_hieu = '" & FilterText(dr("Ky_hieu_tinh_chat_mon").ToString()) & "'")
                                If tinhchatmon.Length = 1 Then objESSMonHoc.Tinh_chat_mon = CInt(tinhchatmon(0).Item("ID"))
                            End If
                            If Not String.IsNullOrEmpty(dr("Ky_hieu_bo_mon").ToString()) Then
                                Dim boMon = dtbm.Select("Ma_bo_mon = '" & FilterText(dr("Ky_hieu_bo_mon").ToString()) & "'")
                                If boMon.Length = 1 Then objESSMonHoc.ID_bm = CInt(boMon(0).Item("ID_bm"))
                            End If
                            If Not String.IsNullOrEmpty(dr("Ky_hieu_hinh_thuc_thi").ToString()) Then
                                Dim hinhThucThi = dths.Select("Ky_hieu = '" & FilterText(dr("Ky_hieu_hinh_thuc_thi").ToString()) & "'")
                                If hinhThucThi.Length = 1 Then objESSMonHoc.ID_hinh_thuc_thi = CInt(hinhThucThi(0).Item("ID_hinh_thuc"))
                            End If
                            If Not String.IsNullOrEmpty(dr("Ky_hieu_hinh_thuc_thi_khac").ToString()) Then
                                Dim hinhThucThiKhac = dths.Select("Ky_hieu = '" & FilterText(dr("Ky_hieu_hinh_thuc_thi_khac").ToString()) & "'")
                                If hinhThucThiKhac.Length = 1 Then objESSMonHoc.ID_hinh_thuc_thi_khac = CInt(hinhThucThiKhac(0).Item("ID_hinh_thuc"))
                            End If
                            ' Insert goes through the business layer, unlike updates, which run
                            ' direct SQL.
                            objMonHoc_bll.ThemMoi_ESSMonHoc_TinhChatMon(objESSMonHoc)
                            ' Re-reads the new subject by Ky_hieu with a parameter so dtmh now
                            ' holds its ID_mon for later rows.
                            dtmh.Merge(ESSConnect.Connect.SelectTable("SELECT ID_mon, Ky_hieu, Ten_mon FROM dbo.dmMonHoc WHERE Ky_hieu = @Ky_hieu", {New SqlClient.SqlParameter("@Ky_hieu", objESSMonHoc.Ky_hieu)}))
                        ElseIf drArr.Length = 1 Then
                            ' Each field gets its own UPDATE and runs only when the cell is filled
                            ' (text) or numeric, so blank cells keep the stored value. For
                            ' example, a row with empty Ten_mon and So_tin_chi 3 only sets
                            ' So_hoc_trinh to 3.
                            Dim id_mon As Integer = CInt(drArr(0).Item("ID_mon"))
                            If Not String.IsNullOrEmpty(dr("Ten_mon").ToString()) Then
                                ' Doubling apostrophes keeps the name inside the N'' literal; the
                                ' N prefix keeps Vietnamese text as Unicode.
                                Connect.Execute("UPDATE dmMonHoc SET Ten_mon = N'" & dr("Ten_mon").ToString().Replace("'", "''") & "' WHERE ID_mon = " & id_mon)
                            End If
                            If IsNumeric(dr("So_tin_chi").ToString()) Then
                                ' The sheet column So_tin_chi is written to the database column
                                ' So_hoc_trinh.
                                Connect.Execute("UPDATE dmMonHoc SET So_hoc_trinh = '" & dr("So_tin_chi").ToString() & "' WHERE ID_mon = " & id_mon)
                            End If
                            If IsNumeric(dr("Ly_thuyet").ToString()) Then
                                Connect.Execute("UPDATE dmMonHoc SET Ly_thuyet = '" & dr("Ly_thuyet").ToString() & "' WHERE ID_mon = " & id_mon)
                            End If
                            If IsNumeric(dr("Thuc_hanh").ToString()) Then
                                Connect.Execute("UPDATE dmMonHoc SET Thuc_hanh = '" & dr("Thuc_hanh").ToString() & "' WHERE ID_mon = " & id_mon)
                            End If
                            If IsNumeric(dr("Tu_hoc").ToString()) Then
                                Connect.Execute("UPDATE dmMonHoc SET Tu_hoc = '" & dr("Tu_hoc").ToString() & "' WHERE ID_mon = " & id_mon)
                            End If
                            If IsNumeric(dr("Thuc_tap").ToString()) Then
                                Connect.Execute("UPDATE dmMonHoc SET Thuc_tap = '" & dr("Thuc_tap").ToString() & "' WHERE ID_mon = " & id_mon)
                            End If
                            If IsNumeric(dr("Huong_dan_hoc_tap").ToString()) Then
                                Connect.Execute("UPDATE dmMonHoc SET Huong_dan_hoc_tap = '" & dr("Huong_dan_hoc_tap").ToString() & "' WHERE ID_mon = " & id_mon)
                            End If


                            ' Same exactly-one-match rule as the insert branch, applied as
                            ' separate UPDATEs.
                            If Not String.IsNullOrEmpty(dr("Ky_hieu_tinh_chat_mon").ToString()) Then
                                Dim tinhchatmon = dttc.Select("Ky_hieu = '" & FilterText(dr("Ky_hieu_tinh_chat_mon").ToString()) & "'")
                                If tinhchatmon.Length = 1 Then Connect.Execute("UPDATE dmMonHoc SET Tinh_chat_mon = '" & tinhchatmon(0).Item("ID") & "' WHERE ID_mon = " & id_mon)
                            End If
                            If Not String.IsNullOrEmpty(dr("Ky_hieu_bo_mon").ToString()) Then
                                Dim boMon = dtbm.Select("Ma_bo_mon = '" & FilterText(dr("Ky_hieu_bo_mon").ToString()) & "'")
                                If boMon.Length = 1 Then Connect.Execute("UPDATE dmMonHoc SET ID_bm = '" & boMon(0).Item("ID_bm") & "' WHERE ID_mon = " & id_mon)
                            End If
                            If Not String.IsNullOrEmpty(dr("Ky_hieu_hinh_thuc_thi").ToString()) Then
                                Dim hinhThucThi = dths.Select("Ky_hieu = '" & FilterText(dr("Ky_hieu_hinh_thuc_thi").ToString()) & "'")
                                If hinhThucThi.Length = 1 Then Connect.Execute("UPDATE dmMonHoc SET ID_hinh_thuc_thi = '" & hinhThucThi(0).Item("ID_hinh_thuc") & "' WHERE ID_mon = " & id_mon)
                            End If
                            If Not String.IsNullOrEmpty(dr("Ky_hieu_hinh_thuc_thi_khac").ToString()) Then
                                Dim hinhThucThiKhac = dths.Select("Ky_hieu = '" & FilterText(dr("Ky_hieu_hinh_thuc_thi_khac").ToString()) & "'")
                                If hinhThucThiKhac.Length = 1 Then Connect.Execute("UPDATE dmMonHoc SET ID_hinh_thuc_thi_khac = '" & hinhThucThiKhac(0).Item("ID_hinh_thuc") & "' WHERE ID_mon = " & id_mon)
                            End If
                        Else
                            ' Several subjects share this Ky_hieu, so the row is flagged and
                            ' nothing is written.
                            dt.Rows(i)("Ma_loi") = "Ký hiệu này bất thường, tồn tại nhiều môn cùng 1 mã này"
                            dt_loi.ImportRow(dt.Rows(i))
                        End If
                    Else
                        dt.Rows(i)("Ma_loi") = "Cột ký hiệu trống"
                        dt_loi.ImportRow(dt.Rows(i))
                    End If
                Catch ex As Exception
                    ' Any row error, such as a missing column or a database failure, stores its
                    ' message and the loop moves on. UPDATEs already run for that row stay
                    ' applied.
                    dt.Rows(i)("Ma_loi") = ex.Message
                    dt_loi.ImportRow(dt.Rows(i))
                End Try
            Next
            ' The logged count is every row in dt, failed rows included.
            SaveLog(722, LoaiSuKien.Sua, gobjUser.UserName & " sử dụng chức năng import cho " & CStr(dt.Rows.Count) & " môn học")
            ' Closed before the message or export so the wait form does not cover them. The
            ' Finally close also covers the error path.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            If dt_loi.Rows.Count > 0 Then
                ' Only failed rows, with their Ma_loi text, are exported; the success message
                ' appears only when there are none.
                ExportDataTableToExcel(dt_loi)
            Else
                Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            ' Tag is set once the loop ends, even if rows failed. It stays unchanged when loading
            ' the lookups throws.
            Me.Tag = 1
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Escapes single quotes for DataTable.Select string literals. For example, A'B becomes A''B,
    ''' so the filter expression stays well formed.
    ''' </summary>
    Private Shared Function FilterText(value As String) As String
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns "" when Ky_hieu, Ky_hieu_hinh_thuc_thi and Ky_hieu_tinh_chat_mon all exist,
    ''' otherwise the joined messages. Other columns read during sync are not checked here.
    ''' </summary>
    Private Function Check_file_excel() As String
        Dim kq As String = ""
        If Not dt.Columns.Contains("Ky_hieu") Then
            kq += " Không có cột mã môn "
        End If
        If Not dt.Columns.Contains("Ky_hieu_hinh_thuc_thi") Then
            kq += " Không có cột mã hình thức thi "
        End If
        If Not dt.Columns.Contains("Ky_hieu_tinh_chat_mon") Then
            kq += " Không có cột mã tính chất môn "
        End If
        Return kq

    End Function

    Private Sub frmImport_sv_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Builds a template workbook: an empty input sheet followed by reference sheets of existing
    ''' subjects, subject types, exam forms and departments.
    ''' </summary>
    Private Sub btnTai_Click(sender As Object, e As EventArgs) Handles btnTai.Click
        Try
            ' This local dt hides the form field, so building a template leaves loaded import data
            ' untouched.
            Dim dt As New DataTable
            dt.Columns.Add("Ky_hieu")
            dt.Columns.Add("Ten_viet_tat")
            dt.Columns.Add("Ten_mon")
            dt.Columns.Add("So_tin_chi")
            dt.Columns.Add("Ly_thuyet")
            dt.Columns.Add("Thuc_hanh")
            dt.Columns.Add("Tu_hoc")
            dt.Columns.Add("Huong_dan_hoc_tap")
            dt.Columns.Add("Thuc_tap")
            dt.Columns.Add("Ky_hieu_hinh_thuc_thi")
            dt.Columns.Add("Ky_hieu_hinh_thuc_thi_khac")
            dt.Columns.Add("Ky_hieu_tinh_chat_mon")
            dt.Columns.Add("Ky_hieu_bo_mon")

            ' The hint row marks the required columns in the first data row.
            Dim ro As DataRow = dt.NewRow()
            ro.Item("Ky_hieu") = "Bắt buộc"
            ro.Item("Ten_mon") = "Bắt buộc"
            ro.Item("So_tin_chi") = "Bắt buộc"
            dt.Rows.Add(ro)

            ' LEFT JOINs keep subjects that lack a type, exam form or department; those columns
            ' come out empty.
            Dim dtMau As DataTable = Connect.SelectTable("SELECT a.Ky_hieu, a.Ten_mon,e.Bo_mon,f.Ten_khoa,b.Ky_hieu AS Ky_hieu_tinh_chat_mon, b.Ten_tinh_chat AS Tinh_chat_mon, c.Ky_hieu AS Ky_hieu_hinh_thuc_thi, c.Ten_hinh_thuc AS Hinh_thuc_thi, 
d.Ky_hieu AS Ky_hieu_hinh_thuc_thi_khac, d.Ten_hinh_thuc AS Hinh_thuc_thi_khac 
FROM dmMonHoc a LEFT JOIN 
Mark_TinhChatMon b ON a.Tinh_chat_mon = b.ID LEFT JOIN 
dmHinhThucThi c ON a.ID_hinh_thuc_thi = c.ID_hinh_thuc LEFT JOIN 
dmHinhThucThi d ON a.ID_hinh_thuc_thi_khac = d.ID_hinh_thuc LEFT JOIN 
dmBoMon e on e.id_bm=a.id_bm LEFT JOIN 
dmKhoa f on f.id_khoa=e.id_khoa ")
            Dim dttc As DataTable = Connect.SelectTable("SELECT Ky_hieu, Ten_tinh_chat FROM Mark_TinhChatMon")
            Dim dths As DataTable = Connect.SelectTable("SELECT Ky_hieu,Ten_hinh_thuc FROM dmHinhThucThi")
            Dim dtbm As DataTable = Connect.SelectTable("SELECT Ma_bo_mon, Bo_mon FROM dbo.dmBoMon")

            Dim objBook As New Workbook()
            objBook.Version = ExcelVersion.Version2010
            ' Removing the default sheets leaves only the copied ones, in the order added.
            objBook.Worksheets.Clear()

            Dim tempBook As New Workbook
            'Add sheet from OriginalTableData
            tempBook = mdlCommon.ExportToStream(dt)
            For Each objSheet As Worksheet In tempBook.Worksheets
                objSheet.Name = "Template import môn học"
                objBook.Worksheets.AddCopy(objSheet)
            Next
            'Add sheet from otherTableData
            tempBook = mdlCommon.ExportToStream(dtMau)
            For Each objSheet As Worksheet In tempBook.Worksheets
                objSheet.Name = "Danh mục môn học"
                objBook.Worksheets.AddCopy(objSheet)
            Next
            'Add sheet from otherTableData
            tempBook = mdlCommon.ExportToStream(dttc)
            For Each objSheet As Worksheet In tempBook.Worksheets
                objSheet.Name = "Danh mục tính chất môn"
                objBook.Worksheets.AddCopy(objSheet)
            Next
            'Add sheet from otherTableData
            tempBook = mdlCommon.ExportToStream(dths)
            For Each objSheet As Worksheet In tempBook.Worksheets
                objSheet.Name = "Danh mục hình thức thi"
                objBook.Worksheets.AddCopy(objSheet)
            Next
            'Add sheet from otherTableData
            tempBook = mdlCommon.ExportToStream(dtbm)
            For Each objSheet As Worksheet In tempBook.Worksheets
                objSheet.Name = "Danh mục bộ môn"
                objBook.Worksheets.AddCopy(objSheet)
            Next

            'Save document
            Dim saveFileDialog1 As New SaveFileDialog
            ' Only .xlsx is offered, matching the Version2010 save format.
            saveFileDialog1.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            If (saveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                objBook.SaveToFile(saveFileDialog1.FileName, ExcelVersion.Version2010)
                ' Opens the saved file with the program Windows associates with it.
                System.Diagnostics.Process.Start(saveFileDialog1.FileName)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
End Class
