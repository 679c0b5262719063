' LoadLich builds the manual timetable grid for the session whose ID is mID and binds it to
' grcTKB. The grid has one row per row of mdtGioHoc and a group of columns for each weekday from
' mThu_bat_dau to mThu_ket_thuc. Each day's columns hold conflict flags from the isTrung… and
' isNotTietOK checks, the display text of sessions already placed, and their comma-joined IDs. The
' teacher and room schedules are initialised before those checks run. The helper
' TonTaiTrongGiaiDoan is the date-overlap test used to limit which sessions are shown, depending
' on several toggle switches.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen
Imports ESS.Bussines
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class lorlaVia_XepThoiKhoaBieuThuCong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' If mID matches no session, the grid still gets all its rows and columns, but every flag is
    ''' False and no session text is filled in. The wait form stays up for the whole build.
    ''' </summary>
    Private Sub LoadLich()
        Try
            ' The wait form is closed in the Finally block, so it also goes away when any step
            ' below throws.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            ' Both schedules are initialised here, before the per-cell conflict checks in the row
            ' loop call isTrungLichGiaoVien and isTrungLichPhongHoc.
            mbllThoiKhoaBieu.KhoiTaoLichGiaoVien()
            mbllThoiKhoaBieu.KhoiTaoLichPhongHoc()
            ' FirstOrDefault gives Nothing when mID is absent from mListSuKien, and that sends
            ' control to the Else branch near the end.
            Dim itemSuKien As Su_kienModel = (From x In mListSuKien Where x.ID = mID).FirstOrDefault()
            Dim dtLich As New DataTable()
            dtLich.TableName = "dtTKB"
            dtLich.Columns.Add("Tiet", GetType(String))
            dtLich.Columns.Add("Ten_ca", GetType(String))
            ' Each day adds eight columns, plus the two fixed ones. For example, days 2 to 7 give
            ' 6 × 8 + 2 = 50 columns. The _show columns carry cell text, and the _ids columns
            ' carry the session IDs placed in that cell.
            For iThu As Integer = mThu_bat_dau To mThu_ket_thuc
                dtLich.Columns.Add("Thu_" + iThu.ToString, GetType(Boolean))
                dtLich.Columns.Add("Thu_" + iThu.ToString + "_show", GetType(String))
                dtLich.Columns.Add("Thu_" + iThu.ToString + "_hide", GetType(String))
                dtLich.Columns.Add("Thu_" + iThu.ToString + "_checktiet", GetType(String))
                dtLich.Columns.Add("Thu_" + iThu.ToString + "_checkphong", GetType(Boolean))
                dtLich.Columns.Add("Thu_" + iThu.ToString + "_checkngaynghi", GetType(Boolean))
                dtLich.Columns.Add("Thu_" + iThu.ToString + "_checkphamvi", GetType(Boolean))
                dtLich.Columns.Add("Thu_" + iThu.ToString + "_ids", GetType(String))
            Next
            If Not IsNothing(itemSuKien) Then
                'kiem tra so tiet tach gio
                Dim so_tiet_cu As Integer = itemSuKien.So_tiet
                If spEditSoTietTach.Value > 0 Then
                    itemSuKien.So_tiet = spEditSoTietTach.Value
                End If

                Dim tu_ngay = itemSuKien.Tu_ngay
                Dim den_ngay = itemSuKien.Den_ngay
                ' Tiet from mdtGioHoc is stored one-based as text, so period 0 becomes row "1".
                ' Every later lookup with dtLich.Select uses the same iTiet + 1 conversion to find
                ' its row.
                For Each dr As DataRow In mdtGioHoc.Rows
                    Dim iTiet As Integer = dr.Item("Tiet")
                    Dim drThoiKhoaBieu As DataRow = dtLich.NewRow
                    For iThu As Integer = mThu_bat_dau To mThu_ket_thuc
                        drThoiKhoaBieu.Item("Tiet") = (iTiet + 1).ToString()
                        drThoiKhoaBieu.Item("Ten_ca") = dr("Ten_ca").ToString()
                        drThoiKhoaBieu.Item("Thu_" + iThu.ToString() + "_show") = String.Empty
                        'giao vien
                        If isTrungLichGiaoVien(itemSuKien, iThu, iTiet, itemSuKien.Tu_ngay, itemSuKien.Den_ngay) Then
                            drThoiKhoaBieu.Item("Thu_" + iThu.ToString()) = True
                        Else
                            drThoiKhoaBieu.Item("Thu_" + iThu.ToString()) = False
                        End If
                        'check tiet va ngay lap theo nganh
                        If {"HVU", "HNMU"}.Contains(gMa_truong.ToUpper()) Then
                            drThoiKhoaBieu.Item("Thu_" + iThu.ToString() + "_checktiet") = False
                        Else
                            drThoiKhoaBieu.Item("Thu_" + iThu.ToString() + "_checktiet") = isNotTietOK(itemSuKien, iThu, iTiet)
                        End If
                        'phong hoc
                        If isTrungLichPhongHoc(itemSuKien, iThu, iTiet, itemSuKien.Tu_ngay, itemSuKien.Den_ngay) Then
                            drThoiKhoaBieu.Item("Thu_" + iThu.ToString() + "_checkphong") = True
                        Else
                            drThoiKhoaBieu.Item("Thu_" + iThu.ToString() + "_checkphong") = False
                        End If
                        'ngay nghi
                        drThoiKhoaBieu.Item("Thu_" + iThu.ToString() + "_checkngaynghi") = isTrungNgayNghi(itemSuKien, iThu)
                        'pham vi gioi han
                        drThoiKhoaBieu.Item("Thu_" + iThu.ToString() + "_checkphamvi") = isTrungPhamVi(itemSuKien, iThu, iTiet, itemSuKien.Tu_ngay, itemSuKien.Den_ngay)
                    Next
                    dtLich.Rows.Add(drThoiKhoaBieu)
                Next
                ' The original period count is restored before the lists below read So_tiet to
                ' decide which rows each session covers.
                itemSuKien.So_tiet = so_tiet_cu
                Dim listSuKienBuoi As New List(Of Su_kienModel)
                ' When this toggle is on, the list covers sessions of the same class in mListSuKien
                ' that pass TonTaiTrongGiaiDoan against the chosen session's dates. When
                ' it is off, only sessions of the same class are listed, with no date filter.
                If tsLocLichHienThiSuKienLopTinChiTheoGiaiDoanSuKien.Checked Then
                    ' Ordering by Buoi_so makes the cell text list the class's sessions in
                    ' session-number order.
                    listSuKienBuoi = (From x In mListSuKien Where x.ID_lop_tc = mID_lop_tc AndAlso TonTaiTrongGiaiDoan(x.Tu_ngay, x.Den_ngay, tu_ngay, den_ngay) Order By x.Buoi_so).ToList
                Else
                    listSuKienBuoi = (From x In mListSuKien Where x.ID_lop_tc = mID_lop_tc Order By x.Buoi_so).ToList
                End If
                ' Each placed session (isXep) marks the periods Tiet to Tiet + So_tiet - 1 within
                ' mTiet_bat_dau..mTiet_ket_thuc. For example, Tiet = 2 and So_tiet = 3 fill
                ' periods 2, 3 and 4, which are rows "3", "4" and "5" of its Thu column.
                For Each Su_kien In listSuKienBuoi
                    If Not IsNothing(Su_kien) Then
                        For iTiet As Integer = mTiet_bat_dau To mTiet_ket_thuc
                            If Su_kien.isXep Then
                                If iTiet >= Su_kien.Tiet AndAlso iTiet <= (Su_kien.Tiet + Su_kien.So_tiet - 1) Then
                                    Dim arrTiet As DataRow() = dtLich.Select("Tiet='" + CStr((iTiet + 1)) + "'")
                                    ' The Columns.Contains test drops sessions whose Thu lies
                                    ' outside the displayed day range, so no missing column is
                                    ' accessed.
                                    If arrTiet.Length > 0 And dtLich.Columns.Contains("Thu_" & Su_kien.Thu & "_show") Then
                                        ' Detailed mode appends a multi-line block, with blocks
                                        ' separated by "----". Compact mode only appends session
                                        ' numbers, so sessions 3 and 5 in one cell read "#3#5".
                                        If tsHienThiLichChiTietLopTinChi.Checked Then
                                            Dim strShow As String = ""
                                            If Not String.IsNullOrEmpty(arrTiet(0).Item("Thu_" & Su_kien.Thu.ToString() & "_show").ToString()) Then
                                                strShow = arrTiet(0).Item("Thu_" & Su_kien.Thu.ToString() & "_show")
                                            End If
                                            If Not String.IsNullOrEmpty(strShow) Then
                                                strShow += vbNewLine + "----" + vbNewLine
                                            End If
                                            strShow += $"[#{Su_kien.Buoi_so}] {Su_kien.Ten_mon}" + vbNewLine + Su_kien.Ten_lop_tc
                                            If Not String.IsNullOrEmpty(Su_kien.Ho_ten) Then
                                                strShow += vbNewLine + String.Format("Gv: {0}", Su_kien.Ho_ten)
                                            End If
                                            If Not String.IsNullOrEmpty(Su_kien.So_phong) Then
                                                strShow += vbNewLine + String.Format("P: {0}", Su_kien.So_phong)
                                            End If
                                            ' The week line is added only when both week bounds
                                            ' are non-empty. It then formats both dates as
                                            ' day/month/year.
                                            If Not String.IsNullOrEmpty(Su_kien.Tu_tuan) And Not String.IsNullOrEmpty(Su_kien.Den_tuan) Then
                                                strShow += vbNewLine + String.Format("T:{0}-{1}({2} đến {3})", Su_kien.Tu_tuan, Su_kien.Den_tuan, CDate(Su_kien.Tu_ngay).ToString("dd/MM/yyyy"), CDate(Su_kien.Den_ngay).ToString("dd/MM/yyyy"))
                                            End If
                                            arrTiet(0).Item("Thu_" & Su_kien.Thu.ToString() & "_show") = strShow
                                        Else
                                            If arrTiet(0).Item("Thu_" & Su_kien.Thu.ToString() & "_show").ToString.Trim() = String.Empty Then
                                                arrTiet(0).Item("Thu_" & Su_kien.Thu.ToString() & "_show") = "#" & Su_kien.Buoi_so
                                            Else
                                                arrTiet(0).Item("Thu_" & Su_kien.Thu.ToString() & "_show") += "#" & Su_kien.Buoi_so
                                            End If
                                        End If

                                        ' A cell with several sessions keeps their IDs
                                        ' comma-joined, such as "12,15". A session spanning three
                                        ' periods writes its ID into each of the three rows.
                                        If arrTiet(0).Item("Thu_" & Su_kien.Thu.ToString() & "_ids").ToString.Trim() = String.Empty Then
                                            arrTiet(0).Item("Thu_" & Su_kien.Thu.ToString() & "_ids") = Su_kien.ID
                                        Else
                                            arrTiet(0).Item("Thu_" & Su_kien.Thu.ToString() & "_ids") += "," & Su_kien.ID
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
                'add them lich che do hien thi
                Dim listSuKienCheDoHienThi As New List(Of Su_kienModel)
                'hiển thị lịch tất cả cùng phạm vi  lop chi tte
                If tsHienThiLichChiTietLopTinChiCungPhamVi.Checked Then
                    Dim listLopTC As New List(Of Integer)
                    ' The class is read from the focused row of grvSuKien, not from mID_lop_tc. If
                    ' there is no focused row, the resulting exception is reported by the Catch
                    ' block and the grid is not rebound.
                    Dim id_lop_tc As Integer = grvSuKien.GetFocusedRow.Item("ID_lop_tc")
                    Dim lopTinChi As LopTinChiModel = (From x In mListLopTinChi Where x.ID = id_lop_tc).FirstOrDefault
                    If Not IsNothing(lopTinChi) Then
                        ' If the class is not found in mListLopTinChi, listLopTC stays empty and
                        ' this mode adds nothing.
                        listLopTC = lopTinChi.ID_lops
                    End If
                    For Each id_lop In listLopTC
                        Dim listSK As List(Of Su_kienModel)
                        If tsLocLichHienThiTheoSuKien.Checked Then
                            ' This date filter follows tsLocLichHienThiTheoSuKien, a different
                            ' switch from the one that filters listSuKienBuoi. It uses the chosen
                            ' session's Tu_ngay..Den_ngay.
                            listSK = (From x In mListSuKien Where x.ID_lop_tc = id_lop And TonTaiTrongGiaiDoan(x.Tu_ngay, x.Den_ngay, tu_ngay, den_ngay)).ToList
                        Else
                            listSK = (From x In mListSuKien Where x.ID_lop_tc = id_lop).ToList
                        End If
                        For Each Sukien In listSK
                            ' Sessions already in listSuKienCheDoHienThi are skipped. Unlike the
                            ' same-subject branch below, listSuKienBuoi is not checked here.
                            If Not listSuKienCheDoHienThi.Contains(Sukien) Then
                                listSuKienCheDoHienThi.Add(Sukien)
                            End If
                        Next
                    Next
                End If
                'hiển thị lịch tất cả cùng môn học
                If tsHienThiLichChiTietLopTinChiCungMon.Checked Then
                    Dim id_mon As Integer = grvSuKien.GetFocusedRow.Item("ID_mon")
                    ' The same-subject list takes the subject from the focused grvSuKien row. The
                    ' date filter is applied only when tsLocLichHienThiTheoSuKien is on.
                    Dim SK = If(tsLocLichHienThiTheoSuKien.Checked, (From x In mListSuKien Where x.ID_mon = id_mon And TonTaiTrongGiaiDoan(x.Tu_ngay, x.Den_ngay, tu_ngay, den_ngay)).ToList, (From x In mListSuKien Where x.ID_mon = id_mon).ToList)
                    For Each Sukien In SK
                        ' A session already collected here, or already drawn from listSuKienBuoi,
                        ' is skipped.
                        If Not listSuKienCheDoHienThi.Contains(Sukien) AndAlso Not listSuKienBuoi.Contains(Sukien) Then
                            listSuKienCheDoHienThi.Add(Sukien)
                        End If
                    Next
                End If
                ' This second pass uses the same period coverage as the first. It always writes
                ' the detailed format without the "[#Buoi_so]" prefix, whatever the state of
                ' tsHienThiLichChiTietLopTinChi, and appends after the text from the first pass.
                For Each Su_kien In listSuKienCheDoHienThi
                    If Not IsNothing(Su_kien) Then
                        For iTiet As Integer = mTiet_bat_dau To mTiet_ket_thuc
                            If Su_kien.isXep Then
                                If iTiet >= Su_kien.Tiet AndAlso iTiet <= (Su_kien.Tiet + Su_kien.So_tiet - 1) Then
                                    Dim arrTiet As DataRow() = dtLich.Select("Tiet='" + CStr((iTiet + 1)) + "'")
                                    If arrTiet.Length > 0 And dtLich.Columns.Contains("Thu_" & Su_kien.Thu & "_show") Then
                                        Dim strShow As String = ""
                                        If Not String.IsNullOrEmpty(arrTiet(0).Item("Thu_" & Su_kien.Thu.ToString() & "_show").ToString()) Then
                                            strShow = arrTiet(0).Item("Thu_" & Su_kien.Thu.ToString() & "_show")
                                        End If
                                        If Not String.IsNullOrEmpty(strShow) Then
                                            strShow += vbNewLine + "----" + vbNewLine
                                        End If
                                        strShow += Su_kien.Ten_mon + vbNewLine + Su_kien.Ten_lop_tc
                                        If Not String.IsNullOrEmpty(Su_kien.Ho_ten) Then
                                            strShow += vbNewLine + String.Format("Gv: {0}", Su_kien.Ho_ten)
                                        End If
                                        If Not String.IsNullOrEmpty(Su_kien.So_phong) Then
                                            strShow += vbNewLine + String.Format("P: {0}", Su_kien.So_phong)
                                        End If
                                        If Not String.IsNullOrEmpty(Su_kien.Tu_tuan) And Not String.IsNullOrEmpty(Su_kien.Den_tuan) Then
                                            strShow += vbNewLine + String.Format("T:{0}-{1}({2} đến {3})", Su_kien.Tu_tuan, Su_kien.Den_tuan, CDate(Su_kien.Tu_ngay).ToString("dd/MM/yyyy"), CDate(Su_kien.Den_ngay).ToString("dd/MM/yyyy"))
                                        End If
                                        arrTiet(0).Item("Thu_" & Su_kien.Thu.ToString() & "_show") = strShow
                                        If arrTiet(0).Item("Thu_" & Su_kien.Thu.ToString() & "_ids").ToString.Trim() = String.Empty Then
                                            arrTiet(0).Item("Thu_" & Su_kien.Thu.ToString() & "_ids") = Su_kien.ID
                                        Else
                                            arrTiet(0).Item("Thu_" & Su_kien.Thu.ToString() & "_ids") += "," & Su_kien.ID
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            Else
                ' With no chosen session, the grid keeps the same shape with empty text, empty IDs
                ' and all flags False, so the grid columns still bind.
                For Each dr As DataRow In mdtGioHoc.Rows
                    Dim iTiet As Integer = dr.Item("Tiet")
                    Dim drThoiKhoaBieu As DataRow = dtLich.NewRow
                    For iThu As Integer = mThu_bat_dau To mThu_ket_thuc
                        drThoiKhoaBieu.Item("Tiet") = (iTiet + 1).ToString()
                        drThoiKhoaBieu.Item("Ten_ca") = dr("Ten_ca").ToString()
                        drThoiKhoaBieu.Item("Thu_" + iThu.ToString() + "_show") = String.Empty
                        'giao vien
                        drThoiKhoaBieu.Item("Thu_" + iThu.ToString()) = False
                        'check tiet va ngay lap theo nganh
                        drThoiKhoaBieu.Item("Thu_" + iThu.ToString() + "_checktiet") = False
                        'phong hoc

                        drThoiKhoaBieu.Item("Thu_" + iThu.ToString() + "_checkphong") = False

                        'ngay nghi
                        drThoiKhoaBieu.Item("Thu_" + iThu.ToString() + "_checkngaynghi") = False
                        'pham vi gioi han
                        drThoiKhoaBieu.Item("Thu_" + iThu.ToString() + "_checkphamvi") = False


                        drThoiKhoaBieu.Item("Thu_" + iThu.ToString() + "_ids") = String.Empty
                    Next
                    dtLich.Rows.Add(drThoiKhoaBieu)
                Next
            End If
            ' The table replaces any earlier data source, and the row height comes from
            ' spEditHight.
            grcTKB.DataSource = dtLich
            grvTKB.RowHeight = spEditHight.Value
        Catch ex As Exception
            ' Any failure is shown as an information message, and the previous grid contents stay
            ' bound.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>True when the span Tu_ngay..Den_ngay shares at least one day with the period Tu_ngay_gd..Den_ngay_gd.</summary>
    Private Shared Function TonTaiTrongGiaiDoan(ByVal Tu_ngay As Date, ByVal Den_ngay As Date, ByVal Tu_ngay_gd As Date, ByVal Den_ngay_gd As Date) As Boolean
        ' The test is inclusive at both ends and ignores time of day. For example, 01–10 against
        ' 10–20 shares day 10 and gives True, while 01–09 against 10–20 gives False.
        Return Tu_ngay.Date <= Den_ngay_gd.Date AndAlso Tu_ngay_gd.Date <= Den_ngay.Date
    End Function

End Class
