' Builds the two grids this form shows and keeps their scroll and focus across reloads.
' LoadLopTinChi turns each class record in mListLopTinChi that passes the scope checks into one
' grid row per event from mListSuKien, with a scheduled-periods figure derived from week plans and
' blocked days, and hands the table to FillGrcSuKien. LoadLich builds a timetable table with one
' row per day and period and six columns per room in mID_phongs, then writes the text and IDs of
' each matching event into its room cells. FindRowByThuTiet and FindColumnByFileName locate the
' cell to focus. The fields mFocusedColumnTKB and mFocusedRowHandleTKB carry that focus from one
' call to the next.
Imports API

Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Imports ESS.Bussines


Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting

Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calls AddPhamvi before anything else, then exits when no class list is loaded. A class
    ''' record gets rows only when both IsContainPhamVi on its ID_lops and IsKhoaBoMon on its ID_mon
    ''' return true.
    ''' </summary>
    Private Sub LoadLopTinChi()
        AddPhamvi()
        If IsNothing(mListLopTinChi) Then Exit Sub

        Dim dt As New DataTable
        ' The scroll position is read before the grid is rebound so that FillGrcSuKien can put it
        ' back. Otherwise each reload would scroll the list to the top.
        Dim TopRowIndex As Integer = grvSuKien.TopRowIndex

        With dt
            ' Each event becomes one row, and the class-level columns are repeated on every row of
            ' that class.
            .TableName = "dtSuKien"
            .Columns.Add("Chon", GetType(Boolean))
            .Columns.Add("Locked", GetType(Boolean))
            .Columns.Add("ID_lop_tc", GetType(Integer))
            .Columns.Add("Loai_lop", GetType(String))
            .Columns.Add("Ky_hieu_lop_tc", GetType(String))
            .Columns.Add("Ten_lop_tc", GetType(String))
            .Columns.Add("Si_so", GetType(Integer))
            .Columns.Add("ID", GetType(Integer))
            .Columns.Add("Tu_tuan", GetType(Integer))
            .Columns.Add("Den_tuan", GetType(Integer))

            .Columns.Add("Tu_nam", GetType(Integer))
            .Columns.Add("Den_nam", GetType(Integer))

            .Columns.Add("Tu_ngay", GetType(Date))
            .Columns.Add("Den_ngay", GetType(Date))

            .Columns.Add("ID_cb", GetType(String))
            .Columns.Add("ID_phong", GetType(Integer))
            .Columns.Add("So_tiet", GetType(Integer))
            .Columns.Add("Buoi_hoc", GetType(String))
            .Columns.Add("So_phong", GetType(String))
            .Columns.Add("Ma_cb", GetType(String))
            .Columns.Add("Ho_ten", GetType(String))
            .Columns.Add("Ten_mon", GetType(String))
            .Columns.Add("ID_mon", GetType(Integer))
            .Columns.Add("Thu", GetType(String))
            .Columns.Add("Tiet", GetType(String))
            .Columns.Add("Nhom_tu_chon", GetType(Integer))
            .Columns.Add("Ca_hoc", GetType(String))
            .Columns.Add("So_tiet_da_xep", GetType(Integer))
            .Columns.Add("Ghi_chu", GetType(String))
            .Columns.Add("Ly_thuyet", GetType(Integer))
            .Columns.Add("Thuc_hanh", GetType(Integer))
            .Columns.Add("Bai_tap", GetType(Integer))
            .Columns.Add("Bai_tap_lon", GetType(Integer))
            .Columns.Add("Thuc_tap", GetType(Integer))
            .Columns.Add("Tu_chon", GetType(Integer))
            .Columns.Add("Tu_hoc", GetType(Integer))
            .Columns.Add("Thao_luan", GetType(Integer))
            .Columns.Add("Thi_nghiem", GetType(Integer))
            .Columns.Add("Tich_hop", GetType(Integer))
            .Columns.Add("Kiem_tra", GetType(Integer))
            .Columns.Add("Tong_tiet", GetType(Integer))
        End With

        For Each lt As LopTinChiModel In mListLopTinChi
            Dim IsShow As Boolean = False
            If IsContainPhamVi(lt.ID_lops) Then
                IsShow = True
            End If
            If Not IsKhoaBoMon(lt.ID_mon) And IsShow Then
                IsShow = False
            End If
            If Not IsNothing(lt) And IsShow Then
                ' The event list is ordered by Buoi_so, so a class's rows appear in session order.
                Dim dssk As List(Of Su_kienModel) = mListSuKien.
                        Where(Function(x)
                                  Return x.ID_lop_tc = lt.ID_lop_tc
                              End Function).OrderBy(Function(x) x.Buoi_so).ToList

                ' Both totals are summed over all events of the class before any row is written.
                ' Every row of the class then gets the same So_tiet_da_xep value.
                Dim So_tiet_da_xep As Integer = 0
                Dim Tong_tiet As Integer = 0

                For Each sk As Su_kienModel In dssk
                    ' An event with a negative Thu or Tiet has no slot yet, so it adds nothing to
                    ' either total.
                    If sk.Thu < 0 Then Continue For
                    If sk.Tiet < 0 Then Continue For

                    If sk.Tu_tuan > 0 Then
                        If sk.Den_tuan > 0 Then
                            ' When the event spans two different non-zero years, its weeks are
                            ' counted as the distinct Tu_ngay values in mdtKeHoachTuan that fall
                            ' in [sk.Tu_ngay, sk.Den_ngay), with the end excluded.
                            If sk.Tu_nam <> 0 And sk.Den_nam <> 0 And sk.Tu_nam <> sk.Den_nam Then
                                'Kết_quả_chọn_tuần,_năm(ngày_bắt_đầu,_ngày_kết_thúc):
                                Dim listngay As New List(Of Date)
                                For Each dr_kh As DataRow In mdtKeHoachTuan.Rows
                                    If CDate(dr_kh("Tu_ngay").ToString) >= sk.Tu_ngay And CDate(dr_kh("Tu_ngay").ToString) < sk.Den_ngay Then
                                        If Not listngay.Contains(CDate(dr_kh("Tu_ngay").ToString)) Then
                                            listngay.Add(CDate(dr_kh("Tu_ngay").ToString))
                                        End If
                                    End If
                                Next

                                ' Each counted week contributes the event's So_tiet once. For
                                ' example, So_tiet 3 over 15 distinct week starts adds 45.
                                Tong_tiet += sk.So_tiet * listngay.Count

                            Else
                                ' Within one year the week count is inclusive. For example, weeks
                                ' 2 to 5 with So_tiet 3 add 3 * 4 = 12.
                                Tong_tiet += sk.So_tiet * (sk.Den_tuan - sk.Tu_tuan + 1)

                            End If

                            ' Rows without numeric Tu_tuan or Den_tuan are ignored. A row matches
                            ' when its comma-separated Thus list contains sk.Thu and its week
                            ' range overlaps the event's range. Each matching row adds the event's
                            ' So_tiet once.
                            If Not IsNothing(mdtLichBanNgayNghi) Then
                                For Each dr As DataRow In mdtLichBanNgayNghi.Rows
                                    If Not IsNumeric(dr("Tu_tuan").ToString) Then
                                        Continue For
                                    End If
                                    If Not IsNumeric(dr("Den_tuan").ToString) Then
                                        Continue For
                                    End If
                                    ' For a normal range the test is standard overlap, dr.Tu_tuan
                                    ' <= sk.Den_tuan and dr.Den_tuan >= sk.Tu_tuan. For a wrapping
                                    ' range, such as weeks 50 to 3, either bound is enough. A row
                                    ' covering weeks 1 to 2 therefore matches, because 1 <= 3.
                                    If dr("Thus").ToString.Split(",").Contains(sk.Thu) And If(sk.Tu_tuan <= sk.Den_tuan, dr("Tu_tuan") <= sk.Den_tuan And dr("Den_tuan") >= sk.Tu_tuan, dr("Tu_tuan") <= sk.Den_tuan Or dr("Den_tuan") >= sk.Tu_tuan) Then
                                        So_tiet_da_xep += sk.So_tiet
                                    End If
                                Next
                            End If
                        End If
                    End If
                Next

                For Each sk In dssk
                    Dim dr As DataRow
                    dr = dt.NewRow
                    dr("Chon") = False
                    ' A row is marked TH when the event points to a linked class through ID_lop_lt
                    ' or the class itself is flagged isThuc_hanh. Every other row is LT.
                    If sk.ID_lop_lt > 0 Or lt.isThuc_hanh Then
                        dr("Loai_lop") = "TH"
                    Else
                        dr("Loai_lop") = "LT"
                    End If
                    dr("ID_lop_tc") = sk.ID_lop_tc
                    dr("Ky_hieu_lop_tc") = lt.Ky_hieu_lop_tc
                    dr("Ten_lop_tc") = lt.Ten_lop_tc
                    dr("Si_so") = lt.Si_so
                    dr("ID_cb") = sk.ID_cb
                    dr("ID_phong") = sk.ID_phong
                    dr("Ho_ten") = sk.Ho_ten
                    dr("Ma_cb") = sk.Ma_cb
                    dr("Ly_thuyet") = lt.Ly_thuyet
                    dr("Thuc_hanh") = lt.Thuc_hanh
                    dr("Bai_tap") = lt.Bai_tap
                    dr("Bai_tap_lon") = lt.Bai_tap_lon
                    dr("Thuc_tap") = lt.Thuc_tap
                    dr("Tu_chon") = lt.Tu_chon
                    dr("Tu_hoc") = lt.Tu_hoc
                    dr("Thao_luan") = lt.Thao_luan
                    dr("Thi_nghiem") = lt.Thi_nghiem
                    dr("Tich_hop") = lt.Tich_hop
                    dr("Kiem_tra") = lt.Kiem_tra
                    ' GetTongTietTheoThanhPhan receives the row itself, so the component columns
                    ' above must be filled before this call.
                    dr("Tong_tiet") = GetTongTietTheoThanhPhan(dr, mdtThietLapTongTiet)
                    ' The subject text shows the credit count and the computed total. For example:
                    ' "Name ( TC: 3/ Tổng tiết: 45 )".
                    dr("Ten_mon") = lt.Ten_mon & " ( TC: " & lt.So_tin_chi & "/ Tổng tiết: " & dr("Tong_tiet") & " )"
                    dr("ID_mon") = lt.ID_mon
                    ' Nhom_tu_chon stays DBNull unless the group number is positive.
                    If lt.Nhom_tu_chon > 0 Then
                        dr("Nhom_tu_chon") = lt.Nhom_tu_chon
                    End If
                    dr("ID") = sk.ID
                    ' Buoi_so 2 is shown as "#2".
                    dr("Buoi_hoc") = "#" + sk.Buoi_so.ToString
                    dr("Tu_tuan") = sk.Tu_tuan
                    dr("Den_tuan") = sk.Den_tuan
                    dr("Tu_nam") = sk.Tu_nam
                    dr("Den_nam") = sk.Den_nam
                    dr("Tu_ngay") = sk.Tu_ngay
                    dr("Den_ngay") = sk.Den_ngay
                    dr("So_tiet") = sk.So_tiet
                    dr("So_phong") = sk.So_phong
                    ' Tiet is stored zero-based and shown as a one-based inclusive range. For
                    ' example, Tiet 2 with So_tiet 3 gives "3-5".
                    If sk.Tiet > -1 Then
                        dr("Tiet") = (sk.Tiet + 1).ToString & "-" & (sk.Tiet + sk.So_tiet).ToString
                    End If
                    ' The day number is shown offset by two, so Thu 0 becomes "2". Thu 6 becomes
                    ' 8, which the next check replaces with "CN".
                    If sk.Thu > -1 Then
                        dr("Thu") = sk.Thu + 2
                    End If
                    If sk.Thu + 2 = 8 Then
                        dr("Thu") = "CN"
                    End If
                    dr("Ca_hoc") = lt.Ca_hoc

                    ' The value is the class total minus the periods that hit blocked days. For
                    ' example, 12 - 3 = 9.
                    dr("So_tiet_da_xep") = Tong_tiet - So_tiet_da_xep
                    dr("Locked") = sk.Locked
                    dr("Ghi_chu") = sk.Ghi_chu
                    dt.Rows.Add(dr)
                Next
            End If
        Next

        FillGrcSuKien(dt, TopRowIndex)
    End Sub
    ''' <summary>
    ''' The FocusedRowChanged handler is removed while the data source and focus change, so
    ''' rebinding does not run crdSuKien_FocusedRowChanged. It is attached again once the previous
    ''' scroll row and the row for selectedRowID are restored.
    ''' </summary>
    Private Sub FillGrcSuKien(dt As DataTable, TopRowIndex As Integer)
        RemoveHandler grvSuKien.FocusedRowChanged, AddressOf crdSuKien_FocusedRowChanged
        grcSuKien.DataSource = dt
        grvSuKien.TopRowIndex = TopRowIndex
        Dim rowHandle As Integer = FindRowByUniqueID(selectedRowID)
        grvSuKien.FocusedRowHandle = rowHandle
        AddHandler grvSuKien.FocusedRowChanged, AddressOf crdSuKien_FocusedRowChanged
    End Sub
    ''' <summary>
    ''' The timetable is only built when mID_phongs holds a room list other than "-1". The wait form
    ''' opened here is closed in Finally, including when an error occurs.
    ''' </summary>
    Private Sub LoadLich()
        Try
            If IsNothing(mID_phongs) Then Exit Sub
            If mID_phongs = "-1" Then Exit Sub

            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            ' Both initialisation calls on mbllThoiKhoaBieu run before the table is built.
            mbllThoiKhoaBieu.KhoiTaoLichGiaoVien()
            mbllThoiKhoaBieu.KhoiTaoLichPhongHoc()

            ' MySukien is the event whose ID equals mID, or Nothing if there is none. It drives
            ' the checktiet flags, the optional filters and the cell to focus.
            Dim MySukien As Su_kienModel = (From x In mListSuKien Where x.ID = mID).FirstOrDefault
            'Xây dựng table tkb

            Dim dt As New DataTable
            dt.TableName = "dtTKB"
            dt.Columns.Add("ThuID", GetType(Integer))
            dt.Columns.Add("Thu", GetType(String))

            dt.Columns.Add("CaID", GetType(Integer))
            dt.Columns.Add("Ten_ca", GetType(String))
            dt.Columns.Add("TietID", GetType(Integer))
            dt.Columns.Add("Tiet", GetType(String))


            ' Each room ID except "-1" gets six columns named Phong_{id}_suffix. For example,
            ' "5,7" gives Phong_5_show through Phong_7_ids. Events are later written into these
            ' columns by name, so an event in a room not listed here is skipped.
            Dim list_phong As Object = mID_phongs.Split(",").ToList
            For Each S As String In list_phong
                If S <> "-1" Then
                    dt.Columns.Add(String.Format("Phong_{0}_show", S), GetType(String))
                    dt.Columns.Add(String.Format("Phong_{0}_hide", S), GetType(String))
                    dt.Columns.Add(String.Format("Phong_{0}_checktiet", S), GetType(String))
                    dt.Columns.Add(String.Format("Phong_{0}_checkngaynghi", S), GetType(Boolean))
                    dt.Columns.Add(String.Format("Phong_{0}_checkphamvi", S), GetType(Boolean))
                    dt.Columns.Add(String.Format("Phong_{0}_ids", S), GetType(String))
                End If
            Next

            Dim dtGioHoc As New DataTable
            ' Checked session toggles build a list such as "0,2,". The trailing comma is cut,
            ' giving the filter CA IN (0,2). With no toggle checked, every row of mdtGioHoc is
            ' used.
            Dim DieuKienLoc As String = ""
            If tgHienThiCaSang.Checked Then
                DieuKienLoc += "0,"
            End If

            If tgHienThiCaChieu.Checked Then
                DieuKienLoc += "1,"
            End If

            If tgHienThiCaToi.Checked Then
                DieuKienLoc += "2,"
            End If

            If DieuKienLoc.Length > 0 Then
                DieuKienLoc = DieuKienLoc.Substring(0, DieuKienLoc.Length - 1)
                dtGioHoc = SelectToTable(mdtGioHoc, "CA IN (" & DieuKienLoc & ")")
            Else
                dtGioHoc = mdtGioHoc.DefaultView.ToTable
            End If

            ' Rows are every day from mThu_bat_dau to mThu_ket_thuc crossed with every remaining
            ' period row. ThuID and TietID keep the zero-based values used for lookups. The label
            ' j = 0 becomes "Thứ 2", and j = 6 becomes "Chủ nhật".
            For j As Integer = mThu_bat_dau To mThu_ket_thuc
                For Each dto As DataRow In dtGioHoc.Rows
                    Dim Tiet As Integer = dto("Tiet")
                    Dim dr As DataRow
                    dr = dt.NewRow
                    dr("ThuID") = j
                    dr("Thu") = IIf(j = 6, "Chủ nhật", "Thứ " & j + 2)
                    dr("CaID") = dto("Ca")
                    dr("Ten_ca") = dto("Ten_ca").ToString()
                    dr("TietID") = Tiet
                    dr("Tiet") = (Tiet + 1).ToString

                    ' With a selected event, isNotTietOK fills the checktiet flag for this day and
                    ' period, and the same value goes into every room's column. The flag is False
                    ' when the event has no periods. With no selected event, the flags stay
                    ' DBNull.
                    If Not IsNothing(MySukien) Then
                        Dim isNotTietok As Boolean = False
                        If MySukien.So_tiet > 0 Then
                            isNotTietok = Me.isNotTietOK(MySukien, j, Tiet)
                        End If
                        For Each S As String In list_phong
                            If S <> "-1" Then
                                dr(String.Format("Phong_{0}_checktiet", S)) = isNotTietok
                            End If
                        Next
                    End If

                    dt.Rows.Add(dr)
                Next
            Next

            'dt la datasource nguon
            If IsNumeric(luTu_tuan.EditValue) And IsNumeric(luDen_tuan.EditValue) Then
                'TĐ: T1-2
                'Nguồn 2-3
                Dim Tu_ngay As Date = luTu_tuan.GetSelectedDataRow("Tu_ngay")
                ' Event filtering happens only when both week pickers hold numeric values.
                ' Otherwise the grid shows the empty day and period grid.
                Dim Den_ngay As Date = luDen_tuan.GetSelectedDataRow("Den_ngay")
                Dim listSuKien As List(Of Su_kienModel)
                ' Only sessions whose date range overlaps the selected weeks, from the start of
                ' the From week to the end of the To week, are kept.
                listSuKien = mListSuKien.
                    Where(Function(x)
                              Return (x.Tu_ngay <= Den_ngay And x.Den_ngay >= Tu_ngay)
                          End Function).ToList

                ' The scope toggle keeps events sharing any class in MySukien.ID_lops, and is
                ' skipped when that list is empty. The single-class toggle applies only when the
                ' scope toggle is off.
                If Not IsNothing(MySukien) Then
                    If tgChiHienThiLichPhamViCuaLopDangChon.Checked Then
                        If MySukien.ID_lops.Count > 0 Then
                            listSuKien = listSuKien.
                                Where(Function(x)
                                          Return Culop(x, MySukien.ID_lops)
                                      End Function).ToList
                        End If
                    End If

                    If tgChiHienThiLichCuaLopDangChon.Checked And Not tgChiHienThiLichPhamViCuaLopDangChon.Checked Then
                        listSuKien = listSuKien.
                            Where(Function(x)
                                      Return x.ID_lop_tc = MySukien.ID_lop_tc
                                  End Function).ToList
                    End If

                    ' These lookups run against what grvTKB currently shows, because dt is bound
                    ' further down. Any exception is ignored, so the focus values from the
                    ' previous call stay in place.
                    Try
                        If MySukien.ID_phong > 0 Then
                            mFocusedColumnTKB = FindColumnByFileName(grvTKB, "Phong_" & MySukien.ID_phong.ToString & "_show")
                        End If
                        If MySukien.Thu >= 0 And MySukien.Tiet >= 0 Then
                            mFocusedRowHandleTKB = FindRowByThuTiet(grvTKB, MySukien.Thu, MySukien.Tiet)
                        End If

                    Catch ex As Exception

                    End Try

                End If

                'TD: t 234
                'nguon  23 4
                For Each sukien As Su_kienModel In listSuKien
                    If Not IsNothing(sukien) Then
                        ' Each period k that lies between mTiet_bat_dau and mTiet_ket_thuc and
                        ' inside the event's span gets the event's text. For example, Tiet 2 with
                        ' So_tiet 3 covers k = 2, 3 and 4.
                        For k As Integer = mTiet_bat_dau To mTiet_ket_thuc
                            If k >= sukien.Tiet AndAlso k <= sukien.Tiet + sukien.So_tiet - 1 Then

                                Dim dot() As DataRow
                                dot = dt.Select(String.Format("ThuID = {0} And TietID = {1}", sukien.Thu, k))
                                ' The event is skipped when the session filter removed that
                                ' period's row or its room has no column. Only the first matching
                                ' row is written.
                                If dot.Length > 0 And dt.Columns.Contains("Phong_" & sukien.ID_phong & "_show") Then
                                    Dim val As String = ""
                                    If Not String.IsNullOrEmpty(dot(0)("Phong_" & sukien.ID_phong.ToString & "_show").ToString) Then
                                        val = dot(0)("Phong_" & sukien.ID_phong.ToString & "_show")
                                    End If
                                    ' Several events in one cell are separated by a "----" line.
                                    If Not String.IsNullOrEmpty(val) Then
                                        val += vbNewLine & "----" & vbNewLine
                                    End If

                                    If tgHienThiTenMonVietTat.Checked Then
                                        val += sukien.Ten_viet_tat & vbNewLine & sukien.Ten_lop_tc
                                    Else
                                        val += sukien.Ten_mon & vbNewLine & sukien.Ten_lop_tc
                                    End If


                                    If Not String.IsNullOrEmpty(sukien.Ghi_chu) Then
                                        val += String.Format(" ({0})", sukien.Ghi_chu)
                                    End If
                                    If Not String.IsNullOrEmpty(sukien.Ho_ten) Then
                                        val += vbNewLine & String.Format("Gv: {0}", sukien.Ho_ten)
                                    End If

                                    If Not String.IsNullOrEmpty(sukien.Tu_tuan) And Not String.IsNullOrEmpty(sukien.Den_tuan) Then
                                        ' The week range with dd/MM/yyyy dates is added only when
                                        ' the detail toggle is on.
                                        If tgHienThiMoTaChiTietSuKien.Checked Then
                                            val += vbNewLine & String.Format("T:{0}-{1}({2} đến {3})", sukien.Tu_tuan, sukien.Den_tuan, sukien.Tu_ngay.ToString("dd/MM/yyyy"), sukien.Den_ngay.ToString("dd/MM/yyyy"))
                                        End If

                                    End If

                                    dot(0)("Phong_" & sukien.ID_phong.ToString & "_show") = val
                                    ' The _ids cell collects event IDs in processing order, for
                                    ' example "12,15".
                                    If dot(0)("Phong_" & sukien.ID_phong.ToString & "_ids").ToString.Trim = String.Empty Then
                                        dot(0)("Phong_" & sukien.ID_phong.ToString & "_ids") = sukien.ID
                                    Else
                                        dot(0)("Phong_" & sukien.ID_phong.ToString & "_ids") += "," & sukien.ID
                                    End If

                                End If

                            End If
                        Next

                    End If
                Next

            End If

            ' The timetable view is formatted before the new table is bound to it.
            FormatAdvancedGirdviewTKB()

            grcTKB.DataSource = dt
            ' Row height comes from spEditHight. Focus goes to the column and row handle stored by
            ' the lookups above, or to those kept from an earlier call.
            grvTKB.RowHeight = spEditHight.Value
            grvTKB.FocusedColumn = mFocusedColumnTKB
            grvTKB.FocusedRowHandle = mFocusedRowHandleTKB

        Catch ex As Exception
            ' Any failure while building the timetable is shown as a message instead of being
            ' raised.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' The view's row handles are scanned from 0 to RowCount - 1. The boxed cell values are
    ''' compared with Equals, which matches here because the ThuID and TietID columns hold Integer
    ''' values. When no row matches, Integer.MinValue is returned.
    ''' </summary>
    Private Function FindRowByThuTiet(view As GridView, Thu As Integer, Tiet As Integer) As Integer
        For i = 0 To view.RowCount - 1
            Dim dr As DataRow = view.GetDataRow(i)
            If dr IsNot Nothing Then
                If dr("ThuID").Equals(Thu) AndAlso dr("TietID").Equals(Tiet) Then Return i
            End If
        Next
        Return Integer.MinValue
    End Function
    ''' <summary>
    ''' Returns the first column whose FieldName matches exactly, and otherwise the view's first
    ''' column. If the view has no columns, Columns(0) throws, and the Try in LoadLich absorbs that.
    ''' </summary>
    Private Function FindColumnByFileName(view As GridView, fileName As String) As GridColumn
        For i = 0 To view.Columns.Count - 1
            If view.Columns(i).FieldName = fileName Then Return view.Columns(i)
        Next

        Return view.Columns(0)
    End Function

    ''' <summary>True when the session sk is held for at least one of the classes ID_lops.</summary>
    Private Shared Function Culop(ByVal sk As Su_kienModel, ByVal ID_lops As List(Of Integer)) As Boolean
        ' An event with ID_lops of Nothing never matches. For example, {3,4} against {4,9} gives
        ' True.
        Return sk.ID_lops IsNot Nothing AndAlso sk.ID_lops.Any(Function(id) ID_lops.Contains(id))
    End Function

End Class
