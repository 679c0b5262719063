' Holds the grid and menu handlers of the timetable quick-view form. A typed date filters the
' weekly plan grid, and the export button writes the class-event grid to a file. Day and period
' choices go into the focused event row and into related rows, and each changed row is saved
' through UpdateSk. Period type and target choices go only into the focused cell. TinhTongTiet
' totals the periods scheduled for one class against the weekly plan, and the row style marks
' classes scheduled past their total. Column captions, visibility and read-only fields are stored
' per user in the table named by mTableFileName and applied by SetColInGridView.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports ESSConnect
Partial Public Class lorlaVia_XemNhanhThoiKhoaBieu
    Inherits System.Windows.Forms.Form

    Private Sub txtFilterNgay_TextChanged(sender As Object, e As EventArgs) Handles txtFilterNgay.TextChanged
        Try
            Dim dv As DataView = CType(grvKeHoachTuan.DataSource, DataView)
            If IsDate(txtFilterNgay.Text.Trim) Then
                Dim dateCheck As Date = CDate(txtFilterNgay.Text.Trim)
                ' Keeps only the weeks whose Tu_ngay to Den_ngay range contains the typed date.
                ' The date is written as yyyy-MM-dd between # signs, so the DataView filter reads
                ' it the same way under any culture.
                dv.RowFilter = "Tu_ngay <= #" & dateCheck.ToString("yyyy-MM-dd") & "# AND #" & dateCheck.ToString("yyyy-MM-dd") & "# <= Den_ngay"
            Else
                ' Blank or unreadable text resets the filter so that every week shows.
                ' TinhTongTiet reads this same filtered view, so the filter also limits which
                ' weeks it counts.
                dv.RowFilter = "1=1"
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnXuat_Click(sender As Object, e As EventArgs) Handles btnXuat.Click
        Try
            ' Any failure during the export is reported through Thongbao instead of being thrown.
            ExportGirdControlToFile(grcDanhSachLopSuKien)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub luThu_EditValueChanged(sender As Object, e As EventArgs) Handles luThu.EditValueChanged

        Try
            ' Nothing happens when no row has focus or when the focused event is locked.
            If IsNothing(grvDanhSachLopSuKien.GetFocusedDataRow) Then Return
            If SuKienBiKhoa(grvDanhSachLopSuKien.GetFocusedDataRow) Then Return

            Dim luThu As DevExpress.XtraEditors.LookUpEdit = DirectCast(sender, DevExpress.XtraEditors.LookUpEdit)
            ' The focused row gets the value first, even if it is neither ticked nor matched by
            ' the loop below.
            grvDanhSachLopSuKien.SetFocusedRowCellValue("Thu", luThu.EditValue)
            Dim rowFocus As DataRow = grvDanhSachLopSuKien.GetFocusedDataRow

            ' An ID of 0 means the class has no event yet. The message only warns, and the code
            ' below still runs.
            If rowFocus("ID") = 0 Then
                Thongbao("Lớp này chưa có sự kiện, hãy thêm sự kiện cho nó trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

            Dim dtSuKienLopHocPhan As DataView = CType(grvDanhSachLopSuKien.DataSource, DataView)
            ' The chosen day goes to every row ticked in Chon and to every row sharing the focused
            ' row's ID (only the focused row itself when that ID is 0), and each one is saved
            ' through UpdateSk.
            For index = 0 To dtSuKienLopHocPhan.Count - 1
                ' VB Or and And do not short-circuit, so both sides are always evaluated and Chon
                ' must hold a Boolean. Example: if the focused ID is 7, every unlocked row with ID
                ' 7 changes even when it is unticked. If the focused ID is 0, other rows with ID 0
                ' change only when they are ticked.
                If (dtSuKienLopHocPhan(index)("Chon") Or (dtSuKienLopHocPhan(index)("ID") = rowFocus("ID") And (rowFocus("ID") <> 0 Or dtSuKienLopHocPhan(index).Row Is rowFocus))) AndAlso Not SuKienBiKhoa(dtSuKienLopHocPhan(index).Row, False) Then
                    dtSuKienLopHocPhan(index)("Thu") = luThu.EditValue
                    UpdateSk(dtSuKienLopHocPhan(index))
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Works like luThu_EditValueChanged, but for the Tiet column.
    ''' </summary>
    Private Sub luTiet_EditValueChanged(sender As Object, e As EventArgs) Handles luTiet.EditValueChanged

        Try
            If IsNothing(grvDanhSachLopSuKien.GetFocusedDataRow) Then Return
            If SuKienBiKhoa(grvDanhSachLopSuKien.GetFocusedDataRow) Then Return


            Dim luTiet As DevExpress.XtraEditors.LookUpEdit = DirectCast(sender, DevExpress.XtraEditors.LookUpEdit)
            grvDanhSachLopSuKien.SetFocusedRowCellValue("Tiet", luTiet.EditValue)

            Dim rowFocus As DataRow = grvDanhSachLopSuKien.GetFocusedDataRow

            If rowFocus("ID") = 0 Then
                Thongbao("Lớp này chưa có sự kiện, hãy thêm sự kiện cho nó trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

            Dim dtSuKienLopHocPhan As DataView = CType(grvDanhSachLopSuKien.DataSource, DataView)
            For index = 0 To dtSuKienLopHocPhan.Count - 1
                ' Uses the same row selection as the day handler: ticked rows, rows with the
                ' focused ID (or only the focused row when that ID is 0), and no locked rows.
                If (dtSuKienLopHocPhan(index)("Chon") Or (dtSuKienLopHocPhan(index)("ID") = rowFocus("ID") And (rowFocus("ID") <> 0 Or dtSuKienLopHocPhan(index).Row Is rowFocus))) AndAlso Not SuKienBiKhoa(dtSuKienLopHocPhan(index).Row, False) Then
                    dtSuKienLopHocPhan(index)("Tiet") = luTiet.EditValue
                    UpdateSk(dtSuKienLopHocPhan(index))

                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub

    ''' <summary>
    ''' Unlike the day and period handlers, it has no lock check, changes only the focused row, and
    ''' does not call UpdateSk.
    ''' </summary>
    Private Sub luLoaiTiet_EditValueChanged(sender As Object, e As EventArgs) Handles luLoaiTiet.EditValueChanged
        Try
            If IsNothing(grvDanhSachLopSuKien.GetFocusedDataRow) Then Return
            Dim rowFocus As DataRow = grvDanhSachLopSuKien.GetFocusedDataRow
            If rowFocus("ID") = 0 Then
                Thongbao("Lớp này chưa có sự kiện, hãy thêm sự kiện cho nó trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            Dim luLoaiTiet As DevExpress.XtraEditors.LookUpEdit = DirectCast(sender, DevExpress.XtraEditors.LookUpEdit)
            grvDanhSachLopSuKien.SetFocusedRowCellValue("Loai_tiet", luLoaiTiet.EditValue)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the chosen target into ID_loai_doi_tuong of the focused row only. It shows the same
    ''' warning when no event exists yet.
    ''' </summary>
    Private Sub luDoiTuongGiangDay_EditValueChanged(sender As Object, e As EventArgs) Handles luDoiTuongGiangDay.EditValueChanged
        Try
            If IsNothing(grvDanhSachLopSuKien.GetFocusedDataRow) Then Return
            Dim rowFocus As DataRow = grvDanhSachLopSuKien.GetFocusedDataRow
            If rowFocus("ID") = 0 Then
                Thongbao("Lớp này chưa có sự kiện, hãy thêm sự kiện cho nó trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            Dim luLoaiDoiTuong As DevExpress.XtraEditors.LookUpEdit = DirectCast(sender, DevExpress.XtraEditors.LookUpEdit)
            grvDanhSachLopSuKien.SetFocusedRowCellValue("ID_loai_doi_tuong", luLoaiDoiTuong.EditValue)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Sets Tong_tiet_da_xep for every row of the given class. Each event with valid numbers and
    ''' dates and a positive So_tiet adds its So_tiet once for every weekly plan row it overlaps.
    ''' Example: an event with 3 periods that spans 4 listed weeks adds 12.
    ''' </summary>
    Private Sub TinhTongTiet(ID_lop_tc As Integer)
        Try
            ' ToTable copies only the rows the view currently shows, so rows hidden by a view
            ' filter are not counted.
            Dim dtDanhSachSK As DataTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable()

            Dim arrSelect() As DataRow = dtDanhSachSK.Select("ID_lop_tc = " & ID_lop_tc)

            ' If the class has no visible rows, none of its totals are changed.
            If arrSelect.Length > 0 Then
                Dim dtKeHoachTuan As DataTable = CType(grvKeHoachTuan.DataSource, DataView).ToTable()
                Dim Tong_tiet_da_xep As Integer = 0
                Dim So_tiet_sk As Integer = 0
                For Each rowSK As DataRow In arrSelect
                    If IsNumeric(rowSK("So_tiet").ToString) And IsNumeric(rowSK("Tu_tuan").ToString) And IsNumeric(rowSK("Den_tuan").ToString) And
                   IsDate(rowSK("Tu_ngay").ToString) And IsDate(rowSK("Den_ngay").ToString) Then
                        If rowSK("So_tiet") > 0 Then
                            So_tiet_sk = rowSK("So_tiet")
                            For Each rowKH As DataRow In dtKeHoachTuan.Rows
                                ' Two ranges overlap when each one starts on or before the day the
                                ' other ends. Weeks that only touch the event at one day still
                                ' count.
                                If rowSK("Tu_ngay") <= rowKH("Den_ngay") And rowSK("Den_ngay") >= rowKH("Tu_ngay") Then
                                    Tong_tiet_da_xep += So_tiet_sk
                                End If
                            Next
                        End If
                    End If
                Next
                Dim dv As DataView = CType(grvDanhSachLopSuKien.DataSource, DataView)
                For index = 0 To dv.Count - 1
                    If dv(index)("ID_lop_tc") = ID_lop_tc Then
                        dv(index)("Tong_tiet_da_xep") = Tong_tiet_da_xep
                        ' Tong_tiet is rebuilt from Ly_thuyet plus Thuc_hanh, so RowCellStyle
                        ' compares two totals taken from the same rows.
                        dv(index)("Tong_tiet") = dv(index)("Ly_thuyet") + dv(index)("Thuc_hanh")
                    End If
                Next
                ' RefreshData makes the grid show the new totals and run RowCellStyle again.
                grvDanhSachLopSuKien.RefreshData()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub grvDanhSachLopSuKien_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grvDanhSachLopSuKien.RowCellStyle
        Dim tong_tiet As Integer = Convert.ToInt32(grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Tong_tiet"))
        Dim tong_tiet_da_xep As Integer = Convert.ToInt32(grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Tong_tiet_da_xep"))
        ' Only over-scheduling is marked. When the scheduled count equals the total, or is below
        ' it, the cells keep their normal color.
        If tong_tiet < tong_tiet_da_xep Then
            If e.Column.FieldName = "Tong_tiet" Or e.Column.FieldName = "Tong_tiet_da_xep" Then
                e.Appearance.BackColor = Color.LightCoral
            End If
        End If
    End Sub

    Private Sub grvDanhSachLopSuKien_CustomDrawColumnHeader(sender As Object, e As ColumnHeaderCustomDrawEventArgs) Handles grvDanhSachLopSuKien.CustomDrawColumnHeader
        If e.Column Is Nothing Then Return
        ' The skin ignores a header back color unless AllowColoring is set, so it is turned on
        ' only for columns that have one.
        If e.Column.AppearanceHeader.BackColor <> Color.Empty Then
            e.Info.AllowColoring = True
        End If
    End Sub

    Private Sub tgHienThiGroup_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tgHienThiGroup.CheckedChanged
        grvDanhSachLopSuKien.OptionsView.ShowGroupPanel = tgHienThiGroup.Checked
    End Sub

    ''' <summary>
    ''' Each group toggle puts its column at a fixed group level: class 0, faculty 1, subject 2,
    ''' scope 3, lecturer 4. Setting -1 removes the column from grouping.
    ''' </summary>
    Private Sub tgGroupLopTinChi_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tgGroupLopTinChi.CheckedChanged
        If tgGroupLopTinChi.Checked Then
            colTen_lop_hp.GroupIndex = 0
        Else
            colTen_lop_hp.GroupIndex = -1
        End If
    End Sub

    Private Sub tgGroupKhoa_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tgGroupKhoa.CheckedChanged
        If tgGroupKhoa.Checked Then
            colTen_khoa.GroupIndex = 1
        Else
            colTen_khoa.GroupIndex = -1
        End If
    End Sub

    Private Sub tgGroupMon_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tgGroupMon.CheckedChanged
        If tgGroupMon.Checked Then
            colTen_mon.GroupIndex = 2
        Else
            colTen_mon.GroupIndex = -1
        End If
    End Sub

    Private Sub tgGroupLopHanhChinh_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tgGroupLopHanhChinh.CheckedChanged
        If tgGroupLopHanhChinh.Checked Then
            colPham_vi.GroupIndex = 3
        Else
            colPham_vi.GroupIndex = -1
        End If
    End Sub

    Private Sub tgGroupGiangVien_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tgGroupGiangVien.CheckedChanged
        If tgGroupGiangVien.Checked Then
            colHo_ten_gv.GroupIndex = 4
        Else
            colHo_ten_gv.GroupIndex = -1
        End If
    End Sub

    Private Sub mnCaiDatTruongSuDung_ItemClick(sender As Object, e As EventArgs) Handles mnCaiDatTruongSuDung.ItemClick
        Try
            ' The user ID has its quotes doubled before it goes into the SQL text.
            Dim tableFieldName As DataTable = Connect.SelectTable(String.Format("SELECT * FROM {0} WHERE UserID = '{1}'", mTableFileName, Replace(CStr(gobjUser.UserID), "'", "''")), False, CacheConnect.CacheExpiryTime.FiveMinutes)
            For Each col As GridColumn In grvDanhSachLopSuKien.Columns
                ' Columns whose field name contains "T." get no settings row.
                If Not col.FieldName.Contains("T.") Then
                    Dim rowFN() As DataRow = tableFieldName.Select("FieldName = '" & col.FieldName & "'")
                    ' A row is added only for fields that have no settings yet, so existing user
                    ' settings are left unchanged. New rows start with TT 0, are editable, and are
                    ' active only if the column is visible now.
                    If rowFN.Length = 0 Then
                        Dim isActive As Integer = 1
                        Dim isEdit As Integer = 1
                        If Not col.Visible Then
                            isActive = 0
                        End If
                        Connect.Execute(String.Format("INSERT INTO {4}(FieldName,Caption,TT,isActive,isEdit,UserID) VALUES (N'{0}',N'{1}',0,{2},{3},'{5}')" _
                                           , Replace(col.FieldName, "'", "''"), Replace(col.Caption, "'", "''"), isActive, isEdit, mTableFileName, Replace(CStr(gobjUser.UserID), "'", "''")))
                    End If
                End If
            Next

            Dim frm As New frmThietLapThongTinFieldName(mTableFileName)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' The dialog's Tag reports whether settings were changed. A Tag of Nothing converts to
            ' False, so the grid is then left as it is.
            If CBool(frm.Tag) Then
                SetColInGridView()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the user's settings rows and rebuilds mliColNotEdit from those marked not editable. It
    ''' then applies caption and visibility to each grid column that has a matching row.
    ''' </summary>
    Private Sub SetColInGridView()
        Try
            Dim tableFieldName As DataTable = Connect.SelectTable(String.Format("SELECT * FROM {0} WHERE UserID = '{1}'", mTableFileName, Replace(CStr(gobjUser.UserID), "'", "''")), False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' The list is cleared once the settings are read so that fields no longer marked
            ' read-only do not stay in it.
            mliColNotEdit.Clear()
            For Each row As DataRow In tableFieldName.Rows
                ' A blank isEdit value leaves the field editable.
                If Not String.IsNullOrEmpty(row.Item("isEdit").ToString()) Then
                    If row.Item("isEdit") = False Then
                        mliColNotEdit.Add(row.Item("FieldName").ToString())
                    End If
                End If
            Next
            For Each col As GridColumn In grvDanhSachLopSuKien.Columns
                Dim rowFN() As DataRow = tableFieldName.Select("FieldName = '" & col.FieldName & "'")
                ' Columns with no settings row keep their designer caption and visibility.
                If rowFN.Length > 0 Then
                    col.Caption = rowFN(0)("Caption").ToString()
                    col.Visible = CBool(rowFN(0)("isActive"))
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
