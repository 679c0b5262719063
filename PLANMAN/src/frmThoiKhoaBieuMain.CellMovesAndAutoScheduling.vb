' Lets the user move a scheduled lesson between cells of the teacher, class or room timetable
' grids, and also reloads, auto-schedules and displays timetables. Cut_Cell records a source cell
' in the shared field src and highlights it; Paste_Cell then asks the business object us4 to move
' the lesson from the source column's weekday and slot to the selected column's, swaps the two
' grid values if the move is accepted, and ends with Clear_move, which restores styles and resets
' src. Column names carry the weekday and slot as "Thu.ca", for example "3.2". Reload builds us4
' for the current week, which Cut_Cell, Paste_Cell and Tudong all depend on, and TKB_sapxep_auto
' carries placements from one week into the next.
Imports C1.Win.C1FlexGrid

Partial Public Class frmThoiKhoaBieuMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Marks the selected cell as the source of a move, but returns without marking when us4
    ''' reports a nonzero value for that row, weekday and slot.
    ''' </summary>
    Private Sub Cut_Cell(fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            Select Case rptType
                Case EnumNConst.REPORT_TYPE.THEO_GIAOVIEN
                    ' If a source is already marked, its highlight is removed first so that only
                    ' one cell carries Chon_Style.
                    If Not src.Row = -1 And Not src.Col = -1 Then
                        Clear_move(fgGiaoVien)
                    End If
                    Dim stt As Integer = fg(fg.RowSel, "STT")
                    ' A column name such as "3.2" gives Thu = 3 and ca = 2; a name without a dot
                    ' or with a non-numeric part fails in the implicit Integer conversion.
                    Dim arr_thu_ca = fg.Cols(fg.ColSel).Name.Split(".")
                    Dim Thu As Integer = arr_thu_ca(0)
                    Dim ca As Integer = arr_thu_ca(1)
                    Dim k = us4.Loai_sk_gv(stt, Thu, ca)
                    If k <> 0 Then Return
                    ' The source position stays in src until the paste or the next cut, and
                    ' Paste_Cell reads it from there.
                    src = New EnumNConst.my_Cell(fg.RowSel, fg.ColSel, False)
                    Set_Cell(fgGiaoVien, src.Row, src.Col, 2)
                Case EnumNConst.REPORT_TYPE.THEO_LOP
                    If Not src.Row = -1 And Not src.Col = -1 Then
                        Clear_move(fgLop)
                    End If
                    Dim stt As Integer = fg(fg.RowSel, "STT")
                    Dim arr_thu_ca = fg.Cols(fg.ColSel).Name.Split(".")
                    Dim Thu As Integer = arr_thu_ca(0)
                    Dim ca As Integer = arr_thu_ca(1)
                    If us4.Loai_sk_lop(stt, Thu, ca) <> 0 Then Return

                    src = New EnumNConst.my_Cell(fg.RowSel, fg.ColSel, False)
                    Set_Cell(fgLop, src.Row, src.Col, 2)
                Case EnumNConst.REPORT_TYPE.THEO_PHONG
                    If Not src.Row = -1 And Not src.Col = -1 Then
                        Clear_move(fgPhong)
                    End If
                    Dim stt As Integer = fg(fg.RowSel, "STT")
                    Dim arr_thu_ca = fg.Cols(fg.ColSel).Name.Split(".")
                    Dim Thu As Integer = arr_thu_ca(0)
                    Dim ca As Integer = arr_thu_ca(1)
                    If us4.Loai_sk_phong(stt, Thu, ca) <> 0 Then Return

                    src = New EnumNConst.my_Cell(fg.RowSel, fg.ColSel, False)
                    Set_Cell(fgPhong, src.Row, src.Col, 2)
                ' In the event view no cell is marked, so src keeps whatever it held.
                Case EnumNConst.REPORT_TYPE.THEO_SUKIEN
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Proceeds only when a source is marked and the target is in the same row but a different
    ''' column, so a lesson moves only within one teacher's, class's or room's row.
    ''' </summary>
    Private Sub Paste_Cell(fg As C1.Win.C1FlexGrid.C1FlexGrid)
        If src.Row = -1 Then Return
        If Not fg.RowSel = src.Row Then Return
        If fg.ColSel = src.Col Then Return
        Try
            Dim stt As String
            Dim Thu As Integer
            Dim ca As Integer
            Dim arr_thu_ca() As String
            Dim Thu1 As Integer
            Dim ca1 As Integer
            Select Case rptType
                Case EnumNConst.REPORT_TYPE.THEO_GIAOVIEN
                    stt = fg(src.Row, "STT").ToString
                    arr_thu_ca = fg.Cols(fg.ColSel).Name.Split(".")
                    Thu = arr_thu_ca(0)
                    ca = arr_thu_ca(1)
                    ' The source column gives Thu1 and ca1 and the target gives Thu and ca. For
                    ' example, with a source in column "2.1" and a target in "4.2", the call is
                    ' Move_gv(stt, 2, 1, 4, 2).
                    arr_thu_ca = fg.Cols(src.Col).Name.Split(".")
                    Thu1 = arr_thu_ca(0)
                    ca1 = arr_thu_ca(1)
                    ' The grid is changed only after the business layer accepts the move, so it
                    ' stays in line with us4. The values are swapped rather than copied, and
                    ' whatever was in the target ends up in the source cell.
                    If us4.Move_gv(stt, Thu1, ca1, Thu, ca) Then
                        Dim tmp = fg(src.Row, src.Col)
                        fg(src.Row, src.Col) = fg(fg.RowSel, fg.ColSel)
                        fg(fg.RowSel, fg.ColSel) = tmp
                        Thongbao("Đã chuyển xong giữa 2 ô lịch !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Else
                        Thongbao("Không chuyển được lịch giữa 2 ô lịch do 2 nguyên nhân sau: " + vbCrLf + " - Trùng giáo viên" + vbCrLf + " - Trùng phòng học" + vbCrLf + " - Không cùng ca học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                    ' Runs whether the move succeeded or not, ending the pending cut and clearing
                    ' both highlights.
                    Clear_move(fgGiaoVien)
                Case EnumNConst.REPORT_TYPE.THEO_LOP
                    stt = fg(src.Row, "STT").ToString
                    arr_thu_ca = fg.Cols(fg.ColSel).Name.Split(".")
                    Thu = arr_thu_ca(0)
                    ca = arr_thu_ca(1)
                    arr_thu_ca = fg.Cols(src.Col).Name.Split(".")
                    Thu1 = arr_thu_ca(0)
                    ca1 = arr_thu_ca(1)
                    If us4.Move_lp(stt, Thu1, ca1, Thu, ca) Then
                        Dim tmp = fg(src.Row, src.Col)
                        fg(src.Row, src.Col) = fg(fg.RowSel, fg.ColSel)
                        fg(fg.RowSel, fg.ColSel) = tmp
                        Thongbao("Đã chuyển xong giữa 2 ô lịch !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Else
                        Thongbao("Không chuyển được lịch giữa 2 ô lịch do 2 nguyên nhân sau: " + vbCrLf + " - Trùng giáo viên" + vbCrLf + " - Trùng phòng học" + vbCrLf + " - Không cùng ca học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                    Clear_move(fgLop)
                Case EnumNConst.REPORT_TYPE.THEO_PHONG
                    stt = fg(src.Row, "STT").ToString
                    arr_thu_ca = fg.Cols(fg.ColSel).Name.Split(".")
                    Thu = arr_thu_ca(0)
                    ca = arr_thu_ca(1)
                    arr_thu_ca = fg.Cols(src.Col).Name.Split(".")
                    Thu1 = arr_thu_ca(0)
                    ca1 = arr_thu_ca(1)
                    If us4.Move_ph(stt, Thu1, ca1, Thu, ca) Then
                        Dim tmp = fg(src.Row, src.Col)
                        fg(src.Row, src.Col) = fg(fg.RowSel, fg.ColSel)
                        fg(fg.RowSel, fg.ColSel) = tmp
                        Thongbao("Đã chuyển xong giữa 2 ô lịch !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Else
                        Thongbao("Không chuyển được lịch giữa 2 ô lịch do 2 nguyên nhân sau: " + vbCrLf + " - Trùng giáo viên" + vbCrLf + " - Trùng phòng học" + vbCrLf + " - Không cùng ca học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                    Clear_move(fgPhong)
                Case EnumNConst.REPORT_TYPE.THEO_SUKIEN
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Gives each of the two cells, the source and the current selection, Normal_Style when it is
    ''' empty and LyThuyet_Style when it has text, then replaces src with a fresh my_Cell.
    ''' </summary>
    Private Sub Clear_move(fg As C1.Win.C1FlexGrid.C1FlexGrid)
        If fg(src.Row, src.Col) Is Nothing OrElse fg(src.Row, src.Col).ToString = "" Then
            Set_Cell(fg, src.Row, src.Col, 0)
        Else
            Set_Cell(fg, src.Row, src.Col, 1)
        End If
        If fg(fg.RowSel, fg.ColSel) Is Nothing OrElse fg(fg.RowSel, fg.ColSel).ToString = "" Then
            Set_Cell(fg, fg.RowSel, fg.ColSel, 0)
        Else
            Set_Cell(fg, fg.RowSel, fg.ColSel, 1)
        End If
        src = New EnumNConst.my_Cell()
    End Sub

    ''' <summary>
    ''' Maps loai 0, 1 and 2 to the named grid styles, which must already exist in fg.Styles. Any
    ''' other value leaves the cell's style as it is.
    ''' </summary>
    Private Sub Set_Cell(fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal row As Integer, ByVal col As Integer, ByVal loai As Integer)
        Select Case loai
            Case 0
                fg.SetCellStyle(row, col, fg.Styles("Normal_Style"))
            Case 1
                fg.SetCellStyle(row, col, fg.Styles("LyThuyet_Style"))
            Case 2
                fg.SetCellStyle(row, col, fg.Styles("Chon_Style"))
        End Select
    End Sub

    ''' <summary>
    ''' Replaces us4 with a new object for tuan_no, Hoc_ky and Nam_hoc, then shows the class grid
    ''' filtered by the combo boxes.
    ''' </summary>
    Private Sub Reload()
        Try
            us4 = New ESS.Bussines.Xep_ThoiKhoaBieu_BLL(tuan_no, Hoc_ky, Nam_hoc)
            ' An empty combo text passes 0 as its filter. IIf evaluates both branches, so
            ' SelectedValue is read even when the text is empty.
            show_lop(us4.Baocao_PLAN__Lop(IIf(cmbID_he.Text <> "", cmbID_he.SelectedValue, 0), IIf(cmbKhoa_hoc.Text <> "", cmbKhoa_hoc.Text, 0), IIf(cmbID_Khoa.Text <> "", cmbID_Khoa.SelectedValue, 0)))
            Set_Style(fgLop)
            Update_SK_chua_xep_lich()
            ' For a user tied to a department, that department is preselected and the event grid
            ' is disabled.
            If gobjUser.ID_Bomon > 0 Then
                cmbID_bo_mon.SelectedValue = gobjUser.ID_Bomon
                fgSuKien.Enabled = False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub Update_SK_chua_xep_lich()
        ' Shows the unscheduled events over the total, for example "12/80".
        lblNo.Text = us4.So_su_kien_chua_xep_lich.ToString + "/" + us4.So_su_kien.ToString
    End Sub
    ''' <summary>
    ''' Does nothing until Reload has created us4. After XepTKB it redraws the class grid and
    ''' reports how many events are still unscheduled.
    ''' </summary>
    Private Sub Tudong()
        Try
            If us4 Is Nothing Then Return
            us4.XepTKB()
            show_lop(us4.Baocao_PLAN__Lop(IIf(cmbID_he.Text <> "", cmbID_he.SelectedValue, 0), IIf(cmbKhoa_hoc.Text <> "", cmbKhoa_hoc.Text, 0), IIf(cmbID_Khoa.Text <> "", cmbID_Khoa.SelectedValue, 0)))
            Set_Style(fgLop)
            Thongbao("Số lượng sự kiện chưa thể xếp lịch là : " + us4.So_su_kien_chua_xep_lich.ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Update_SK_chua_xep_lich()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Tu_tuan and Den_tuan are inclusive indices into ID_kh_tuans. Each pass runs Algo for one
    ''' week and, if a later week exists, clears that week in the database, copies matching
    ''' placements into it, then runs Algo on it and saves it.
    ''' </summary>
    Private Sub TKB_sapxep_auto(ByVal ID_kh_tuans As Integer(), ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer)
        Try
            Dim ID_kh_tuan As Integer
            For idx As Integer = Tu_tuan To Den_tuan
                ID_kh_tuan = ID_kh_tuans(idx)
                Dim obj_TKB As New ESS.Bussines.Xep_ThoiKhoaBieu_BLL(ID_kh_tuan, Hoc_ky, Nam_hoc)

                obj_TKB.Algo()
                ' Trace with Tu_tuan = 0 and Den_tuan = 2. At idx 0 the code runs Algo for week 0,
                ' deletes week 1, copies into it, saves week 0, then runs Algo on week 1 and saves
                ' it. At idx 1 it reloads week 1, deletes week 2, copies, and runs Algo on week 2
                ' and saves it. At idx 2 it only runs Algo.
                If idx < Den_tuan Then
                    ID_kh_tuan = ID_kh_tuans(idx + 1)
                    obj_TKB.DeleteDB(ID_kh_tuan)
                    Dim obj_TKB1 As New ESS.Bussines.Xep_ThoiKhoaBieu_BLL(ID_kh_tuan, Hoc_ky, Nam_hoc)

                    'neu xep loai thu tu dong thi neu lich xep tu dong o TKB cu vao TKB sau,neu da xep thi bo qua
                    For idx1 = 0 To obj_TKB.ds_sukiens.Count - 1
                        For idx2 = 0 To obj_TKB1.ds_sukiens.Count - 1
                            ' Only events of the later week with Thu = -1 receive a copied
                            ' placement. Once filled, such an event's Thu comes from the earlier
                            ' event, so it is not filled again unless that value was also -1.
                            If obj_TKB1.ds_sukiens.Sukien(idx2).Thu = -1 Then
                                ' An event matches when class, subject, period count and teacher
                                ' are all equal. Exit For stops after the first match, so each
                                ' earlier event fills at most one later event.
                                If obj_TKB.ds_sukiens.Sukien(idx1).ID_lop = obj_TKB1.ds_sukiens.Sukien(idx2).ID_lop And obj_TKB.ds_sukiens.Sukien(idx1).ID_mon = obj_TKB1.ds_sukiens.Sukien(idx2).ID_mon And obj_TKB.ds_sukiens.Sukien(idx1).So_tiet = obj_TKB1.ds_sukiens.Sukien(idx2).So_tiet And obj_TKB.ds_sukiens.Sukien(idx1).ID_cb = obj_TKB1.ds_sukiens.Sukien(idx2).ID_cb Then
                                    obj_TKB1.ds_sukiens.Sukien(idx2).Ca_hoc = obj_TKB.ds_sukiens.Sukien(idx1).Ca_hoc
                                    obj_TKB1.ds_sukiens.Sukien(idx2).Thu = obj_TKB.ds_sukiens.Sukien(idx1).Thu
                                    obj_TKB1.ds_sukiens.Sukien(idx2).Tiet = obj_TKB.ds_sukiens.Sukien(idx1).Tiet
                                    obj_TKB1.ds_sukiens.Sukien(idx2).ID_phong = obj_TKB.ds_sukiens.Sukien(idx1).ID_phong
                                    obj_TKB1.ds_sukiens.Sukien(idx2).Da_xep_lich = obj_TKB.ds_sukiens.Sukien(idx1).Da_xep_lich
                                    Exit For
                                End If
                            End If
                        Next
                    Next
                    ' Only the first week of the range is saved here. Each later week was already
                    ' saved as obj_TKB1 in the previous pass.
                    If idx = Tu_tuan Then
                        obj_TKB.SaveDB()
                    End If
                    obj_TKB1.Algo()
                    obj_TKB1.SaveDB()
                End If
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Binds the event table with one fixed row and one fixed column, and numbers the rows from 1
    ''' in column 0. The table is expected to contain the named columns used below.
    ''' </summary>
    Private Sub show_sukien(ByVal dt As DataTable)
        rptType = EnumNConst.REPORT_TYPE.THEO_SUKIEN

        fgSuKien.Rows.Fixed = 1
        fgSuKien.Cols.Fixed = 1

        fgSuKien.DataSource = dt

        fgSuKien.Rows.DefaultSize = 20

        For idx As Integer = 1 To fgSuKien.Rows.Count - 1
            fgSuKien(idx, 0) = idx.ToString
        Next

        fgSuKien.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fgSuKien.Rows(0).Height = 20
        fgSuKien.Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        'ẩn cột Thu và tiết
        fgSuKien.Cols("Thu").Visible = False
        fgSuKien.Cols("Tiet").Visible = False

        fgSuKien.Cols(0).Width = 60
        fgSuKien.Cols("Ten_mon").Width = 290

        ' Labels the fixed column "STT" while the bound STT data column is hidden.
        fgSuKien(0, 0) = "STT"
        fgSuKien.Cols("STT").Visible = False


        fgSuKien.Cols("Ten_phong").Caption = "Tên phòng"
        fgSuKien.Cols("Ten_mon").Caption = "Môn học"
        fgSuKien.Cols("Ky_hieu").Caption = "Ký hiệu"
        fgSuKien.Cols("Ten_giaovien").Caption = "Giáo viên"
        fgSuKien.Cols("Ten_lop").Caption = "Tên lớp"
        fgSuKien.Cols("Top_thu").Caption = "Nhóm"
        fgSuKien.Cols("So_tiet").Caption = "Số tiết"
        fgSuKien.Cols("Loai_tiet").Caption = "Loại tiết"
        fgSuKien.Cols("Top_thu").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
    End Sub

    ''' <summary>
    ''' Uses three fixed header rows, for weekday, slot and period group, and puts each room's name
    ''' in fixed column 0, taken from table row idx - 3.
    ''' </summary>
    Private Sub show_phong(ByVal dt As DataTable)
        rptType = EnumNConst.REPORT_TYPE.THEO_PHONG

        fgPhong.Rows.Fixed = 3
        fgPhong.Cols.Fixed = 1

        fgPhong.DataSource = dt

        fgPhong.Cols("STT").Visible = False
        fgPhong.Cols("Ten_phong").Visible = False

        Dim idx As Integer
        For idx = fgPhong.Rows.Fixed To fgPhong.Rows.Count - 1
            fgPhong(idx, 0) = dt.Rows(idx - fgPhong.Rows.Fixed)("Ten_phong").ToString
        Next

        ' Table columns 0 and 1 hold STT and Ten_phong, so slot columns start at 2. Table column
        ' idx2 lands in grid column idx2 + 1. For example, a table column "2.1" fills grid column
        ' 3 with Get_Thu(2), Get_Ca(1) and Get_Nhom_tiet(1).
        For idx2 As Integer = 2 To dt.Columns.Count - 1
            Dim arr_thu_nhom = dt.Columns(idx2).ColumnName.Split(".")
            Dim thu As Integer = arr_thu_nhom(0)
            Dim ca As Integer = arr_thu_nhom(1)
            fgPhong(0, fgPhong.Cols.Fixed + idx2) = fonction.Get_Thu(thu)
            fgPhong(1, fgPhong.Cols.Fixed + idx2) = fonction.Get_Ca(ca)
            fgPhong(2, fgPhong.Cols.Fixed + idx2) = fonction.Get_Nhom_tiet(ca)
        Next

        ' The same caption goes in all three header rows of column 0.
        fgPhong(0, 0) = "Phòng"
        fgPhong(1, 0) = "Phòng"
        fgPhong(2, 0) = "Phòng"

        ' Sizing and merging run after every header cell has its text.
        Set_WidHei(fgPhong)
        Allow_merge(fgPhong)
    End Sub

End Class
