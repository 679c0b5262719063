' Manages a weekly timetable screen for a plan chosen through frmTKB_open. Picking a week in
' cmbTuan builds us4, a Xep_ThoiKhoaBieu_BLL for that week, and every view, edit, save and print
' reads or changes that one object. Four grids show the week by class, teacher, room and as a flat
' event list, and rptType records which one is showing so that manual scheduling, cut/paste keys,
' export and printing act on it. Range actions (save-as, multi-week auto-scheduling, range delete)
' build their own BLL object for each week ID taken from ID_tuan_full. A week change or closing
' the form first offers to save unsaved changes in us4, because a new us4 replaces the old one.
Imports C1.Win.C1FlexGrid
Imports System.IO
Public Class frmThoiKhoaBieuMain_GiaoVien
    ''' <summary>
    ''' Plan ID taken from the open dialog; it scopes both week lists read by Load_ID_kh_tuan and
    ''' Add_Tuanthu.
    ''' </summary>
    Private mID_KH As Integer = 0
    ''' <summary>
    ''' Scheduling state for the selected week; Nothing until a week is picked, and most handlers
    ''' exit early in that case. Reload, cmdSave_Click and the department filter replace it with a
    ''' fresh object.
    ''' </summary>
    Private us4 As ESS.Bussines.Xep_ThoiKhoaBieu_BLL
    ''' <summary>
    ''' Active view; each show_* routine sets it as it draws its grid, so it always names the grid
    ''' drawn last.
    ''' </summary>
    Private rptType As REPORT_TYPE = REPORT_TYPE.THEO_SUKIEN
    ''' <summary>
    ''' Set from the open dialog and passed to every BLL constructor, so a week is always loaded
    ''' within this term and year.
    ''' </summary>
    Private Hoc_ky, Nam_hoc As String
    ''' <summary>
    ''' Cell marked by the 'x' key; Paste_Cell reads Row -1 as no pending cut.
    ''' </summary>
    Dim src As New my_Cell
    Private ID_tuan(52) As Integer
    ''' <summary>
    ''' Week IDs of the plan, filled from index 0 by Load_ID_kh_tuan; the range dialogs turn their
    ''' selections into indexes into this array.
    ''' </summary>
    Private ID_tuan_full(52) As Integer
    ''' <summary>
    ''' Value of the selected cmbTuan item (the ID_kh_tuan column); used to build us4 and as the
    ''' week to delete.
    ''' </summary>
    Private tuan_no As Integer
    ''' <summary>
    ''' Set only once form load finishes, so the department combo handler ignores the change events
    ''' raised while FillCombo fills it.
    ''' </summary>
    Private Load As Boolean = False
    ''' <summary>
    ''' Both bounds are handed to Load_PLAN_KeHoachKy on open, then used to limit the week lists and
    ''' to shift the save-as dialog indexes.
    ''' </summary>
    Private Tu_tuan_Main As Integer
    Private Den_tuan_Main As Integer
    Private Sub frmTKB_Auto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Flexgrid_setup(fgSuKien)
            fonction.Format_fix_region(fgSuKien)
            Flexgrid_setup(fgLop)
            fonction.Format_fix_region(fgLop)
            Flexgrid_setup(fgGiaoVien)
            fonction.Format_fix_region(fgGiaoVien)
            Flexgrid_setup(fgPhong)
            fonction.Format_fix_region(fgPhong)
            ' Editing controls stay disabled until a plan is opened; cmdOpen_Click enables them.
            SetControlForm(False)
            Call Doc_tham_so_he_thong()
            'Phân quyền
            Call mdlCommon.SetQuyenTruyCap(cmdSave, cmdDelete, cmdSchedulingAuto, cmdSchedulingManual)
            Call mdlCommon.SetQuyenTruyCap(cmdChucNangKhac, Nothing, Nothing, Nothing)

            Dim oDanhMuc As New ESS.Bussines.DanhMuc_Bussines()
            Dim oDT As DataTable
            'Bộ môn
            oDT = oDanhMuc.LoadDanhMuc("SELECT ID_bm,Bo_mon FROM dmBoMon")
            Call FillCombo(cmbID_bo_mon, oDT)

            oDT = oDanhMuc.LoadDanhMuc("SELECT ID_he,Ten_he FROM dmHe")
            Call FillCombo(cmbID_he, oDT)

            ' Khoa_hoc is selected twice so that the combo's value and display text are both the
            ' course year.
            oDT = oDanhMuc.LoadDanhMuc("SELECT DISTINCT Khoa_hoc,Khoa_hoc FROM STU_Lop ORDER BY Khoa_hoc")
            Call FillCombo(cmbKhoa_hoc, oDT)
            ' Set last so the filter combo handlers do nothing while the combos above are being
            ' filled.
            Load = True
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub frmThoiKhoaBieuMain_GiaoVien_Auto_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        'Vẽ background
        Dim curBrush As System.Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(curBrush, 0, 0, Me.Width, Me.Height)
        ' A new brush is made on each paint, so it is disposed here so brushes do not pile up.
        curBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Only offers to save; the close is never cancelled, so answering No drops the unsaved week.
    ''' </summary>
    Private Sub frmTKB_Auto_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Not us4 Is Nothing Then
            If us4.TKB_change = True Then
                If Thongbao("Bạn có lưu lại thời khoá biểu của tuần này không?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Thông báo") = MsgBoxResult.Yes Then
                    If us4 Is Nothing Then Exit Sub
                    Call us4.SaveDB()
                    Thongbao("Ghi thành công !!!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The save prompt comes before Reload because Reload replaces us4, which drops anything not
    ''' yet saved.
    ''' </summary>
    Private Sub cmbTuan_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTuan.SelectedIndexChanged
        Try
            If Not us4 Is Nothing Then
                If us4.TKB_change = True Then
                    If Thongbao("Bạn có lưu lại thời khoá biểu của tuần này không?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Thông báo") = MsgBoxResult.Yes Then
                        If us4 Is Nothing Then Exit Sub
                        Call us4.SaveDB()
                        Thongbao("Ghi thành công !!!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo")
                    End If
                End If
            End If
            ' cmbTuan is bound with ID_kh_tuan as its value, so tuan_no holds the week's plan ID,
            ' not its position in the list.
            tuan_no = CInt(cmbTuan.SelectedValue)
            Call Reload()
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        Try
            ' SelectedIndex is passed as text and turned back into an Integer by
            ' Tab_Control_Load's parameter; sender is late-bound.
            Call Tab_Control_Load(sender.SelectedIndex.ToString)
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters: term and year are stored before Load_ID_kh_tuan fills cmbTuan, so any
    ''' week-change event raised during that fill builds us4 with the right term.
    ''' </summary>
    Private Sub cmdOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        Try
            Dim frm As New frmTKB_open
            frm.ShowDialog()
            If frm.OK_Click = True Then
                mID_KH = frm.ID_KH
                Hoc_ky = frm.Hoc_ky.ToString
                Nam_hoc = frm.lstNamhoc.SelectedValue.ToString
                Dim obj As New ESS.Bussines.KehoachMonChiTiet_BLL
                ' Loads the week bounds for this term and year, which Load_ID_kh_tuan then uses to
                ' limit both week lists.
                obj.Load_PLAN_KeHoachKy(Hoc_ky, Nam_hoc, Tu_tuan_Main, Den_tuan_Main)
                Call Load_ID_kh_tuan(frm.Hoc_ky)
                ' Enabling the controls comes after the week lists exist, so the tabs and buttons
                ' work from the start.
                SetControlForm(True)
                Call mdlCommon.SetQuyenTruyCap(cmdSave, cmdDelete, cmdSchedulingAuto, cmdSchedulingManual)
                Call mdlCommon.SetQuyenTruyCap(cmdChucNangKhac, Nothing, Nothing, Nothing)
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Without a loaded week there is nothing to write.
            If us4 Is Nothing Then Exit Sub
            us4.SaveDB()
            Thongbao("Đã ghi thành công !!!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo")
            ' Reloads the saved week into a new object, so later edits start from what was just
            ' written; the grids are not redrawn.
            us4 = New ESS.Bussines.Xep_ThoiKhoaBieu_BLL(tuan_no, Hoc_ky, Nam_hoc)
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If us4 Is Nothing Then Exit Sub
            If Thongbao("Chắc chắn bạn muốn xoá TKB của tuần này không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo") = MsgBoxResult.Yes Then
                ' Removes the stored schedule of the current week; Reload then rebuilds us4 from
                ' the now-empty week and redraws it.
                us4.DeleteDB(tuan_no)
                Thongbao("Đã xoá thành công !!!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo")
                Call Reload()
                Call Update_SK_chua_xep_lich()
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdSchedulingAuto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSchedulingAuto.Click
        Try
            Call Tudong()
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub mnuSave_as_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave_as.Click
        Try
        Dim frm As New frmTKB_save_as
        frm.ShowDialog()
        If frm.OK_click = True Then
            ' An Exit Sub below still runs the Finally block, so the cursor is always restored.
            Me.Cursor = Cursors.WaitCursor
            If us4 Is Nothing Then Exit Sub
            ' The current week is written first so that its stored copy matches the in-memory
            ' schedule that Save_as copies from.
            us4.SaveDB()
            Dim Tu_tuan, Den_tuan As Object
            ' Shifts the dialog index into ID_tuan_full, e.g. with Tu_tuan_Main = 3, SelectedIndex
            ' 4 reads slot 2.
            Tu_tuan = ID_tuan_full(frm.cmbTu_tuan.SelectedIndex - Tu_tuan_Main + 1)
            Den_tuan = ID_tuan_full(frm.cmbDen_tuan.SelectedIndex - Tu_tuan_Main + 1)
            ' Save_as walks every integer from the first week ID to the second, skipping the
            ' current week.
            Call Save_as(Tu_tuan, Den_tuan)
            Me.Cursor = Cursors.Default
            Thongbao("Đã ghi thành công !!!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo")
        End If
        Catch ex As Exception
            Call Thongbao(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Has no Try block, so errors from the dialog or the deletes go to the caller.
    ''' </summary>
    Private Sub mnuDelete_as_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete_as.Click
        If us4 Is Nothing Then Exit Sub
        Dim frm As New frmTKB_save_as
        frm.Giao_dien_xoa()
        frm.ShowDialog()
        If frm.OK_click = True Then
            If Thongbao("Chắc chắn bạn muốn xoá tất cả những TKB của các tuần không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo") = MsgBoxResult.Yes Then
                Dim Tu_tuan, Den_tuan As Integer
                ' Here the dialog's SelectedIndex is used as an ID_tuan_full index without the
                ' Tu_tuan_Main shift.
                Tu_tuan = ID_tuan_full(frm.cmbTu_tuan.SelectedIndex)
                Den_tuan = ID_tuan_full(frm.cmbDen_tuan.SelectedIndex)
                Call Xoa_nhieu_tuan(Tu_tuan, Den_tuan)
                Thongbao("Đã xoá thành công !!!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo")
                ' Reload rebuilds us4, since the current week may be inside the deleted range.
                Call Reload()
                Call Update_SK_chua_xep_lich()
            End If
        End If
    End Sub

    Private Sub mnuSchedulingAuto_as_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSchedulingAuto_as.Click
        Dim frm As New frmTKB_sapxep_auto
        frm.ShowDialog()
        If frm.OK_click = True Then
            Me.Cursor = Cursors.WaitCursor
            Dim Tu_tuan, Den_tuan As Object
            ' The selected positions are passed as-is and used by TKB_sapxep_auto as indexes into
            ' ID_tuan_full.
            Tu_tuan = frm.cmbTu_tuan.SelectedIndex
            Den_tuan = frm.cmbDen_tuan.SelectedIndex
            Call TKB_sapxep_auto(ID_tuan_full, Tu_tuan, Den_tuan)
            Me.Cursor = Cursors.Default
            Thongbao("Đã sắp xếp xong TKB các tuần !!!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo")
        End If
    End Sub

    ''' <summary>
    ''' Opens the dialog for the view that is showing, on the selected row, and redraws that grid
    ''' only if the dialog reports a change.
    ''' </summary>
    Private Sub cmdSchedulingManual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSchedulingManual.Click
        Try
            Select Case rptType
                Case REPORT_TYPE.THEO_LOP
                    If Lich_lop() = True Then
                        ' IIf evaluates both branches; a blank filter is sent as 0, and the course
                        ' year is sent as combo text.
                        Call show_lop(us4.Baocao_PLAN__Lop(IIf(cmbID_he.Text <> "", cmbID_he.SelectedValue, 0), IIf(cmbKhoa_hoc.Text <> "", cmbKhoa_hoc.Text, 0), 0))
                        Call Set_Style(fgLop)
                    End If
                Case REPORT_TYPE.THEO_GIAOVIEN
                    If Lich_gv() = True Then
                        Call show_giaovien(us4.Baocao_PLAN__giaovien(Nothing))
                        Call Set_Style(fgGiaoVien)
                    End If
                Case REPORT_TYPE.THEO_PHONG
                    If Lich_phong() = True Then
                        Call show_phong(us4.Baocao_PLAN__phong())
                        Call Set_Style(fgPhong)
                    End If
                Case Else
                    Thongbao("Bạn hãy bấm nút Lớp học, Giáo viên, Phòng học để xếp lịch !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo")
            End Select
            ' The unplaced-event counter is refreshed whichever branch ran, including the hint
            ' message.
            Call Update_SK_chua_xep_lich()
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub mnuNgayNghi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNgayNghi.Click
        Select Case rptType
            Case REPORT_TYPE.THEO_LOP
                If us4 Is Nothing Then Exit Sub
                ' The grid has three fixed header rows (set in show_lop), so RowSel 3 becomes data
                ' row 0.
                Dim frm As New frmTKB_lop(us4, fgLop.RowSel - 3)
                frm.ShowDialog()
                If frm.Changed = True Then
                    Call show_lop(us4.Baocao_PLAN__Lop(IIf(cmbID_he.Text <> "", cmbID_he.SelectedValue, 0), IIf(cmbKhoa_hoc.Text <> "", cmbKhoa_hoc.Text, 0), 0))
                End If
            Case REPORT_TYPE.THEO_GIAOVIEN
                If us4 Is Nothing Then Exit Sub
                Dim frm As New frmTKB_giaovien(us4, fgGiaoVien.RowSel - 3)
                frm.ShowDialog()
                If frm.Changed = True Then
                    Call show_giaovien(us4.Baocao_PLAN__giaovien(Nothing))
                    Call Set_Style(fgGiaoVien)
                End If
            Case REPORT_TYPE.THEO_PHONG
                If us4 Is Nothing Then Exit Sub
                Dim frm As New frmTKB_Phong(us4, fgPhong.RowSel - 3)
                frm.ShowDialog()
                If frm.Changed = True Then
                    Call show_phong(us4.Baocao_PLAN__phong())
                    Call Set_Style(fgPhong)
                End If
            Case Else
                Thongbao("Bạn hãy bấm nút Lớp học, Giáo viên, Phòng học để xếp lịch ngoại khoá !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo")

        End Select
    End Sub

    ''' <summary>
    ''' Exports the grid of the active view; for the event list nothing is exported.
    ''' </summary>
    Private Sub cmdExportExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Call Excel_Export()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub mnuThongKeGiaoVien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThongKeGiaoVien.Click
        Call Thongke_gv()
    End Sub

    Private Sub mnuThongKeLop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThongKeLop.Click
        Call Thongke_lop()
    End Sub

    Private Sub fg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fgLop.KeyPress, fgGiaoVien.KeyPress, fgPhong.KeyPress
        Try
            ' Starts as a detached grid; in the event-list view it stays so, and Cut_Cell and
            ' Paste_Cell do nothing there.
            Dim fg As New C1.Win.C1FlexGrid.C1FlexGrid
            ' The grid is chosen by rptType, not by sender, so the key acts on the active view.
            Select Case rptType
                Case REPORT_TYPE.THEO_LOP
                    fg = fgLop
                Case REPORT_TYPE.THEO_GIAOVIEN
                    fg = fgGiaoVien
                Case REPORT_TYPE.THEO_PHONG
                    fg = fgPhong
            End Select

            ' ToLower makes the keys case-insensitive: 'x' marks the cut cell, 'v' swaps it with
            ' the selected cell.
            Select Case e.KeyChar.ToString.ToLower
                Case "x"
                    Call Cut_Cell(fg)
                Case "v"
                    Call Paste_Cell(fg)
            End Select
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub fg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgSuKien.DoubleClick
        Try
            If rptType = REPORT_TYPE.THEO_SUKIEN And fgSuKien.RowSel >= 0 Then
                Dim frm As New frmTKB_manual(us4)
                ' The hidden STT column holds the event index that us4 uses to find the event.
                Dim idx As Integer = fgSuKien(fgSuKien.RowSel, "STT")
                ' The dialog is given the room and teacher lists before it opens so its combos can
                ' be filled.
                frm.Data_phong = us4.Danhsach_phong()
                frm.Data_giaovien = us4.Danhsach_giaovien()
                frm.idx_sk = idx
                Call Add_Tuanthu(frm.cmbID_kh_tuan, Hoc_ky, mID_KH)
                frm.ShowDialog()
                If frm.OK_click = True Then
                    If frm.cmbID_kh_tuan.SelectedValue > 0 And frm.cmbID_kh_tuan.SelectedValue > tuan_no Then
                        If Thongbao("Chắc chắn bạn muốn chuyển sự kiện này sang kế hoạch tiếp theo không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo") = MsgBoxResult.Yes Then
                            Thongbao("Đã chuyển sự kiện sang kế hoạch thành công !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo")
                        End If
                    Else
                        ' Stores the chosen teacher and room (both value and text) and the
                        ' selected session index in the event.
                        us4.Set_sukien(idx, frm.cboGiao_vien.SelectedValue, frm.cboGiao_vien.Text, frm.cboPhong_hoc.SelectedValue, frm.cboPhong_hoc.Text, frm.cboCa_hoc.SelectedIndex)
                        Thongbao("Đã thay đổi xong thông tin về sự kiện này !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo")
                    End If
                    ' Redraws the event list so the edited values show.
                    Call show_sukien(us4.List_su_kien())
                End If
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets every data row and column to the sizes typed in txtWid and txtHei.
    ''' </summary>
    Private Sub Set_WidHei(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            ' Non-numeric text makes CInt throw before any size is changed; the empty Catch leaves
            ' the grid as it was.
            Dim Wid As Integer = CInt(txtWid.Text)
            Dim Hei As Integer = CInt(txtHei.Text)

            Dim i, j As Integer
            For i = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Rows(i).Height = Hei
            Next
            For j = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(j).Width = Wid
            Next
            ' The fixed name column keeps a width of 70 whatever width is typed.
            fg.Cols(0).Width = 70
        Catch ex As Exception
        End Try
    End Sub

    'Ky hieu
    '0 : Thực hành
    '1 : lý thuyết
    Private Sub Set_Style(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        ' Colours each schedule cell by the marker at the end of its text, following the notation
        ' noted above.
        Dim Row As Integer
        Dim Col As Integer

        For Row = fg.Rows.Fixed To fg.Rows.Count - 1 Step 1
            ' Starts at Fixed + 2 to skip the fixed name column and the hidden STT and name data
            ' columns; grid column 3 is the first schedule column.
            For Col = fg.Cols.Fixed + 2 To fg.Cols.Count - 1 Step 1
                ' Empty cells get the normal style.
                If fg(Row, Col) Is DBNull.Value Then
                    fg.SetCellStyle(Row, Col, fg.Styles("Normal_Style"))
                Else
                    Select Case fg(Row, Col).ToString
                        Case Else
                            Dim st As String = fg(Row, Col).ToString
                            ' A trailing carriage return marks a locked cell: the marker is
                            ' removed from the text and the cell gets the read-only style and a
                            ' lock image.
                            If st(st.Length - 1) = vbCr Then
                                fg(Row, Col) = st.TrimEnd(vbCr)
                                fg.SetCellStyle(Row, Col, fg.Styles("ReadOnly_Style"))
                                fg.SetCellImage(Row, Col, picLock.Image)
                            Else
                                ' Otherwise the last character picks the style: text ending in '0'
                                ' is a practical session, any other ending a theory session.
                                If st(st.Length - 1) = "0"c Then
                                    fg.SetCellStyle(Row, Col, fg.Styles("ThucHanh_Style"))
                                Else
                                    fg.SetCellStyle(Row, Col, fg.Styles("LyThuyet_Style"))
                                End If
                            End If
                    End Select
                End If
            Next Col
        Next Row
    End Sub

    ''' <summary>
    ''' Lets equal labels in the first two header rows and first two columns merge, e.g. the three
    ''' "Tên Lớp" cells in column 0 join into one.
    ''' </summary>
    Private Sub Allow_merge(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Rows(0).AllowMerging = True
        fg.Rows(1).AllowMerging = True
        fg.Cols(0).AllowMerging = True
        fg.Cols(1).AllowMerging = True

        ' All three header rows are centred, including the period-group row, which does not merge.
        fg.Rows(0).TextAlign = TextAlignEnum.CenterCenter
        fg.Rows(1).TextAlign = TextAlignEnum.CenterCenter
        fg.Rows(2).TextAlign = TextAlignEnum.CenterCenter
        fg.Cols(0).TextAlign = TextAlignEnum.CenterCenter
    End Sub


    ''' <summary>
    ''' Turns all editing, export, print and statistics controls on or off together.
    ''' </summary>
    Private Sub SetControlForm(ByVal flag As Boolean)
        TabControl1.Enabled = flag
        cmdDelete.Enabled = flag
        cmdExportExcel.Enabled = flag
        cmdPrintMain.Enabled = flag
        cmdSave.Enabled = flag
        cmdSchedulingAuto.Enabled = flag
        cmdSchedulingManual.Enabled = flag
        cmdStatistic.Enabled = flag
        cmdChucNangKhac.Enabled = flag
    End Sub

    ''' <summary>
    ''' Applies Fixed_Style to every cell of the fixed rows across all columns, then to the fixed
    ''' columns down all rows.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim i, j As Integer
        For i = 0 To fg.Rows.Fixed - 1
            For j = 0 To fg.Cols.Count - 1
                fg.SetCellStyle(i, j, fg.Styles("Fixed_Style"))
            Next
        Next

        For i = 0 To fg.Rows.Count - 1
            For j = 0 To fg.Cols.Fixed - 1
                fg.SetCellStyle(i, j, fg.Styles("Fixed_Style"))
            Next
        Next
    End Sub

    ''' <summary>
    ''' Copies the current week's placements onto every other week in the range and completes each
    ''' target with the scheduler.
    ''' </summary>
    Private Sub Save_as(ByVal Tu_tuan As Object, ByVal Den_tuan As Object)
        Try
            If us4 Is Nothing Then Exit Sub
            Dim Tuan As Integer
            ' CInt turns the Object bounds into integers; every integer between them is treated as
            ' a week ID.
            For Tuan = CInt(Tu_tuan) To CInt(Den_tuan)
                ' The current week is skipped because it is the source.
                If Tuan <> us4.Tuan_no Then
                    Dim us As New ESS.Bussines.Xep_ThoiKhoaBieu_BLL(Tuan, Hoc_ky, Nam_hoc)
                    For i As Integer = 0 To us4.ds_sukiens.Count - 1
                        For j As Integer = 0 To us.ds_sukiens.Count - 1
                            ' Only unplaced target events (Thu = -1) receive a copy, so an event
                            ' filled by an earlier source is not overwritten.
                            If us.ds_sukiens.Sukien(j).Thu = -1 Then
                                ' An event matches on class, subject, period count and teacher;
                                ' day, period, session and room are then copied from the source.
                                If us4.ds_sukiens.Sukien(i).ID_lop = us.ds_sukiens.Sukien(j).ID_lop And us4.ds_sukiens.Sukien(i).ID_mon = us.ds_sukiens.Sukien(j).ID_mon And _
                                    us4.ds_sukiens.Sukien(i).So_tiet = us.ds_sukiens.Sukien(j).So_tiet And us4.ds_sukiens.Sukien(i).ID_cb = us.ds_sukiens.Sukien(j).ID_cb Then
                                    us.ds_sukiens.Sukien(j).Ca_hoc = us4.ds_sukiens.Sukien(i).Ca_hoc
                                    us.ds_sukiens.Sukien(j).Thu = us4.ds_sukiens.Sukien(i).Thu
                                    us.ds_sukiens.Sukien(j).Tiet = us4.ds_sukiens.Sukien(i).Tiet
                                    us.ds_sukiens.Sukien(j).ID_phong = us4.ds_sukiens.Sukien(i).ID_phong
                                    ' One source event fills at most one target; with two
                                    ' identical sources, the first fills the first unplaced match
                                    ' and the second moves on to the next.
                                    Exit For
                                End If
                            End If
                        Next
                    Next
                    ' After the copy, Algo places whatever stayed unplaced before the week is
                    ' saved.
                    us.FillData()
                    us.Algo()
                    us.SaveDB()
                End If
            Next
        Catch ex As Exception
            ' Errors go to the menu handler, which shows them and restores the cursor.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Fills cmbTuan with the term's weeks and ID_tuan_full with the plan's week IDs.
    ''' </summary>
    Private Sub Load_ID_kh_tuan(ByVal hoc_ky As Integer)
        Try
            Dim obj As New ESS.Bussines.KeHoachTuan_BLL
            Dim oDT As DataTable
            oDT = obj.Load_KeHoachTuanChiTiet_List(mID_KH, hoc_ky, Tu_tuan_Main, Den_tuan_Main)
            ' ID_kh_tuan is the value and Ten_tuan the display text; the change event this can
            ' raise loads the week.
            Call FillCombo(cmbTuan, oDT, "ID_kh_tuan", "Ten_tuan")

            Dim i As Integer
            ' The first column of this second list gives the IDs; indexes run from 0, so with
            ' Tu_tuan_Main = 1 and Den_tuan_Main = 20, slots 0 to 19 are filled.
            oDT = obj.Load_KeHoachTuan_List(mID_KH, Tu_tuan_Main, Den_tuan_Main)
            For i = 0 To Den_tuan_Main - Tu_tuan_Main
                ' A list with fewer rows than the week span raises an exception, which is caught
                ' and shown below.
                ID_tuan_full(i) = CInt(oDT.Rows(i)(0))
            Next
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the manual dialog's week combo with the term's weeks, using FillCombo's default column
    ''' mapping.
    ''' </summary>
    Private Sub Add_Tuanthu(ByVal cmbTuan As Windows.Forms.ComboBox, ByVal hoc_ky As Integer, ByVal ID_kh As Integer)
        Dim oDT As DataTable
        Dim obj As New ESS.Bussines.KeHoachTuan_BLL
        oDT = obj.Load_KeHoachTuanChiTiet_List(mID_KH, hoc_ky, Tu_tuan_Main, Den_tuan_Main)
        Call FillCombo(cmbTuan, oDT)
    End Sub

    ''' <summary>
    ''' Index 0 to 3 selects class, teacher, room or event view; the show_* routines already set
    ''' rptType, and the assignments here match them.
    ''' </summary>
    Private Sub Tab_Control_Load(ByVal idx As Integer)
        Select Case idx
            Case 0 : 'Lop
                ' Redraws from us4 each time, so the tab shows the current in-memory schedule,
                ' filtered by system and course year.
                Call show_lop(us4.Baocao_PLAN__Lop(IIf(cmbID_he.Text <> "", cmbID_he.SelectedValue, 0), IIf(cmbKhoa_hoc.Text <> "", cmbKhoa_hoc.Text, 0), 0))
                Call Set_Style(fgLop)
                rptType = REPORT_TYPE.THEO_LOP
            Case 1 : 'Giao vien
                Call show_giaovien(us4.Baocao_PLAN__giaovien(Nothing))
                Call Set_Style(fgGiaoVien)
                rptType = REPORT_TYPE.THEO_GIAOVIEN
            Case 2 : 'Phong hoc
                Call show_phong(us4.Baocao_PLAN__phong())
                Call Set_Style(fgPhong)
                rptType = REPORT_TYPE.THEO_PHONG
            Case 3 : 'Su kien
                Call show_sukien(us4.List_su_kien())
                rptType = REPORT_TYPE.THEO_SUKIEN
        End Select
    End Sub


    Private Sub Excel_Export()
        Dim Target As New ESSUtility.ExportCommon

        Dim flag As String = ""
        Select Case rptType
            Case REPORT_TYPE.THEO_LOP : 'Lop
                ' The same layout is used for each view: starting at cell 1,1, Arial size 8.
                Call Target.ExportFromC1flexgridToExcel(fgLop, Nothing, 1, 1, False, "Arial", 8)
            Case REPORT_TYPE.THEO_GIAOVIEN : 'Giao vien
                Call Target.ExportFromC1flexgridToExcel(fgGiaoVien, Nothing, 1, 1, False, "Arial", 8)
            Case REPORT_TYPE.THEO_PHONG : 'Phong hoc
                Call Target.ExportFromC1flexgridToExcel(fgPhong, Nothing, 1, 1, False, "Arial", 8)
        End Select
    End Sub

    ''' <summary>
    ''' Marks the selected schedule cell as the one to move, if the scheduler allows moving it.
    ''' </summary>
    Private Sub Cut_Cell(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            Select Case rptType
                Case REPORT_TYPE.THEO_GIAOVIEN
                    ' A previous mark is removed first so that only one cell is highlighted as
                    ' cut.
                    If src.Row <> -1 And src.Col <> -1 Then
                        Call Clear_move(fgGiaoVien)
                    End If

                    ' Column names are "day.session", e.g. "2.1" gives day 2, session 1; the row
                    ' key comes from the hidden STT column.
                    Dim Row As Integer = fg(fg.RowSel, "STT")
                    Dim v() As String = fg.Cols(fg.ColSel).Name.Split(".")
                    Dim thu As Integer = v(0)
                    Dim ca As Integer = v(1)
                    ' A nonzero result from the BLL for this slot ends the cut without marking
                    ' anything.
                    If us4.Loai_sk_gv(Row, thu, ca) <> 0 Then Exit Sub
                    ' The mark is stored in grid coordinates; Paste_Cell compares them with the
                    ' new selection.
                    src = New my_Cell(fg.RowSel, fg.ColSel, False)
                    Call Set_Cell(fgGiaoVien, src.Row, src.Col, 2)
                Case REPORT_TYPE.THEO_LOP
                    If src.Row <> -1 And src.Col <> -1 Then
                        Call Clear_move(fgLop)
                    End If

                    Dim Row As Integer = fg(fg.RowSel, "STT")
                    Dim v() As String = fg.Cols(fg.ColSel).Name.Split(".")
                    Dim thu As Integer = v(0)
                    Dim ca As Integer = v(1)
                    If us4.Loai_sk_lop(Row, thu, ca) <> 0 Then Exit Sub
                    src = New my_Cell(fg.RowSel, fg.ColSel, False)
                    Call Set_Cell(fgLop, src.Row, src.Col, 2)
                Case REPORT_TYPE.THEO_PHONG
                    If src.Row <> -1 And src.Col <> -1 Then
                        Call Clear_move(fgPhong)
                    End If

                    Dim Row As Integer = fg(fg.RowSel, "STT")
                    Dim v() As String = fg.Cols(fg.ColSel).Name.Split(".")
                    Dim thu As Integer = v(0)
                    Dim ca As Integer = v(1)
                    If us4.Loai_sk_phong(Row, thu, ca) <> 0 Then Exit Sub
                    src = New my_Cell(fg.RowSel, fg.ColSel, False)
                    Call Set_Cell(fgPhong, src.Row, src.Col, 2)
                ' The event list has no cut action.
                Case REPORT_TYPE.THEO_SUKIEN
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Swaps the cut cell with the selected cell in the same grid row, after the scheduler accepts
    ''' the move.
    ''' </summary>
    Private Sub Paste_Cell(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        ' Pastes only with a pending cut, in the same row (same class, teacher or room), and into
        ' a different column.
        If src.Row = -1 Then Exit Sub
        If fg.RowSel <> src.Row Then Exit Sub
        If fg.ColSel = src.Col Then Exit Sub
        Try
            Dim Row As String
            Dim Thu_src, Ca_src As Integer
            Dim Thu_des, Ca_des As Integer
            Dim v() As String
            Select Case rptType
                Case REPORT_TYPE.THEO_GIAOVIEN
                    Row = fg(src.Row, "STT").ToString
                    ' The selected column's day and session go to the *_src variables and the cut
                    ' column's to the *_des ones; with cut at "1.0" and target "3.2" the call is
                    ' Move_gv(row, 1, 0, 3, 2).
                    v = fg.Cols(fg.ColSel).Name.Split(".")
                    Thu_src = v(0)
                    Ca_src = v(1)
                    v = fg.Cols(src.Col).Name.Split(".")
                    Thu_des = v(0)
                    Ca_des = v(1)

                    If us4.Move_gv(Row, Thu_des, Ca_des, Thu_src, Ca_src) = True Then
                        Dim tt_source As Object
                        ' On success the two cells' texts are swapped so the grid matches us4
                        ' without a full redraw.
                        tt_source = fg(src.Row, src.Col)
                        fg(src.Row, src.Col) = fg(fg.RowSel, fg.ColSel)
                        fg(fg.RowSel, fg.ColSel) = tt_source
                        Thongbao("Đã chuyển xong giữa 2 ô lịch !", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo")
                    Else
                        ' A refused move leaves the grid as it was and lists the possible causes.
                        Thongbao("Không chuyển được lịch giữa 2 ô lịch do 2 nguyên nhân sau: " & vbCrLf & " - Trùng giáo viên" & vbCrLf & " - Trùng phòng học" & vbCrLf & " - Không cùng ca học", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo")
                    End If
                    ' Runs whether or not the move worked, so the highlight and the pending cut
                    ' are always cleared.
                    Call Clear_move(fgGiaoVien)
                Case REPORT_TYPE.THEO_LOP
                    Row = fg(src.Row, "STT").ToString
                    v = fg.Cols(fg.ColSel).Name.Split(".")
                    Thu_src = v(0)
                    Ca_src = v(1)
                    v = fg.Cols(src.Col).Name.Split(".")
                    Thu_des = v(0)
                    Ca_des = v(1)

                    If us4.Move_lp(Row, Thu_des, Ca_des, Thu_src, Ca_src) = True Then
                        Dim tt_source As Object
                        tt_source = fg(src.Row, src.Col)
                        fg(src.Row, src.Col) = fg(fg.RowSel, fg.ColSel)
                        fg(fg.RowSel, fg.ColSel) = tt_source
                        Thongbao("Đã chuyển xong giữa 2 ô lịch !", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo")
                    Else
                        Thongbao("Không chuyển được lịch giữa 2 ô lịch do 2 nguyên nhân sau: " & vbCrLf & " - Trùng giáo viên" & vbCrLf & " - Trùng phòng học" & vbCrLf & " - Không cùng ca học", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo")
                    End If
                    Call Clear_move(fgLop)
                Case REPORT_TYPE.THEO_PHONG
                    Row = fg(src.Row, "STT").ToString
                    v = fg.Cols(fg.ColSel).Name.Split(".")
                    Thu_src = v(0)
                    Ca_src = v(1)
                    v = fg.Cols(src.Col).Name.Split(".")
                    Thu_des = v(0)
                    Ca_des = v(1)

                    If us4.Move_ph(Row, Thu_des, Ca_des, Thu_src, Ca_src) = True Then
                        Dim tt_source As Object
                        tt_source = fg(src.Row, src.Col)
                        fg(src.Row, src.Col) = fg(fg.RowSel, fg.ColSel)
                        fg(fg.RowSel, fg.ColSel) = tt_source
                        Thongbao("Đã chuyển xong giữa 2 ô lịch !", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo")
                    Else
                        Thongbao("Không chuyển được lịch giữa 2 ô lịch do 2 nguyên nhân sau: " & vbCrLf & " - Trùng giáo viên" & vbCrLf & " - Trùng phòng học" & vbCrLf & " - Không cùng ca học", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo")
                    End If
                    Call Clear_move(fgPhong)
                Case REPORT_TYPE.THEO_SUKIEN
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Takes the highlight off the cut cell and the current selection: empty cells get the normal
    ''' style, others the theory style.
    ''' </summary>
    Private Sub Clear_move(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        If fg(src.Row, src.Col) Is Nothing OrElse fg(src.Row, src.Col).ToString = "" Then
            Call Set_Cell(fg, src.Row, src.Col, 0)
        Else
            Call Set_Cell(fg, src.Row, src.Col, 1)
        End If

        If fg(fg.RowSel, fg.ColSel) Is Nothing OrElse fg(fg.RowSel, fg.ColSel).ToString = "" Then
            Call Set_Cell(fg, fg.RowSel, fg.ColSel, 0)
        Else
            Call Set_Cell(fg, fg.RowSel, fg.ColSel, 1)
        End If

        ' Clears the pending cut; Cut_Cell and Paste_Cell then see no source.
        src = New my_Cell
    End Sub

    ''' <summary>
    ''' Style codes: 0 normal, 1 theory, 2 selected for moving; other codes change nothing.
    ''' </summary>
    Private Sub Set_Cell(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal row As Integer, ByVal col As Integer, ByVal loai As Integer)
        Select Case loai
            Case 0
                fg.SetCellStyle(row, col, fg.Styles("Normal_Style"))
            Case 1
                fg.SetCellStyle(row, col, fg.Styles("LyThuyet_Style"))
            Case 2
                fg.SetCellStyle(row, col, fg.Styles("Chon_Style"))
        End Select
    End Sub

    Private Sub Reload()
        Try
            ' A fresh us4 drops any unsaved in-memory changes. The class view is drawn, then the
            ' selected tab is redrawn and sets the report type.
            us4 = New ESS.Bussines.Xep_ThoiKhoaBieu_BLL(tuan_no, Hoc_ky, Nam_hoc)
            Call show_lop(us4.Baocao_PLAN__Lop(IIf(cmbID_he.Text <> "", cmbID_he.SelectedValue, 0), IIf(cmbKhoa_hoc.Text <> "", cmbKhoa_hoc.Text, 0), 0))
            Call Set_Style(fgLop)
            Call Tab_Control_Load(TabControl1.SelectedIndex)
            ' Updates the unplaced/total counter for the rebuilt week.
            Call Update_SK_chua_xep_lich()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub Update_SK_chua_xep_lich()
        ' Shows unplaced over total events, e.g. "3/120"; needs a loaded us4.
        lblNo.Text = us4.So_su_kien_chua_xep_lich.ToString & "/" & us4.So_su_kien.ToString
    End Sub

    Private Sub Tudong()
        Try
            If us4 Is Nothing Then Exit Sub
            ' Schedules the current week in memory only; nothing is written until Save.
            us4.Algo()
            Call show_lop(us4.Baocao_PLAN__Lop(IIf(cmbID_he.Text <> "", cmbID_he.SelectedValue, 0), IIf(cmbKhoa_hoc.Text <> "", cmbKhoa_hoc.Text, 0), 0))
            Call Set_Style(fgLop)
            ' Reports how many events the scheduler could not place.
            Thongbao("Số lượng sự kiện chưa thể xếp lịch là : " & us4.So_su_kien_chua_xep_lich.ToString, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo")
            Call Update_SK_chua_xep_lich()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Schedules a run of weeks, passing each week's result on as the starting layout of the next.
    ''' </summary>
    Private Sub TKB_sapxep_auto(ByVal ID_kh_tuans() As Integer, ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer)
        Try
            Dim ID_kh_tuan As Integer
            For i As Integer = Tu_tuan To Den_tuan
                ' Tu_tuan and Den_tuan are positions in ID_kh_tuans, not week IDs.
                ID_kh_tuan = ID_kh_tuans(i)
                ' Each week is loaded from the database and scheduled again.
                Dim us As New ESS.Bussines.Xep_ThoiKhoaBieu_BLL(ID_kh_tuan, Hoc_ky, Nam_hoc)
                us.Algo()

                If i < Den_tuan Then
                    ID_kh_tuan = ID_kh_tuans(i + 1)
                    ' The next week's stored schedule is cleared before us_next is built, so
                    ' us_next loads the week's sessions unplaced.
                    us.DeleteDB(ID_kh_tuan)
                    Dim us_next As New ESS.Bussines.Xep_ThoiKhoaBieu_BLL(ID_kh_tuan, Hoc_ky, Nam_hoc)
                    ' Same matching as in Save_as, but the placed flag is copied too, so copied
                    ' events count as scheduled.
                    For ii As Integer = 0 To us.ds_sukiens.Count - 1
                        For j As Integer = 0 To us_next.ds_sukiens.Count - 1
                            If us_next.ds_sukiens.Sukien(j).Thu = -1 Then
                                If us.ds_sukiens.Sukien(ii).ID_lop = us_next.ds_sukiens.Sukien(j).ID_lop And _
                                    us.ds_sukiens.Sukien(ii).ID_mon = us_next.ds_sukiens.Sukien(j).ID_mon And _
                                    us.ds_sukiens.Sukien(ii).So_tiet = us_next.ds_sukiens.Sukien(j).So_tiet And _
                                    us.ds_sukiens.Sukien(ii).ID_cb = us_next.ds_sukiens.Sukien(j).ID_cb Then
                                    us_next.ds_sukiens.Sukien(j).Ca_hoc = us.ds_sukiens.Sukien(ii).Ca_hoc
                                    us_next.ds_sukiens.Sukien(j).Thu = us.ds_sukiens.Sukien(ii).Thu
                                    us_next.ds_sukiens.Sukien(j).Tiet = us.ds_sukiens.Sukien(ii).Tiet
                                    us_next.ds_sukiens.Sukien(j).ID_phong = us.ds_sukiens.Sukien(ii).ID_phong
                                    us_next.ds_sukiens.Sukien(j).Da_xep_lich = us.ds_sukiens.Sukien(ii).Da_xep_lich
                                    Exit For
                                End If
                            End If
                        Next
                    Next
                    ' Only the first week's own result is saved here; every later week was already
                    ' written as us_next in the pass before. With positions 0 to 2: pass 0 saves
                    ' weeks 0 and 1, pass 1 saves week 2, pass 2 saves nothing.
                    If i = Tu_tuan Then
                        us.SaveDB()
                    End If

                    ' Algo then places whatever the copy left open in the next week.
                    us_next.Algo()

                    us_next.SaveDB()
                ElseIf i = Tu_tuan Then
                    us.SaveDB()
                End If
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Binds the flat event list and numbers its rows in the fixed column.
    ''' </summary>
    Private Sub show_sukien(ByVal dt As DataTable)
        rptType = REPORT_TYPE.THEO_SUKIEN
        fgSuKien.Rows.Fixed = 1
        fgSuKien.Cols.Fixed = 1
        fgSuKien.DataSource = dt
        fgSuKien.Rows.DefaultSize = 20
        Dim i As Integer
        ' Row 0 is the header, so numbering starts at 1 on the first data row.
        For i = 1 To fgSuKien.Rows.Count - 1
            fgSuKien(i, 0) = i.ToString
        Next

        fgSuKien.Rows(0).TextAlign = TextAlignEnum.CenterCenter
        fgSuKien.Rows(0).Height = 20

        fgSuKien.Cols(0).TextAlign = TextAlignEnum.CenterCenter
        fgSuKien.Cols("Thu").Visible = False
        fgSuKien.Cols("Tiet").Visible = False
        fgSuKien.Cols(0).Width = 60
        fgSuKien.Cols("Ten_mon").Width = 290
        fgSuKien(0, 0) = "STT"
        ' STT stays in the data but is hidden; the double-click handler reads the event index from
        ' it.
        fgSuKien.Cols("STT").Visible = False

        fgSuKien.Cols("Ten_phong").Caption = "Tên phòng"
        fgSuKien.Cols("Ten_mon").Caption = "Môn học"
        fgSuKien.Cols("Ky_hieu").Caption = "Ký hiệu"
        fgSuKien.Cols("Ten_giaovien").Caption = "Giáo viên"
        fgSuKien.Cols("Ten_lop").Caption = "Tên lớp"
        fgSuKien.Cols("Top_thu").Caption = "Nhóm"
        fgSuKien.Cols("So_tiet").Caption = "Số tiết"
        fgSuKien.Cols("Loai_tiet").Caption = "Loại tiết"
        fgSuKien.Cols("Top_thu").TextAlign = TextAlignEnum.CenterCenter
    End Sub

    ''' <summary>
    ''' Binds the room schedule, with three header rows of day, session and period group and room
    ''' names in the fixed column.
    ''' </summary>
    Private Sub show_phong(ByVal dt As DataTable)
        rptType = REPORT_TYPE.THEO_PHONG
        fgPhong.Rows.Fixed = 3
        fgPhong.Cols.Fixed = 1
        fgPhong.DataSource = dt
        fgPhong.Cols("STT").Visible = False
        fgPhong.Cols("Ten_phong").Visible = False
        Dim i, j As Integer
        For i = fgPhong.Rows.Fixed To fgPhong.Rows.Count - 1
            ' Grid row i shows data row i - 3 because of the three fixed rows.
            fgPhong(i, 0) = dt.Rows(i - fgPhong.Rows.Fixed)("Ten_phong").ToString
        Next

        ' Data columns 0 and 1 are STT and the name; from column 2 on each name is "day.session",
        ' and data column j appears at grid column j + 1.
        For j = 2 To dt.Columns.Count - 1
            Dim v() As String = dt.Columns(j).ColumnName.Split(".")
            ' For column "2.1" the three header cells get Get_Thu("2"), Get_Ca("1") and
            ' Get_Nhom_tiet("1").
            fgPhong(0, fgPhong.Cols.Fixed + j) = fonction.Get_Thu(v(0))
            fgPhong(1, fgPhong.Cols.Fixed + j) = fonction.Get_Ca(v(1))
            fgPhong(2, fgPhong.Cols.Fixed + j) = fonction.Get_Nhom_tiet(v(1))
        Next
        ' The same label in all three header rows lets Allow_merge join them into one cell.
        fgPhong(0, 0) = "Phòng"
        fgPhong(1, 0) = "Phòng"
        fgPhong(2, 0) = "Phòng"
        ' Sizing runs after binding and labelling, since binding rebuilds the grid's rows and
        ' columns.
        Call Set_WidHei(fgPhong)
        Call Allow_merge(fgPhong)
    End Sub

    ''' <summary>
    ''' Same layout as show_phong, with class names in the fixed column.
    ''' </summary>
    Private Sub show_lop(ByVal dt As DataTable)
        rptType = REPORT_TYPE.THEO_LOP
        fgLop.Rows.Fixed = 3
        fgLop.Cols.Fixed = 1
        fgLop.DataSource = dt
        fgLop.Cols("STT").Visible = False
        fgLop.Cols("Ten_lop").Visible = False
        Dim i, j As Integer
        For i = fgLop.Rows.Fixed To fgLop.Rows.Count - 1
            fgLop(i, 0) = dt.Rows(i - fgLop.Rows.Fixed)("Ten_lop").ToString
        Next

        For j = 2 To dt.Columns.Count - 1
            Dim v() As String = dt.Columns(j).ColumnName.Split(".")
            fgLop(0, fgLop.Cols.Fixed + j) = fonction.Get_Thu(v(0))
            fgLop(1, fgLop.Cols.Fixed + j) = fonction.Get_Ca(v(1))
            fgLop(2, fgLop.Cols.Fixed + j) = fonction.Get_Nhom_tiet(v(1))
        Next
        fgLop(0, 0) = "Tên Lớp"
        fgLop(1, 0) = "Tên Lớp"
        fgLop(2, 0) = "Tên Lớp"
        Call Set_WidHei(fgLop)
        Call Allow_merge(fgLop)
    End Sub

    ''' <summary>
    ''' Same layout as show_phong, with teacher names in the fixed column.
    ''' </summary>
    Private Sub show_giaovien(ByVal dt As DataTable)
        rptType = REPORT_TYPE.THEO_GIAOVIEN
        fgGiaoVien.Rows.Fixed = 3
        fgGiaoVien.Cols.Fixed = 1
        fgGiaoVien.DataSource = dt
        fgGiaoVien.Cols("STT").Visible = False
        fgGiaoVien.Cols("Ten_giaovien").Visible = False
        Dim i, j As Integer
        For i = fgGiaoVien.Rows.Fixed To fgGiaoVien.Rows.Count - 1
            fgGiaoVien(i, 0) = dt.Rows(i - fgGiaoVien.Rows.Fixed)("Ten_giaovien").ToString
        Next

        For j = 2 To dt.Columns.Count - 1
            Dim v() As String = dt.Columns(j).ColumnName.Split(".")
            fgGiaoVien(0, fgGiaoVien.Cols.Fixed + j) = fonction.Get_Thu(v(0))
            fgGiaoVien(1, fgGiaoVien.Cols.Fixed + j) = fonction.Get_Ca(v(1))
            fgGiaoVien(2, fgGiaoVien.Cols.Fixed + j) = fonction.Get_Nhom_tiet(v(1))
        Next
        fgGiaoVien(0, 0) = "Giáo viên"
        fgGiaoVien(1, 0) = "Giáo viên"
        fgGiaoVien(2, 0) = "Giáo viên"
        Call Set_WidHei(fgGiaoVien)
        Call Allow_merge(fgGiaoVien)
    End Sub

    Private Function Lich_lop() As Boolean
        ' Exiting here returns False, so the caller does not redraw.
        If us4 Is Nothing Then Exit Function
        Try
            ' RowSel - 3 gives the data row behind the selected grid row; the week text and term
            ' are passed for the dialog to show.
            Dim frm As New frmLich_lop_ABC(us4, fgLop.RowSel - 3, cmbTuan.Text, Hoc_ky, Nam_hoc)
            frm.ShowDialog()
            ' The counter is refreshed even if the dialog reports no change.
            Call Update_SK_chua_xep_lich()
            Return frm.Changed
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Function Lich_gv() As Boolean
        If us4 Is Nothing Then Exit Function
        Try
            Dim frm As New frmLich_gv(us4, fgGiaoVien.RowSel - 3, cmbTuan.Text)
            frm.ShowDialog()
            Call Update_SK_chua_xep_lich()
            Return frm.Changed
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Function Lich_phong() As Boolean
        If us4 Is Nothing Then Exit Function
        Try
            Dim frm As New frmLich_phong(us4, fgPhong.RowSel - 3, cmbTuan.Text)
            frm.ShowDialog()
            Call Update_SK_chua_xep_lich()
            Return frm.Changed
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Calls the BLL's Huy_lich on the current week, then shows the event list and the updated
    ''' counter.
    ''' </summary>
    Private Sub Huy_lich()
        If us4 Is Nothing Then Exit Sub
        Try
            us4.Huy_lich()
            Call show_sukien(us4.List_su_kien())
            Call Update_SK_chua_xep_lich()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every integer week ID from Tu_tuan to Den_tuan, inclusive, through the current us4.
    ''' </summary>
    Private Sub Xoa_nhieu_tuan(ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer)
        Try
            For tuan As Integer = Tu_tuan To Den_tuan
                us4.DeleteDB(tuan)
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub Thongke_lop()
        ' Statistics come from the current in-memory week; us4 must already be loaded.
        Dim oDT As DataTable = us4.Thongke_Sotiet_lop()
        Dim f As New frmThoiKhoaBieuThongKeLop(oDT)
        f.ShowDialog()
    End Sub

    Private Sub Thongke_gv()
        Dim oDT As DataTable = us4.Thongke_Sotiet_giaovien()
        Dim f As New frmThoiKhoaBieuThongKeGiaoVien(oDT)
        f.ShowDialog()
    End Sub

    Private Sub cmbID_bo_mon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_bo_mon.SelectedIndexChanged
        ' Ignored during form load and when the combo is blank.
        If Load = False Then Exit Sub
        If cmbID_bo_mon.Text.Trim <> "" Then
            Try
                ' A fresh object is built with no save prompt, so unsaved edits to the week are
                ' dropped.
                us4 = New ESS.Bussines.Xep_ThoiKhoaBieu_BLL(tuan_no, Hoc_ky, Nam_hoc)
                ' Fills the class grid with the department-filtered report instead of the
                ' system/course filter.
                Call show_lop(us4.Baocao_PLAN__bomon(cmbID_bo_mon.SelectedValue))
                Call Set_Style(fgLop)
                Call Update_SK_chua_xep_lich()
            Catch ex As Exception
                Throw ex
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Builds the print table for the active view, adds day headers with dates, and opens the
    ''' report.
    ''' </summary>
    Private Sub cmdPrint_PLAN__Truong_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint_PLAN__Truong.Click
        Try
            If us4 Is Nothing Then Exit Sub
            Dim dt As New DataTable
            Dim Report_name As String = ""
            Dim title As String = ""
            Dim kh_tuan As New ESS.Bussines.KeHoachTuan_BLL
            Dim tuan_idx As Integer
            Dim tu_ngay, den_ngay As Date
            ' Given the week's combo text, this fills the week number and the start and end dates
            ' used for the title and the day headers.
            kh_tuan.Tach_Tuan_Ngay(cmbTuan.Text, tuan_idx, tu_ngay, den_ngay)

            Select Case rptType
                Case REPORT_TYPE.THEO_LOP
                    Report_name = "TKB_TOAN_TRUONG_LOP"
                    ' Uses the table last bound by show_lop, so it prints what the class grid
                    ' shows.
                    Dim dt_old As DataTable = fgLop.DataSource
                    dt.Columns.Add("Ghi_chu")
                    dt.Columns.Add("Ten_lop")
                    dt.Columns.Add("Tieu_de")
                    ' 24 slots: six days times four sessions.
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
                    Dim ghi_chu As String = ""
                    Dim tieu_de As String = ""

                    ' With a department chosen, the report adds a heading and notes on periods
                    ' already taught and the exam schedule for it.
                    If cmbID_bo_mon.Text.Trim <> "" Then
                        tieu_de = "Đơn vị: " & cmbID_bo_mon.Text.Trim
                        Dim kh_mon As New ESS.Bussines.KehoachMonChiTiet_BLL
                        ghi_chu = "Số tiết đã thực hiện trước tuần này: Tên lớp - Tên môn - Số tiết đã thực hiện/ tổng số tiết" & vbCrLf & kh_mon.Get_SoTiet_BoMon(Hoc_ky, Nam_hoc, tuan_no, cmbID_bo_mon.SelectedValue)
                        ghi_chu += vbCrLf
                        ghi_chu += "Thông tin lịch thi: " & us4.ThongTin_LichThi_TungBM_HKNam(cmbID_bo_mon.SelectedValue, Hoc_ky, Nam_hoc, cmbTuan.SelectedValue)
                    End If
                    For Each row As DataRow In dt_old.Rows
                        Dim r As DataRow = dt.NewRow
                        r("Ghi_chu") = ghi_chu
                        r("Ten_lop") = row("Ten_lop")
                        r("Tieu_de") = tieu_de
                        ' Column "d.s" goes to slot d * 4 + s + 1, e.g. "2.1" fills N10.
                        r("N1") = row("0.0")
                        r("N2") = row("0.1")
                        r("N3") = row("0.2")
                        r("N4") = row("0.3")
                        r("N5") = row("1.0")
                        r("N6") = row("1.1")
                        r("N7") = row("1.2")
                        r("N8") = row("1.3")
                        r("N9") = row("2.0")
                        r("N10") = row("2.1")
                        r("N11") = row("2.2")
                        r("N12") = row("2.3")
                        r("N13") = row("3.0")
                        r("N14") = row("3.1")
                        r("N15") = row("3.2")
                        r("N16") = row("3.3")
                        r("N17") = row("4.0")
                        r("N18") = row("4.1")
                        r("N19") = row("4.2")
                        r("N20") = row("4.3")
                        r("N21") = row("5.0")
                        r("N22") = row("5.1")
                        r("N23") = row("5.2")
                        r("N24") = row("5.3")
                        dt.Rows.Add(r)
                    Next
                    title = "THỜI KHÓA BIỂU TUẦN THỨ " & tuan_idx
                Case REPORT_TYPE.THEO_GIAOVIEN
                    Report_name = "TKB_TOAN_TRUONG_GIAO_VIEN"
                    dt = us4.Baocao_PLAN__giaovien_Print(Nothing)
                    title = "THỜI KHÓA BIỂU THEO GIÁO VIÊN TUẦN THỨ " & tuan_idx
                Case REPORT_TYPE.THEO_PHONG
                    Report_name = "TKB_TOAN_TRUONG_PHONG_HOC"
                    dt = us4.Baocao_PLAN__phong_Print()
                    title = "THỜI KHÓA BIỂU THEO PHÒNG TUẦN THỨ " & tuan_idx
            End Select
            ' In the event-list view dt is still the empty new table, so the report is not opened
            ' and the no-data message is shown.
            dt.Columns.Add("Thu2")
            dt.Columns.Add("Thu3")
            dt.Columns.Add("Thu4")
            dt.Columns.Add("Thu5")
            dt.Columns.Add("Thu6")
            dt.Columns.Add("Thu7")
            If dt.Rows.Count > 0 Then
                Dim frm As New frmReportView
                Dim Header As String = "Từ ngày " & tu_ngay & " đến ngày " & den_ngay
                Dim Thu2 As String = ""
                Dim Thu3 As String = ""
                Dim Thu4 As String = ""
                Dim Thu5 As String = ""
                Dim Thu6 As String = ""
                Dim Thu7 As String = ""
                Dim i As Integer = 0
                ' Walks six days from the start date and puts each date into the header for its
                ' weekday; a Sunday in the walk fills nothing, and weekdays not reached stay
                ' empty.
                Do
                    If tu_ngay.DayOfWeek = DayOfWeek.Monday Then Thu2 = "Thứ 2 (" & tu_ngay & ")"
                    If tu_ngay.DayOfWeek = DayOfWeek.Tuesday Then Thu3 = "Thứ 3 (" & tu_ngay & ")"
                    If tu_ngay.DayOfWeek = DayOfWeek.Wednesday Then Thu4 = "Thứ 4 (" & tu_ngay & ")"
                    If tu_ngay.DayOfWeek = DayOfWeek.Thursday Then Thu5 = "Thứ 5 (" & tu_ngay & ")"
                    If tu_ngay.DayOfWeek = DayOfWeek.Friday Then Thu6 = "Thứ 6 (" & tu_ngay & ")"
                    If tu_ngay.DayOfWeek = DayOfWeek.Saturday Then Thu7 = "Thứ 7 (" & tu_ngay & ")"
                    tu_ngay = tu_ngay.AddDays(1)
                    i += 1
                Loop Until i > 5
                For i1 As Integer = 0 To dt.Rows.Count - 1
                    ' Every row carries the same six headers because the report reads them from
                    ' the data.
                    dt.Rows(i1)("Thu2") = Thu2
                    dt.Rows(i1)("Thu3") = Thu3
                    dt.Rows(i1)("Thu4") = Thu4
                    dt.Rows(i1)("Thu5") = Thu5
                    dt.Rows(i1)("Thu6") = Thu6
                    dt.Rows(i1)("Thu7") = Thu7
                Next
                frm.ShowDialog(Report_name, dt, title, Header, "", Nothing, "", Nothing, "", Nothing, Nothing)
            Else
                Thongbao("Không có dữ liệu !", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdPrint_LichThi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_LichThi.Click
        Try
            Dim frm As New frmReportView
            ' Exam schedule by class for the whole term and year, not just the selected week.
            Dim dt As DataTable = us4.getLichThi_HKNam(Hoc_ky, Nam_hoc)
            Dim ReportName As String = "LỊCH THI KẾT THÚC HỌC PHẦN"
            Dim Header As String = "Học kỳ " & Hoc_ky.ToString & " - Năm học " & Nam_hoc
            Dim Header2 As String = ""

            Dim File As String = "LichThi_Lop"
            ' An empty Tieu_de3 column is added to the table before it goes to the report.
            dt.Columns.Add("Tieu_de3", GetType(String))
            frm.ShowDialog(File, dt, ReportName, Header, "", Nothing, "", Nothing, "", Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdPrint_LichThi_BM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_LichThi_BM.Click
        Try
            Dim frm As New frmReportView

            ' Same as the class exam report, but the data is grouped by department and uses the
            ' LichThi_BoMon report.
            Dim dt As DataTable = us4.getLichThi_BM_HKNam(Hoc_ky, Nam_hoc)
            Dim ReportName As String = "LỊCH THI KẾT THÚC HỌC PHẦN"
            Dim Header As String = "Học kỳ " & Hoc_ky.ToString & " - Năm học " & Nam_hoc
            Dim Header2 As String = ""

            Dim File As String = "LichThi_BoMon"
            dt.Columns.Add("Tieu_de3", GetType(String))
            frm.ShowDialog(File, dt, ReportName, Header, "", Nothing, "", Nothing, "", Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the department exam print form for the current term and year; no Handles clause binds
    ''' it to a control.
    ''' </summary>
    Private Sub cmdPrint_TungBoMon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim frm As New frmInLichThi_BoMon
            frm.ShowDialog(Hoc_ky, Nam_hoc)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
End Class
