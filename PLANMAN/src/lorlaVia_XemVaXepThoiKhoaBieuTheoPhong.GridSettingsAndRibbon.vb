' Handles the filter, ribbon and grid events for a timetable form that shows room columns in the
' grvTKB grid and the matching event rows in the grvSuKien grid. Filter lookups and ribbon toggles
' call LoadLich to rebuild the timetable. The reload button rebuilds mbllThoiKhoaBieu and the
' lists taken from it, then calls LoadData. Per-user column settings are seeded into and read back
' from the mTableFileName table, and then applied to grvSuKien. A right-click on a room cell opens
' the events behind it, and the cut command splits the focused event's week range into two stored
' events.
Imports DevExpress.XtraGrid.Views.Tile
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports ESS.Bussines
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports System.Drawing
Imports DevExpress.Utils
Imports ESS.Objects
Imports ESSConnect

Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoPhong
    Inherits System.Windows.Forms.Form

#Region "Định nghĩa biến"

#End Region

#Region "Kiểm tra giá trị phần lọc"
    ''' <summary>
    ''' Delete empties the lookup so the filter can be cleared from the keyboard; the six handlers
    ''' below work the same way.
    ''' </summary>
    Private Sub luID_he_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_he.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_he.EditValue = Nothing
        End If
    End Sub

    Private Sub luID_khoa_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_khoa.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_khoa.EditValue = Nothing
        End If
    End Sub

    Private Sub luID_chuyen_nganh_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_chuyen_nganh.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_chuyen_nganh.EditValue = Nothing
        End If
    End Sub

    Private Sub luKhoa_hoc_KeyDown(sender As Object, e As KeyEventArgs) Handles luKhoa_hoc.KeyDown
        If e.KeyCode = Keys.Delete Then
            luKhoa_hoc.EditValue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Clearing campus, building or floor also raises EditValueChanged, which runs
    ''' luLoadPhong_EditValueChanged; a Nothing value is not numeric there, so clearing all three
    ''' leaves the room list as it was.
    ''' </summary>
    Private Sub luPID_co_so_KeyDown(sender As Object, e As KeyEventArgs) Handles luPID_co_so.KeyDown
        If e.KeyCode = Keys.Delete Then
            luPID_co_so.EditValue = Nothing
        End If
    End Sub

    Private Sub luPID_nha_KeyDown(sender As Object, e As KeyEventArgs) Handles luPID_nha.KeyDown
        If e.KeyCode = Keys.Delete Then
            luPID_nha.EditValue = Nothing
        End If
    End Sub

    Private Sub luPID_tang_KeyDown(sender As Object, e As KeyEventArgs) Handles luPID_tang.KeyDown
        If e.KeyCode = Keys.Delete Then
            luPID_tang.EditValue = Nothing
        End If
    End Sub
#End Region

#Region "TKB"
    ''' <summary>
    ''' Applies only to room display columns, whose field names contain "Phong_" and end in "_show";
    ''' every other column keeps the grid's default merge behaviour.
    ''' </summary>
    Private Sub grvTKB_CellMerge(ByVal sender As Object, ByVal e As CellMergeEventArgs) Handles grvTKB.CellMerge
        If e.Column.FieldName.Contains("Phong_") And e.Column.FieldName.EndsWith("_show") Then
            ' With merge mode on, two adjacent cells merge only when both are non-null and hold
            ' the same non-empty text, so "A101" over "A101" merges but two empty cells stay
            ' apart. Setting Handled stops the grid from applying its own rule on top.
            If tgCheDoMergeCell.Checked Then
                Dim View As GridView = CType(sender, GridView)
                If Not IsNothing(View.GetRowCellValue(e.RowHandle1, e.Column)) And Not IsNothing(View.GetRowCellValue(e.RowHandle2, e.Column)) Then
                    Dim value1 As String = View.GetRowCellValue(e.RowHandle1, e.Column).ToString()
                    Dim value2 As String = View.GetRowCellValue(e.RowHandle2, e.Column).ToString()
                    If value1 = value2 AndAlso (Not String.IsNullOrEmpty(value1) AndAlso Not String.IsNullOrEmpty(value2)) Then
                        e.Merge = True
                    End If
                End If
                e.Handled = True
            Else
                ' With merge mode off, these columns never merge, whatever their contents.
                e.Merge = False
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every timetable row takes the height from the spin editor, so a value of 60 makes all rows
    ''' 60 pixels tall.
    ''' </summary>
    Private Sub spEditHight_EditValueChanged(sender As Object, e As EventArgs) Handles spEditHight.EditValueChanged
        grvTKB.RowHeight = spEditHight.Value
    End Sub

#End Region

#Region "Set Cột hiển thị theo định dạng người dùng tự chỉnh sửa(ESS_Temp_ThietLapThongTinFieldName)"
    ''' <summary>
    ''' Reads the current user's column settings from mTableFileName, with the five-minute cache
    ''' option. Rows whose isEdit is False put their field name in mliColNotEdit; rows with an empty
    ''' isEdit are skipped.
    ''' </summary>
    Private Sub SetColInGridView()
        Try
            Dim mdtFD As DataTable = Connect.SelectTable(String.Format("SELECT * FROM {0} WHERE UserID = '{1}'", mTableFileName, Convert.ToString(gobjUser.UserID).Replace("'", "''")), False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Cleared once the settings are read so repeated calls do not pile up duplicate field
            ' names.
            mliColNotEdit.Clear()
            For Each rF As DataRow In mdtFD.Rows
                If Not String.IsNullOrEmpty(rF("isEdit").ToString()) Then
                    If rF("isEdit") = False Then
                        mliColNotEdit.Add(rF("FieldName").ToString())
                    End If
                End If
            Next
            ' A column is matched by exact FieldName and takes its caption and visibility
            ' (isActive) from the first matching row; columns without a row keep their current
            ' settings. An exception ends the method quietly and leaves any columns already
            ' changed.
            For Each Col As GridColumn In grvSuKien.Columns
                Dim dR As DataRow() = mdtFD.Select("FieldName = '" & Col.FieldName & "'")
                If dR.Length > 0 Then
                    Col.Caption = dR(0)("Caption").ToString()
                    Col.Visible = CBool(dR(0)("isActive"))
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Shows the wait form while a new ThoiKhoaBieu_OISP is built from the current term, year, week
    ''' and plan values, then refills the credit-class list, event list and week plan from it.
    ''' </summary>
    Private Sub mnReload_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnReload.ItemClick
        Try
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang nạp lại dữ liệu thời khoá biểu ....")
            mbllThoiKhoaBieu = New ThoiKhoaBieu_OISP(Ky_dang_ky, mTu_nam, mDen_nam, mTu_tuan, mDen_tuan, mID_kh_tuan, False)
            mListLopTinChi = mbllThoiKhoaBieu.bllLopTinChi.GetListLopTinChi()
            mListSuKien = mbllThoiKhoaBieu.GetListSuKien()
            mkhTuan = mbllThoiKhoaBieu.GetKhTuan()
        Catch ex As Exception

        Finally
            ' The Finally block closes the wait form before LoadData runs, and it runs whether or
            ' not the reload threw.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            LoadData()
        End Try
    End Sub

    Private Sub mnThoat_ItemClick(sender As Object, e As ItemClickEventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Before the settings dialog opens, each grvSuKien column whose field name does not contain
    ''' "T." and has no row for this user is inserted. Its current visibility becomes isActive (1 or
    ''' 0), isEdit is 1 and TT is 0, so the dialog always lists those columns.
    ''' </summary>
    Private Sub btnThietLapThongTinSuDung_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnThietLapThongTinSuDung.ItemClick
        Try
            Dim mdtDefFileName As DataTable = Connect.SelectTable(String.Format("SELECT * FROM {0} WHERE UserID = '{1}'", mTableFileName, Convert.ToString(gobjUser.UserID).Replace("'", "''")), False, CacheConnect.CacheExpiryTime.FiveMinutes)
            For Each colG As GridColumn In grvSuKien.Columns
                If Not colG.FieldName.Contains("T.") Then
                    Dim dR As DataRow() = mdtDefFileName.Select("FieldName = '" & colG.FieldName & "'")
                    If dR.Length = 0 Then
                        Dim mVisible, mEdit As Integer
                        mVisible = 1
                        mEdit = 1
                        If Not colG.Visible Then
                            mVisible = 0
                        End If
                        Connect.Execute(String.Format("INSERT INTO {4}(FieldName,Caption,TT,isActive,isEdit,UserID) VALUES (N'{0}',N'{1}',0,{2},{3},'{5}')", Convert.ToString(colG.FieldName).Replace("'", "''"), Convert.ToString(colG.Caption).Replace("'", "''"), mVisible, mEdit, mTableFileName, Convert.ToString(gobjUser.UserID).Replace("'", "''")))
                    End If
                End If
            Next
            Dim mfrm As New frmThietLapThongTinFieldName(mTableFileName)
            mfrm.StartPosition = FormStartPosition.CenterScreen
            mfrm.ShowDialog()
            ' The dialog reports a save through Tag; an unset Tag converts to False, so the
            ' columns are reapplied only after a save.
            If CType(mfrm.Tag, Boolean) Then
                SetColInGridView()
            End If
            mfrm.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub grvTKB_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvTKB.RowCellClick
        Try
            ' A right-click on a room column shows the events behind that cell. Any open
            ' lorlaVia_ShowSuKien windows are first gathered into a list and then closed, because
            ' closing a form while looping over Application.OpenForms would change that collection
            ' during the loop.
            If e.Button = MouseButtons.Right Then
                If Not e.Column.FieldName.Contains("Phong_") Then Return
                Dim lsF As New List(Of Form)
                For Each Ft As Form In Application.OpenForms()
                    If TypeOf Ft Is lorlaVia_ShowSuKien Then
                        lsF.Add(Ft)
                    End If
                Next
                For Each Ft As Form In lsF
                    Ft.Close()
                Next

                ' Each "_show" column has an "_ids" partner in the same row, so the ids for
                ' "Phong_12_show" come from "Phong_12_ids".
                Dim strIDSugKien As String = grvTKB.GetRowCellValue(e.RowHandle, grvTKB.Columns(e.Column.FieldName.ToString.Replace("_show", "_ids"))).ToString

                ' The ids text goes straight into an "ID IN (...)" filter, so it has to be a comma
                ' list such as "5,9". It is filtered against a table copied from the rows the
                ' event grid's view currently holds.
                If Not String.IsNullOrEmpty(strIDSugKien) Then
                    Dim mdtSuKien As DataTable = CType(grvSuKien.DataSource, DataView).ToTable()
                    Dim mdtSuKienTmp As DataTable = SelectToTable(mdtSuKien, String.Format("ID IN ({0})", strIDSugKien))

                    Dim _mousePos As Point = Control.MousePosition

                    ' The popup is reached through its default instance, and it gets the original
                    ' credit class and event ids before it is shown.
                    lorlaVia_ShowSuKien.FormBorderStyle = FormBorderStyle.SizableToolWindow
                    lorlaVia_ShowSuKien.StartPosition = FormStartPosition.Manual
                    ' The popup is placed 20 by 50 pixels away from the pointer position measured
                    ' in screen coordinates.
                    lorlaVia_ShowSuKien.Location = New Point(_mousePos.X + 20, _mousePos.Y + 50)
                    lorlaVia_ShowSuKien.grcDanhSach.DataSource = mdtSuKienTmp
                    lorlaVia_ShowSuKien.mID_lop_tc_goc = mID_lop_tc
                    lorlaVia_ShowSuKien.mID_goc = mID
                    lorlaVia_ShowSuKien.grcDanhSach.DataSource = mdtSuKienTmp

                    lorlaVia_ShowSuKien.Show()
                End If
            ElseIf e.Button = MouseButtons.Left Then
                mFocusedColumnTKB = grvTKB.FocusedColumn
                mFocusedRowHandleTKB = grvTKB.FocusedRowHandle
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

#Region "Lịch giảng viên"
    ''' <summary>
    ''' Loads the schedule of the teacher on the focused event row, using the week number found for
    ''' mID_kh_tuan. Nothing happens when no event row is focused, and errors are ignored.
    ''' </summary>
    Private Sub tsLocGiaoVienBoMon_ItemClick(sender As Object, e As ItemClickEventArgs) Handles tsLocGiaoVienBoMon.CheckedChanged
        Try
            If IsNothing(grvSuKien.GetFocusedDataRow()) Then Return
            Dim Ma_cb As String = CType(grvSuKien.GetFocusedDataRow()("ID_cb"), String)
            LoadLichGiaoVien(GetTuanThuByID_kh(mID_kh_tuan), Ma_cb)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads a teacher's schedule only when the lookup holds a GUID string, and passes 0 as the
    ''' week.
    ''' </summary>
    Private Sub luID_cb_EditValueChanged(sender As Object, e As EventArgs) Handles luID_cb.EditValueChanged
        If Not IsNothing(luID_cb.EditValue) AndAlso mdlCommon.IsGUID(luID_cb.EditValue.ToString) Then
            LoadLichGiaoVien(0, CStr(luID_cb.EditValue))
        End If
    End Sub

    ''' <summary>
    ''' Draws a 2-pixel sandy-brown frame around the focused cell and makes that cell's background
    ''' transparent so the frame stands out.
    ''' </summary>
    Private Sub grvTKB_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)
        Dim View As GridView = TryCast(sender, GridView)
        If e.RowHandle = View.FocusedRowHandle AndAlso e.Column Is View.FocusedColumn Then
            e.Graphics.DrawRectangle(e.Cache.GetPen(Color.SandyBrown, 2), e.Bounds)
            e.Appearance.BackColor = Color.Transparent
        End If
    End Sub

    ''' <summary>
    ''' Runs when campus, building or floor changes. Any of the three that is not numeric is passed
    ''' as 0, so choosing campus 3 alone calls FillLockUpEditPhongHoc with 3, 0 and 0. mID_phongs is
    ''' then reset to "-1".
    ''' </summary>
    Private Sub luLoadPhong_EditValueChanged(sender As Object, e As EventArgs) Handles luPID_tang.EditValueChanged, luPID_nha.EditValueChanged, luPID_co_so.EditValueChanged
        Try
            If IsNumeric(luPID_co_so.EditValue) Or IsNumeric(luPID_nha.EditValue) Or IsNumeric(luPID_tang.EditValue) Then
                Dim mPID_co_so As Integer = 0
                Dim mPID_nha As Integer = 0
                Dim mPID_tang As Integer = 0
                If IsNumeric(luPID_co_so.EditValue) Then
                    mPID_co_so = luPID_co_so.EditValue
                End If
                If IsNumeric(luPID_nha.EditValue) Then
                    mPID_nha = luPID_nha.EditValue
                End If
                If IsNumeric(luPID_tang.EditValue) Then
                    mPID_tang = luPID_tang.EditValue
                End If
                FillLockUpEditPhongHoc(luPID_phong, mPID_co_so, mPID_nha, mPID_tang)
                mID_phongs = "-1"
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

    Private Sub btnTaiDuLieu_Click(sender As Object, e As EventArgs) Handles btnTaiDuLieu.Click
        LoadLich()
    End Sub

    ''' <summary>
    ''' Creates a band with a centred caption. When a parent is given, the band is added to that
    ''' parent's Children; top-level bands must be added to the view by the caller.
    ''' </summary>
    Private Function CreatGridBand(ByVal Caption As String,
                                   Optional ByVal rowCount As Integer = 1, Optional ByVal parentBand As GridBand = Nothing) As DevExpress.XtraGrid.Views.BandedGrid.GridBand
        Dim band As New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        band.Caption = Caption
        band.RowCount = rowCount

        band.AppearanceHeader.Options.UseTextOptions = True
        band.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

        If Not IsNothing(parentBand) Then
            parentBand.Children.Add(band)
        End If
        Return band
    End Function

    ''' <summary>
    ''' Adds the column to the view first and then assigns its band. Headers are centred and wrap,
    ''' and cell alignment defaults to centred.
    ''' </summary>
    Private Function CreateGridColumn(ByVal Caption As String, ByVal FieldName As String, ByVal gridView As DevExpress.XtraGrid.Views.Grid.GridView,
                                      ByVal ownerBand As DevExpress.XtraGrid.Views.BandedGrid.GridBand, Optional ByVal hAligment As DevExpress.Utils.HorzAlignment = HorzAlignment.Center, Optional ByVal visible As Boolean = True) As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Dim col As New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        col.Caption = Caption
        col.FieldName = FieldName
        gridView.Columns.Add(col)
        col.OwnerBand = ownerBand
        col.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        col.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        col.AppearanceCell.TextOptions.HAlignment = hAligment
        col.Visible = visible
        Return col
    End Function

    ''' <summary>
    ''' Flips the current ColumnAutoWidth value without reading the toggle's Checked state, so each
    ''' change of the toggle switches auto width.
    ''' </summary>
    Private Sub tgDoRongThichNghi_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tgDoRongThichNghi.CheckedChanged
        If Not grvTKB.OptionsView.ColumnAutoWidth Then
            grvTKB.OptionsView.ColumnAutoWidth = True
        Else
            grvTKB.OptionsView.ColumnAutoWidth = False
        End If
    End Sub

    ''' <summary>
    ''' All five display toggles share this handler. While loader is False they change without
    ''' reloading the timetable.
    ''' </summary>
    Private Sub tgHienThiLich_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tgHienThiCaSang.CheckedChanged, tgHienThiCaChieu.CheckedChanged, tgHienThiCaToi.CheckedChanged, tgChiHienThiLichCuaLopDangChon.CheckedChanged, tgChiHienThiLichPhamViCuaLopDangChon.CheckedChanged
        If Not loader Then Return
        LoadLich()
    End Sub

#Region "Hiển thị lưới sự kiện chi tiết"
    ''' <summary>
    ''' Hiding the detail grid collapses the split to its first panel and resets mID to -1.
    ''' </summary>
    Private Sub tgHienThiLuoiSuKienChiTiet_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles tgHienThiLuoiSuKienChiTiet.CheckedChanged
        If tgHienThiLuoiSuKienChiTiet.Checked Then
            splitMain.PanelVisibility = SplitPanelVisibility.Both
        Else
            splitMain.PanelVisibility = SplitPanelVisibility.Panel1
            mID = -1
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Both toggles change how events are described, so either one rebuilds the timetable. This
    ''' handler does not check loader.
    ''' </summary>
    Private Sub tgHienThiMoTaChiTietSuKien_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles tgHienThiMoTaChiTietSuKien.CheckedChanged, tgHienThiTenMonVietTat.CheckedChanged
        LoadLich()
    End Sub

    ''' <summary>
    ''' The event-list context menu opens only on a right-click over an existing data row. New rows
    ''' return early, and negative row handles hide the menu.
    ''' </summary>
    Private Sub grvSuKien_MouseUp(sender As Object, e As MouseEventArgs) Handles grvSuKien.MouseUp
        Try
            If e.Button <> MouseButtons.Right Then Return
            Dim r As Object = grvSuKien.FocusedRowHandle
            Dim drv As Object = CType(grvSuKien.GetFocusedRow, DataRowView)
            If drv Is Nothing OrElse drv.IsNew Then Return

            If r >= 0 Then
                MenuKhuVucDanhSachSuKien.ShowPopup(BarManager1, New Point(Control.MousePosition.X, Control.MousePosition.Y))
            Else
                MenuKhuVucDanhSachSuKien.HidePopup()
            End If
        Catch ex As Exception
        End Try
    End Sub

#Region "Ngắt buổi học"
    ''' <summary>
    ''' Cuts the focused event into two stored events. It stops with a message when the timetable is
    ''' locked or the user lacks edit rights.
    ''' </summary>
    Private Sub btnMnNgatSuKien_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMnNgatSuKien.ItemClick
        Try
            If Locked Then
                Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            If Not mQuyen.Sua Then
                Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            ' Nothing happens unless both the start and end week are filled in.
            If grvSuKien.GetFocusedDataRow()("Tu_tuan").ToString() <> "" And grvSuKien.GetFocusedDataRow()("Den_tuan").ToString() <> "" Then
                Dim TuTuan As Integer = grvSuKien.GetFocusedDataRow()("Tu_tuan")
                Dim DenTuan As Integer = grvSuKien.GetFocusedDataRow()("Den_tuan")
                ' A span of one week or less is refused, for example weeks 3 to 4.
                If DenTuan - TuTuan <= 1 Then
                    Thongbao("Sự kiện này quá ngắn để ngắt, bạn có thể sử dụng chức năng sao chép", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Return
                End If
                If MessageBox.Show("Bạn có muốn ngắt tiến độ buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                    ' A cancelled or empty input is not numeric, so it takes the "week must be a
                    ' number" branch.
                    Dim strTuan As String = InputBox("Nhập tuần muốn ngắt", "Nhập", "", -1, -1)
                    If IsNumeric(strTuan) Then
                        Dim mTuan As Integer = CInt(strTuan)
                        ' The cut week must lie within the series' own range, from the start week
                        ' up to the week before the end week.
                        If Not (mTuan < TuTuan OrElse mTuan >= DenTuan) Then
                            ' The series to cut is the focused row's, whose weeks were read above;
                            ' mID is cleared when the detail grid is hidden.
                            Dim idNgat As Integer = grvSuKien.GetFocusedDataRow()("ID")
                            ' For weeks 3 to 10 cut at 6, the existing event is updated to end at
                            ' week 6, and its week entries are written again through
                            ' ConvertToTuanInDB.
                            Dim skNgat As Su_kienModel = mListSuKien.Where(Function(x) x.ID = idNgat).FirstOrDefault()
                            skNgat.Den_tuan = mTuan
                            skNgat.Den_tuan_trong_dot = mTuan
                            mbllThoiKhoaBieu.bllSuKienTinChi.Update(skNgat, mNam_hoc)
                            mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(skNgat)

                            ' The new event copies the original, runs from week 7 to 10, and keeps
                            ' the same day, period, room, teacher and campus. Its session number
                            ' is one past the count of events already held for the same credit
                            ' class.
                            Dim lsSKList As List(Of Su_kienModel) = mListSuKien.Where(Function(x) x.ID_lop_tc = skNgat.ID_lop_tc).ToList()
                            Dim skMoi As Su_kienModel = skNgat.Copy()
                            skMoi.Buoi_so = lsSKList.Count + 1
                            skMoi.Thu = skNgat.Thu
                            skMoi.Tiet = skNgat.Tiet
                            skMoi.isXep = True
                            skMoi.Tu_tuan = mTuan + 1
                            skMoi.Tu_tuan_trong_dot = mTuan + 1
                            skMoi.Den_tuan = DenTuan
                            skMoi.Den_tuan_trong_dot = DenTuan
                            skMoi.ID_phong = skNgat.ID_phong
                            skMoi.So_phong = skNgat.So_phong
                            skMoi.ID_cb = skNgat.ID_cb
                            skMoi.Ma_cb = skNgat.Ma_cb
                            skMoi.Ho_ten = skNgat.Ho_ten
                            skMoi.ID_co_so = skNgat.ID_co_so
                            ' The insert returns the new ID, which must be set before its weeks
                            ' are written and before it joins the in-memory list. The credit
                            ' classes and the timetable are then reloaded to show both parts.
                            skMoi.ID = mbllThoiKhoaBieu.bllSuKienTinChi.Insert(skMoi)
                            mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(skMoi) 'thêm để gán tuần vào db ,nhưng ko bỏ vào ds tuan
                            mbllThoiKhoaBieu.listSuKien.Add(skMoi)
                            LoadLopTinChi()
                            LoadLich()
                        Else
                            Thongbao("Tuần nhập phải lớn hơn hoặc bằng tuần bắt đầu và nhỏ hơn tuần kết thúc", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        End If
                    Else
                        Thongbao("Tuần phải là số", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Return
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

#End Region

End Class
