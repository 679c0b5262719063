' Event handlers for a manual timetable form: they connect a schedule grid (grvTKB), an event list
' grid (grvSuKien) and a toolbar to the timetable business object mbllThoiKhoaBieu. Toolbar
' actions add, delete or copy class sessions, or rebuild mbllThoiKhoaBieu from scratch, and then
' refresh the cached lists mListLopTinChi and mListSuKien before redrawing through LoadLopTinChi
' and LoadLich. Per-user column captions, visibility and editability live in the table named by
' mTableFileName. Right-clicking a day cell opens a popup listing the events behind that cell.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports ESS.Bussines.LopHocPhan_BLL
Imports ESS.Bussines
Imports ESS.Bussines.BangDiem_BLL
Imports ESSConnect
Imports ESS.Objects
Imports DevExpress.XtraGrid.Views.Grid
Imports ESS.Bussines.ThoiKhoaBieu_OISP
Imports TorvoLor.ReportThoiKhoaBieuGiaoVien

Partial Public Class lorlaVia_XepThoiKhoaBieuThuCong
    Inherits System.Windows.Forms.Form

#Region "Tự động hòa cell trong lưới khi cùng sự kiện"
    ''' <summary>
    ''' Handles merging only for day display columns, those whose FieldName contains "Thu_" and ends
    ''' in "_show". Every other column falls through to the grid's default merge rules.
    ''' </summary>
    Private Sub grvTKB_CellMerge(sender As Object, e As CellMergeEventArgs) Handles grvTKB.CellMerge
        ' Both sides of And are always evaluated, but neither can throw here.
        If e.Column.FieldName.Contains("Thu_") And e.Column.FieldName.EndsWith("_show") Then
            ' Cells merge only while one of the three detailed-view toggles is on. Otherwise the
            ' Else branch turns merging off for these columns.
            If tsHienThiLichChiTietLopTinChi.Checked Or tsHienThiLichChiTietLopTinChiCungPhamVi.Checked Or tsHienThiLichChiTietLopTinChiCungMon.Checked Then
                Dim View As GridView = DirectCast(sender, GridView)
                If (Not (IsNothing(View.GetRowCellValue(e.RowHandle1, e.Column))) And Not (IsNothing(View.GetRowCellValue(e.RowHandle2, e.Column)))) Then
                    Dim value1 As String = View.GetRowCellValue(e.RowHandle1, e.Column).ToString()
                    Dim value2 As String = View.GetRowCellValue(e.RowHandle2, e.Column).ToString()

                    ' Vertically adjacent cells join only when their text is equal and not empty.
                    ' Two rows both showing "A1" merge, but two empty cells stay separate.
                    If (value1 = value2) AndAlso (Not String.IsNullOrEmpty(value1) AndAlso Not String.IsNullOrEmpty(value2)) Then
                        e.Merge = True
                    End If
                End If
                ' Handled is set even when Merge stays False. This stops the grid's default value
                ' comparison from merging cells this handler rejected.
                e.Handled = True
            Else
                e.Merge = False
                e.Handled = True
            End If
        End If
    End Sub

#End Region

#Region "Điều chỉnh chiều cao hàng lưới thời khoá biểu"
    Private Sub spEditHight_EditValueChanged(sender As Object, e As EventArgs) Handles spEditHight.EditValueChanged
        ' Convert.ToInt32 on the spin editor's Decimal uses banker's rounding, so 20.5 becomes 20
        ' and 21.5 becomes 22.
        grvTKB.RowHeight = Convert.ToInt32(spEditHight.Value)
    End Sub
#End Region

#Region "Cấu hình cột hiển thị trong lưới"
    ''' <summary>
    ''' Applies the current user's saved column settings to grvSuKien and rebuilds mliColNotEdit,
    ''' the list of field names marked as not editable. Any exception is absorbed, which leaves the
    ''' columns as they were.
    ''' </summary>
    Private Sub SetColInGridView()
        Try
            ' The UserID is quoted by doubling single quotes. The query passes a five-minute cache
            ' expiry, so rows written moments earlier may not show up yet.
            Dim dt As DataTable = Connect.SelectTable($"SELECT * FROM {mTableFileName} WHERE UserID = '{Replace(Convert.ToString(gobjUser.UserID), "'", "''")}'", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Clearing first keeps repeated calls from collecting duplicate field names.
            mliColNotEdit.Clear()
            For Each dr As DataRow In dt.Rows
                ' Rows with an empty or null isEdit are skipped and count as editable.
                If Not String.IsNullOrEmpty(dr("isEdit").ToString) Then
                    If dr("isEdit") = False Then
                        mliColNotEdit.Add(dr("FieldName").ToString)
                    End If
                End If
            Next
            ' Columns with no matching settings row keep their designer caption and visibility.
            For Each col As GridColumn In grvSuKien.Columns
                Dim drs As DataRow() = dt.Select("FieldName = '" & col.FieldName & "'")
                If drs.Length > 0 Then
                    col.Caption = drs(0)("Caption").ToString
                    col.Visible = drs(0)("isActive")
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Chức năng menu nằm trên phần sự kiện"

    Private Sub mnThem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnThem.ItemClick
        If Locked Then
            Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        If Not mQuyen.Them Then
            Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        If DialogResult.Yes = MessageBox.Show("Bạn có muốn tạo thêm buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then

            ' The copy is based on the focused event mID. It inherits that event's class and week
            ' range.
            Dim mSu_kien_tam = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault
            Dim mListSuKienCungLopTinChi = mListSuKien.Where(Function(x) x.ID_lop_tc = mSu_kien_tam.ID_lop_tc).ToList
            Dim mSu_kien As Su_kienModel = mSu_kien_tam.Copy
            ' Buoi_so is the number of sessions the class already has. With three existing
            ' sessions, the new one gets Buoi_so 3.
            mSu_kien.Buoi_so = mListSuKienCungLopTinChi.Count
            ' Thu and Tiet set to -1, together with isXep False, mark the session as not yet
            ' placed on the timetable.
            mSu_kien.Thu = -1
            mSu_kien.Tiet = -1
            mSu_kien.isXep = False
            mSu_kien.Tu_tuan = mSu_kien_tam.Tu_tuan
            mSu_kien.Den_tuan = mSu_kien_tam.Den_tuan
            mSu_kien.ID_co_so = mSu_kien_tam.ID_co_so
            ' Insert returns the database ID. That ID must be assigned before ConvertToTuanInDB
            ' and before the object is added to the in-memory list.
            mSu_kien.ID = mbllThoiKhoaBieu.bllSuKienTinChi.Insert(mSu_kien)
            mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(mSu_kien)
            mbllThoiKhoaBieu.listSuKien.Add(mSu_kien)

            ' The session counters are updated before the class list and schedule are redrawn, so
            ' the redraw shows the new count.
            UpdateTietDaXep(mSu_kien)
            LoadLopTinChi()
            LoadLich()

        End If
    End Sub

    Private Sub mnXoa_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnXoa.ItemClick
        If Locked Then
            Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        If Not mQuyen.Xoa Then
            Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        If DialogResult.Yes = MessageBox.Show("Bạn có muốn xóa buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
            Dim mID_lop_tinchi As Integer

            Dim mSu_kien_tam = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault
            mID_lop_tinchi = mSu_kien_tam.ID_lop_tc

            ' The count comes from the business object's list, not from mListSuKien.
            Dim mSoLuongBuoiHoc = mbllThoiKhoaBieu.bllSuKienTinChi.GetListSuKien.Where(Function(x) x.ID_lop_tc = mID_lop_tinchi).Count
            ' A class must keep at least one session. When only one remains, deletion is refused.
            If mSoLuongBuoiHoc > 1 Then
                mbllThoiKhoaBieu.bllSuKienTinChi.Delete(mSu_kien_tam)
                mbllThoiKhoaBieu.listSuKien.Remove(mSu_kien_tam)
                mbllThoiKhoaBieu.listSuKien.Remove(mSu_kien_tam)

                LoadLopTinChi()
                LoadLich()
                ' The log records the deleting user and the class ID under code 70102.
                SaveLog(70102, mdlEnumNConst.LoaiSuKien.Xoa, gobjUser.UserName & " xóa sự kiện lớp ID_lop_tc " & mSu_kien_tam.ID_lop_tc)

            Else
                MessageBox.Show("Bạn không thể xóa hết buổi học của lớp này.")
            End If

        End If
    End Sub

    Private Sub mnLichPhanBo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnLichPhanBo.ItemClick
        Try
            ' Uses the event focused in grvSuKien, not mID. If no event matches, no dialog opens,
            ' and conversion errors are shown as a message.
            Dim mID_su_kien = CInt(grvSuKien.GetFocusedRowCellValue("ID"))
            Dim mSu_kien_tam = mListSuKien.Where(Function(x) x.ID = mID_su_kien).FirstOrDefault
            If Not IsNothing(mSu_kien_tam) Then
                Dim frm As New frmLichPhanBoMonHocLyThuyet("Lý thuyết", 0, mKy_dang_ky, mSu_kien_tam.Tu_tuan)
                frm.ShowDialog()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub mnSaoChep_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnSaoChep.ItemClick
        Try
            If Not mQuyen.Them Then
                Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim frm As New lorlaVia_SaoChepSuKienLopTinChi(Ky_dang_ky)
            frm.ShowDialog()
            ' The copy dialog sets its Tag to "true" when events were copied. Only then is the
            ' timetable data reloaded.
            If frm.Tag.ToString().ToLower() = "true" Then
                ' Rebuilds the business object over the registration term's week range, replacing
                ' the previous instance and its lists.
                Dim mbll As New ThoiKhoaBieu_OISP(Ky_dang_ky, Tuan_bat_dau_ky, Tuan_ket_thuc_ky, Tuan_thu, True)
                mbllThoiKhoaBieu = mbll

                mListLopTinChi = mbllThoiKhoaBieu.bllLopTinChi.GetListLopTinChi()
                mListSuKien = mbllThoiKhoaBieu.GetListSuKien
                LoadLopTinChi()
                ' The teacher and room schedules are reloaded for the week that mID_kh_tuan maps
                ' to.
                LoadLichGiaoVien(GetTuanThuByID_kh(mID_kh_tuan), 0)
                LoadLichPhongHoc(GetTuanThuByID_kh(mID_kh_tuan), 0)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnReload_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnReload.ItemClick
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp lại dữ liệu thời khoá biểu ....")

            ' Unlike the copy path, this rebuild uses the year and week range already selected on
            ' the form.
            Dim mbll As New ThoiKhoaBieu_OISP(Ky_dang_ky, mTu_nam, mDen_nam, mTu_tuan, mDen_tuan, mID_kh_tuan, False)
            mbllThoiKhoaBieu = mbll

            mListLopTinChi = mbllThoiKhoaBieu.bllLopTinChi.GetListLopTinChi()
            mListSuKien = mbllThoiKhoaBieu.GetListSuKien
            mkhTuan = mbllThoiKhoaBieu.GetKhTuan


        Catch ex As Exception
            SplashScreenManager.CloseForm(False)
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' The Finally block closes the wait form and calls LoadData even after an error. On
            ' failure, the grids are then redrawn from whatever state mbllThoiKhoaBieu holds.
            SplashScreenManager.CloseForm(False)
            LoadData()
        End Try

    End Sub

    Private Sub mnThoat_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnThoat.ItemClick
        Me.Close()
    End Sub

#End Region

#Region "Thiết lập tên cột hiển thị trong lưới"
    Private Sub btnThietLapTruongHienThi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnThietLapTruongHienThi.ItemClick
        Try
            Dim dt = Connect.SelectTable($"SELECT * FROM {mTableFileName} WHERE UserID = '{Replace(Convert.ToString(gobjUser.UserID), "'", "''")}'", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Before the settings dialog opens, each grvSuKien column that has no settings row is
            ' given one. Columns whose FieldName contains "T." are skipped.
            For Each col As GridColumn In grvSuKien.Columns
                If Not col.FieldName.Contains("T.") Then
                    Dim drs As DataRow() = dt.Select("FieldName = '" & col.FieldName & "'")
                    If (drs.Length = 0) Then
                        ' New rows take the column's current visibility and caption, with order 0
                        ' and editing allowed.
                        Dim isVisible As Integer = 1
                        Dim isEdit As Integer = 1
                        If col.Visible = False Then
                            isVisible = 0
                        End If
                        Connect.Execute($"INSERT INTO {mTableFileName}(FieldName,Caption,TT,isActive,isEdit,UserID) VALUES (N'{Replace(col.FieldName, "'", "''")}',N'{Replace(col.Caption, "'", "''")}',0,{isVisible},{isEdit},'{Replace(Convert.ToString(gobjUser.UserID), "'", "''")}')")
                    End If
                End If
            Next
            Dim frm As New frmThietLapThongTinFieldName(mTableFileName)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' The dialog returns True in Tag when settings were saved, and only then are they
            ' re-read and applied.
            If CBool(frm.Tag) = True Then
                SetColInGridView()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Hiển thị và thay đổi số tiết tách"
    Private Sub spEditSoTietTach_EditValueChanged(sender As Object, e As EventArgs) Handles spEditSoTietTach.EditValueChanged
        Try
            ' Changing the split period count only redraws when an event row is focused.
            If Not IsNothing(grvSuKien.GetFocusedDataRow) Then LoadLich()
        Catch ex As Exception

        End Try
    End Sub

#End Region

    Private Sub LocLichHienThiSuKien_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tsHienThiLichChiTietLopTinChi.CheckedChanged, tsHienThiLichChiTietLopTinChiCungMon.CheckedChanged, tsHienThiLichChiTietLopTinChiCungPhamVi.CheckedChanged,
         tsLocLichHienThiTheoSuKien.CheckedChanged, tsLocLichHienThiSuKienLopTinChiTheoGiaiDoanSuKien.CheckedChanged

        Try

            ' The five view toggles do nothing until loader is True and an event is focused.
            ' SettingForm runs before LoadLich so the redraw uses the new toggle state.
            If loader = True Then
                If Not IsNothing(grvSuKien.GetFocusedDataRow) Then
                    SettingForm()
                    LoadLich()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub grvTKB_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvTKB.RowCellClick
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then

                ' Right-click works only on day columns, meaning FieldName contains "Thu".
                If Not e.Column.FieldName.Contains("Thu") Then Exit Sub
                ' Open popups are gathered first and closed afterwards, because closing a form
                ' inside the loop would change Application.OpenForms while it is being enumerated.
                Dim listFrmOpen As New List(Of Form)
                For Each frm As Form In Application.OpenForms
                    If TypeOf (frm) Is lorlaVia_ShowSuKien Then
                        listFrmOpen.Add(frm)
                    End If
                Next
                For Each frm As Form In listFrmOpen
                    frm.Close()
                Next
                ' Each day display column has a companion IDs column. For "Thu_2_show" the IDs are
                ' read from "Thu_2_ids", and that value is used as the contents of an IN filter.
                Dim mLoadSuKien_ids As String = grvTKB.GetRowCellValue(e.RowHandle, grvTKB.Columns(e.Column.FieldName.ToString.Replace("_show", "_ids"))).ToString
                If Not String.IsNullOrEmpty(mLoadSuKien_ids) Then
                    startThearing()
                    ' The popup's rows are taken from the current grvSuKien DataView, so events
                    ' filtered out of that view are not listed.
                    Dim dt1 As DataTable = DirectCast(grvSuKien.DataSource, DataView).ToTable
                    Dim mDTSuKien As DataTable = SelectToTable(dt1, $"ID IN ({mLoadSuKien_ids})")
                    Dim point As Drawing.Point = grvTKB.GridControl.PointToClient(MousePosition)
                    lorlaVia_ShowSuKien.FormBorderStyle = FormBorderStyle.SizableToolWindow
                    lorlaVia_ShowSuKien.StartPosition = FormStartPosition.Manual
                    ' The popup opens offset 20 and 50 pixels from the grid-relative mouse point.
                    ' It is given the focused class and event IDs as its reference.
                    lorlaVia_ShowSuKien.Location = New Point(point.X + 20, point.Y + 50)
                    lorlaVia_ShowSuKien.grcDanhSach.DataSource = mDTSuKien
                    lorlaVia_ShowSuKien.mID_lop_tc_goc = mID_lop_tc
                    lorlaVia_ShowSuKien.mID_goc = mID
                    lorlaVia_ShowSuKien.grcDanhSach.DataSource = mDTSuKien
                    lorlaVia_ShowSuKien.Show()
                End If
            End If
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' A left click records the focused cell for use elsewhere in the form.
                focusedCell = New DevExpress.XtraGrid.Views.Base.GridCell(grvTKB.FocusedRowHandle, grvTKB.FocusedColumn)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Splits the grid's full width evenly across the visible day columns. Non-day columns keep
    ''' their own widths.
    ''' </summary>
    Private Sub grcTKB_Load(sender As Object, e As EventArgs) Handles grcTKB.Load
        Try
            Dim lstcol As New List(Of GridColumn)
            Dim widthThu As Integer = grcTKB.Width
            Dim soCotThu As Integer = 0
            For Each col As GridColumn In grvTKB.VisibleColumns
                If col.FieldName.Contains("Thu") Then
                    soCotThu += 1
                End If
            Next
            ' Integer division drops the remainder: a width of 705 over 7 day columns gives 100
            ' each. With no day columns the division throws, and the empty Catch leaves the widths
            ' unchanged.
            Dim mWidth As Integer = widthThu \ soCotThu

            For Each col As GridColumn In grvTKB.VisibleColumns
                If col.FieldName.Contains("Thu") Then
                    lstcol.Add(col)
                End If
            Next

            For Each col As GridColumn In lstcol
                col.Width = mWidth
            Next
        Catch ex As Exception

        End Try


    End Sub
End Class
