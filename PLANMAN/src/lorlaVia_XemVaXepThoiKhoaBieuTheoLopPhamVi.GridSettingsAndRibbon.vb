' This code drives the grid and ribbon side of a timetable form. It reads the current user's
' column settings from the table named by mTableFileName and applies them to grvSuKien, and it
' adds any missing columns to that table before opening the settings dialog. Ribbon toggles and
' lookups re-run LoadLich, LoadLichGiaoVien or LoadLichPhongHoc, and Reload first rebuilds
' mbllThoiKhoaBieu and the lists taken from it. Right-clicking a Tuan_ cell in grvTKB opens a
' lorlaVia_ShowSuKien window limited to the IDs held in that cell's _ids column. Two lookup
' handlers change one field of the focused event, save the model, copy the value into the grid and
' log a pre-change copy, with the CellValueChanged handler detached while they do so.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports ESS.Bussines
Imports ESS.Objects
Imports System.IO
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraSplashScreen
Imports Spire.Xls
Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout.Customization
Imports Newtonsoft.Json
Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoLopPhamVi
    ''' <summary>
    ''' Applies the user's saved rows to grvSuKien. Fields saved with isEdit false are collected
    ''' into mliColNotEdit, and each grid column that has a row with the same FieldName takes that
    ''' row's Caption and isActive visibility. Columns with no row keep their current caption and
    ''' visibility. Any exception ends the method without a message.
    ''' </summary>
    Private Sub SetColInGridView()
        Try
            Dim dtCol As DataTable = ESSConnect.Connect.SelectTable(String.Format("SELECT * FROM {0} WHERE UserID = '{1}'", mTableFileName, gobjUser.UserID), False)
            ' The list is cleared once the settings are read so repeated calls do not pile up
            ' duplicate field names.
            mliColNotEdit.Clear()
            For Each r As DataRow In dtCol.Rows
                ' The empty check runs first so that a DBNull isEdit, whose ToString is "", is
                ' skipped instead of being compared with False.
                If Not String.IsNullOrEmpty(r("isEdit").ToString()) AndAlso r("isEdit") = False Then
                    mliColNotEdit.Add(r("FieldName").ToString())
                End If
            Next

            For Each c As DevExpress.XtraGrid.Columns.GridColumn In grvSuKien.Columns   'gán tên cột

                ' If several rows share a FieldName, only the first one returned is applied.
                Dim g As DataRow() = dtCol.Select("FieldName = '" & c.FieldName & "'")
                If g.Length > 0 Then
                    c.Caption = g(0)("Caption").ToString()
                    ' CBool throws on a DBNull isActive, and the catch then leaves the remaining
                    ' columns unprocessed.
                    c.Visible = CBool(g(0)("isActive"))
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the business object for the current term, year range and week range, then refreshes
    ''' the class, event and week lists from it. The Finally block always closes the wait form and
    ''' calls LoadLopTinChi and LoadLich, even when the rebuild fails. In that case the view is
    ''' redrawn from the object and lists held before.
    ''' </summary>
    Private Sub mnReload_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnReload.ItemClick
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp lại dữ liệu thời khoá biểu ....")
            UpdateChuanHoaTuNgayDenNgaySuKien(Ky_dang_ky)
            Dim bllTmp As New ThoiKhoaBieu_OISP(Ky_dang_ky,
                                                mTu_nam,
                                                mDen_nam,
                                                _mTuan_bat_dau_ky,
                                                _mTuan_ket_thuc_ky,
                                                mTuan_thu,
                                                False)
            ' The new object is only assigned after its constructor returns, so a throwing
            ' constructor leaves mbllThoiKhoaBieu unchanged.
            mbllThoiKhoaBieu = bllTmp
            mListLopTinChi = mbllThoiKhoaBieu.bllLopTinChi.GetListLopTinChi()
            mListSuKien = mbllThoiKhoaBieu.GetListSuKien()
            mkhTuan = mbllThoiKhoaBieu.GetKhTuan()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            SplashScreenManager.CloseForm(False)
            LoadLopTinChi()
            Me.LoadLich()
        End Try
    End Sub

    Private Sub mnThoat_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Before the settings dialog opens, a row is inserted for every grvSuKien column this user has
    ''' no row for, so the dialog can list those columns. New rows get TT 0 and isEdit 1, and they
    ''' take isActive from the column's current Visible. When the dialog sets Tag to True, the
    ''' settings are re-applied to the grid.
    ''' </summary>
    Private Sub btnThietLapThongTinSuDung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnThietLapThongTinSuDung.ItemClick
        Try

            'insert column to Db
            Dim dtCol As DataTable = ESSConnect.Connect.SelectTable(String.Format("SELECT * FROM {0} WHERE UserID = '{1}'", mTableFileName, gobjUser.UserID), False)
            For Each c As DevExpress.XtraGrid.Columns.GridColumn In grvSuKien.Columns

                ' Any FieldName containing "T." is never written to the settings table.
                If Not c.FieldName.Contains("T.") Then
                    Dim g As DataRow() = dtCol.Select("FieldName = '" & c.FieldName & "'")
                    If g.Length = 0 Then
                        Dim isVisible As Integer = 1
                        Dim isEdit As Integer = 1

                        If c.Visible = False Then
                            isVisible = 0
                        End If

                        ' Single quotes in FieldName and Caption are doubled so the text stays
                        ' inside the N'...' literals; for example a'b is stored through the
                        ' literal N'a''b'.
                        ESSConnect.Connect.Execute(
                            String.Format("INSERT INTO {4}(FieldName,Caption,TT,isActive,isEdit,UserID) VALUES (N'{0}',N'{1}',0,{2},{3},'{5}')",
                                          Replace(c.FieldName, "'", "''"),
                                          Replace(c.Caption, "'", "''"),
                                          isVisible,
                                          isEdit,
                                          mTableFileName, gobjUser.UserID)
                        )
                    End If
                End If
            Next

            Dim formSetup As New frmThietLapThongTinFieldName(mTableFileName)

            formSetup.StartPosition = FormStartPosition.CenterScreen
            formSetup.ShowDialog()

            ' A Tag left as Nothing converts to False, so the grid settings are only re-applied
            ' when the dialog explicitly sets Tag to True.
            If CBool(formSetup.Tag) = True Then
                SetColInGridView()
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A right click on a column whose FieldName contains Tuan_ replaces any open
    ''' lorlaVia_ShowSuKien window with one listing the grvSuKien rows whose ID appears in that
    ''' cell's ID list. A left click records the focused column and row handle in mFocusedColumnTKB
    ''' and mFocusedRowHandleTKB. Errors are shown in a message box.
    ''' </summary>
    Private Sub grvTKB_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles grvTKB.RowCellClick
        Try
            If e.Button = MouseButtons.Right Then
                If Not e.Column.FieldName.Contains("Tuan_") Then
                    Exit Sub
                End If

                ' Matching forms are gathered into a separate list first, because closing a form
                ' while looping over Application.OpenForms would change the collection being
                ' enumerated.
                Dim listOpenForm As List(Of Form) = New List(Of Form)

                For Each fr As Form In Application.OpenForms
                    If TypeOf fr Is lorlaVia_ShowSuKien Then
                        listOpenForm.Add(fr)
                    End If
                Next

                For Each fr As Form In listOpenForm
                    fr.Close()
                Next

                ' A clicked column such as Tuan_3_show reads its IDs from Tuan_3_ids, and a value
                ' of "12,15" gives the filter ID IN (12,15). Any other Tuan_ column keeps "-1", so
                ' the filter matches no rows unless an event has ID -1.
                Dim stRowShow As String = "-1"

                If e.Column.FieldName.EndsWith("_show") Then
                    stRowShow = grvTKB.GetRowCellValue(e.RowHandle, grvTKB.Columns(e.Column.FieldName.ToString().Replace("_show", "_ids"))).ToString

                ElseIf e.Column.FieldName.EndsWith("_showthongtin") Then
                    stRowShow = grvTKB.GetRowCellValue(e.RowHandle, grvTKB.Columns(e.Column.FieldName.ToString().Replace("_showthongtin", "_ids"))).ToString
                End If

                If Not String.IsNullOrEmpty(stRowShow) Then
                    ' The event grid's DataSource must be a DataView; otherwise DirectCast throws
                    ' and the error is shown in the message box.
                    Dim dtSource As System.Data.DataTable = DirectCast(grvSuKien.DataSource, DataView).ToTable()
                    Dim dtNew As System.Data.DataTable = SelectToTable(dtSource, $"ID IN ({stRowShow})")

                    Dim pnt As Point = grvTKB.GridControl.PointToClient(MousePosition)
                    ' The window is reached through its form-type default instance. Because the
                    ' earlier instance was closed above, this access works on a new instance.
                    lorlaVia_ShowSuKien.FormBorderStyle = Windows.Forms.FormBorderStyle.SizableToolWindow
                    lorlaVia_ShowSuKien.StartPosition = Windows.Forms.FormStartPosition.Manual
                    ' Placed 20 pixels right of and 50 pixels below the mouse point, measured in
                    ' the grid control's client coordinates.
                    lorlaVia_ShowSuKien.Location = New Point(pnt.X + 20, pnt.Y + 50)
                    lorlaVia_ShowSuKien.grcDanhSach.DataSource = dtNew

                    lorlaVia_ShowSuKien.mID_lop_tc_goc = mID_lop_tc
                    lorlaVia_ShowSuKien.mID_goc = mID

                    lorlaVia_ShowSuKien.grcDanhSach.DataSource = dtNew
                    lorlaVia_ShowSuKien.Show()
                End If
            End If

            If e.Button = MouseButtons.Left Then
                mFocusedColumnTKB = grvTKB.FocusedColumn
                mFocusedRowHandleTKB = grvTKB.FocusedRowHandle
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Although it is named ItemClick, this runs when the toggle's checked state changes. It
    ''' reloads the teacher schedule for the focused event's ID_cb, in the week found from
    ''' mID_kh_tuan. With no focused row it does nothing, and a DBNull ID_cb throws into the silent
    ''' catch.
    ''' </summary>
    Private Sub tsLocGiaoVienBoMon_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tsLocGiaoVienBoMon.CheckedChanged
        Try
            If IsNothing(CType(grvSuKien.GetFocusedDataRow(), DataRow)) Then Exit Sub
            Dim dataRowTmp As DataRow = CType(grvSuKien.GetFocusedDataRow(), DataRow)
            Dim ID_cb As String = dataRowTmp("ID_cb")
            LoadLichGiaoVien(GetTuanThuByID_kh(mID_kh_tuan), ID_cb)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only numeric values reload the room schedule, and 0 is passed where the toggle handlers pass
    ''' the week from GetTuanThuByID_kh.
    ''' </summary>
    Private Sub luID_phong_EditValueChanged(sender As Object, e As System.EventArgs) Handles luID_phong.EditValueChanged
        If IsNumeric(luID_phong.EditValue) Then
            LoadLichPhongHoc(0, CType(luID_phong.EditValue, Integer))
        End If
    End Sub

    Private Sub luID_cb_EditValueChanged(sender As Object, e As System.EventArgs) Handles luID_cb.EditValueChanged
        ' Only values whose text passes IsGuid reload the teacher schedule, again with 0 as the
        ' week argument.
        If luID_cb.EditValue IsNot Nothing AndAlso IsGuid(luID_cb.EditValue.ToString()) Then
            LoadLichGiaoVien(0, CType(luID_cb.EditValue, String))
        End If
    End Sub

    ''' <summary>
    ''' The focused cell gets a 2-pixel sandy-brown border, and its background colour is set to
    ''' transparent.
    ''' </summary>
    Private Sub grvTKB_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs)
        Dim view As GridView = TryCast(sender, GridView)
        If (e.RowHandle = view.FocusedRowHandle AndAlso e.Column Is view.FocusedColumn) Then
            e.Graphics.DrawRectangle(e.Cache.GetPen(Color.SandyBrown, 2), e.Bounds)
            e.Appearance.BackColor = Color.Transparent
        End If
    End Sub

    Private Sub btnTaiDuLieu_Click(sender As Object, e As System.EventArgs) Handles btnTaiDuLieu.Click
        LoadLich()
    End Sub

#Region "TEST"

    ''' <summary>
    ''' The band's header is centered. When a parent is given, the band is added to the parent's
    ''' Children, and it is added to targetView.Bands in every case.
    ''' </summary>
    Private Function CreatGridBand(Caption As String, targetView As BandedGridView, Optional parentBand As GridBand = Nothing, Optional rowCount As Integer = 1) As GridBand
        Dim newBand = New GridBand() With {
                .Caption = Caption,
                .RowCount = rowCount
            }

        newBand.AppearanceHeader.Options.UseTextOptions = True
        newBand.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

        If Not IsNothing(parentBand) Then
            parentBand.Children.Add(newBand)
        End If

        targetView.Bands.Add(newBand)
        Return newBand
    End Function

    ''' <summary>
    ''' Headers are always centered and never wrapped, while hAligment only affects the cell text.
    ''' The column is added to targetView before its OwnerBand is set.
    ''' </summary>
    Private Function CreateGridColumn(Caption As String, FieldName As String,
                                      targetView As GridView, ownerBand As GridBand,
                                      Optional hAligment As HorzAlignment = HorzAlignment.Center,
                                      Optional isVisible As Boolean = True) As BandedGridColumn

        Dim col As New BandedGridColumn
        col.Caption = Caption
        col.FieldName = FieldName
        targetView.Columns.Add(col)

        col.OwnerBand = ownerBand
        col.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
        col.AppearanceHeader.TextOptions.WordWrap = WordWrap.NoWrap
        col.AppearanceCell.TextOptions.HAlignment = hAligment
        col.Visible = isVisible

        Return col
    End Function

#End Region

#Region "Ribbon"

    ''' <summary>
    ''' Flips ColumnAutoWidth on each change without reading the toggle's checked state, so the two
    ''' only match if they matched at the start.
    ''' </summary>
    Private Sub tgDoRongThichNghi_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tgDoRongThichNghi.CheckedChanged
        If grvTKB.OptionsView.ColumnAutoWidth = False Then
            grvTKB.OptionsView.ColumnAutoWidth = True
        Else
            grvTKB.OptionsView.ColumnAutoWidth = False
        End If
    End Sub

    Private Sub tgHienThiLich_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles _
        tgHienThiCaSang.CheckedChanged,
        tgHienThiCaChieu.CheckedChanged,
        tgHienThiCaToi.CheckedChanged
        ' Changes made while loader is False do not rebuild the schedule.
        If Not loader Then Exit Sub
        LoadLich()
    End Sub
    ''' <summary>
    ''' Hiding the detail panel also resets mID to -1.
    ''' </summary>
    Private Sub tgHienThiLuoiSuKienChiTiet_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tgHienThiLuoiSuKienChiTiet.CheckedChanged
        If tgHienThiLuoiSuKienChiTiet.Checked = True Then
            splitMain.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
        Else
            splitMain.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1
            mID = -1
        End If
    End Sub


    ''' <summary>
    ''' Passes the current mdtKeHoachNamKyHieu to the dialog and takes the edited table back. The
    ''' schedule is reloaded only when the dialog sets Tag to True.
    ''' </summary>
    Private Sub btnThietLapKeHoachNamTinSuDung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnThietLapKeHoachNamTinSuDung.ItemClick
        Try
            Dim frmParam As New lorlaVia_KeHoachNamDanhSach()

            frmParam.dmKyHieu = mdtKeHoachNamKyHieu
            frmParam.ShowDialog()

            If CBool(frmParam.Tag) = True Then
                mdtKeHoachNamKyHieu = frmParam.dmKyHieu
                LoadLich()
            End If

        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "NOT USING"

    ''' <summary>
    ''' A change to either week lookup clears misDesigned.
    ''' </summary>
    Private Sub luTu_tuan_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles luTu_tuan.EditValueChanged, luDen_tuan.EditValueChanged
        misDesigned = False

    End Sub

    ''' <summary>
    ''' Each grid is exported to xlsx in one memory stream, loaded into a temporary Spire workbook,
    ''' and its first sheet is renamed and copied into the output workbook. After saving, the file
    ''' is opened with its associated program. The default file name is built from the two week
    ''' lookups.
    ''' </summary>
    Private Sub btnExcel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExcel.ItemClick
        Try
            Dim outputBook = New Workbook
            outputBook.Version = ExcelVersion.Version2013
            ' Clearing removes the sheets a new Workbook starts with, so the output holds only the
            ' two copied sheets.
            outputBook.Worksheets.Clear()

            Dim tempBook = New Workbook()

            Dim options = New XlsxExportOptionsEx()
            Dim stream = New MemoryStream()
            grvTKB.ExportToXlsx(stream, options)
            ' Rewinding to 0 lets LoadFromStream read the export from its first byte.
            stream.Position = 0
            tempBook.LoadFromStream(stream)
            Dim worksheet1 As Worksheet = tempBook.Worksheets(0)
            worksheet1.Name = "Lịch hiển thị"
            outputBook.Worksheets.AddCopy(worksheet1)

            ' Truncating the stream drops the first export before the event grid is written into
            ' the same stream.
            stream.SetLength(0)
            grvSuKien.ExportToXlsx(stream, options)
            stream.Position = 0
            tempBook.LoadFromStream(stream)
            Dim worksheet2 As Worksheet = tempBook.Worksheets(0)
            worksheet2.Name = "Sự kiện"
            outputBook.Worksheets.AddCopy(worksheet2)
            stream.Close()

            Dim dlgSave As New SaveFileDialog()
            dlgSave.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            dlgSave.FileName = String.Format("TKB Tuần {0} - {1}", luTu_tuan.EditValue, luDen_tuan.EditValue)
            If dlgSave.ShowDialog() = DialogResult.OK Then
                outputBook.SaveToFile(dlgSave.FileName, ExcelVersion.Version2013)
                Process.Start(dlgSave.FileName)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' On a right click over a focused row that exists and is not a new row, the event context menu
    ''' opens at the mouse position. Negative row handles hide the menu instead.
    ''' </summary>
    Private Sub grvSuKien_MouseUp(sender As Object, e As MouseEventArgs) Handles grvSuKien.MouseUp
        Try
            If e.Button <> MouseButtons.Right Then Exit Sub
            Dim FocusedRowHandle As Object = grvSuKien.FocusedRowHandle
            Dim rowView As Object = CType(grvSuKien.GetFocusedRow(), System.Data.DataRowView)

            If rowView Is Nothing OrElse rowView.IsNew Then Exit Sub

            If FocusedRowHandle >= 0 Then
                MenuKhuVucDanhSachSuKien.ShowPopup(BarManager1, New Point(MousePosition.X, MousePosition.Y))
            Else
                MenuKhuVucDanhSachSuKien.HidePopup()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Serializes gliColorGenerated as a JSON list of MauSac entries with a 1-based string index
    ''' and the colour's Name, so the first colour gets index "1". Colours without a known name are
    ''' written by Color.Name as hexadecimal ARGB text. Nothing is written if the save dialog is
    ''' cancelled.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As EventArgs)
        Try
            Dim glstColorJson As List(Of MauSac) = New List(Of MauSac)

            For i As Integer = 0 To gliColorGenerated.Count - 1
                Dim itemColor As Color = gliColorGenerated.Item(i)
                Dim d As MauSac = New MauSac() With {
                    .index = (i + 1).ToString(),
                    .colorName = itemColor.Name
                }
                glstColorJson.Add(d)
            Next

            Dim json As String = JsonConvert.SerializeObject(glstColorJson)
            Dim dlgSave As SaveFileDialog = New SaveFileDialog()
            dlgSave.Filter = "Json|*.json"

            If dlgSave.ShowDialog() = DialogResult.OK Then
                Dim filePath As String = dlgSave.FileName
                File.WriteAllText(filePath, json)
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Update: Lịch theo sự kiện"

    ''' <summary>
    ''' Both toggles rebuild the whole schedule so that the changed display option takes effect.
    ''' </summary>
    Private Sub tgHienThiMoTaChiTietSuKien_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles _
    tgHienThiMoTaChiTietSuKien.CheckedChanged,
    tgHienThiTenMonVietTat.CheckedChanged
        LoadLich()
    End Sub

    ''' <summary>
    ''' Reloads the teacher schedule for the focused event's ID_cb in the week derived from
    ''' mID_kh_tuan, and does nothing when no row is focused.
    ''' </summary>
    Private Sub tgNapSuKienGiaoVienLienTuc_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tgNapSuKienGiaoVienLienTuc.CheckedChanged
        Try
            If IsNothing(CType(grvSuKien.GetFocusedDataRow(), DataRow)) Then Exit Sub
            Dim dataRowTmp As DataRow = CType(grvSuKien.GetFocusedDataRow(), DataRow)
            Dim ID_cb As String = dataRowTmp("ID_cb")
            LoadLichGiaoVien(GetTuanThuByID_kh(mID_kh_tuan), ID_cb)

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reloads the room schedule for the focused event's ID_phong. A DBNull ID_phong fails the
    ''' Integer conversion and ends in the silent catch.
    ''' </summary>
    Private Sub tgNapSuKienPhongLienTuc_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tgNapSuKienPhongLienTuc.CheckedChanged
        Try
            If IsNothing(CType(grvSuKien.GetFocusedDataRow(), DataRow)) Then Exit Sub
            Dim dataRowTmp As DataRow = CType(grvSuKien.GetFocusedDataRow(), DataRow)
            Dim idPhong As Integer = dataRowTmp("ID_phong")
            LoadLichPhongHoc(GetTuanThuByID_kh(mID_kh_tuan), idPhong)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' While Locked is set, the user is told and no change is made. Otherwise the matching model in
    ''' mListSuKien is found by the focused row's ID, and nothing happens if none matches. Its
    ''' Loai_tiet is set and saved, the grid cell is updated, and the copy taken before the change
    ''' is logged in mListSuKienThayDoi with a change description.
    ''' </summary>
    Private Sub luLoaiTiet_EditValueChanged(sender As Object, e As EventArgs) Handles luLoaiTiet.EditValueChanged
        Try
            If Locked Then
                Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.",
                         MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim dataRowTmp As DataRow = CType(grvSuKien.GetFocusedDataRow(), DataRow)
            If IsNothing(dataRowTmp) Then Exit Sub
            Dim row As Su_kienModel = (
                    From su_kien_tmp As Su_kienModel In mListSuKien
                    Where su_kien_tmp.ID = CInt(dataRowTmp("ID"))
                ).FirstOrDefault()
            ' The copy is taken before Loai_tiet changes, so the logged entry keeps the old value.
            Dim rowcp As Su_kienModel = row?.Copy()

            If Not IsNothing(row) Then

                ' Detaching crdSuKien_CellValueChanged stops SetRowCellValue from running it for
                ' this edit. The Finally block re-attaches it even when the save throws.
                RemoveHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                Try
                Dim tmp As DevExpress.XtraEditors.LookUpEdit = CType(sender, DevExpress.XtraEditors.LookUpEdit)
                ' The model is updated and saved through UpdateVALLALIN first, and only then is the
                ' grid cell written, so the grid shows a value that has already been sent for
                ' saving.
                row.Loai_tiet = tmp.EditValue
                mbllThoiKhoaBieu.bllSuKienTinChi.UpdateVALLALIN(row, mNam_hoc)
                grvSuKien.SetRowCellValue(grvSuKien.FocusedRowHandle, "Loai_tiet", tmp.EditValue)
                rowcp.Mo_ta_thay_doi = "Thay đổi loại tiết"
                mListSuKienThayDoi.Add(rowcp)

                Finally
                AddHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                End Try
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Works in the same way as the lesson-type handler above, but changes ID_loai_doi_tuong. The
    ''' copy logged in mListSuKienThayDoi keeps the old value, and the grid's CellValueChanged
    ''' handler is detached while the cell is written.
    ''' </summary>
    Private Sub luDoiTuongGiangDay_EditValueChanged(sender As Object, e As EventArgs) Handles luDoiTuongGiangDay.EditValueChanged
        Try
            If Locked Then
                Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.",
                         MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim dataRowTmp As DataRow = CType(grvSuKien.GetFocusedDataRow(), DataRow)
            If IsNothing(dataRowTmp) Then Exit Sub
            Dim row As Su_kienModel = (
                From su_kien_tmp As Su_kienModel In mListSuKien
                Where su_kien_tmp.ID = CInt(dataRowTmp("ID"))
            ).FirstOrDefault()
            Dim rowcp As Su_kienModel = row?.Copy()

            If Not IsNothing(row) Then

                RemoveHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                Try
                Dim tmp As DevExpress.XtraEditors.LookUpEdit = CType(sender, DevExpress.XtraEditors.LookUpEdit)
                row.ID_loai_doi_tuong = tmp.EditValue
                mbllThoiKhoaBieu.bllSuKienTinChi.UpdateVALLALIN(row, mNam_hoc)
                grvSuKien.SetRowCellValue(grvSuKien.FocusedRowHandle, "ID_loai_doi_tuong", tmp.EditValue)
                rowcp.Mo_ta_thay_doi = "Thay đổi loại giảng dạy"
                mListSuKienThayDoi.Add(rowcp)

                Finally
                AddHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                End Try
            End If

        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
