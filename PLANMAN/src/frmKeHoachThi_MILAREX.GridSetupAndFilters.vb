' Builds and restyles the exam-plan grid of the partial form, and refilters it when the filter
' combos change. Flexgrid_setup must run first on a grid, because Set_Style picks up the
' Hoc_Style, Tong_Style and Lop_Style styles by name. FormatFlexgrid_MonHoc binds a DataView and
' builds a three-row merged header, with a column for each week. The combo handlers build a
' RowFilter from the combo selections, apply it to a view, rebuild the grid layout and then call
' Set_Style, so colours always come last.
Imports C1.Win.C1FlexGrid
Imports ESS.Bussines

Partial Public Class frmKeHoachThi_MILAREX
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives every scrollable row the height Hei and every scrollable column the width Wid, then
    ''' narrows column 0 to 70 whether or not it is fixed; any exception is swallowed and leaves the
    ''' sizes partly applied.
    ''' </summary>
    Private Sub Set_WidHei(ByVal fg As C1FlexGrid)
        Try
            Dim i As Integer
            For i = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Rows(i).Height = Hei
            Next
            For i = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(i).Width = Wid
            Next
            fg.Cols(0).Width = 70
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Colours each scrollable cell by its text; later SetCellStyle calls on the same cell replace
    ''' earlier ones. The order that decides the final style is: non-empty, then hyphenated date,
    ''' then symbol match, then weekly-total row. Any exception stops the pass and shows its
    ''' message.
    ''' </summary>
    Private Sub Set_Style(ByVal fg As C1FlexGrid)
        Try
            Dim s As String = ""
            Dim bll As New KeHoachKyHieu_BLL

            For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                For c As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                    s = fg(i, c).ToString

                    If s <> "" Then
                        Dim newStyle As CellStyle = fg.Styles.Add("HinhThucThi")
                        newStyle.Font = New Font("Arial", 10, FontStyle.Bold)
                        newStyle.TextAlign = TextAlignEnum.CenterCenter
                        fg.SetCellStyle(i, c, newStyle)
                    End If

                    ' Only rows from 5 on and columns from 24 on are checked for date text; the
                    ' text must split on "-" into at least two parts before the current year is
                    ' appended and parsed with IsDate.
                    If (i >= 5 And c >= 24) Then
                        Dim dleArr() As String = Split(fg(i, c).ToString, "-")
                        If dleArr.Length > 1 Then
                            Dim dleDate As String = fg(i, c).ToString & "-" & DateTime.Now.Year.ToString
                            If IsDate(dleDate) Then
                                Dim newStyle As CellStyle = fg.Styles.Add("MyCellStyle2")
                                newStyle.Font = New Font("Arial", 10, FontStyle.Bold)
                                newStyle.BackColor = Color.DarkGreen
                                newStyle.ForeColor = Color.White
                                newStyle.TextAlign = TextAlignEnum.CenterCenter
                                fg.SetCellStyle(i, c, newStyle)
                            End If
                        End If
                    End If

                    ' Runs through every symbol entry, so with several entries the last one in the
                    ' list decides. For example, with entries "X" then "H" and a cell reading "H",
                    ' the "X" pass sets Hoc_Style, then the "H" pass sets the entry's own colours.
                    ' With "H" listed first, Hoc_Style ends up on the cell.
                    For d As Integer = 0 To bll.Count - 1
                        If bll.KeHoachKyHieu(d).Ky_hieu = s Then
                            Dim newStyle As CellStyle = fg.Styles.Add("MyCellStyle" & bll.KeHoachKyHieu(d).Ky_hieu)
                            newStyle.Font = New Font("Arial", 10, FontStyle.Bold)
                            ' bgColor and txtColor are taken as packed ARGB integers.
                            newStyle.BackColor = Color.FromArgb(bll.KeHoachKyHieu(d).bgColor)
                            newStyle.ForeColor = Color.FromArgb(bll.KeHoachKyHieu(d).txtColor)
                            newStyle.TextAlign = TextAlignEnum.CenterCenter
                            fg.SetCellStyle(i, c, newStyle)
                        Else
                            If s = "H" Then
                                fg.SetCellStyle(i, c, fg.Styles("Hoc_Style"))
                            End If
                        End If
                    Next
                    ' Weekly-total rows always end with Tong_Style on their scrollable cells,
                    ' overriding any symbol or date colour set above.
                    If fg(i, "Ten_mon").ToString = "Tổng số tiết trong tuần" Then
                        fg.SetCellStyle(i, c, fg.Styles("Tong_Style"))
                    End If
                Next
                ' A row with a class id but no subject-plan id counts as a class heading. Columns
                ' 0 to 5 lie outside the inner loop when they are fixed, so they are styled here.
                If fg(i, "ID_lop").ToString <> "" And fg(i, "ID_kh_mon").ToString = "" Then
                    For c As Integer = 0 To 5
                        fg.SetCellStyle(i, c, fg.Styles("Lop_Style"))
                    Next
                End If
                If fg(i, "Ten_mon").ToString = "Tổng số tiết trong tuần" Then
                    For c As Integer = 0 To 5
                        fg.SetCellStyle(i, c, fg.Styles("Tong_Style"))
                    Next
                End If

            Next
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Enables or disables the save, Excel and print buttons together.
    ''' </summary>
    Private Sub SetControlForm(ByVal flag As Boolean)
        cmdSave.Enabled = flag
        cmdExcel.Enabled = flag
        cmdPrint.Enabled = flag
    End Sub
    ''' <summary>
    ''' Registers the named styles on the given grid; being Shared, it touches no form state.
    ''' Set_Style depends on Hoc_Style, Tong_Style and Lop_Style existing. Normal_Style,
    ''' LyThuyet_Style and ThucHanh_Style set the fore colour equal to the back colour, so text in
    ''' those cells blends into the background.
    ''' </summary>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1FlexGrid)
        Dim Test_font As Font = New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim st_hoc As CellStyle = fg.Styles.Add("Hoc_Style")
        st_hoc.BackColor = Color.Green
        st_hoc.Border.Style = BorderStyleEnum.Dotted
        st_hoc.Border.Color = Color.Gray
        st_hoc.ForeColor = Color.Red
        st_hoc.Font = Test_font
        st_hoc.TextAlign = TextAlignEnum.CenterCenter

        Dim st_Bo_tron As CellStyle = fg.Styles.Add("Free_Style")
        st_Bo_tron.Border.Style = BorderStyleEnum.Dotted
        st_Bo_tron.BackColor = Color.Coral

        Dim st_normal As CellStyle = fg.Styles.Add("Normal_Style")
        st_normal.BackColor = Color.Coral
        st_normal.Border.Style = BorderStyleEnum.Dotted
        st_normal.ForeColor = Color.Coral
        st_normal.Font = Test_font
        st_normal.TextAlign = TextAlignEnum.CenterCenter

        Dim st_Total As CellStyle = fg.Styles.Add("Tong_Style")
        st_Total.BackColor = Color.LightGray
        st_Total.Border.Style = BorderStyleEnum.Dotted
        st_Total.ForeColor = Color.Black
        ' A single bold font object is shared by Tong_Style and Lop_Style.
        Dim Bold_font As Object = New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point)
        st_Total.Font = Bold_font
        st_Total.TextAlign = TextAlignEnum.CenterCenter

        Dim st_lop As CellStyle = fg.Styles.Add("Lop_Style")
        st_lop.BackColor = Color.Gainsboro
        st_lop.Border.Style = BorderStyleEnum.Dotted
        st_lop.ForeColor = Color.Black
        st_lop.Font = Bold_font
        st_lop.TextAlign = TextAlignEnum.CenterCenter
        st_lop.ImageAlign = ImageAlignEnum.RightBottom
        st_lop.Border.Color = Color.Red

        Dim st_LyThuyet As CellStyle = fg.Styles.Add("LyThuyet_Style")
        st_LyThuyet.BackColor = Color.Coral
        st_LyThuyet.Border.Style = BorderStyleEnum.Dotted
        st_LyThuyet.ForeColor = Color.Coral
        st_LyThuyet.Font = Test_font
        st_LyThuyet.TextAlign = TextAlignEnum.CenterCenter
        st_LyThuyet.ImageAlign = ImageAlignEnum.RightBottom
        st_LyThuyet.Border.Color = Color.Coral

        Dim st_ThucHanh As CellStyle = fg.Styles.Add("ThucHanh_Style")
        st_ThucHanh.BackColor = Color.Coral
        st_ThucHanh.Border.Style = BorderStyleEnum.Dotted
        st_ThucHanh.ForeColor = Color.Coral
        st_ThucHanh.Font = Test_font
        st_ThucHanh.TextAlign = TextAlignEnum.CenterCenter
        st_ThucHanh.ImageAlign = ImageAlignEnum.RightBottom
        st_ThucHanh.Border.Color = Color.Coral

        Dim st_sel As CellStyle = fg.Styles.Add("Chon_Style")
        st_sel.BackColor = Color.Tomato
        st_sel.Border.Style = BorderStyleEnum.Dotted
        st_sel.ForeColor = Color.White
        st_sel.Font = Test_font
        st_sel.TextAlign = TextAlignEnum.CenterCenter
        st_sel.ImageAlign = ImageAlignEnum.RightBottom
        st_sel.Border.Color = Color.Coral

        Dim st_ReadOnly As CellStyle = fg.Styles.Add("ReadOnly_Style")
        st_ReadOnly.BackColor = Color.Gainsboro
        st_ReadOnly.Border.Style = BorderStyleEnum.Dotted
        st_ReadOnly.ForeColor = Color.Coral
        st_ReadOnly.Font = Test_font
        st_ReadOnly.TextAlign = TextAlignEnum.CenterCenter
        st_ReadOnly.ImageAlign = ImageAlignEnum.RightBottom
    End Sub
    ''' <summary>
    ''' Sets the grid's built-in Fixed style, which covers header rows and fixed columns alike.
    ''' </summary>
    Public Shared Sub Format_fix_region(ByVal fg As C1FlexGrid)
        fg.Styles.Fixed.BackColor = Color.LightBlue
        fg.Styles.Fixed.Font = New Font("Arial", 10, FontStyle.Bold)
        fg.Styles.Fixed.TextAlign = TextAlignEnum.CenterCenter
    End Sub
    ''' <summary>
    ''' Binds the view, then builds the header over it. Row 0 is hidden and rows 1 to 3 hold merged
    ''' captions; columns 0 to 6 are fixed and columns 6 to 22 have zero width. Week columns named
    ''' "T.&lt;week id&gt;" get month, week number and day range. Finally the name and count columns
    ''' of each data row are filled from the bound fields.
    ''' </summary>
    Private Sub FormatFlexgrid_MonHoc(ByVal dv As DataView)
        Try
            Dim i As Integer
            fg.DataSource = dv
            fg.Rows.Fixed = 4
            fg.Cols.Fixed = 7

            fg.Rows.DefaultSize = Hei
            ' Zero height hides row 0, leaving rows 1 to 3 as the visible three-row header.
            fg.Rows(0).Height = 0
            fg.Rows(1).Height = 20
            fg.Rows(2).Height = 20
            fg.Rows(3).Height = 35
            fg.Rows(1).AllowMerging = True
            fg.AllowResizing = AllowResizingEnum.Columns

            fg.Cols(0).Width = 200
            fg.Cols(0).TextAlign = TextAlignEnum.LeftCenter
            fg.Cols(0).AllowMerging = True

            For i = 1 To 5
                fg.Cols(i).Width = 30
                fg.Cols(i).AllowMerging = True
            Next

            For i = 6 To 22
                fg.Cols(i).Width = 0
            Next
            ' Setting Data on a range writes the same text into every cell in it; with FixedOnly
            ' merging, equal adjacent fixed cells then display as one merged caption.
            Dim r1 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, 0, 3, 0)
            r1.Data = "Tên lớp/Tên môn"
            r1.StyleDisplay.WordWrap = True

            Dim r2 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, 1, 1, 3)
            r2.Data = "Kế hoạch"
            r2.StyleDisplay.WordWrap = True

            Dim r3 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, 4, 1, 5)
            r3.Data = "Còn lại"
            r3.StyleDisplay.WordWrap = True

            Dim r4 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(2, 1, 3, 1)
            r4.Data = "LT"
            r4.StyleDisplay.WordWrap = True

            Dim r5 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(2, 2, 3, 2)
            r5.Data = "TH"
            r5.StyleDisplay.WordWrap = True

            Dim r6 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(2, 3, 3, 3)
            r6.Data = "Số Nhóm"
            r6.StyleDisplay.WordWrap = True

            Dim r7 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(2, 4, 3, 4)
            r7.Data = "LT"
            r7.StyleDisplay.WordWrap = True

            Dim r8 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(2, 5, 3, 5)
            r8.Data = "TH"
            r8.StyleDisplay.WordWrap = True
            fg.AllowMerging = AllowMergingEnum.FixedOnly

            '***********-----------Lay danh sách các tuần trong học kỳ
            Dim bllTuan As New KeHoachTuan_BLL(mID_kh, Tu_tuan, Den_tuan)
            Dim k As Integer = 0
            For k = 0 To bllTuan.Count - 1
                ' Semester 1 keeps weeks up to Den_tuan and semester 2 keeps weeks from Tu_tuan;
                ' other semester values label no week columns.
                If mHoc_ky = 1 Then
                    If bllTuan.KeHoachTuan(k).Tuan_thu <= Den_tuan Then
                        ' Row 1 is merge-enabled, so neighbouring weeks in the same month show the
                        ' same "Tháng n" text and merge into one month caption.
                        fg(1, "T." & bllTuan.KeHoachTuan(k).ID_kh_tuan.ToString) = "Tháng " & bllTuan.KeHoachTuan(k).Tu_ngay.Month
                        fg(2, "T." & bllTuan.KeHoachTuan(k).ID_kh_tuan.ToString) = bllTuan.KeHoachTuan(k).Tuan_thu
                        ' Row 3 shows the start and end day, zero-padded and separated by a space.
                        ' For example, a week running from day 3 to day 9 shows "03 09".
                        fg(3, "T." & bllTuan.KeHoachTuan(k).ID_kh_tuan.ToString) = bllTuan.KeHoachTuan(k).Tu_ngay.Day.ToString.PadLeft(2, "0"c) & " " & bllTuan.KeHoachTuan(k).Den_ngay.Day.ToString.PadLeft(2, "0"c)
                        fg.Cols("T." & bllTuan.KeHoachTuan(k).ID_kh_tuan.ToString).Width = Wid
                        fg.Cols("T." & bllTuan.KeHoachTuan(k).ID_kh_tuan.ToString).TextAlign = TextAlignEnum.CenterCenter
                    End If
                ElseIf mHoc_ky = 2 Then
                    If bllTuan.KeHoachTuan(k).Tuan_thu >= Tu_tuan Then
                        fg(1, "T." & bllTuan.KeHoachTuan(k).ID_kh_tuan.ToString) = "Tháng " & bllTuan.KeHoachTuan(k).Tu_ngay.Month
                        fg(2, "T." & bllTuan.KeHoachTuan(k).ID_kh_tuan.ToString) = bllTuan.KeHoachTuan(k).Tuan_thu
                        fg(3, "T." & bllTuan.KeHoachTuan(k).ID_kh_tuan.ToString) = bllTuan.KeHoachTuan(k).Tu_ngay.Day.ToString.PadLeft(2, "0"c) & " " & bllTuan.KeHoachTuan(k).Den_ngay.Day.ToString.PadLeft(2, "0"c)
                        fg.Cols("T." & bllTuan.KeHoachTuan(k).ID_kh_tuan.ToString).Width = Wid
                        fg.Cols("T." & bllTuan.KeHoachTuan(k).ID_kh_tuan.ToString).TextAlign = TextAlignEnum.CenterCenter
                    End If
                End If
            Next

            ' A count of "0" is left as the cell already holds it, so zero counts are not copied
            ' over.
            For i = fg.Rows.Fixed To fg.Rows.Count - 1
                fg(i, 0) = fg(i, "Ten_mon")
                If fg(i, "Ly_thuyet").ToString <> "0" Then
                    ' On odd row indexes a line break is appended, so two adjacent rows with the
                    ' same count no longer hold equal text. For example, 30 in rows 4 and 5
                    ' becomes "30" and "30" plus a line break, which keeps the fixed,
                    ' merge-enabled columns 1 to 5 from merging them.
                    If i Mod 2 <> 0 Then
                        fg(i, 1) = fg(i, "Ly_thuyet").ToString() & vbCrLf
                    Else
                        fg(i, 1) = fg(i, "Ly_thuyet")
                    End If
                End If

                If fg(i, "Thuc_hanh").ToString <> "0" Then
                    If i Mod 2 <> 0 Then
                        fg(i, 2) = fg(i, "Thuc_hanh").ToString() & vbCrLf
                    Else
                        fg(i, 2) = fg(i, "Thuc_hanh")
                    End If
                End If

                If fg(i, "So_top").ToString <> "0" Then
                    If i Mod 2 <> 0 Then
                        fg(i, 3) = fg(i, "So_top").ToString() & vbCrLf
                    Else
                        fg(i, 3) = fg(i, "So_top")
                    End If
                End If

                If fg(i, "Ly_thuyet_con_lai").ToString <> "0" Then
                    If i Mod 2 <> 0 Then
                        fg(i, 4) = fg(i, "Ly_thuyet_con_lai").ToString() & vbCrLf
                    Else
                        fg(i, 4) = fg(i, "Ly_thuyet_con_lai")
                    End If
                End If

                If fg(i, "Thuc_hanh_con_lai").ToString <> "0" Then
                    If i Mod 2 <> 0 Then
                        fg(i, 5) = fg(i, "Thuc_hanh_con_lai").ToString() & vbCrLf
                    Else
                        fg(i, 5) = fg(i, "Thuc_hanh_con_lai")
                    End If
                End If
            Next
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Handles both the system and course combos. The loader flag makes it do nothing until it is
    ''' set. The filter starts from "1=1" so each selected value can be appended as " And ...". For
    ''' example, system 2, course 0 and department 5 give "1=1 And ID_he=2 And ID_bo_mon=5".
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbKhoa_hoc.SelectedIndexChanged, cmbID_he.SelectedIndexChanged
        Try
            If Not loader Then Exit Sub
            Dim s As String = "1=1"
            If Not cmbID_he.SelectedValue Is Nothing Then If cmbID_he.SelectedValue > 0 Then s += " And ID_he=" & cmbID_he.SelectedValue
            If Not cmbKhoa_hoc.SelectedValue Is Nothing Then If cmbKhoa_hoc.SelectedValue > 0 Then s += " And Khoa_hoc=" & cmbKhoa_hoc.SelectedValue
            If Not cmbID_bo_mon.SelectedValue Is Nothing Then If cmbID_bo_mon.SelectedValue > 0 Then s += " And ID_bo_mon=" & cmbID_bo_mon.SelectedValue

            ' The filter is applied to the source table's default view, not to the view currently
            ' bound, and then the grid is rebuilt from that view.
            Dim dv As DataView = _source.DefaultView
            If dv Is Nothing Then Exit Sub
            dv.RowFilter = s

            FormatFlexgrid(dv)
            Set_Style(fg)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Same filter as the handler above, but applied to whichever DataView is bound to the grid
    ''' now. It also sorts by subject name before the department layout and styles are rebuilt.
    ''' </summary>
    Private Sub cmbID_bo_mon_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbID_bo_mon.SelectedIndexChanged
        Try
            If Not loader Then Exit Sub
            Dim s As String = "1=1"
            If cmbID_he.SelectedValue > 0 Then s += " And ID_he=" & cmbID_he.SelectedValue
            If cmbKhoa_hoc.SelectedValue > 0 Then s += " And Khoa_hoc=" & cmbKhoa_hoc.SelectedValue
            If cmbID_bo_mon.SelectedValue > 0 Then s += " And ID_bo_mon=" & cmbID_bo_mon.SelectedValue
            Dim dv As DataView = fg.DataSource
            If dv Is Nothing Then Exit Sub

            dv.RowFilter = s
            dv.Sort = "Ten_mon"
            FormatFlexgrid_BoMon(dv)
            Set_Style(fg)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Fires on both checking and unchecking, so the plan is redrawn for either state of the
    ''' option.
    ''' </summary>
    Private Sub optLichThi_CheckedChanged(sender As Object, e As EventArgs) Handles optLichThi.CheckedChanged
        HienThiKeHoach()
    End Sub

End Class
