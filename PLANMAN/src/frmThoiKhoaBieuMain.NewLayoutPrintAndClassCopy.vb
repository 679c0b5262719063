' Prints the selected week's timetable in the newer report layouts, and copies the current week's
' class and merged-class periods into a range of later weeks. Both features use us4, the
' Xep_ThoiKhoaBieu_BLL instance that the faculty, system and course combo handler at the end
' rebuilds for the current week, semester and year. Printing exits at once while us4 is Nothing.
' The copy handler writes every new event through InsertDB_TKB, one row per call. The
' event-filling button fills in missing events and then rebuilds the grid through the week
' handler.
Imports ESS.Bussines
Imports DevExpress.Utils
Imports C1.Win.C1FlexGrid
Imports ESS.Objects
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid.Columns
Imports ESS
Imports EnumNConst

Partial Public Class frmThoiKhoaBieuMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one DataTable for the chosen rptType (by class, teacher or room), adds the shared
    ''' note and weekday columns, and hands its DefaultView to the matching XtraReport; an empty
    ''' table only shows a "no data" notice.
    ''' </summary>
    Private Sub InTheoMẫuTKBMớiToolStripMenuItem_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles InTheoMẫuTKBMớiToolStripMenuItem.Click
        Try
            ' Every branch below reads from us4, so nothing is printed until a week has been
            ' loaded.
            If us4 Is Nothing Then Exit Sub
            Dim dt As New DataTable
            Dim Ktra As Integer = 0
            Dim TenBáoCáo As String = ""
            Dim KhoaHoc As New KeHoachTuan_BLL
            Dim ID_Tuan As Integer
            Dim Tu_ngay As Date
            Dim Den_ngay As Date
            ' The week combo text is split into week id and date range; only ID_Tuan is used
            ' afterwards, in the report titles and the period query.
            KhoaHoc.Tach_Tuan_Ngay(cmbTuan.Text, ID_Tuan, Tu_ngay, Den_ngay)
            Dim TTinTheoMon As String = ""
            Dim TieuDe As String = ""
            ' Without a department selected, both the header line and the extra per-subject text
            ' stay empty strings and are passed to the report as such.
            If cmbID_bo_mon.Text.Trim <> "" Then
                TieuDe = "Đơn vị: " & cmbID_bo_mon.Text.Trim
                Dim MonHoc As New KehoachMonChiTiet_BLL
                ' The text is a fixed caption line, then the department's periods done before this
                ' week, then a line with the department's exam information for the selected week.
                TTinTheoMon = "Số tiết đã thực hiện trước tuần này: Tên lớp - Tên môn - Số tiết đã thực hiện/ tổng số tiết" & vbNewLine _
                & MonHoc.Get_SoTiet_BoMon(Hoc_ky, Nam_hoc, ID_Tuan, cmbID_bo_mon.SelectedValue)
                TTinTheoMon = TTinTheoMon & vbNewLine
                TTinTheoMon = TTinTheoMon & "Thông tin lịch thi: " & _
                us4.ThongTin_LichThi_TungBM_HKNam(cmbID_bo_mon.SelectedValue, _
                                                Hoc_ky, Nam_hoc, cmbTuan.SelectedValue)
            End If

            Select Case rptType
                Case REPORT_TYPE.THEO_LOP
                    ' The class report is built from whatever table is currently bound to fgLop,
                    ' so it reflects the last grid load, not a fresh query.
                    Dim Tbl As DataTable = fgLop.DataSource
                    ' Ten_lop and Tieu_de are followed by 24 slot columns N1..N24, filled from
                    ' grid columns named "d.s" with d from 0 to 5 and s from 0 to 3.
                    dt.Columns.Add("Ten_lop")
                    dt.Columns.Add("Tieu_de")
                    dt.Columns.Add("N1")
                    dt.Columns.Add("N2")
                    dt.Columns.Add("N3")
                    dt.Columns.Add("N4")
                    dt.Columns.Add("N5")
                    dt.Columns.Add("N6")
                    dt.Columns.Add("N7")
                    dt.Columns.Add("N8")
                    dt.Columns.Add("N9")
                    dt.Columns.Add("N10")
                    dt.Columns.Add("N11")
                    dt.Columns.Add("N12")
                    dt.Columns.Add("N13")
                    dt.Columns.Add("N14")
                    dt.Columns.Add("N15")
                    dt.Columns.Add("N16")
                    dt.Columns.Add("N17")
                    dt.Columns.Add("N18")
                    dt.Columns.Add("N19")
                    dt.Columns.Add("N20")
                    dt.Columns.Add("N21")
                    dt.Columns.Add("N22")
                    dt.Columns.Add("N23")
                    dt.Columns.Add("N24")
                    For Each row As DataRow In Tbl.Rows
                        Dim dt_row As DataRow = dt.NewRow
                        dt_row("Ten_lop") = row("Ten_lop")
                        dt_row("Tieu_de") = TieuDe
                        ' Grid column "d.s" goes to N(d*4 + s + 1); for example "2.1" gives 2*4 +
                        ' 1 + 1 = N10, and "5.3" gives N24.
                        dt_row("N1") = row("0.0")
                        dt_row("N2") = row("0.1")
                        dt_row("N3") = row("0.2")
                        dt_row("N4") = row("0.3")

                        dt_row("N5") = row("1.0")
                        dt_row("N6") = row("1.1")
                        dt_row("N7") = row("1.2")
                        dt_row("N8") = row("1.3")

                        dt_row("N9") = row("2.0")
                        dt_row("N10") = row("2.1")
                        dt_row("N11") = row("2.2")
                        dt_row("N12") = row("2.3")


                        dt_row("N13") = row("3.0")
                        dt_row("N14") = row("3.1")
                        dt_row("N15") = row("3.2")
                        dt_row("N16") = row("3.3")

                        dt_row("N17") = row("4.0")
                        dt_row("N18") = row("4.1")
                        dt_row("N19") = row("4.2")
                        dt_row("N20") = row("4.3")

                        dt_row("N21") = row("5.0")
                        dt_row("N22") = row("5.1")
                        dt_row("N23") = row("5.2")
                        dt_row("N24") = row("5.3")

                        dt.Rows.Add(dt_row)
                    Next
                    ' ID_Tuan is appended as a number, so week 12 gives "... TUẦN THỨ 12".
                    TenBáoCáo = "THỜI KHÓA BIỂU TUẦN THỨ " & ID_Tuan
                Case REPORT_TYPE.THEO_GIAOVIEN
                    Ktra = 1
                    If cmbID_bo_mon.Text.Trim <> "" Then
                        ' A selected department limits the teacher report to it; otherwise Nothing
                        ' is passed.
                        dt = us4.Baocao_PLAN__giaovien_Print(cmbID_bo_mon.SelectedValue)

                    Else
                        dt = us4.Baocao_PLAN__giaovien_Print(Nothing)
                    End If
                    TenBáoCáo = "THỜI KHÓA BIỂU THEO GIÁO VIÊN TUẦN THỨ " & ID_Tuan
                Case REPORT_TYPE.THEO_PHONG
                    Ktra = 2
                    dt = us4.Baocao_PLAN__phong_Print()
                    TenBáoCáo = "THỜI KHÓA BIỂU THEO PHÒNG TUẦN THỨ " & ID_Tuan
            End Select
            ' These seven columns are added empty to whichever table was produced.
            ' DataTable.Columns.Add throws if a column of the same name already exists, and the
            ' Catch below then shows that message.
            dt.Columns.Add("Ghi_chu")
            dt.Columns.Add("Thu2")
            dt.Columns.Add("Thu3")
            dt.Columns.Add("Thu4")
            dt.Columns.Add("Thu5")
            dt.Columns.Add("Thu6")
            dt.Columns.Add("Thu7")
            ' If rptType matches none of the cases, dt holds only the seven added columns and no
            ' rows, so this path also ends in the no-data notice.
            If dt.Rows.Count > 0 Then
                Select Case rptType
                    Case REPORT_TYPE.THEO_LOP
                        ' Only the class report receives the faculty combo text; the teacher and
                        ' room reports take the same arguments minus that value.
                        Dim rpt As New rptPlan_TKB_Tuan_123(dt.DefaultView, _
                                            cmbID_Khoa.Text, Hoc_ky, Nam_hoc, _
                                            cmbTuan.Text, TieuDe, TenBáoCáo, TTinTheoMon)
                        PrintXtraReport(rpt)
                    Case REPORT_TYPE.THEO_GIAOVIEN
                        TenBáoCáo = "THỜI KHÓA BIỂU THEO GIÁO VIÊN TUẦN THỨ " & ID_Tuan
                        Dim rpt As New rptPlan_TKB_Tuan_GiangVien_123(dt.DefaultView, _
                                            Hoc_ky, Nam_hoc, _
                                            cmbTuan.Text, TieuDe, TenBáoCáo, TTinTheoMon)
                        PrintXtraReport(rpt)
                    Case REPORT_TYPE.THEO_PHONG
                        TenBáoCáo = "THỜI KHÓA BIỂU THEO PHÒNG TUẦN THỨ " & ID_Tuan
                        ' The room report gets no TTinTheoMon, so the department period and exam
                        ' text appears only in the class and teacher layouts.
                        Dim rpt As New rptPlan_TKB_Tuan_Phong(dt.DefaultView, _
                                            Hoc_ky, Nam_hoc, _
                                            cmbTuan.Text, TieuDe, TenBáoCáo)
                        PrintXtraReport(rpt)
                End Select
            Else
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Fills missing events for the week, then reruns the week handler so the grid shows them. Any
    ''' exception ends the handler with its message shown, so the success notice only appears when both
    ''' updates and the reload finish.
    ''' </summary>
    Private Sub cmdTaoSuKien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTaoSuKien.Click
        Try
            CapNhat_SuKien_ConThieu_Tuan_MellaTo()
            CapNhat_SuKien_ConThieu_Tuan_TH()
            cmbTuan_SelectedIndexChanged(sender, e)
            Thongbao("Tạo sự kiện thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' After the copy dialog closes with OK, creates events for each target week: plain class
    ''' periods as unscheduled 5-period blocks, and merged-class subjects by repeating the current
    ''' week's placements.
    ''' </summary>
    Private Sub cmdCopy_LopGhep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy_LopGhep.Click
        Try
            Dim frmCopy As New frmTKB_SaoLop_Ghep
            frmCopy.ShowDialog()
            If frmCopy.OK_click = True Then
                Me.Cursor = Cursors.WaitCursor
                ' Dialog combo indexes are turned into week ids through ID_tuan_full, shifted by
                ' Tu_tuan_Main; with Tu_tuan_Main = 3 and index 5, the id is ID_tuan_full(3).
                Dim Tu_Tuan As Object = ID_tuan_full(frmCopy.cmbTu_tuan.SelectedIndex - Tu_tuan_Main + 1)
                Dim Den_Tuan As Object = ID_tuan_full(frmCopy.cmbDen_tuan.SelectedIndex - Tu_tuan_Main + 1)

                ' The loop runs over week id values, not list positions; if Den_Tuan is below
                ' Tu_Tuan it does nothing and the success notice still shows.
                For i As Integer = CInt(Tu_Tuan) To CInt(Den_Tuan)

                    ' Because i only grows, this test can only fail on the first pass, before any
                    ' insert, when the source week is not earlier than the first target week.
                    If cmbTuan.SelectedValue >= i Then
                        Me.Cursor = Cursors.Default
                        Thongbao("Bạn phải chọn tuần lớn hơn để sao chép !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If

                    ' For each class planned in target week i, its subject rows are fetched
                    ' relative to the current week.
                    Dim dt_DsachLop As DataTable = us4.DanhSach_Lop_KeHoach(i)
                    For ii As Integer = 0 To dt_DsachLop.Rows.Count - 1
                        Dim dt_SoTiet As DataTable = us4.DanhSach_Sotiet_KeHoach(cmbTuan.SelectedValue, i, dt_DsachLop.Rows(ii)("ID_lop"))
                        For iii As Integer = 0 To dt_SoTiet.Rows.Count - 1
                            If dt_SoTiet.Rows(iii)("So_tiet_ly_thuyet").ToString <> "" Then
                                ' The "/" result is a Double that is rounded on assignment to
                                ' Integer, so 25 periods give 5 blocks, 12 give 2 (2.4) and 13
                                ' give 3 (2.6).
                                Dim So_tiet As Integer = dt_SoTiet.Rows(iii)("So_tiet_ly_thuyet") / 5
                                For iv As Integer = 0 To So_tiet - 1
                                    Dim tk As New Su_kien
                                    tk.ID_kh_tuan = i
                                    tk.ID_lop = dt_SoTiet.Rows(iii)("ID_lop")
                                    tk.ID_mon = dt_SoTiet.Rows(iii)("ID_mon")
                                    tk.ID_phong = dt_SoTiet.Rows(iii)("ID_phong")
                                    tk.ID_cb = dt_SoTiet.Rows(iii)("ID_cb")
                                    tk.Ca_hoc = dt_SoTiet.Rows(iii)("Ca_hoc")
                                    ' Thu and Tiet of -1 with Da_xep_lich False leave the block
                                    ' unplaced in the week; ID_lop_ghep 0 marks it as not merged.
                                    tk.Thu = -1
                                    tk.Tiet = -1
                                    tk.So_tiet = 5
                                    tk.Loai_tiet = 0
                                    tk.Da_xep_lich = False
                                    tk.Locked = False
                                    tk.Top_thu = 0
                                    tk.ID_lop_ghep = 0
                                    Dim tkdv As New Xep_ThoiKhoaBieu_BLL
                                    tkdv.InsertDB_TKB(tk)
                                Next
                            End If
                        Next
                    Next
                    ' Merged-class subjects are listed from the current week, then each is sized
                    ' against its planned periods in target week i.
                    Dim VK As DataTable = us4.DanhSach_LopGhep_Mon(cmbTuan.SelectedValue)
                    For vl As Integer = 0 To VK.Rows.Count - 1
                        Dim SoTuan As Integer = 0
                        Dim tblSoTiet As DataTable = us4.DanhSach_LopGhep_Get_SoTiet_KeHoach(i, _
                                                                                            VK.Rows(vl)("ID_mon"), _
                                                                                            VK.Rows(vl)("ID_lop"))
                        If tblSoTiet.Rows.Count > 0 Then
                            If tblSoTiet.Rows(0)("So_tiet_ly_thuyet").ToString <> "" Then
                                ' SoTuan is the number of 5-period blocks the subject needs in
                                ' week i, with the same rounding as above; a blank value leaves it
                                ' 0 and skips the subject.
                                SoTuan = tblSoTiet.Rows(0)("So_tiet_ly_thuyet") / 5
                            End If
                            If SoTuan > 0 Then
                                Dim tblTT As DataTable = us4.DanhSach_LopGhep_Get_ThongTinTuanCu(cmbTuan.SelectedValue, _
                                                                                            VK.Rows(vl)("ID_mon"), VK.Rows(vl)("ID_lop"))
                                ' tblTT holds the subject's placed rows in the current week;
                                ' SoTuanConLai is how many blocks are still needed after copying
                                ' each of them once.
                                Dim SoTuanConLai As Integer = SoTuan - tblTT.Rows.Count
                                ' With no rows in the current week there is nothing to repeat, so
                                ' the subject gets no events in week i.
                                If tblTT.Rows.Count > 0 Then
                                    If SoTuanConLai >= 0 Then
                                        ' Each current-week row is first copied with its day,
                                        ' period, shift and lock state kept, marked as already
                                        ' scheduled.
                                        For k As Integer = 0 To tblTT.Rows.Count - 1
                                            Dim tk As New Su_kien
                                            tk.ID_kh_tuan = i
                                            tk.ID_lop = tblTT.Rows(k)("ID_lop")
                                            tk.ID_mon = tblTT.Rows(k)("ID_mon")
                                            tk.ID_phong = tblTT.Rows(k)("ID_phong")
                                            tk.ID_cb = tblTT.Rows(k)("ID_cb")
                                            tk.Ca_hoc = tblTT.Rows(k)("Ca_hoc")
                                            tk.Thu = tblTT.Rows(k)("Thu")
                                            tk.Tiet = tblTT.Rows(k)("Tiet")
                                            tk.So_tiet = tblTT.Rows(k)("So_tiet")
                                            tk.Loai_tiet = tblTT.Rows(k)("Loai_tiet")
                                            tk.Da_xep_lich = True
                                            tk.Locked = False
                                            tk.Top_thu = tblTT.Rows(k)("Top_thu")
                                            tk.ID_lop_ghep = tblTT.Rows(k)("ID_lop_ghep")
                                            Dim tkdv As New Xep_ThoiKhoaBieu_BLL
                                            tkdv.InsertDB_TKB(tk)
                                        Next

                                        ' The If above ensures tblTT has rows, so each pass lowers
                                        ' SoTuanConLai and the loop ends. Example: SoTuan 7 with 3
                                        ' rows leaves 4; one pass adds 3 unscheduled copies and
                                        ' leaves 1.
                                        Do While SoTuanConLai >= tblTT.Rows.Count
                                            For k As Integer = 0 To tblTT.Rows.Count - 1
                                                Dim tk As New Su_kien
                                                tk.ID_kh_tuan = i
                                                tk.ID_lop = tblTT.Rows(k)("ID_lop")
                                                tk.ID_mon = tblTT.Rows(k)("ID_mon")
                                                tk.ID_phong = tblTT.Rows(k)("ID_phong")
                                                tk.ID_cb = tblTT.Rows(k)("ID_cb")
                                                tk.Ca_hoc = -1
                                                tk.Thu = -1
                                                tk.Tiet = -1
                                                tk.So_tiet = tblTT.Rows(k)("So_tiet")
                                                tk.Loai_tiet = tblTT.Rows(k)("Loai_tiet")
                                                tk.Da_xep_lich = False
                                                tk.Locked = False
                                                tk.Top_thu = tblTT.Rows(k)("Top_thu")
                                                tk.ID_lop_ghep = tblTT.Rows(k)("ID_lop_ghep")
                                                Dim tkdv As New Xep_ThoiKhoaBieu_BLL
                                                tkdv.InsertDB_TKB(tk)
                                            Next
                                            SoTuanConLai = SoTuanConLai - tblTT.Rows.Count
                                        Loop

                                        ' The leftover (1 in that example) is taken from the first
                                        ' rows, so the total inserted equals SoTuan: 3 + 3 + 1 =
                                        ' 7.
                                        For k As Integer = 0 To SoTuanConLai - 1
                                            Dim tk As New Su_kien
                                            tk.ID_kh_tuan = i
                                            tk.ID_lop = tblTT.Rows(k)("ID_lop")
                                            tk.ID_mon = tblTT.Rows(k)("ID_mon")
                                            tk.ID_phong = tblTT.Rows(k)("ID_phong")
                                            tk.ID_cb = tblTT.Rows(k)("ID_cb")
                                            tk.Ca_hoc = -1
                                            tk.Thu = -1
                                            tk.Tiet = -1
                                            tk.So_tiet = tblTT.Rows(k)("So_tiet")
                                            tk.Loai_tiet = tblTT.Rows(k)("Loai_tiet")
                                            tk.Da_xep_lich = False
                                            tk.Locked = False
                                            tk.Top_thu = tblTT.Rows(k)("Top_thu")
                                            tk.ID_lop_ghep = tblTT.Rows(k)("ID_lop_ghep")
                                            Dim tkdv As New Xep_ThoiKhoaBieu_BLL
                                            tkdv.InsertDB_TKB(tk)
                                        Next
                                    Else
                                        ' When fewer blocks are needed than rows exist, only the
                                        ' first SoTuan rows are copied as scheduled; SoTuan 2 with
                                        ' 3 rows copies rows 0 and 1.
                                        For j As Integer = 0 To SoTuan - 1
                                            Dim tk As New Su_kien
                                            tk.ID_kh_tuan = i
                                            tk.ID_lop = tblTT.Rows(j)("ID_lop")
                                            tk.ID_mon = tblTT.Rows(j)("ID_mon")
                                            tk.ID_phong = tblTT.Rows(j)("ID_phong")
                                            tk.ID_cb = tblTT.Rows(j)("ID_cb")
                                            tk.Ca_hoc = tblTT.Rows(j)("Ca_hoc")
                                            tk.Thu = tblTT.Rows(j)("Thu")
                                            tk.Tiet = tblTT.Rows(j)("Tiet")
                                            tk.So_tiet = tblTT.Rows(j)("So_tiet")
                                            tk.Loai_tiet = tblTT.Rows(j)("Loai_tiet")
                                            tk.Da_xep_lich = True
                                            tk.Locked = False
                                            tk.Top_thu = tblTT.Rows(j)("Top_thu")
                                            tk.ID_lop_ghep = tblTT.Rows(j)("ID_lop_ghep")
                                            Dim tkdv As New Xep_ThoiKhoaBieu_BLL
                                            tkdv.InsertDB_TKB(tk)
                                        Next

                                    End If
                                End If
                            End If
                        End If
                    Next
                Next
                ' The cursor is reset and success reported only after every target week has been
                ' processed.
                Me.Cursor = Cursors.Default
                Thongbao("Đã ghi thành công !!!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' The cursor is restored before the message; events inserted before the exception are
            ' not undone by this handler.
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the faculty, system and course combos: any change reloads the class grid for the
    ''' current week with the non-empty filters.
    ''' </summary>
    Private Sub cmbID_Khoa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_Khoa.SelectedIndexChanged, cmbID_he.SelectedIndexChanged, cmbKhoa_hoc.SelectedIndexChanged
        ' Load gates the handler so filling the combos does not trigger a reload before the form
        ' is ready; a blank week also stops it.
        If Load = False Then Exit Sub
        If cmbTuan.Text = "" Then Exit Sub
        ' If all three filters are blank, us4 and the grid are left as they were.
        If cmbID_Khoa.Text.Trim <> "" Or cmbID_he.Text.Trim <> "" Or cmbKhoa_hoc.Text.Trim <> "" Then
            Try
                ' us4 is replaced here, so the print and copy handlers afterwards use data for
                ' tuan_no, Hoc_ky and Nam_hoc.
                us4 = New Xep_ThoiKhoaBieu_BLL(tuan_no, Hoc_ky, Nam_hoc)
                ' A blank filter is sent as 0; the course filter passes the combo's text, while
                ' the other two pass SelectedValue.
                show_lop(us4.Baocao_PLAN__Lop(IIf(cmbID_he.Text <> "", cmbID_he.SelectedValue, 0), _
                                            IIf(cmbKhoa_hoc.Text <> "", cmbKhoa_hoc.Text, 0), IIf(cmbID_Khoa.Text <> "", cmbID_Khoa.SelectedValue, 0)))
                Set_Style(fgLop)
                ' Runs after the grid is filled and styled, so it works on the freshly loaded
                ' class rows.
                Update_SK_chua_xep_lich()
            Catch ex As Exception
                ' Errors are passed on to the caller instead of being shown here, unlike the
                ' button handlers above.
                Throw ex
            End Try
        End If
    End Sub
End Class
