' Rebuilds the unplaced practice-session events for every week of the current term, in two
' variants that share one flow. Each variant clears the scheduled flag on all unplaced events. It
' then deletes the unplaced ones with Top_thu above zero, week by week, before creating new ones.
' For each class and subject of a week it reads the practice period count and one row per group,
' and turns the count into a number of blocks. It then inserts that many events per group through
' InsertDB_TKB. The variants differ in block size, in the range of counts they accept and in
' whether errors are shown.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraScheduler
Imports C1.Win.C1FlexGrid
Imports System.Xml.Serialization
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmThoiKhoaBieuMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Variant with fixed 5-period blocks for up to 60 practice periods, where every exception is
    ''' swallowed silently, so a failing week, class or group leaves no trace.
    ''' </summary>
    Private Sub CapNhat_SuKien_ConThieu_Tuan_TH_HocVienBaoChi()
        Try
            ' The shared us4 field is replaced with a fresh business object here, so any later
            ' code that reads us4 sees this instance.
            us4 = New ESS.Bussines.Xep_ThoiKhoaBieu_BLL
            Dim us As New ESS.Bussines.DanhMuc_Bussines
            ' Clears the scheduled flag on all unplaced events, not just this term's. This makes
            ' the per-week delete below match every unplaced event with Top_thu above zero,
            ' whatever its earlier flag.
            us.Execute("UPDATE PLAN_Sukiens SET Da_xep_lich=0 WHERE Thu=-1 AND Tiet=-1")
            Dim stk As String
            ' Selects the plan-week IDs whose week number falls between the term's Tu_tuan and
            ' Den_tuan for the chosen semester and year. Hoc_ky is forced to an integer and quotes
            ' in Nam_hoc are doubled before they are put into the SQL text.
            stk = "SELECT ID_kh_tuan FROM PLAN_KeHoachKy a INNER JOIN PLAN_KeHoachNam b ON a.Nam_hoc=b.Nam_hoc INNER JOIN PLAN_KeHoachTuan c ON b.ID_kh=c.ID_kh AND (a.Tu_tuan<=c.Tuan_thu AND a.Den_tuan>=c.Tuan_thu) WHERE Hoc_ky=" & CInt(Val(Hoc_ky)) & " AND a.Nam_hoc='" & Replace(Nam_hoc, "'", "''") & "' ORDER BY Tuan_thu"
            Dim dt4 As DataTable = us.LoadDanhMuc(stk)
            For Xc As Integer = 0 To dt4.Rows.Count - 1
                ' Old unplaced group events of this week are removed before regeneration, so a
                ' rerun replaces them rather than adding duplicates. Events with Top_thu of 0, or
                ' with a real day and period, are kept.
                us.Execute("DELETE PLAN_Sukiens WHERE Top_thu>0 AND Da_xep_lich=0 AND Thu=-1 AND Tiet=-1 AND ID_kh_tuan=" & dt4.Rows(Xc)("ID_kh_tuan"))
                Dim ll As DataTable
                ll = us4.DanhSach_LopMon_KeHoach(dt4.Rows(Xc)("ID_kh_tuan"))
                For Xd As Integer = 0 To ll.Rows.Count - 1
                    Try
                        Dim nTiet_ThucHanh As Integer = 0
                        ' Row 0 supplies the class, subject, period count, group count (So_top)
                        ' and ID_lop_ghep. The row at each group's index supplies that group's
                        ' room, teacher, shift and Top_thu.
                        Dim Dt As DataTable = us4.DanhSach_SotietThucHanh_KeHoach_CuaTuanChon(dt4.Rows(Xc)("ID_kh_tuan"), ll.Rows(Xd)("ID_mon"), ll.Rows(Xd)("ID_lop"))
                        If Dt.Rows.Count > 0 Then
                            ' A DBNull period count gives an empty string here, so the
                            ' class-subject is skipped with zero blocks.
                            If Dt.Rows(0)("So_tiet_thuc_hanh").ToString <> "" Then
                                ' Number of 5-period blocks, rounded up: 12 periods gives 3 blocks
                                ' and 60 gives 12. Zero, negative or above 60 matches no case, so
                                ' nothing is generated.
                                Select Case Dt.Rows(0)("So_tiet_thuc_hanh")
                                    Case 1, 2, 3, 4, 5
                                        nTiet_ThucHanh = 1
                                    Case 6, 7, 8, 9, 10
                                        nTiet_ThucHanh = 2
                                    Case 11, 12, 13, 14, 15
                                        nTiet_ThucHanh = 3
                                    Case 16, 17, 18, 19, 20
                                        nTiet_ThucHanh = 4
                                    Case 21, 22, 23, 24, 25
                                        nTiet_ThucHanh = 5
                                    Case 26, 27, 28, 29, 30
                                        nTiet_ThucHanh = 6
                                    Case 31, 32, 33, 34, 35
                                        nTiet_ThucHanh = 7
                                    Case 36, 37, 38, 39, 40
                                        nTiet_ThucHanh = 8
                                    Case 41, 42, 43, 44, 45
                                        nTiet_ThucHanh = 9
                                    Case 46, 47, 48, 49, 50
                                        nTiet_ThucHanh = 10
                                    Case 51, 52, 53, 54, 55
                                        nTiet_ThucHanh = 11
                                    Case 56, 57, 58, 59, 60
                                        nTiet_ThucHanh = 12
                                End Select
                            End If
                        End If
                        If nTiet_ThucHanh > 0 Then
                            Dim DtLopGhep As DataTable
                            DtLopGhep = us4.DanhSach_LopGhep_Get_ThongTinTuanCu_ThucHanh(dt4.Rows(Xc)("ID_kh_tuan"), ll.Rows(Xd)("ID_mon"), ll.Rows(Xd)("ID_lop"))
                            Dim nSuKien_HocVienBaoChi As Integer = nTiet_ThucHanh - DtLopGhep.Rows.Count
                            ' One pass per group. The Try inside the loop means a failure in one
                            ' group, such as Dt having fewer rows than So_top, skips only that
                            ' group.
                            For index_Top_thu As Integer = 1 To Dt.Rows(0)("So_top")
                                Try
                                    'tong
                                    Dim ndem As Integer = Dt.Rows(0)("So_tiet_thuc_hanh")
                                    ' Each block becomes one event with the same room, teacher and
                                    ' shift for the group, so a group with 3 blocks gets three
                                    ' identical rows.
                                    For x As Integer = 0 To nTiet_ThucHanh - 1
                                        Dim suKien As New ESS.Objects.Su_kien

                                        suKien.ID_kh_tuan = dt4.Rows(Xc)("ID_kh_tuan")
                                        suKien.ID_lop = Dt.Rows(0)("ID_lop")
                                        suKien.ID_mon = Dt.Rows(0)("ID_mon")
                                        ' Empty room or teacher values are stored as 0 instead of
                                        ' raising a conversion error.
                                        If Dt.Rows(index_Top_thu - 1)("ID_phong").ToString = "" Then
                                            suKien.ID_phong = 0
                                        Else
                                            suKien.ID_phong = Dt.Rows(index_Top_thu - 1)("ID_phong")
                                        End If
                                        If Dt.Rows(index_Top_thu - 1)("ID_cb").ToString = "" Then
                                            suKien.ID_cb = 0
                                        Else
                                            suKien.ID_cb = Dt.Rows(index_Top_thu - 1)("ID_cb")
                                        End If
                                        suKien.Ca_hoc = Dt.Rows(index_Top_thu - 1)("Ca_hoc")

                                        ' Day and period -1 mark the event as unplaced. These are
                                        ' the same values the reset and delete filter on, so the
                                        ' next rebuild replaces these rows.
                                        suKien.Thu = -1
                                        suKien.Tiet = -1
                                        ' Every block is 5 periods, even the last one: 12 periods
                                        ' gives three 5-period events, 15 periods in total.
                                        suKien.So_tiet = 5
                                        ndem = ndem - 5
                                        suKien.Loai_tiet = 1
                                        suKien.Da_xep_lich = 0
                                        suKien.Locked = 0


                                        ' When the group row has no Top_thu, the 1-based group
                                        ' index is used, which keeps it above zero so the delete
                                        ' at the start of a later run can find it.
                                        If Dt.Rows(index_Top_thu - 1)("Top_thu").ToString = "" Then
                                            suKien.Top_thu = index_Top_thu
                                        Else
                                            suKien.Top_thu = Dt.Rows(index_Top_thu - 1)("Top_thu")
                                        End If

                                        suKien.ID_lop_ghep = Dt.Rows(0)("ID_lop_ghep")

                                        ' A new business object performs each insert, apart from
                                        ' us4.
                                        Dim dp As New ESS.Bussines.Xep_ThoiKhoaBieu_BLL
                                        dp.InsertDB_TKB(suKien)


                                    Next
                                Catch ex As Exception

                                End Try
                            Next
                        End If
                    Catch ex As Exception

                    End Try
                Next
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Variant with 2- or 3-period blocks for up to 15 practice periods. Exceptions are shown
    ''' through Thongbao at group, class-subject and whole-run level, and the loops carry on after
    ''' the inner two.
    ''' </summary>
    Private Sub CapNhat_SuKien_ConThieu_Tuan_TH()
        Try
            us4 = New ESS.Bussines.Xep_ThoiKhoaBieu_BLL
            Dim us As New ESS.Bussines.DanhMuc_Bussines
            us.Execute("UPDATE PLAN_Sukiens SET Da_xep_lich=0 WHERE Thu=-1 AND Tiet=-1")
            Dim stk As String
            stk = "SELECT ID_kh_tuan FROM PLAN_KeHoachKy a INNER JOIN PLAN_KeHoachNam b ON a.Nam_hoc=b.Nam_hoc INNER JOIN PLAN_KeHoachTuan c ON b.ID_kh=c.ID_kh AND (a.Tu_tuan<=c.Tuan_thu AND a.Den_tuan>=c.Tuan_thu) WHERE Hoc_ky=" & CInt(Val(Hoc_ky)) & " AND a.Nam_hoc='" & Replace(Nam_hoc, "'", "''") & "' ORDER BY Tuan_thu"
            Dim dt4 As DataTable = us.LoadDanhMuc(stk)
            For Xc As Integer = 0 To dt4.Rows.Count - 1
                us.Execute("DELETE PLAN_Sukiens WHERE Top_thu>0 AND Da_xep_lich=0 AND Thu=-1 AND Tiet=-1 AND ID_kh_tuan=" & dt4.Rows(Xc)("ID_kh_tuan"))
                Dim ll As DataTable
                ll = us4.DanhSach_LopMon_KeHoach(dt4.Rows(Xc)("ID_kh_tuan"))
                For Xd As Integer = 0 To ll.Rows.Count - 1
                    Try
                        Dim nTiet_ThucHanh As Integer = 0
                        Dim Dt As DataTable = us4.DanhSach_SotietThucHanh_KeHoach_CuaTuanChon(dt4.Rows(Xc)("ID_kh_tuan"), ll.Rows(Xd)("ID_mon"), ll.Rows(Xd)("ID_lop"))
                        If Dt.Rows.Count > 0 Then
                            If Dt.Rows(0)("So_tiet_thuc_hanh").ToString <> "" Then
                                ' Block counts: 1–3 gives 1, 4–6 gives 2, 7 gives 3, 8–9 gives 4,
                                ' 10–11 gives 5, 12–13 gives 6 and 14–15 gives 7. Counts above 15
                                ' or at zero produce no events.
                                Select Case Dt.Rows(0)("So_tiet_thuc_hanh")
                                    Case 1, 2, 3
                                        nTiet_ThucHanh = 1
                                    Case 4, 5, 6
                                        nTiet_ThucHanh = 2
                                    Case 7
                                        nTiet_ThucHanh = 3
                                    Case 8, 9
                                        nTiet_ThucHanh = 4
                                    Case 10, 11
                                        nTiet_ThucHanh = 5
                                    Case 12, 13
                                        nTiet_ThucHanh = 6
                                    Case 14, 15
                                        nTiet_ThucHanh = 7
                                End Select
                            End If
                        End If
                        If nTiet_ThucHanh > 0 Then
                            Dim DtLopGhep As DataTable
                            DtLopGhep = us4.DanhSach_LopGhep_Get_ThongTinTuanCu_ThucHanh(dt4.Rows(Xc)("ID_kh_tuan"), ll.Rows(Xd)("ID_mon"), ll.Rows(Xd)("ID_lop"))
                            Dim nSuKien_HocVienBaoChi As Integer = nTiet_ThucHanh - DtLopGhep.Rows.Count
                            For index_Top_thu As Integer = 1 To Dt.Rows(0)("So_top")
                                Try
                                    'tong
                                    Dim ndem As Integer = Dt.Rows(0)("So_tiet_thuc_hanh")
                                    Dim nTong As Integer = ndem
                                    For x As Integer = 0 To nTiet_ThucHanh - 1
                                        Dim suKien As New ESS.Objects.Su_kien
                                        suKien.ID_kh_tuan = dt4.Rows(Xc)("ID_kh_tuan")
                                        suKien.ID_lop = Dt.Rows(0)("ID_lop")
                                        suKien.ID_mon = Dt.Rows(0)("ID_mon")
                                        If Dt.Rows(index_Top_thu - 1)("ID_phong").ToString = "" Then
                                            suKien.ID_phong = 0
                                        Else
                                            suKien.ID_phong = Dt.Rows(index_Top_thu - 1)("ID_phong")
                                        End If
                                        If Dt.Rows(index_Top_thu - 1)("ID_cb").ToString = "" Then
                                            suKien.ID_cb = 0
                                        Else
                                            suKien.ID_cb = Dt.Rows(index_Top_thu - 1)("ID_cb")
                                        End If
                                        suKien.Ca_hoc = Dt.Rows(index_Top_thu - 1)("Ca_hoc")

                                        suKien.Thu = -1
                                        suKien.Tiet = -1

                                        ' A 3-period block is used when exactly 3 periods remain
                                        ' or the total is 6, and a 2-period block otherwise. For
                                        ' 7: 2, 2, 3. For 6: 3, 3. For 15: six blocks of 2, then
                                        ' 3. A count of 1 yields a single 2-period block.
                                        If ndem = 3 Or nTong = 6 Then
                                            suKien.So_tiet = 3
                                            ndem = ndem - 3
                                        Else
                                            suKien.So_tiet = 2
                                            ndem = ndem - 2
                                        End If
                                        suKien.Loai_tiet = 1
                                        suKien.Da_xep_lich = 0
                                        suKien.Locked = 0


                                        If Dt.Rows(index_Top_thu - 1)("Top_thu").ToString = "" Then
                                            suKien.Top_thu = index_Top_thu
                                        Else
                                            suKien.Top_thu = Dt.Rows(index_Top_thu - 1)("Top_thu")
                                        End If
                                        suKien.ID_lop_ghep = Dt.Rows(0)("ID_lop_ghep")

                                        Dim dp As New ESS.Bussines.Xep_ThoiKhoaBieu_BLL
                                        dp.InsertDB_TKB(suKien)


                                    Next
                                Catch ex As Exception
                                    ' A group-level failure is reported, and the loop moves on to
                                    ' the next group.
                                    Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                End Try
                            Next
                        End If
                    Catch ex As Exception
                        Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End Try
                Next
            Next
        Catch ex As Exception
            ' Failures outside the per-class loop, such as in the reset, the week query or a
            ' week's delete, end the whole run after the message.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


End Class
