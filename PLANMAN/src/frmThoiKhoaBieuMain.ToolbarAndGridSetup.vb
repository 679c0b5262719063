' Toolbar, menu and grid handlers for the timetable form. They all branch on the shared rptType
' field, which Tab_Control_Load sets when a tab is shown: class, teacher, room, event list or
' period-pair view. The class, teacher and room grids are refilled from reports on the shared us4
' scheduling object and then recoloured by Set_Style. That refill-and-style step repeats after
' manual scheduling and after the change dialogs. Save_as copies the current week's placed events
' onto unplaced events of other weeks, then runs the scheduler and saves each of those weeks.
Imports ESS.NumberText
Imports C1.Win.C1FlexGrid

Partial Public Class frmThoiKhoaBieuMain
    Inherits System.Windows.Forms.Form

    Private Sub cmdSchedulingManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSchedulingManual.Click
        Try
            ' The Lich_* helpers return a Boolean, and only True leads to a redraw. Filter combos
            ' with empty text pass 0 to the class report. The year filter passes its Text rather
            ' than its SelectedValue.
            Select Case rptType
                Case EnumNConst.REPORT_TYPE.THEO_LOP
                    If Lich_lop() Then
                        show_lop(us4.Baocao_PLAN__Lop(IIf(cmbID_he.Text <> "", cmbID_he.SelectedValue, 0), IIf(cmbKhoa_hoc.Text <> "", cmbKhoa_hoc.Text, 0), IIf(cmbID_Khoa.Text <> "", cmbID_Khoa.SelectedValue, 0)))
                        Set_Style(fgLop)
                    End If
                Case EnumNConst.REPORT_TYPE.THEO_GIAOVIEN
                    If Lich_gv() Then
                        show_giaovien(us4.Baocao_PLAN__giaovien(Nothing))
                        Set_Style(fgGiaoVien)
                    End If
                Case EnumNConst.REPORT_TYPE.THEO_PHONG
                    If Lich_phong() Then
                        show_phong(us4.Baocao_PLAN__phong)
                        Set_Style(fgPhong)
                    End If
                Case Else
                    Thongbao("Bạn hãy bấm nút Lớp học, Giáo viên, Phòng học để xếp lịch !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Select
            ' Runs after every branch, Case Else included, unless one of the calls above throws.
            Update_SK_chua_xep_lich()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub mnuNgayNghi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNgayNghi.Click
        Select Case rptType
            Case EnumNConst.REPORT_TYPE.THEO_LOP
                If us4 Is Nothing Then Exit Sub
                ' The grid's selected row minus 3 is passed to the dialog, so grid row 3 reaches
                ' the dialog as 0 and row 5 as 2.
                Dim frm As New frmTKB_lop(us4, fgLop.RowSel - 3)
                frm.ShowDialog()
                ' The grid is rebuilt only when the dialog reports a change. Closing it without
                ' edits leaves the current rendering as it is.
                If frm.Changed Then
                    show_lop(us4.Baocao_PLAN__Lop(IIf(cmbID_he.Text <> "", cmbID_he.SelectedValue, 0), IIf(cmbKhoa_hoc.Text <> "", cmbKhoa_hoc.Text, 0), IIf(cmbID_Khoa.Text <> "", cmbID_Khoa.SelectedValue, 0)))
                    Set_Style(fgLop)
                End If
            Case EnumNConst.REPORT_TYPE.THEO_GIAOVIEN
                If us4 Is Nothing Then Exit Sub
                Dim frm As New frmTKB_giaovien(us4, fgGiaoVien.RowSel - 3)
                frm.ShowDialog()
                If frm.Changed Then
                    ' Redraws the unfiltered teacher report, even when Tab_Control_Load drew it
                    ' filtered by the department combo.
                    show_giaovien(us4.Baocao_PLAN__giaovien(Nothing))
                    Set_Style(fgGiaoVien)
                End If
            Case EnumNConst.REPORT_TYPE.THEO_PHONG
                If us4 Is Nothing Then Exit Sub
                Dim frm As New frmTKB_Phong(us4, fgPhong.RowSel - 3)
                frm.ShowDialog()
                If frm.Changed Then
                    show_phong(us4.Baocao_PLAN__phong())
                    Set_Style(fgPhong)
                End If
            Case Else
                Thongbao("Bạn hãy bấm nút Lớp học, Giáo viên, Phòng học để xếp lịch ngoại khoá !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Select
    End Sub
    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' The cursor is reset on both the success and the error path, so a failed export does
            ' not leave the wait cursor showing.
            Me.Cursor = Cursors.WaitCursor
            Excel_Export()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub mnuThongKeGiaoVien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThongKeGiaoVien.Click
        Thongke_gv()
    End Sub

    Private Sub mnuThongKeLop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThongKeLop.Click
        Thongke_lop()
    End Sub
    Private Sub fg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fgLop.KeyPress, fgGiaoVien.KeyPress, fgPhong.KeyPress
        Try
            ' The grid is chosen from rptType, not from sender. If rptType is none of the three
            ' grid types, the cut or paste runs against this new empty grid.
            Dim fg As New C1.Win.C1FlexGrid.C1FlexGrid
            Select Case rptType
                Case EnumNConst.REPORT_TYPE.THEO_LOP
                    fg = fgLop

                Case EnumNConst.REPORT_TYPE.THEO_GIAOVIEN
                    fg = fgGiaoVien

                Case EnumNConst.REPORT_TYPE.THEO_PHONG
                    fg = fgPhong

            End Select
            ' Lower-casing makes both 'x' and 'X' trigger a cut, and both 'v' and 'V' a paste.
            Select Case e.KeyChar.ToString.ToLower
                Case ("x")
                    Cut_Cell(fg)
                Case ("v")
                    Paste_Cell(fg)
            End Select
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub fg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgSuKien.DoubleClick
        Try
            ' Only handled on the event tab. The STT column of the selected row gives the event
            ' index that Set_sukien later receives.
            If rptType = EnumNConst.REPORT_TYPE.THEO_SUKIEN And fgSuKien.RowSel >= 0 Then
                Dim frm As New frmTKB_manual(us4)
                Dim idx_sk As Integer = CType(fgSuKien.Item(fgSuKien.RowSel, "STT"), Integer)
                frm.Data_phong = us4.Danhsach_phong()
                frm.Data_giaovien = us4.Danhsach_giaovien()
                frm.idx_sk = idx_sk
                ' The week combo is filled with the week-plan details for the current semester and
                ' mID_KH, so the user can pick a target week.
                Add_Tuanthu(frm.cmbID_kh_tuan, Hoc_ky, mID_KH)
                frm.ShowDialog()
                If frm.OK_click Then
                    ' A week value above the current tuan_no takes the confirmation branch. Any
                    ' other value, including 0, saves the new teacher, room and session on the
                    ' current week's event.
                    If frm.cmbID_kh_tuan.SelectedValue > 0 And frm.cmbID_kh_tuan.SelectedValue > tuan_no Then
                        If Thongbao("Chắc chắn bạn muốn chuyển sự kiện này sang kế hoạch tiếp theo không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                            Thongbao("Đã chuyển sự kiện sang kế hoạch thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        End If
                    Else
                        ' The session is passed as the combo's SelectedIndex, so the order of the
                        ' combo's items must match the Ca_hoc numbering.
                        us4.Set_sukien(idx_sk, frm.cboGiao_vien.SelectedValue, frm.cboGiao_vien.Text, frm.cboPhong_hoc.SelectedValue, frm.cboPhong_hoc.Text, frm.cboCa_hoc.SelectedIndex)
                        Thongbao("Đã thay đổi xong thông tin về sự kiện này !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                    ' The event list is redrawn after either branch, but only when the dialog was
                    ' closed with OK.
                    show_sukien(us4.List_su_kien)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Sets every non-fixed row to 50 px high and every non-fixed column to 50 px wide. Column 0 is
    ''' then set to 70 px, which overrides the loop when column 0 is not fixed.
    ''' </summary>
    Private Sub Set_WidHei(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            Dim wid As Integer = 50
            Dim hei As Integer = 50
            For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Rows(i).Height = hei
            Next
            For j As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(j).Width = wid
            Next
            fg.Cols(0).Width = 70
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Styles every data cell from the third non-fixed column onward. A null cell gets
    ''' Normal_Style. A text ending in CR (Chr 13) is marked locked: the CR is stripped,
    ''' ReadOnly_Style is applied and the lock image is shown. A text ending in Chr 0 gets
    ''' ThucHanh_Style, and any other text gets LyThuyet_Style. A non-null cell whose text is empty
    ''' makes the last-character index -1 and throws, and this method has no handler of its own.
    ''' </summary>
    Private Sub Set_Style(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
            For j As Integer = fg.Cols.Fixed + 2 To fg.Cols.Count - 1
                If fg.Item(i, j) Is DBNull.Value Then
                    fg.SetCellStyle(i, j, fg.Styles("Normal_Style"))
                Else
                    Dim gtri As String = (fg.Item(i, j)).ToString
                    If gtri(gtri.Length - 1) = Chr(13) Then
                        fg.Item(i, j) = gtri.TrimEnd(Chr(13))
                        fg.SetCellStyle(i, j, fg.Styles("ReadOnly_Style"))
                        fg.SetCellImage(i, j, picLock.Image)
                    ElseIf (gtri(gtri.Length - 1)) = Chr(0) Then
                        fg.SetCellStyle(i, j, fg.Styles("ThucHanh_Style"))
                    Else
                        fg.SetCellStyle(i, j, fg.Styles("LyThuyet_Style"))
                    End If
                End If
            Next
        Next
    End Sub
    Private Sub Allow_merge(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        ' Turns on merging for the two header rows and the first two columns, and centres header
        ' rows 0 to 2 and column 0. The grid needs at least three rows and two columns.
        fg.Rows((0)).AllowMerging = True
        fg.Rows((1)).AllowMerging = True
        fg.Cols(0).AllowMerging = True
        fg.Cols(1).AllowMerging = True
        fg.Rows(0).TextAlign = TextAlignEnum.CenterCenter
        fg.Rows(1).TextAlign = TextAlignEnum.CenterCenter
        fg.Rows(2).TextAlign = TextAlignEnum.CenterCenter
        fg.Cols(0).TextAlign = TextAlignEnum.CenterCenter
    End Sub
    Private Sub SetControlForm(ByVal flag As Boolean)
        ' The check ignores case, so "admin" also matches. For any other user nothing changes, and
        ' the controls keep whatever state they already had.
        If mdlCommon.gobjUser.UserName.ToUpper = "ADMIN" Then
            TabControl1.Enabled = flag
            cmdDelete.Enabled = flag
            cmdExportExcel.Enabled = flag
            cmdPrintMain.Enabled = flag
            cmdSave.Enabled = flag
            cmdXep_TuDong.Enabled = flag
            cmdSchedulingManual.Enabled = flag
            btnCheck.Enabled = flag
            cmdChucNangKhac.Enabled = flag
        End If

    End Sub
    Private Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        ' The first pass styles the fixed rows across all columns. The second styles the fixed
        ' columns down all rows, so corner cells get Fixed_Style twice with the same result.
        For i As Integer = 0 To fg.Rows.Fixed - 1
            For j As Integer = 0 To fg.Cols.Count - 1
                fg.SetCellStyle(i, j, fg.Styles("Fixed_Style"))
            Next
        Next
        For i As Integer = 0 To fg.Rows.Count - 1
            For j As Integer = 0 To fg.Cols.Fixed - 1
                fg.SetCellStyle(i, j, fg.Styles("Fixed_Style"))
            Next
        Next
    End Sub
    Private Sub Save_as(ByVal Tu_tuan As Object, ByVal Den_tuan As Object)
        'Đây là hàm lưu theo kế hoạch được chọn trong khoảng thời gian key đó.
        Try
            ' Both bounds are included: Tu_tuan 3 and Den_tuan 5 process weeks 3, 4 and 5, except
            ' the week us4 already holds. If Den_tuan is below Tu_tuan, nothing runs.
            If us4 Is Nothing Then Exit Sub
            For i As Integer = CType(Tu_tuan, Integer) To CType(Den_tuan, Integer)
                If i <> us4.Tuan_no Then
                    Dim us4_new As New ESS.Bussines.Xep_ThoiKhoaBieu_BLL(i, Hoc_ky, Nam_hoc)
                    ' For each current event j, the inner loop looks for the first event k in the
                    ' target week that is still unplaced (Thu = -1) and matches it. It copies j's
                    ' session, day, period and room onto k, then Exit For leaves the k loop. Once
                    ' k has been given a day it is no longer -1, so a later j with the same keys
                    ' falls through to the next unplaced copy.
                    For j As Integer = 0 To us4.ds_sukiens.Count - 1
                        For k As Integer = 0 To us4_new.ds_sukiens.Count - 1
                            If us4_new.ds_sukiens.Sukien(k).Thu = -1 Then
                                ' Target events with a positive ID_lop_ghep whose ID_lop_ghep and
                                ' ID_lop both equal j's must also match on subject, period count
                                ' and teacher. Every other target event takes the Else branch,
                                ' which matches on class, subject, period count and teacher
                                ' without ID_lop_ghep.
                                If us4_new.ds_sukiens.Sukien(k).ID_lop_ghep > 0 AndAlso (us4.ds_sukiens.Sukien(j).ID_lop_ghep = us4_new.ds_sukiens.Sukien(k).ID_lop_ghep And us4.ds_sukiens.Sukien(j).ID_lop = us4_new.ds_sukiens.Sukien(k).ID_lop) Then
                                    If us4_new.ds_sukiens.Sukien(k).ID_lop_ghep = 48 Then
                                        us4_new.ds_sukiens.Sukien(k).ID_lop_ghep = 48
                                    End If
                                    If us4.ds_sukiens.Sukien(j).ID_lop = us4_new.ds_sukiens.Sukien(k).ID_lop And us4.ds_sukiens.Sukien(j).ID_lop_ghep = us4_new.ds_sukiens.Sukien(k).ID_lop_ghep And us4.ds_sukiens.Sukien(j).ID_mon = us4_new.ds_sukiens.Sukien(k).ID_mon And us4.ds_sukiens.Sukien(j).So_tiet = us4_new.ds_sukiens.Sukien(k).So_tiet And us4.ds_sukiens.Sukien(j).ID_cb = us4_new.ds_sukiens.Sukien(k).ID_cb Then
                                        us4_new.ds_sukiens.Sukien(k).Ca_hoc = us4.ds_sukiens.Sukien(j).Ca_hoc
                                        us4_new.ds_sukiens.Sukien(k).Thu = us4.ds_sukiens.Sukien(j).Thu
                                        us4_new.ds_sukiens.Sukien(k).Tiet = us4.ds_sukiens.Sukien(j).Tiet
                                        us4_new.ds_sukiens.Sukien(k).ID_phong = us4.ds_sukiens.Sukien(j).ID_phong
                                        Exit For
                                    End If
                                Else
                                    If us4.ds_sukiens.Sukien(j).ID_lop = us4_new.ds_sukiens.Sukien(k).ID_lop And us4.ds_sukiens.Sukien(j).ID_mon = us4_new.ds_sukiens.Sukien(k).ID_mon And us4.ds_sukiens.Sukien(j).So_tiet = us4_new.ds_sukiens.Sukien(k).So_tiet And us4.ds_sukiens.Sukien(j).ID_cb = us4_new.ds_sukiens.Sukien(k).ID_cb Then
                                        us4_new.ds_sukiens.Sukien(k).Ca_hoc = us4.ds_sukiens.Sukien(j).Ca_hoc
                                        us4_new.ds_sukiens.Sukien(k).Thu = us4.ds_sukiens.Sukien(j).Thu
                                        us4_new.ds_sukiens.Sukien(k).Tiet = us4.ds_sukiens.Sukien(j).Tiet
                                        us4_new.ds_sukiens.Sukien(k).ID_phong = us4.ds_sukiens.Sukien(j).ID_phong
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                    Next
                    ' Each target week is filled, scheduled and saved separately. The copied
                    ' placements are set before Algo runs.
                    us4_new.FillData()
                    us4_new.Algo()
                    us4_new.SaveDB()

                End If
            Next
        Catch ex As Exception
            ' Any failure stops the remaining weeks, and the exception goes to the caller. Weeks
            ' saved before the failure stay saved.
            Throw ex
        End Try
    End Sub
    Private Sub Load_ID_kh_tuan(ByVal so_hoc_ky As Integer)
        Try
            Dim kehoach_tuan As New ESS.Bussines.KeHoachTuan_BLL
            ' Fills the week combo, then copies the first column of the week-plan list into
            ' ID_tuan_full. Indexes 0 to Den_tuan_Main - Tu_tuan_Main are filled, so weeks 5 to 8
            ' fill indexes 0 to 3. The list needs at least that many rows; fewer rows raise an
            ' error, which is shown in a message.
            Dim dt As DataTable = kehoach_tuan.Load_KeHoachTuanChiTiet_List(mID_KH, so_hoc_ky, Tu_tuan_Main, Den_tuan_Main)
            FillCombo(cmbTuan, dt, "ID_kh_tuan", "Ten_tuan")
            dt = kehoach_tuan.Load_KeHoachTuan_List(mID_KH, Tu_tuan_Main, Den_tuan_Main)
            For i As Integer = 0 To Den_tuan_Main - Tu_tuan_Main
                ID_tuan_full(i) = dt.Rows(i)(0)
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    Private Sub Add_Tuanthu(ByVal cmbTuan As ComboBox, ByVal so_hoc_ky As Integer, ByVal ID_kh As Integer)
        Dim kehoach_tuan As New ESS.Bussines.KeHoachTuan_BLL
        ' The week details are always loaded for mID_KH and the Tu_tuan_Main to Den_tuan_Main
        ' range, whatever ID_kh is passed in.
        Dim dt As DataTable = kehoach_tuan.Load_KeHoachTuanChiTiet_List(mID_KH, so_hoc_ky, Tu_tuan_Main, Den_tuan_Main)
        FillCombo(cmbTuan, dt)
    End Sub

    Private Sub Tab_Control_Load(ByVal idx As Integer)
        ' Each index draws its view and then sets rptType. The other handlers in this class
        ' dispatch on that field, so a tab must be loaded before they act on it. When the
        ' department combo has text, the class and teacher views are filtered by it.
        Select Case idx
            Case 0
                If Me.cmbID_bo_mon.Text.Trim <> "" Then
                    show_lop(us4.Baocao_PLAN__bomon(cmbID_bo_mon.SelectedValue))
                Else
                    show_lop(us4.Baocao_PLAN__Lop(IIf(cmbID_he.Text <> "", cmbID_he.SelectedValue, 0), IIf(cmbKhoa_hoc.Text <> "", cmbKhoa_hoc.Text, 0), IIf(cmbID_Khoa.Text <> "", cmbID_Khoa.SelectedValue, 0)))
                End If
                Set_Style(fgLop)
                rptType = EnumNConst.REPORT_TYPE.THEO_LOP
            Case 1
                If Me.cmbID_bo_mon.Text.Trim <> "" Then
                    show_giaovien(us4.Baocao_PLAN__giaovien(cmbID_bo_mon.SelectedValue))
                Else
                    show_giaovien(us4.Baocao_PLAN__giaovien(Nothing))
                End If

                Set_Style(fgGiaoVien)
                rptType = EnumNConst.REPORT_TYPE.THEO_GIAOVIEN
            Case 2
                show_phong(us4.Baocao_PLAN__phong)
                Set_Style(fgPhong)
                rptType = EnumNConst.REPORT_TYPE.THEO_PHONG
            Case 3
                show_sukien(us4.List_su_kien)
                rptType = EnumNConst.REPORT_TYPE.THEO_SUKIEN
            Case 4
                ' The query shifts day and period: Thu comes back as stored day + 2 and Cap_tiet
                ' as stored Tiet + 1. The first period's value is taken from the selected week.
                Dim strSQL As String = "SELECT Locked,ID,Ten_lop,'(' + Ky_hieu + ')-' + Ten_mon AS Ten_mon,a.Ca_hoc AS Ca,Thu+2 AS Thu,CASE WHEN a.Ca_hoc=0 THEN N'Sáng'WHEN a.Ca_hoc=1 then N'Chiều'WHEN a.Ca_hoc=2 then N'Tối'ELSE '' END AS Ca_hoc,Tiet+1 Cap_tiet,So_tiet,Tu_tiet FROM PLAN_SuKiens a INNER JOIN dmMonHoc b ON a.ID_mon=b.ID_mon INNER JOIN STU_Lop c ON a.ID_lop=c.ID_lop WHERE ID_kh_tuan="
                strSQL &= CInt(cmbTuan.SelectedValue) & " ORDER BY Ten_lop,Thu,a.Ca_hoc"
                Dim objDBM As New ESS.Bussines.DanhMuc_Bussines
                Dim dt As DataTable = objDBM.LoadDanhMuc(strSQL)
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' A returned Thu of 1 means the stored day was -1, the same value Save_as
                    ' treats as unplaced. Such rows have their day and period fields zeroed and
                    ' are skipped.
                    If dt.Rows(i)("Thu") = 1 Then
                        dt.Rows(i)("Thu") = 0
                        dt.Rows(i)("Cap_tiet") = 0
                        dt.Rows(i)("So_tiet") = 0
                        dt.Rows(i)("Tu_tiet") = 0
                        Continue For
                    End If
                    ' A starting period of 0 is filled in from the session and the period pair.
                    ' Session 0 gives 1 for Cap_tiet 1, otherwise 3. Session 1 gives 5 for
                    ' Cap_tiet 1, otherwise 7. For example, stored Ca_hoc 1 and Tiet 0 give
                    ' Cap_tiet 1 and a starting period of 5.
                    If dt.Rows(i)("Tu_tiet") = 0 Then
                        If dt.Rows(i)("Ca") = 0 Then
                            If dt.Rows(i)("Cap_tiet") = 1 Then
                                dt.Rows(i)("Tu_tiet") = 1
                            Else
                                dt.Rows(i)("Tu_tiet") = 3
                            End If
                        ElseIf dt.Rows(i)("Ca") = 1 Then
                            If dt.Rows(i)("Cap_tiet") = 1 Then
                                dt.Rows(i)("Tu_tiet") = 5
                            Else
                                dt.Rows(i)("Tu_tiet") = 7
                            End If
                        ElseIf dt.Rows(i)("Ca") = 2 Then

                        End If
                    End If
                Next
                ' The grid is bound to the table's default view, so the values changed above are
                ' the ones it displays.
                grcCapTiet_TKB.DataSource = dt.DefaultView
        End Select
    End Sub
    Private Sub Excel_Export()
        Dim objE As New ESSUtility.ExportCommon
        Dim strTitle As String = ""
        ' Only the class, teacher and room views export. On the event or period-pair tab the
        ' button does nothing.
        Select Case rptType
            Case EnumNConst.REPORT_TYPE.THEO_LOP
                objE.ExportFromC1flexgridToExcel(fgLop, Nothing, 1, 1, False, "Arial", 8)
            Case EnumNConst.REPORT_TYPE.THEO_GIAOVIEN
                objE.ExportFromC1flexgridToExcel(fgGiaoVien, Nothing, 1, 1, False, "Arial", 8)
            Case EnumNConst.REPORT_TYPE.THEO_PHONG
                objE.ExportFromC1flexgridToExcel(fgPhong, Nothing, 1, 1, False, "Arial", 8)
        End Select
    End Sub
End Class
