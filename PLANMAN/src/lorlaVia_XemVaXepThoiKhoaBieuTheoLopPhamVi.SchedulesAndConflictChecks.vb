' Builds and fills the grids of a timetable form that shows events for a chosen range of weeks,
' and checks where an event may be placed. FormatAdvancedGirdviewTKB sets up the banded timetable
' grid once, with one column group per planned week. LoadLichGiaoVien and LoadLichPhongHoc load
' teacher and room busy schedules from mbllThoiKhoaBieu into the tab that is selected, and the two
' format methods build their week columns from mkhTuan. The isNotTietOK, isTrungLich and
' isTrungLichGiaoVien checks test a target day and period against session bounds, the business
' layer and the in-memory mListSuKien list.
Imports System.Data
Imports System.Linq
Imports ESS.BUSSINES
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraPivotGrid.Data
Imports DevExpress.XtraPrinting
Imports DevExpress.Data.PivotGrid
Imports DevExpress.Data
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Rows
Imports API
Imports DevExpress.XtraReports.UI
Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoLopPhamVi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the band and column layout of grvTKB only once, guarded by misDesigned. The flag is
    ''' set only at the very end, so an early exit for a missing week table, or a swallowed
    ''' exception, leaves it False and the next call rebuilds from scratch.
    ''' </summary>
    Private Sub FormatAdvancedGirdviewTKB(ByVal dtKeHoachTuan As DataTable)

        Try
            ' Clearing bands and columns below this guard means a later rebuild can only happen
            ' after something resets misDesigned to False.
            If misDesigned Then Exit Sub
            grvTKB.Bands.Clear()
            grvTKB.Columns.Clear()
            grvTKB.ColumnPanelRowHeight = 40
            Dim IsShowKeHoach As Boolean = False
            ' The class-plan band level is added only when plan rows exist and mID_lops names at
            ' least one class. Otherwise the week columns hang directly under the date band, one
            ' level shallower.
            If mdtKeHoachLop.Rows.Count > 0 And mID_lops <> "-1" And mID_lops <> "" Then IsShowKeHoach = True

            Dim bandTuan As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand("Tuần", grvTKB, Nothing, 1)
            Dim bandNgay As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand("Ngày", grvTKB, bandTuan, 1)
            bandNgay.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
            bandNgay.OptionsBand.FixedWidth = True
            bandNgay.VisibleIndex = 0
            bandNgay.Width = 120
            Dim bandKHLop As New DevExpress.XtraGrid.Views.BandedGrid.GridBand
            If IsShowKeHoach Then
                bandKHLop = CreatGridBand("Kế hoạch", grvTKB, bandNgay, 1)
                bandNgay.Children.Add(bandKHLop)
            End If
            bandTuan.Children.Add(bandNgay)

            ' The day, session and period columns, with their hidden ID twins, go into whichever
            ' band is deepest on the left side. This keeps their header height aligned with the
            ' week column headers on the right.
            Dim gridColThu As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Thứ", "Thu", grvTKB, IIf(IsShowKeHoach, bandKHLop, bandNgay), DevExpress.Utils.HorzAlignment.Center, True)
            Dim gridColThuID As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("ThuID", "ThuID", grvTKB, IIf(IsShowKeHoach, bandKHLop, bandNgay), DevExpress.Utils.HorzAlignment.Center, False)
            Dim gridColCa As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Ca", "Ten_ca", grvTKB, IIf(IsShowKeHoach, bandKHLop, bandNgay), DevExpress.Utils.HorzAlignment.Center, True)
            Dim gridColCaID As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("CaID", "Ca", grvTKB, IIf(IsShowKeHoach, bandKHLop, bandNgay), DevExpress.Utils.HorzAlignment.Center, False)
            Dim gridColTiet As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Tiết", "Tiet", grvTKB, IIf(IsShowKeHoach, bandKHLop, bandNgay), DevExpress.Utils.HorzAlignment.Center, True)
            Dim gridColTietID As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("TietID", "TietID", grvTKB, IIf(IsShowKeHoach, bandKHLop, bandNgay), DevExpress.Utils.HorzAlignment.Center, False)

            gridColThu.OptionsColumn.FixedWidth = True
            gridColCa.OptionsColumn.FixedWidth = True
            gridColTiet.OptionsColumn.FixedWidth = True
            ' Merging is turned off for the period column so each period stays its own row, while
            ' day and session cells can still merge down.
            gridColTiet.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False

            gridColThu.Width = 50
            gridColCa.Width = 40
            gridColTiet.Width = 30

            gridColThu.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
            gridColCa.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
            gridColTiet.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
            bandTuan.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
            ' With no week table there are no week columns to build, so a single placeholder band
            ' is shown instead. misDesigned stays False here.
            If IsNothing(dtKeHoachTuan) Then
                Dim bandTuanError As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand("Bạn chưa chọn kế hoạch tuần", grvTKB, Nothing, 1)
                grvTKB.Bands.Add(bandTuanError)
                Exit Sub
            End If

            ' Each planned week becomes a band titled with its number. Under it sits a band
            ' showing its date span; for example, Tu_ngay 03/02 and Den_ngay 09/02 give
            ' "03/02-09/02". The dates are parsed back from their string form by CDate, so they
            ' follow the current culture.
            For Each dr As DataRow In dtKeHoachTuan.Rows
                Dim bTuan As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand(String.Format("Tuần {0}", dr("Tuan_thu")), grvTKB, Nothing, 1)
                Dim bNgay As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand(String.Format("{0}-{1}", CDate(dr("Tu_ngay").ToString()).ToString("dd/MM"), CDate(dr("Den_ngay").ToString()).ToString("dd/MM")), grvTKB, bTuan, 1)
                Dim bandLop As New DevExpress.XtraGrid.Views.BandedGrid.GridBand
                If IsShowKeHoach Then
                    Dim Ten_ky_hieu As Object = ""
                    ' mID_lops is a comma-separated list of integer class IDs; for example,
                    ' "12,15" becomes {12,15}. A non-numeric entry throws, and the catch below
                    ' ends the build without setting misDesigned.
                    Dim List_Listop As Integer() = mID_lops.Split(",").Select(Function(x) Int32.Parse(x)).ToArray
                    ' Picks the plan rows for this week whose class is one of the selected
                    ' classes. Their Ten_ky_hieu values, combined by mdlCommon.GetRowList, become
                    ' the caption of the class band. With no match the caption stays an empty
                    ' string.
                    Dim rows = mdtKeHoachLop.AsEnumerable().Where(Function(row) row("ID_kh_tuan") = dr("ID_kh_tuan") And List_Listop.Contains(row("ID_lop_hoc_phan"))).Select(Function(row) row).ToArray
                    If rows.Length > 0 Then
                        Ten_ky_hieu = mdlCommon.GetRowList(rows, "Ten_ky_hieu")
                    End If
                    bandLop = CreatGridBand(Ten_ky_hieu, grvTKB, bNgay, 1)
                    bNgay.Children.Add(bandLop)
                End If

                bTuan.Children.Add(bNgay)

                ' Every week gets nine columns keyed by its ID_kh_tuan. For ID_kh_tuan 7 they are
                ' Tuan_7_show and Tuan_7_showthongtin, which are visible, plus hidden Tuan_7_hide,
                ' _checktiet, _checkngaynghi, _checkphamvi, _maucahoc, _mausukien and _ids. The
                ' bound table must use these exact names for the cells to receive data.
                Dim gridColTuan_show As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Học phần", String.Format("Tuan_{0}_show", dr("ID_kh_tuan")), grvTKB, IIf(IsShowKeHoach, bandLop, bNgay), DevExpress.Utils.HorzAlignment.Center, True)
                Dim gridColTuan_showthongtin As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Gv/phòng", String.Format("Tuan_{0}_showthongtin", dr("ID_kh_tuan")), grvTKB, IIf(IsShowKeHoach, bandLop, bNgay), DevExpress.Utils.HorzAlignment.Center, True)
                Dim gridColTuan As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn(String.Format("Tuan_{0}", dr("ID_kh_tuan")), String.Format("Tuan_{0}_hide", dr("ID_kh_tuan")), grvTKB, IIf(IsShowKeHoach, bandLop, bNgay), DevExpress.Utils.HorzAlignment.Center, False)
                Dim gridColCheckTiet As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn(String.Format("Tuan_{0}", dr("ID_kh_tuan")), String.Format("Tuan_{0}_checktiet", dr("ID_kh_tuan")), grvTKB, IIf(IsShowKeHoach, bandLop, bNgay), DevExpress.Utils.HorzAlignment.Center, False)
                Dim gridColCheckNgayNghi As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn(String.Format("Tuan_{0}", dr("ID_kh_tuan")), String.Format("Tuan_{0}_checkngaynghi", dr("ID_kh_tuan")), grvTKB, IIf(IsShowKeHoach, bandLop, bNgay), DevExpress.Utils.HorzAlignment.Center, False)
                Dim gridColCheckPhamVi As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn(String.Format("Tuan_{0}", dr("ID_kh_tuan")), String.Format("Tuan_{0}_checkphamvi", dr("ID_kh_tuan")), grvTKB, IIf(IsShowKeHoach, bandLop, bNgay), DevExpress.Utils.HorzAlignment.Center, False)
                Dim gridColCheckMauCaHoc As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn(String.Format("Tuan_{0}", dr("ID_kh_tuan")), String.Format("Tuan_{0}_maucahoc", dr("ID_kh_tuan")), grvTKB, IIf(IsShowKeHoach, bandLop, bNgay), DevExpress.Utils.HorzAlignment.Center, False)
                Dim gridColCheckMauSuKien As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn(String.Format("Tuan_{0}", dr("ID_kh_tuan")), String.Format("Tuan_{0}_mausukien", dr("ID_kh_tuan")), grvTKB, IIf(IsShowKeHoach, bandLop, bNgay), DevExpress.Utils.HorzAlignment.Center, False)
                Dim gridColID As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn(String.Format("Tuan_{0}", dr("ID_kh_tuan")), String.Format("Tuan_{0}_ids", dr("ID_kh_tuan")), grvTKB, IIf(IsShowKeHoach, bandLop, bNgay), DevExpress.Utils.HorzAlignment.Center, False)
                ' Only the two visible text columns use the memo editor, so multi-line event text
                ' and teacher/room text can be shown in a cell.
                gridColTuan_show.ColumnEdit = MemoSuKien
                gridColTuan_showthongtin.ColumnEdit = MemoSuKien
            Next
            misDesigned = True
        Catch ex As Exception
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Loads a teacher's busy schedule into whichever view is active. On the single-teacher tab it
    ''' loads the whole planned period of mkhTuan for ID_cb. On any other tab it loads the teacher
    ''' grid for the date range mTu_ngay to mDen_ngay.
    ''' </summary>
    Private Sub LoadLichGiaoVien(ByVal Tuan_thu As Integer, ByVal ID_cb As String)
        Try
            ' The tab is recognised by its control name, compared without regard to case.
            If TabPane.SelectedPage.Name.ToString.ToLower = "tabLichMotGiaoVien".ToLower Then
                grcLichMotGiaoVien.DataSource = Nothing
                Dim dtLichBanGv As DataTable = mbllThoiKhoaBieu.LichBanTheoGiaoVienFullGiaiDoan(ID_cb, mkhTuan)
                ' Columns are rebuilt after binding, and formatGridViewGiaoVien clears them first.
                ' This leaves only the day, period and per-week columns it defines.
                grcLichMotGiaoVien.DataSource = dtLichBanGv
                grcLichMotGiaoVien.RefreshDataSource()
                formatGridViewGiaoVien()
                Dim gv As ESS.Objects.ESSGiaoVien = mbllThoiKhoaBieu.bllGiaoVien.TimGiaoVien(ID_cb)
                ' When no teacher is found for ID_cb, the caption reports that the event has not
                ' been dragged yet rather than naming anyone.
                If IsNothing(gv) Then
                    grvLichMotGiaoVien.ViewCaption = "GV: SỰ KIỆN CHƯA KÉO"
                Else
                    grvLichMotGiaoVien.ViewCaption = "GV: " & gv.Ho_ten.ToUpper & " - " & gv.Ma_cb
                End If

            Else
                ' -1 means no subject-department filter. It stays -1 unless the department filter
                ' toggle is on and the focused event's subject has a non-zero numeric ID_bm. For
                ' example, ID_bm 5 gives 5, while 0 or DBNull gives -1.
                Dim ID_bm As Integer = -1
                If tsLocGiaoVienBoMon.Checked Then
                    ' Needs a focused row in grvSuKien. Without one the teacher grid is left as it
                    ' was.
                    If IsNothing(grvSuKien.GetFocusedDataRow) Then Exit Sub
                    Dim ID_mon As Integer = grvSuKien.GetFocusedDataRow.Item("ID_mon")
                    Dim Rowss = mdtMon.Select("ID_mon='" & ID_mon & "'")
                    If Rowss.Length > 0 Then
                        ID_bm = If(IsNumeric(Rowss(0).Item("ID_bm")), If(Rowss(0).Item("ID_bm") = 0, -1, Rowss(0).Item("ID_bm")), -1)
                    End If
                End If
                ' The period table is passed as DefaultView.ToTable, which is a new table holding
                ' only the rows and order of the current view of mdtTiets. The last flag comes
                ' from the continuous-load toggle for teacher events.
                mdtLichBanGiaoVien = mbllThoiKhoaBieu.LichBanGiaoVienFullGiaiDoan(mTu_ngay, mDen_ngay, ID_cb, ID_bm, mdtTiets.DefaultView.ToTable, tgNapSuKienGiaoVienLienTuc.Checked)
                mdtLichBanGiaoVien.TableName = "dtGiaoVien"
                grcGiaoVien.DataSource = mdtLichBanGiaoVien
                grvGiaoVien.ViewCaption = "LỊCH GIÁO VIÊN TỪ " + mTu_ngay.ToString("dd/MM/yyyy") + " - " + mDen_ngay.ToString("dd/MM/yyyy")
                grvGiaoVien.BestFitColumns()
            End If
        Catch ex As Exception
            ' Any failure here is reported in a message box and the grids keep whatever they
            ' showed before.
            XtraMessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Loads a room busy schedule behind a wait form. The wait form is opened before the Try and
    ''' closed in Finally, so it closes even when loading throws; the exception itself still reaches
    ''' the caller.
    ''' </summary>
    Private Sub LoadLichPhongHoc(ByVal Tuan_thu As Integer, ByVal ID_phong As Integer)
        DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
        Try
        DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

        ' On the single-room tab the columns are built before binding, and the caption comes from
        ' the room's extra information. On other tabs the room grid is loaded for mTu_ngay to
        ' mDen_ngay around the current event mID.
        If TabPane.SelectedPage.Name.ToString.ToLower = "tabLichBan1Phong".ToLower Then
            grcLichBanCua1Phong.DataSource = Nothing
            Dim dtLichBanPhong As DataTable = mbllThoiKhoaBieu.LichBanTheoPhongHocFullGiaiDoan(ID_phong, mkhTuan)
            formatgridviewphong()
            grcLichBanCua1Phong.DataSource = dtLichBanPhong
            grvLichBanCua1Phong.ViewCaption = mbllThoiKhoaBieu.bllPhongHoc.TimThongTinBoSungPhong(ID_phong)
            grcLichBanCua1Phong.RefreshDataSource()
        Else
            Dim sk As ESS.BUSSINES.Su_kienModel = mListSuKien.Where(Function(x As ESS.BUSSINES.Su_kienModel) x.ID = mID And mID > 0).FirstOrDefault()
            ' The two flags come from the empty-room filter toggle and the continuous-load toggle
            ' for rooms. The period table is again a fresh copy of the current view of mdtTiets.
            mdtLichBanPhongHoc = mbllThoiKhoaBieu.LichBanPhongHoc(mTu_ngay, mDen_ngay, mID, mdtTiets.DefaultView.ToTable, tsLocPhongHocTrong.Checked, tgNapSuKienPhongLienTuc.Checked)
            mdtLichBanPhongHoc.TableName = "dtPhongHoc"
            grcPhongHoc.DataSource = mdtLichBanPhongHoc
            grvPhongHoc.ViewCaption = "LỊCH BẬN PHÒNG TỪ " + mTu_ngay.ToString("dd/MM/yyyy") + " - " + mDen_ngay.ToString("dd/MM/yyyy")
            grvPhongHoc.BestFitColumns()
        End If
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the single-room grid. The hidden ID and period-pair columns are followed by day and
    ''' period, then one column per planned week in mkhTuan order.
    ''' </summary>
    Private Sub formatgridviewphong()
        grvLichBanCua1Phong.Columns.Clear()
        ' Cell merging is switched on for the view, but only the day column allows it. Consecutive
        ' rows of the same day therefore share one cell, while period and week cells stay
        ' separate.
        grvLichBanCua1Phong.OptionsView.AllowCellMerge = True

        Dim gridColSTT As New DevExpress.XtraGrid.Columns.GridColumn
        gridColSTT.Caption = "ID"
        gridColSTT.FieldName = "ID_phong"
        grvLichBanCua1Phong.Columns.Add(gridColSTT)
        gridColSTT.Visible = False
        gridColSTT.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False

        Dim gridColThu As New DevExpress.XtraGrid.Columns.GridColumn
        gridColThu.Caption = "Thứ"
        gridColThu.FieldName = "Thu"
        grvLichBanCua1Phong.Columns.Add(gridColThu)
        gridColThu.VisibleIndex = 0
        gridColThu.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.True

        Dim gridColTenCa As New DevExpress.XtraGrid.Columns.GridColumn
        gridColTenCa.Caption = "Cặp tiết"
        gridColTenCa.FieldName = "Cap_tiet"
        grvLichBanCua1Phong.Columns.Add(gridColTenCa)
        gridColTenCa.Visible = False
        gridColTenCa.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False

        Dim gridColTiet As New DevExpress.XtraGrid.Columns.GridColumn
        gridColTiet.Caption = "Tiết"
        gridColTiet.FieldName = "Tiet"
        grvLichBanCua1Phong.Columns.Add(gridColTiet)
        gridColTiet.VisibleIndex = 1
        gridColTiet.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False
        ' i starts at 1 because day and period take visible indices 0 and 1. With three planned
        ' weeks, the week columns get indices 2, 3 and 4.
        Dim i As Integer = 1
        For jj As Integer = 0 To mkhTuan.Count - 1
            i = i + 1

            Dim gridColTuan As New DevExpress.XtraGrid.Columns.GridColumn
            gridColTuan.Caption = mkhTuan.KeHoachTuan(jj).Tuan_thu
            ' Week columns bind to a field named "." followed by the week's ID_kh_tuan, and are
            ' captioned with the week number. The schedule table must name its columns the same
            ' way.
            gridColTuan.FieldName = String.Concat(".", mkhTuan.KeHoachTuan(jj).ID_kh_tuan)
            grvLichBanCua1Phong.Columns.Add(gridColTuan)
            gridColTuan.VisibleIndex = i
            gridColTuan.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False
        Next


        '-------------------------------------------------------------------------------------------------------------------------------
        grvLichBanCua1Phong.OptionsView.RowAutoHeight = False
        ' Auto row height is off and rows are fixed at 10 pixels, so long cell text does not
        ' stretch the grid.
        grvLichBanCua1Phong.RowHeight = 10
        grcLichBanCua1Phong.Refresh()
    End Sub

    ''' <summary>
    ''' Same layout as the room grid, but built for the single-teacher grid with ID_cb as the hidden
    ''' key column.
    ''' </summary>
    Private Sub formatGridViewGiaoVien()
        grvLichMotGiaoVien.Columns.Clear()
        grvLichMotGiaoVien.OptionsView.AllowCellMerge = True

        Dim gridColSTT As New DevExpress.XtraGrid.Columns.GridColumn
        gridColSTT.Caption = "ID"
        gridColSTT.FieldName = "ID_cb"
        grvLichMotGiaoVien.Columns.Add(gridColSTT)
        gridColSTT.Visible = False
        gridColSTT.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False

        Dim gridColThu As New DevExpress.XtraGrid.Columns.GridColumn
        gridColThu.Caption = "Thứ"
        gridColThu.FieldName = "Thu"
        grvLichMotGiaoVien.Columns.Add(gridColThu)
        gridColThu.VisibleIndex = 0
        gridColThu.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.True

        Dim gridColTenCa As New DevExpress.XtraGrid.Columns.GridColumn
        gridColTenCa.Caption = "Cặp tiết"
        gridColTenCa.FieldName = "Cap_tiet"
        grvLichMotGiaoVien.Columns.Add(gridColTenCa)
        gridColTenCa.Visible = False
        gridColTenCa.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False

        Dim gridColTiet As New DevExpress.XtraGrid.Columns.GridColumn
        gridColTiet.Caption = "Tiết"
        gridColTiet.FieldName = "Tiet"
        grvLichMotGiaoVien.Columns.Add(gridColTiet)
        gridColTiet.VisibleIndex = 1
        gridColTiet.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False

        ' Same index scheme as the room grid: week columns start at visible index 2.
        Dim i As Integer = 1
        For j As Integer = 0 To mkhTuan.Count - 1
            i = i + 1

            Dim gridColTuan As New DevExpress.XtraGrid.Columns.GridColumn
            gridColTuan.Caption = mkhTuan.KeHoachTuan(j).Tuan_thu
            gridColTuan.FieldName = String.Concat(".", mkhTuan.KeHoachTuan(j).ID_kh_tuan)
            grvLichMotGiaoVien.Columns.Add(gridColTuan)
            gridColTuan.VisibleIndex = i
            gridColTuan.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False
        Next
        '-------------------------------------------------------------------------------------------------------------------------------
        grvLichMotGiaoVien.OptionsView.RowAutoHeight = False
        grvLichMotGiaoVien.RowHeight = 10
        grcLichMotGiaoVien.Refresh()
    End Sub

    ''' <summary>
    ''' Returns True when an event placed at the given period would run past the last period of the
    ''' morning or afternoon session. For example, with mTietCuoiSang 5, a 3-period event starting
    ''' at period 4 ends at 6, so it returns True.
    ''' </summary>
    Private Function isNotTietOK(ByVal sk As ESS.BUSSINES.Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer) As Boolean
        ' Events longer than six periods are never flagged by this check.
        If sk.So_tiet > 6 Then Return False

        If tiet <= mTietCuoiSang Then
            If (tiet + sk.So_tiet - 1) > mTietCuoiSang Then
                Return True
            End If
        End If
        If tiet > mTietCuoiSang And tiet <= mTietCuoiChieu Then
            ' When the evening session is shown, starting at the last afternoon period is allowed,
            ' so an event may run into the evening. Periods after the afternoon session are never
            ' flagged.
            If tiet = mTietCuoiChieu And tgHienThiCaToi.Checked Then
                Return False
            Else
                If (tiet + sk.So_tiet - 1) > mTietCuoiChieu Then
                    Return True
                End If
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Returns True when placing the event at the given day and period clashes with its teacher or
    ''' its room, as judged by the business layer. The teacher is checked first, and the first clash
    ''' found decides the result.
    ''' </summary>
    Private Function isTrungLich(ByVal sk As ESS.BUSSINES.Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer) As Boolean
        If thu = sk.Thu Then
            ' A target inside the event's own current span is not a clash. For example, an event
            ' on Thu 3 at Tiet 2 with So_tiet 3 returns False for periods 2 to 4 on day 3.
            If tiet >= sk.Tiet And tiet <= sk.Tiet + sk.So_tiet - 1 Then Return False
        End If
        '' kiểm tra giáo viên
        If Not mbllThoiKhoaBieu.isGiaoVienOK(sk, sk.ID_cb, thu, tiet) Then Return True

        '' kiểm tra phòng học
        If Not mbllThoiKhoaBieu.isPhongHocOK(sk, sk.ID_phong, thu, tiet, False) Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Finds the start date of the planned week matching the year and week number. If none matches
    ''' it returns Nothing, which for DateTime is DateTime.MinValue.
    ''' </summary>
    Private Function GetTuNgay(ByVal Nam As Integer, ByVal Tuan_thu As Integer) As DateTime
        For i As Integer = 0 To mkhTuan.Count - 1
            If mkhTuan.KeHoachTuan(i).Tuan_thu = Tuan_thu And mkhTuan.KeHoachTuan(i).Nam = Nam Then
                Return mkhTuan.KeHoachTuan(i).Tu_ngay
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Same lookup as GetTuNgay, but returns the week's end date, with DateTime.MinValue when
    ''' nothing matches.
    ''' </summary>
    Private Function GetDenNgay(ByVal Nam As Integer, ByVal Tuan_thu As Integer) As DateTime
        For i As Integer = 0 To mkhTuan.Count - 1
            If mkhTuan.KeHoachTuan(i).Tuan_thu = Tuan_thu And mkhTuan.KeHoachTuan(i).Nam = Nam Then
                Return mkhTuan.KeHoachTuan(i).Den_ngay
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Checks whether the event's teacher already has another event in mListSuKien on the same day
    ''' that covers the given period, within the date span of the given start and end weeks. An
    ''' ID_cb shorter than 36 characters counts as no teacher, so the result is False.
    ''' </summary>
    Private Function isTrungLichGiaoVien(ByVal sk As ESS.BUSSINES.Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_nam As Integer, ByVal Den_nam As Integer, ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer) As Boolean
        If sk.ID_cb.Length < 36 Then Return False

        Dim Tu_Ngay As DateTime = GetTuNgay(Tu_nam, Tu_tuan)
        Dim Den_Ngay As DateTime = GetDenNgay(Den_nam, Den_tuan)

        ' An unknown start or end week comes back as MinValue, and the check then reports no clash
        ' instead of searching an open range.
        If Tu_Ngay = DateTime.MinValue Then Return False
        If Den_Ngay = DateTime.MinValue Then Return False

        ' Only other events lying wholly inside the range count, and only the single period tiet
        ' is tested against their spans. For example, an event at Tiet 3 with So_tiet 2 covers
        ' periods 3 and 4, so tiet 4 clashes and tiet 5 does not.
        Dim rows As List(Of ESS.BUSSINES.Su_kienModel) = mListSuKien.Where(Function(su_kien) (su_kien.Tu_ngay >= Tu_Ngay And su_kien.Den_ngay <= Den_Ngay) And su_kien.ID_cb = sk.ID_cb And su_kien.ID <> sk.ID And su_kien.Thu = thu And tiet >= su_kien.Tiet And tiet <= (su_kien.Tiet + su_kien.So_tiet - 1)).ToList()
        If rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Same teacher clash test as the week-based overload, but it takes the date range directly. No
    ''' week lookup is made, so there is no MinValue check.
    ''' </summary>
    Private Function isTrungLichGiaoVien(ByVal sk As ESS.BUSSINES.Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer, ByVal TuNgay As DateTime, ByVal DenNgay As DateTime) As Boolean
        If sk.ID_cb.Length < 36 Then Return False
        Dim rows As List(Of ESS.BUSSINES.Su_kienModel) = mListSuKien.Where(Function(su_kien) (su_kien.Tu_ngay >= TuNgay And su_kien.Den_ngay <= DenNgay) And su_kien.ID_cb = sk.ID_cb And su_kien.ID <> sk.ID And su_kien.Thu = thu And tiet >= su_kien.Tiet And tiet <= (su_kien.Tiet + su_kien.So_tiet - 1)).ToList()
        If rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function
End Class
