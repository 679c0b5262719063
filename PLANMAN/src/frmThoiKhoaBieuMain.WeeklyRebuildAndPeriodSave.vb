' Rebuilds the unplaced lesson events of the selected week (tuan_no) from the weekly plan, and
' saves lock and start-period edits back to PLAN_SuKiens. The rebuild first clears the week's
' unplaced events (Thu and Tiet both -1). Then, for each class-subject pair in the plan, it
' inserts one five-period event per session still needed. Room, teacher and shift come from a row
' returned by DanhSach_LopGhep_Get_ThongTinTuanCu when one exists, otherwise from the plan row.
' The lock checkbox only changes in-memory grid rows, while cmdLuu writes Locked and Tu_tiet for
' each row by its ID.
Imports ess.Bussines
Imports ess.Objects
Partial Public Class frmThoiKhoaBieuMain
    Inherits System.Windows.Forms.Form

    Private Sub CapNhat_SuKien_ConThieu_Tuan_HocVienBaoChi_TheoTuan()
        Try
            us4 = New Xep_ThoiKhoaBieu_BLL
            Dim _DanhMuc As New DanhMuc_Bussines
            ' Marks every unplaced event in every week as not scheduled. This lets the delete that
            ' follows remove all of this week's unplaced events, whatever their earlier flag was.
            _DanhMuc.Execute("UPDATE PLAN_Sukiens SET Da_xep_lich=0 WHERE Thu=-1 AND Tiet=-1")
            Dim d = us4.DanhSach_LopMon_KeHoach(tuan_no)
            ' Must run after the reset above and before the insert loop, so that the events
            ' inserted below are not deleted again.
            _DanhMuc.Execute("DELETE PLAN_Sukiens WHERE Da_xep_lich=0 AND Thu=-1 AND Tiet=-1 AND ID_kh_tuan=" & tuan_no)
            Dim buoi_hoc As Integer
            For i = 0 To d.Rows.Count - 1
                Try
                    ' Reset for each pair, so a pair with no plan row or a blank theory count
                    ' stays at 0 and is skipped.
                    buoi_hoc = 0
                    Dim st_kh = us4.GetSotiet_KeHoach_CuaTuanChon(tuan_no, d.Rows(i)("ID_mon"), d.Rows(i)("ID_lop"))
                    If st_kh.Rows.Count > 0 Then
                        If st_kh.Rows(0)("So_tiet_ly_thuyet").ToString <> "" Then
                            ' Maps theory periods to five-period sessions, rounding up: 12 periods
                            ' falls in 11 to 15 and gives 3 sessions. A count of zero, a negative
                            ' count or one above 60 leaves buoi_hoc at 0.
                            Select Case st_kh.Rows(0)("So_tiet_ly_thuyet")
                                Case 1, 2, 3, 4, 5
                                    buoi_hoc = 1
                                Case 6, 7, 8, 9, 10
                                    buoi_hoc = 2
                                Case 11, 12, 13, 14, 15
                                    buoi_hoc = 3
                                Case 16, 17, 18, 19, 20
                                    buoi_hoc = 4
                                Case 21, 22, 23, 24, 25
                                    buoi_hoc = 5
                                Case 26, 27, 28, 29, 30
                                    buoi_hoc = 6
                                Case 31, 32, 33, 34, 35
                                    buoi_hoc = 7
                                Case 36, 37, 38, 39, 40
                                    buoi_hoc = 8
                                Case 41, 42, 43, 44, 45
                                    buoi_hoc = 9
                                Case 46, 47, 48, 49, 50
                                    buoi_hoc = 10
                                Case 51, 52, 53, 54, 55
                                    buoi_hoc = 11
                                Case 56, 57, 58, 59, 60
                                    buoi_hoc = 12
                            End Select
                        End If
                    End If
                    If buoi_hoc > 0 Then
                        ' Each row returned here counts as one session already covered for this
                        ' class and subject.
                        Dim dt = us4.DanhSach_LopGhep_Get_ThongTinTuanCu(tuan_no, d.Rows(i)("ID_mon"), d.Rows(i)("ID_lop"))
                        ' Example: 3 sessions and 1 returned row gives 2 events to insert. When
                        ' the rows equal or outnumber the sessions, tt_ton is zero or negative and
                        ' the loop below inserts nothing.
                        Dim tt_ton As Integer = buoi_hoc - dt.Rows.Count
                        Dim st_lt As Integer = st_kh.Rows(0)("So_tiet_ly_thuyet")
                        If dt.Rows.Count > 0 Then
                            For j = 0 To tt_ton - 1
                                Try
                                    Dim su_kien As New Su_kien
                                    With su_kien
                                        .ID_kh_tuan = tuan_no
                                        ' Every inserted event copies row 0 only, including
                                        ' Top_thu and ID_lop_ghep, so all new events share its
                                        ' room, teacher and shift.
                                        .ID_lop = dt.Rows(0)("ID_lop")
                                        .ID_mon = dt.Rows(0)("ID_mon")
                                        .ID_phong = dt.Rows(0)("ID_phong")
                                        .ID_cb = dt.Rows(0)("ID_cb")
                                        .Ca_hoc = dt.Rows(0)("Ca_hoc")
                                        ' Thu and Tiet of -1 mark the event as unplaced, which is
                                        ' what the reset and the delete above select on.
                                        .Thu = -1
                                        .Tiet = -1
                                        .So_tiet = 5
                                        .Loai_tiet = 0
                                        .Da_xep_lich = False
                                        .Locked = False
                                        .Top_thu = dt.Rows(0)("Top_thu")
                                        .ID_lop_ghep = dt.Rows(0)("ID_lop_ghep")

                                    End With
                                    Dim ktkb As New Xep_ThoiKhoaBieu_BLL
                                    ktkb.InsertDB_TKB(su_kien)
                                Catch ex As Exception
                                    ' A failure skips only this event; the remaining ones in the
                                    ' loop are still tried.
                                    Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                End Try
                            Next
                        Else
                            ' With no returned rows, the full session count is inserted from the
                            ' plan row, with Top_thu set to 0.
                            For j = 0 To buoi_hoc - 1
                                Dim su_kien As New Su_kien
                                With su_kien
                                    .ID_kh_tuan = tuan_no
                                    .ID_lop = st_kh.Rows(0)("ID_lop")
                                    .ID_mon = st_kh.Rows(0)("ID_mon")
                                    .ID_phong = st_kh.Rows(0)("ID_phong")
                                    .ID_cb = st_kh.Rows(0)("ID_cb")
                                    .Ca_hoc = st_kh.Rows(0)("Ca_hoc")
                                    .Thu = -1
                                    .Tiet = -1
                                    .So_tiet = 5
                                    st_lt -= 5
                                    .Loai_tiet = 0
                                    .Da_xep_lich = False
                                    .Locked = False
                                    .Top_thu = 0
                                    .ID_lop_ghep = st_kh.Rows(0)("ID_lop_ghep")

                                End With
                                Dim ktkb As New Xep_ThoiKhoaBieu_BLL
                                ktkb.InsertDB_TKB(su_kien)
                            Next
                        End If

                    End If

                Catch ex As Exception
                    ' Catching per pair lets one failing pair report its error while the loop
                    ' moves on to the next pair.
                    Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End Try

            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub all_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles all.CheckedChanged
        Try
            ' The grid's DataSource must be a DataView. Setting Locked writes into the rows behind
            ' the view, and nothing reaches the database here.
            Dim d_view As DataView = grcCapTiet_TKB.DataSource

            For i = 0 To d_view.Count - 1
                d_view(i)("Locked") = all.Checked
            Next
            grcCapTiet_TKB.DataSource = d_view
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdLuu_Click(sender As Object, e As EventArgs) Handles cmdLuu.Click
        Try
            Dim _DanhMuc As New DanhMuc_Bussines
            Dim grvTKB_View As DataView = grvCTDTChiTiet.DataSource
            For i = 0 To grvTKB_View.Count - 1
                ' Locked becomes 1 or 0, and the numbers are formatted with the invariant culture
                ' so the SQL literals carry no locale separators. Each row is updated separately,
                ' so an exception stops the loop with the earlier rows already saved.
                Dim str_insert As String = "UPDATE PLAN_SuKiens SET Locked=" & IIf(grvTKB_View(i)("Locked"), 1, 0) & ", Tu_tiet=" & CInt(grvTKB_View(i)("Tu_tiet")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE ID=" & CLng(grvTKB_View(i)("ID")).ToString(System.Globalization.CultureInfo.InvariantCulture)
                _DanhMuc.Execute(str_insert)
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub XepTKBTuDong()

    End Sub
End Class
