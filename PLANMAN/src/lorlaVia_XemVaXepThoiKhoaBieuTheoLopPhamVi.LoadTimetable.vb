' Builds the class timetable grid for the range of weeks picked in the two week lookups, and binds
' it to grcTKB. LoadLich makes one row per weekday and period, and nine columns per week named
' Tuan_{ID_kh_tuan}_{suffix}. It then writes event text, teacher/room text, event IDs and colours
' into the matching cells, and lastly overwrites whole weeks with the names of selected class-plan
' symbols. GetKeHoachTuan supplies the week rows, both for the selected range and for each event's
' own span. FindRowByThuTiet and FindColumnByFileName turn the current event's day, period and
' week into the grid focus that is applied after binding.
Imports System.Drawing.Drawing2D
Imports System.Linq
Imports DevExpress
Imports ESS.Bussines
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports DevExpress.XtraEditors.Controls
Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoLopPhamVi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Class-plan rows read only by the symbol step of LoadLich; each row's ID_ky_hieu must
    ''' intersect both the class list and the selected symbols before its Ten_ky_hieu fills a week.
    ''' </summary>
    Private mdtKeHoachLop As DataTable
    ''' <summary>
    ''' Period rows with Ca, Tiet and Ten_ca columns; each row becomes one timetable row per
    ''' weekday, after the session toggles filter them.
    ''' </summary>
    Private mdtGioHoc As DataTable

    Private Sub LoadLich()
        Try

            ' If either lookup has no numeric selection, nothing is rebuilt and the grid keeps its
            ' current data.
            If Not IsNumeric(luTu_tuan.EditValue) Or Not IsNumeric(luDen_tuan.EditValue) Then
                Exit Sub
            End If
            ' The range runs from the first chosen week's start date to the last chosen week's end
            ' date, so GetKeHoachTuan returns only the weeks lying wholly inside it.
            Dim _tungay As Date = luTu_tuan.GetSelectedDataRow()("Tu_ngay")
            Dim _denngay As Date = luDen_tuan.GetSelectedDataRow()("Den_ngay")
            Dim dtTuan As DataTable = GetKeHoachTuan(_tungay, _denngay)


            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False) ' Hiển thị form load
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            ' Both calls run on every load, before any cell is filled.
            mbllThoiKhoaBieu.KhoiTaoLichGiaoVien()
            mbllThoiKhoaBieu.KhoiTaoLichPhongHoc()

            ' The event whose ID equals mID, or Nothing; it drives the checktiet columns and the
            ' grid focus further down.
            Dim _suKien As Su_kienModel = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault
            'Tạo khung bảng

            Dim dtTKB As New DataTable
            dtTKB.TableName = "dtTKB"
            ' Six fixed key columns come first. The loop below adds nine columns per week; for
            ' week ID 15 these run from Tuan_15_show to Tuan_15_ids. Later code rebuilds these
            ' names by concatenation, so any change to the format must be made everywhere.
            dtTKB.Columns.Add("ThuID", GetType(Integer))
            dtTKB.Columns.Add("Thu", GetType(String))
            dtTKB.Columns.Add("CaID", GetType(Integer))
            dtTKB.Columns.Add("Ten_ca", GetType(String))
            dtTKB.Columns.Add("TietID", GetType(Integer))
            dtTKB.Columns.Add("Tiet", GetType(String))
            For Each row As DataRow In dtTuan.Rows
                dtTKB.Columns.Add(String.Format("Tuan_{0}_show", row("ID_kh_tuan")), GetType(String))
                dtTKB.Columns.Add(String.Format("Tuan_{0}_showthongtin", row("ID_kh_tuan")), GetType(String))
                dtTKB.Columns.Add(String.Format("Tuan_{0}_hide", row("ID_kh_tuan")), GetType(String))
                dtTKB.Columns.Add(String.Format("Tuan_{0}_checktiet", row("ID_kh_tuan")), GetType(String))
                dtTKB.Columns.Add(String.Format("Tuan_{0}_checkngaynghi", row("ID_kh_tuan")), GetType(Boolean))
                dtTKB.Columns.Add(String.Format("Tuan_{0}_checkphamvi", row("ID_kh_tuan")), GetType(Boolean))
                dtTKB.Columns.Add(String.Format("Tuan_{0}_maucahoc", row("ID_kh_tuan")), GetType(String))
                dtTKB.Columns.Add(String.Format("Tuan_{0}_mausukien", row("ID_kh_tuan")), GetType(String))
                dtTKB.Columns.Add(String.Format("Tuan_{0}_ids", row("ID_kh_tuan")), GetType(String))
            Next

            Dim dtGioHocResult As New DataTable
            ' Collects the ticked sessions as a list. Ticking morning and evening gives "0,2,"
            ' trimmed to "0,2", which becomes the filter CA IN (0,2). With nothing ticked, every
            ' period is kept rather than none.
            Dim _ca As String = ""
            If tgHienThiCaSang.Checked = True Then
                _ca += "0,"
            End If
            If tgHienThiCaChieu.Checked = True Then
                _ca += "1,"
            End If
            If tgHienThiCaToi.Checked = True Then
                _ca += "2,"
            End If
            If _ca.Length > 0 Then
                _ca = _ca.Substring(0, _ca.Length - 1)
                dtGioHocResult = mdlCommon.SelectToTable(mdtGioHoc, $"CA IN ({_ca})")
            Else
                dtGioHocResult = mdtGioHoc.DefaultView.ToTable()
            End If

            ' Each weekday gets one row per kept period, so 7 days × 10 periods gives 70 rows.
            For _Thu As Integer = mThu_bat_dau To mThu_ket_thuc
                For Each dr As DataRow In dtGioHocResult.Rows
                    Dim tiet As Integer = dr("Tiet")
                    Dim _r As DataRow = dtTKB.NewRow()
                    _r("ThuID") = _Thu
                    ' VB adds before it concatenates, so _Thu 0 gives "Thứ 2" and _Thu 5 gives
                    ' "Thứ 7"; only 6 is labelled Sunday.
                    _r("Thu") = IIf(_Thu = 6, "Chủ nhật", "Thứ " & _Thu + 2)
                    _r("CaID") = dr("Ca")
                    _r("Ten_ca") = dr("Ten_ca").ToString
                    _r("TietID") = tiet
                    ' The label is 1-based, while TietID stays 0-based and is the key used by
                    ' every Select below.
                    _r("Tiet") = (tiet + 1).ToString
                    If Not IsNothing(_suKien) Then
                        Dim _checkTiet As Boolean = False
                        ' The flag is False when the event has no periods, and the same value goes
                        ' into every week. The checktiet columns are strings, so they hold the
                        ' text of the Boolean.
                        If _suKien.So_tiet > 0 Then
                            _checkTiet = isNotTietOK(_suKien, _Thu, tiet)
                        End If
                        For Each itemTuan As DataRow In dtTuan.Rows
                            _r(String.Format("Tuan_{0}_checktiet", itemTuan("ID_kh_tuan"))) = _checkTiet
                        Next
                    End If

                    ' Even session IDs (0 and 2) get "x" in every week's maucahoc cell; odd ones
                    ' stay DBNull.
                    If (CInt(_r("CaID").ToString()) Mod 2) = 0 Then
                        For Each itemTuan As DataRow In dtTuan.Rows
                            _r(String.Format("Tuan_{0}_maucahoc", itemTuan("ID_kh_tuan"))) = "x"
                        Next
                    End If

                    For Each rowlich_tuan As DataRow In dtTuan.Rows
                        ' Finds the actual date of this weekday within the week that starts at
                        ' Tu_ngay, so each week's column gets its own holiday flag.
                        Dim _day As Date = mdlCommon.FindDesiredDayOfWeek(rowlich_tuan("Tu_ngay"), mdlCommon.ConvertIntToDayofWeek(_Thu), False)
                        _r(String.Format("Tuan_{0}_checkngaynghi", rowlich_tuan("ID_kh_tuan"))) = isTrungNgayNghi(_day)
                    Next
                    dtTKB.Rows.Add(_r)
                Next
            Next


            ' Events are kept when their Tu_tuan or Den_tuan lies between the Tu_tuan of the two
            ' selected weeks, or when they start before and end after that range.
            If IsNumeric(luTu_tuan.EditValue) And IsNumeric(luDen_tuan.EditValue) Then     'Và đang tạo lịch

                'Lấy sự kiện
                Dim ListSuKien As List(Of Su_kienModel) = mListSuKien.Where(Function(x) (x.Tu_tuan >= luTu_tuan.GetSelectedDataRow()("Tu_tuan") And x.Tu_tuan <= luDen_tuan.GetSelectedDataRow()("Tu_tuan")) Or (x.Den_tuan >= luTu_tuan.GetSelectedDataRow()("Tu_tuan") And x.Den_tuan <= luDen_tuan.GetSelectedDataRow()("Tu_tuan")) Or (x.Tu_tuan <= luTu_tuan.GetSelectedDataRow()("Tu_tuan") And x.Den_tuan >= luDen_tuan.GetSelectedDataRow()("Tu_tuan"))).ToList

                'Kiểm tra lớp xem sự kiện có tham gia lớp nào?
                If Not IsNothing(mID_lops) Then
                    ' The class filter applies only when mID_lops is a real list. For "3,7" it
                    ' keeps events whose Lop_sukiens contains 3 or 7; for "-1" or empty, every
                    ' event in the range stays.
                    If mID_lops <> "-1" And mID_lops <> "" Then
                        Dim lst_id_lops As List(Of Integer) = mdlCommon.ToListInt(mID_lops.Split(",").ToList)
                        ListSuKien = ListSuKien.Where(Function(x) x.Lop_sukiens.Intersect(lst_id_lops).Any).ToList()
                        ' Any failure while working out the focus is swallowed, so a missing week
                        ' or row never stops the load.
                        Try
                            If Not IsNothing(_suKien) Then
                                If _suKien.Tu_tuan > 0 Then
                                    ' Matches the week whose Tu_ngay equals the event's start date
                                    ' exactly, using a #yyyy/MM/dd# DataTable literal; the focus
                                    ' column is set only when exactly one week matches.
                                    Dim _row_lich_tuan_quetsukien As DataRow() = dtTuan.Select(String.Format("Tu_ngay = #{0}#", _suKien.Tu_ngay.ToString("yyyy/MM/dd")))
                                    If _row_lich_tuan_quetsukien.Length = 1 Then
                                        mFocusedColumnTKB = FindColumnByFileName(grvTKB, "Tuan_" & _row_lich_tuan_quetsukien(0)("ID_kh_tuan") & "_show")
                                    End If
                                End If
                                If _suKien.Thu >= 0 And _suKien.Tiet >= 0 Then
                                    ' Searches grvTKB's rows as they stand before dtTKB is bound
                                    ' below; the result is Integer.MinValue when no row matches.
                                    mFocusedRowHandleTKB = FindRowByThuTiet(grvTKB, _suKien.Thu, _suKien.Tiet)
                                End If

                            End If
                        Catch ex As Exception
                        End Try
                    End If
                End If


                'Lấy kế hoạch tuần
                Dim _rowkhtuan As DataRow()
                Dim _iwd_khtuan As Integer
                For Each item_su_kien As Su_kienModel In ListSuKien
                    If Not IsNothing(item_su_kien) Then
                        ' Events with neither a start week nor an end week above zero are skipped.
                        If item_su_kien.Tu_tuan <= 0 And item_su_kien.Den_tuan <= 0 Then
                            Continue For
                        End If

                        For _t_bd As Integer = mTiet_bat_dau To mTiet_ket_thuc
                            ' Covers periods Tiet through Tiet+So_tiet-1, limited to the shown
                            ' periods. Tiet 2 with So_tiet 3 fills periods 2, 3 and 4.
                            If _t_bd >= item_su_kien.Tiet AndAlso _t_bd <= item_su_kien.Tiet + item_su_kien.So_tiet - 1 Then
                                _rowkhtuan = dtTKB.Select($"ThuID = {item_su_kien.Thu} And TietID = {_t_bd}")

                                ' No row is found when that period's session was filtered out by
                                ' the toggles, so the event is then left out of that slot.
                                If _rowkhtuan.Length > 0 Then
                                    'Gắn dữ liệu cho các ô tky
                                    Dim dtTuanSuKien As DataTable = GetKeHoachTuan(item_su_kien.Tu_ngay, item_su_kien.Den_ngay)
                                    For Each _itemTuanSuKien As DataRow In dtTuanSuKien.Rows
                                        ' Of the weeks the event spans, only those shown as
                                        ' columns in this grid are written.
                                        If dtTKB.Columns.Contains("Tuan_" & _itemTuanSuKien("ID_kh_tuan") & "_show") Then
                                            Dim _listShow As New List(Of String)
                                            Dim _tmpShow As String = ""
                                            ' The cell holds entries joined by CRLF----CRLF. It is
                                            ' split on that same separator so the new entry can be
                                            ' checked for duplicates and the cell rejoined at the
                                            ' end.
                                            If Not String.IsNullOrEmpty(_rowkhtuan(0).Item("Tuan_" & _itemTuanSuKien("ID_kh_tuan") & "_show").ToString()) Then
                                                _listShow = _rowkhtuan(0).Item("Tuan_" & _itemTuanSuKien("ID_kh_tuan") & "_show").ToString().Split(New String() {vbCrLf & "----" & vbCrLf}, StringSplitOptions.None).ToList
                                            End If
                                            'Thêm mới
                                            If tgHienThiTenMonVietTat.Checked Then
                                                ' The entry is the short or full subject name, a
                                                ' line break, the class name, and then any note in
                                                ' brackets.
                                                _tmpShow += item_su_kien.Ten_viet_tat & Chr(13) & Chr(10) & item_su_kien.Ten_lop_tc
                                            Else
                                                _tmpShow += item_su_kien.Ten_mon & Chr(13) & Chr(10) & item_su_kien.Ten_lop_tc
                                            End If

                                            If Not String.IsNullOrEmpty(item_su_kien.Ghi_chu) Then
                                                _tmpShow += $" ({ item_su_kien.Ghi_chu})"
                                            End If

                                            'Gắn thêm chi tiết nếu có check
                                            If Not String.IsNullOrEmpty(item_su_kien.Tu_tuan) And Not String.IsNullOrEmpty(item_su_kien.Den_tuan) Then
                                                ' The week range and dates are added only when the
                                                ' detail toggle is on; these extra lines also change
                                                ' the text used for the duplicate check.
                                                If tgHienThiMoTaChiTietSuKien.Checked Then
                                                    _tmpShow += Chr(13) & Chr(10) & $"T:{item_su_kien.Tu_tuan}-{item_su_kien.Den_tuan}({item_su_kien.Tu_ngay.ToString("dd/MM/yyyy")} đến {item_su_kien.Den_ngay.ToString("dd/MM/yyyy")})"
                                                End If
                                            End If
                                            ' Events producing identical text share one entry, so
                                            ' stacked events with the same subject and class show
                                            ' once.
                                            If Not _listShow.Contains(_tmpShow) Then
                                                _listShow.Add(_tmpShow)
                                            End If
                                            If _listShow.Count > 2 Then _iwd_khtuan = _listShow.Count
                                            _rowkhtuan(0).Item("Tuan_" & _itemTuanSuKien("ID_kh_tuan") & "_show") = String.Join(Chr(13) & Chr(10) & "----" & Chr(13) & Chr(10), _listShow)

                                            'Thêm thông tin phụ trách
                                            _tmpShow = ""
                                            _listShow = New List(Of String)()
                                            If Not String.IsNullOrEmpty(_rowkhtuan(0).Item("Tuan_" & _itemTuanSuKien("ID_kh_tuan") & "_showthongtin").ToString()) Then
                                                _listShow = _rowkhtuan(0).Item("Tuan_" & _itemTuanSuKien("ID_kh_tuan") & "_showthongtin").ToString().Split(New String() {vbCrLf & "----" & vbCrLf}, StringSplitOptions.None).ToList
                                            End If
                                            'Thêm mới
                                            If Not String.IsNullOrEmpty(item_su_kien.Ho_ten) Then
                                                ' With neither a teacher nor a room, _tmpShow stays
                                                ' empty and an empty entry is still added once.
                                                _tmpShow = $"Gv: {item_su_kien.Ho_ten}"
                                            End If

                                            If Not String.IsNullOrEmpty(item_su_kien.So_phong) Then
                                                _tmpShow += $" - P: {item_su_kien.So_phong}"
                                            End If
                                            If Not _listShow.Contains(_tmpShow) Then
                                                _listShow.Add(_tmpShow)
                                            End If

                                            _rowkhtuan(0).Item("Tuan_" & _itemTuanSuKien("ID_kh_tuan") & "_showthongtin") = String.Join(Chr(13) & Chr(10) & "----" & Chr(13) & Chr(10), _listShow)


                                            ' Event IDs build up as a comma-separated list in the
                                            ' order the events are processed, e.g. "12,40".
                                            If _rowkhtuan(0).Item("Tuan_" & _itemTuanSuKien("ID_kh_tuan") & "_ids").ToString().Trim() = String.Empty Then
                                                _rowkhtuan(0).Item("Tuan_" & _itemTuanSuKien("ID_kh_tuan") & "_ids") = item_su_kien.ID
                                            Else
                                                _rowkhtuan(0).Item("Tuan_" & _itemTuanSuKien("ID_kh_tuan") & "_ids") += "," & item_su_kien.ID
                                            End If

                                            ' When several events share a cell, the last one with
                                            ' a colour sets the cell colour.
                                            If Not String.IsNullOrEmpty(item_su_kien.ColorName) Then
                                                _rowkhtuan(0).Item("Tuan_" & _itemTuanSuKien("ID_kh_tuan") & "_mausukien") = item_su_kien.ColorName
                                            End If

                                        End If
                                    Next
                                End If
                            End If
                        Next
                    End If
                Next

                ' Only symbols ticked in mdtKeHoachNamKyHieu take part, and only when a class list
                ' is set.
                Dim dtKeHoachLopKyHieu = mdlCommon.SelectToTable(mdtKeHoachNamKyHieu, "Chon = True")
                If dtKeHoachLopKyHieu.Rows.Count > 0 And mID_lops <> "-1" And mID_lops <> "" Then
                    Dim ListKyHieu = mID_lops.Split(",").Select(Function(x) Integer.Parse(x)).ToArray()
                    ' The selected symbol IDs are taken as one comma-separated string and parsed
                    ' to integers.
                    Dim ListKyHieuWithImportant = mdlCommon.GetTableList(dtKeHoachLopKyHieu, "ID_ky_hieu").Split(",").Select(Function(x) Integer.Parse(x)).ToArray()

                    ' Keeps plan rows whose ID_ky_hieu shares a value with both the class list and
                    ' the selected symbols.
                    Dim _dataRowKeHoachLop = mdtKeHoachLop.AsEnumerable().Where(Function(rowLop) rowLop("ID_ky_hieu").Intersect(ListKyHieu).Any AndAlso rowLop("ID_ky_hieu").Intersect(ListKyHieuWithImportant).Any).Select(Function(row) row).ToArray()
                    If _dataRowKeHoachLop.Length > 0 Then
                        Dim dtKeHoachLop As DataTable = _dataRowKeHoachLop.CopyToDataTable()
                        ' For each matching plan row whose week is shown, every day and period
                        ' cell of that week gets Ten_ky_hieu. This runs after the event step, so
                        ' it replaces any event text in those cells.
                        For Each itemTuanKeHoachLop As DataRow In dtKeHoachLop.Rows
                            If dtTKB.Columns.Contains("Tuan_" & itemTuanKeHoachLop("ID_kh_tuan") & "_show") Then
                                For _Thu As Integer = mThu_bat_dau To mThu_ket_thuc
                                    For _Tiet As Integer = mTiet_bat_dau To mTiet_ket_thuc
                                        Dim _rowTKB As DataRow() = dtTKB.Select($"ThuID = {_Thu} And TietID = {_Tiet}")
                                        If _rowTKB.Length() > 0 Then
                                            _rowTKB(0).Item("Tuan_" & itemTuanKeHoachLop("ID_kh_tuan") & "_show") = itemTuanKeHoachLop("Ten_ky_hieu")
                                            _rowTKB(0).Item("Tuan_" & itemTuanKeHoachLop("ID_kh_tuan") & "_showthongtin") = itemTuanKeHoachLop("Ten_ky_hieu")
                                        End If

                                    Next
                                Next
                            End If
                        Next
                    End If
                End If

            End If


            ' The grid is formatted for the shown weeks before the new table is bound.
            FormatAdvancedGirdviewTKB(dtTuan)

            grcTKB.DataSource = dtTKB
            grvTKB.RowHeight = Convert.ToInt32(spEditHight.Value)
            ' Applies the focus worked out above; without a current event, the previous focus
            ' values are reused.
            grvTKB.FocusedColumn = mFocusedColumnTKB
            grvTKB.FocusedRowHandle = mFocusedRowHandleTKB

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs on every path, including the early exit and after an error message.
            SplashScreenManager.CloseForm(False) ' Đóng form load
        End Try


    End Sub

    Private Function GetKeHoachTuan(ByVal Tu_ngay As Date, ByVal Den_ngay As Date) As DataTable
        ' Works on a copy, so removing rows leaves mdtKeHoachTuan untouched.
        Dim dt As DataTable = mdtKeHoachTuan.DefaultView.ToTable()
        ' Iterating backwards keeps indices valid as rows are removed.
        For i As Integer = dt.Rows.Count() - 1 To 0 Step -1
            Dim dataRow As DataRow = dt.Rows(i)

            ' Keeps only weeks lying wholly inside the range. For 01/09 to 30/09, a week running
            ' 28/09 to 04/10 is dropped because it ends too late.
            If CDate(dataRow("Tu_ngay").ToString()) < Tu_ngay Or CDate(dataRow("Den_ngay").ToString()) > Den_ngay Then
                dt.Rows.Remove(dataRow)
            Else

            End If
        Next
        Return dt
    End Function

    Private Function FindRowByThuTiet(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal Thu As Integer, ByVal Tiet As Integer) As Integer
        Dim rowHandle As Integer
        For rowHandle = 0 To view.RowCount - 1
            Dim row As DataRow = view.GetDataRow(rowHandle)
            ' Equals compares boxed values, so it matches only when ThuID and TietID hold
            ' Integers, as dtTKB defines them.
            If row IsNot Nothing AndAlso row("ThuID").Equals(Thu) AndAlso row("TietID").Equals(Tiet) Then Return rowHandle
        Next
        ' Integer.MinValue means no row matches; LoadLich assigns it to FocusedRowHandle
        ' unchanged.
        Return Integer.MinValue
    End Function

    Private Function FindColumnByFileName(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal fileName As String) As DevExpress.XtraGrid.Columns.GridColumn
        Dim columnIndex As Integer
        For columnIndex = 0 To view.Columns.Count - 1
            If view.Columns(columnIndex).FieldName = fileName Then Return view.Columns(columnIndex)
        Next
        ' When no column matches, the first column is returned, so callers always receive a
        ' column.
        Return view.Columns(0)
    End Function
End Class
