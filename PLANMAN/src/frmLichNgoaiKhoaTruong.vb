' Shows a school-wide extracurricular timetable in a C1FlexGrid and lets the user add or delete
' entries by selecting cells. Load builds the named cell styles and fills the year and semester
' combos, then sets Loader. After that, each combo change runs LoadSuKienNgoaiKhoa, which gets the
' week bounds, loads the table, lays out the headers in FormatFlexgrid and colours the cells in
' Set_Style. The add and delete buttons walk the selected range and work out Thu, Tiet and the
' week id from row values and column captions. They call the business layer once per cell and then
' reload through the same handler. The fields mID_kh, mHoc_ky, mNam_hoc, Tu_tuan and Den_tuan are
' set by the load and then read by FormatFlexgrid.
Imports ESS.Bussines
Imports ESS.Objects

Public Class frmLichNgoaiKhoaTruong
    ''' <summary>
    ''' Wid is the width given to each visible week column, and Hei is the default row height used
    ''' by FormatFlexgrid.
    ''' </summary>
    Dim Wid As Integer = 36
    Dim Hei As Integer = 20
    Dim mID_kh As Integer = 0, mHoc_ky As Integer = 0
    Dim mNam_hoc As String = ""
    ''' <summary>
    ''' Loader stays False until Load finishes. This keeps SelectedIndexChanged, which fires while
    ''' LoadComboBox fills the combos, from loading data with half-set selections.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Tu_tuan and Den_tuan are passed to Load_PLAN_KeHoachKy and then used as the week range for
    ''' loading and for filtering headers. Nothing else in this class assigns them.
    ''' </summary>
    Dim Tu_tuan As Integer
    Dim Den_tuan As Integer
    ''' <summary>
    ''' Order matters here: the named styles must exist before Set_Style looks them up, and Loader
    ''' is set last so the combo fills do not trigger a load.
    ''' </summary>
    Private Sub frmLichNgoaiKhoaLop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Flexgrid_setup(fg)
        Call Format_fix_region(fg)
        Call LoadComboBox()

        Call EnumNConst.Doc_tham_so_he_thong()
        Loader = True

    End Sub
    ''' <summary>
    ''' Paints a vertical gradient (angle 90) over the whole form on each Paint, and disposes the
    ''' brush every time.
    ''' </summary>
    Private Sub frmLichNgoaiKhoaLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim br As Brush

        ' Create linear gradient brush.
        br = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)

        ' Fill rectangle. 
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub
    
    ''' <summary>
    ''' Only the Delete key is handled, and it is passed on to HandleCombo_Delkey for this form.
    ''' </summary>
    Private Sub frmLichNgoaiKhoaLop_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for both combos. It is also called directly with Nothing after each add or
    ''' delete to refresh the grid.
    ''' </summary>
    Private Sub LoadSuKienNgoaiKhoa(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNam_hoc.SelectedIndexChanged, cmbHoc_ky.SelectedIndexChanged
        If Loader Then
            Dim sk_bll As New Xep_ThoiKhoaBieu_BLL
            mID_kh = cmbNam_hoc.SelectedValue
            ' The semester number is the 1-based combo index, so the first item gives 1.
            ' FormatFlexgrid branches on 1 and 2.
            mHoc_ky = cmbHoc_ky.SelectedIndex + 1
            mNam_hoc = cmbNam_hoc.Text
            Dim dt As DataTable
            Dim kh As New KehoachMonChiTiet_BLL
            ' Gets the week range for this semester before the table is loaded, because both the
            ' query and the header filter use it.
            kh.Load_PLAN_KeHoachKy(mHoc_ky, mNam_hoc, Tu_tuan, Den_tuan)


            dt = sk_bll.LoadLichNgoaiKhoa(0, mID_kh, mHoc_ky, mNam_hoc, 0, Tu_tuan, Den_tuan)


            Call FormatFlexgrid(dt)
            Call Set_Style(Me.fg)
            dt = sk_bll.LoadLichNgoaiKhoa(0, mID_kh, mHoc_ky, mNam_hoc, 0, Tu_tuan, Den_tuan)
            Call FormatFlexgrid(dt)
            Call Set_Style(Me.fg)
            ' The globals take the combos' SelectedValue, while mHoc_ky above comes from the
            ' index.
            getGlobalHocKy = cmbHoc_ky.SelectedValue
            getGlobalNamHoc = cmbNam_hoc.SelectedValue
        End If
    End Sub
    ''' <summary>
    ''' Adds one entry per selected week cell, using the note entered in frmNote. All cells share
    ''' the same note and So_tiet.
    ''' </summary>
    Private Sub cmdKeHoach_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdKeHoach.Click
        Try
            Dim bll As New Xep_ThoiKhoaBieu_BLL
            Dim Thu As Integer = -1, Tiet As Integer = -1, Tuan As Integer = -1
            Dim obj As Sukien_lop
            With Me.fg
                Dim crt As C1.Win.C1FlexGrid.CellRange = .Selection
                Dim frm As New frmNote
                frm.ShowDialog()
                ' Nothing is written unless the dialog reports OK_Click.
                If frm.OK_Click Then
                    For row As Integer = crt.TopRow To crt.BottomRow
                        ' The grid values are shifted before storing: Thu 3 becomes 2 and Tiet 1
                        ' becomes 0. Delete applies the same shifts, so both buttons address the
                        ' same stored entries.
                        Thu = .Item(row, "Thu") - 2
                        Tiet = .Item(row, "Tiet") - 1
                        Dim arrTuan() As String
                        For col As Integer = crt.LeftCol To crt.RightCol
                            ' Skips the four fixed header rows (0–3) and the first six columns
                            ' (three label columns plus three hidden data columns). Only week
                            ' cells are acted on.
                            If row > 3 And col > 5 Then
                                ' Row 0 holds the hidden column captions such as "T.15". Splitting
                                ' at "." gives arrTuan(1) = "15", which is used as the week id.
                                arrTuan = Split(.Item(0, col), ".")
                                Tuan = arrTuan(1)
                                obj = New Sukien_lop
                                obj.ID_kh_tuan = Tuan
                                obj.Thu = Thu
                                obj.Tiet = Tiet
                                ' So_tiet is always stored as 3 for entries added here.
                                obj.So_tiet = 3
                                obj.Mo_ta = frm.Note
                                ' One call per cell, so a selection of 2 rows by 3 week columns
                                ' makes 6 calls.
                                bll.ThemLichNgoaiKhoaTruong(Tuan, obj)
                            End If
                        Next
                    Next
                    Call LoadSuKienNgoaiKhoa(Nothing, Nothing)
                    Call Thongbao("Đã thêm sự kiện ngoại khóa thành công !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                End If
                ' The dialog is disposed on the normal path, whether or not OK was chosen.
                frm.Dispose()
            End With
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors cmdKeHoach_Click, but asks for confirmation first and sends only ID_kh_tuan, Thu and
    ''' Tiet to identify each entry.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Dim bll As New Xep_ThoiKhoaBieu_BLL
            Dim obj As Sukien_lop
            Dim Thu As Integer = -1, Tiet As Integer = -1, Tuan As Integer = -1
            With Me.fg
                Dim crt As C1.Win.C1FlexGrid.CellRange = .Selection
                If (Thongbao("Chắc chắn bạn muốn xóa không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes) Then
                    For row As Integer = crt.TopRow To crt.BottomRow
                        Thu = .Item(row, "Thu") - 2
                        Tiet = .Item(row, "Tiet") - 1
                        Dim arrTuan() As String
                        For col As Integer = crt.LeftCol To crt.RightCol
                            ' Same filter as in add: header rows and the label and hidden columns
                            ' are skipped.
                            If row > 3 And col > 5 Then
                                arrTuan = Split(.Item(0, col), ".")
                                Tuan = arrTuan(1)
                                obj = New Sukien_lop
                                obj.ID_kh_tuan = Tuan
                                obj.Thu = Thu
                                obj.Tiet = Tiet
                                bll.XoaLichNgoaiKhoaTruong(Tuan, obj)
                            End If
                        Next
                    Next
                    Call LoadSuKienNgoaiKhoa(Nothing, Nothing)
                    Call Thongbao("Đã xóa sự kiện ngoại khóa thành công !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End With
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills the semester combo and the year combo. The year combo shows Nam_hoc and uses ID_kh as
    ''' its value, which becomes mID_kh.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Dim dt As New DataTable
            Dim kb As New KeHoachLop_BLL
            Dim L As New Lop_BLL(mNam_hoc, "SELECT ID_Lop FROM STU_Lop")
            Call FillComboHocky(Me.cmbHoc_ky)
            dt = kb.Load_KeHoachNam_List()
            Call FillCombo(cmbNam_hoc, dt, "ID_kh", "Nam_hoc")
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the table, then turns the four fixed rows into a three-level header (month, week
    ''' number, date span) and copies the raw Thu, Ca and Tiet fields into the visible label
    ''' columns.
    ''' </summary>
    Private Sub FormatFlexgrid(ByVal dt As DataTable)
        Try
            Me.fg.DataSource = dt.DefaultView
            Me.fg.Rows.Fixed = 4
            Me.fg.Cols.Fixed = 3
            Me.fg.Rows.DefaultSize = Hei
            ' Row 0 holds the bound column captions. It is hidden with height 0 but still read by
            ' the add and delete handlers.
            Me.fg.Rows(0).Height = 0
            Me.fg.Rows(1).Height = 20
            Me.fg.Rows(2).Height = 20
            Me.fg.Rows(3).Height = 35
            Me.fg.Rows(1).AllowMerging = True
            Me.fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
            Me.fg.Cols(0).Width = 30
            Me.fg.Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            'Thu
            Me.fg.Cols(0).AllowMerging = True
            Me.fg.Cols(1).Width = 45
            Me.fg.Cols(1).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            Me.fg.Cols(1).AllowMerging = True
            Me.fg.Cols(2).Width = 30
            Me.fg.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            Me.fg.Cols(2).AllowMerging = True


            ' Columns 3–5 are hidden, and their values are copied into columns 0–2 further down.
            Me.fg.Cols(3).Width = 0
            Me.fg.Cols(4).Width = 0
            Me.fg.Cols(5).Width = 0

            Dim rg As C1.Win.C1FlexGrid.CellRange
            ' Rows 1–3 of column 0 form one merged caption cell; columns 1 and 2 follow the same
            ' pattern.
            rg = Me.fg.GetCellRange(1, 0, 3, 0)
            rg.Data = "Thứ"
            rg.StyleDisplay.WordWrap = True

            Dim rg2 As C1.Win.C1FlexGrid.CellRange
            rg2 = Me.fg.GetCellRange(1, 1, 3, 1)
            rg2.Data = "Ca"
            rg2.StyleDisplay.WordWrap = True

            Dim rg4 As C1.Win.C1FlexGrid.CellRange
            rg4 = Me.fg.GetCellRange(1, 2, 3, 2)
            rg4.Data = "Cặp tiết"
            rg4.StyleDisplay.WordWrap = True
            fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Nodes

            ' Week headers are filled only for columns whose name is "T." plus the week id.
            Dim dstuan As New KeHoachTuan_BLL(mID_kh, Tu_tuan, Den_tuan)
            For i As Integer = 0 To dstuan.Count - 1
                ' Semester 1 labels only weeks with Tuan_thu <= Den_tuan, and semester 2 only
                ' weeks with Tuan_thu >= Tu_tuan. Other week columns keep their default width and
                ' header.
                If (mHoc_ky = 1) Then

                    If dstuan.KeHoachTuan(i).Tuan_thu <= Den_tuan Then
                        fg.Item(1, "T." & dstuan.KeHoachTuan(i).ID_kh_tuan.ToString) = "Tháng " & dstuan.KeHoachTuan(i).Tu_ngay.Month
                        fg.Item(2, "T." & dstuan.KeHoachTuan(i).ID_kh_tuan.ToString) = dstuan.KeHoachTuan(i).Tuan_thu
                        ' Both days are padded to two digits, so a week from the 5th to the 11th
                        ' shows "05 11".
                        fg.Item(3, "T." & dstuan.KeHoachTuan(i).ID_kh_tuan.ToString) = dstuan.KeHoachTuan(i).Tu_ngay.Day.ToString.PadLeft(2, "0") & " " & dstuan.KeHoachTuan(i).Den_ngay.Day.ToString.PadLeft(2, "0")
                        fg.Cols("T." & dstuan.KeHoachTuan(i).ID_kh_tuan.ToString).Width = Wid
                        fg.Cols("T." & dstuan.KeHoachTuan(i).ID_kh_tuan.ToString).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    End If
                ElseIf (mHoc_ky = 2) Then

                    If dstuan.KeHoachTuan(i).Tuan_thu >= Tu_tuan Then
                        fg.Item(1, "T." & dstuan.KeHoachTuan(i).ID_kh_tuan.ToString) = "Tháng " & dstuan.KeHoachTuan(i).Tu_ngay.Month
                        fg.Item(2, "T." & dstuan.KeHoachTuan(i).ID_kh_tuan.ToString) = dstuan.KeHoachTuan(i).Tuan_thu
                        fg.Item(3, "T." & dstuan.KeHoachTuan(i).ID_kh_tuan.ToString) = dstuan.KeHoachTuan(i).Tu_ngay.Day.ToString.PadLeft(2, "0") & " " & dstuan.KeHoachTuan(i).Den_ngay.Day.ToString.PadLeft(2, "0")
                        fg.Cols("T." & dstuan.KeHoachTuan(i).ID_kh_tuan.ToString).Width = Wid
                        fg.Cols("T." & dstuan.KeHoachTuan(i).ID_kh_tuan.ToString).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    End If
                End If
            Next
            Dim j As Integer
            ' Copies the data values into the visible label columns for every data row. Ca goes
            ' through Get_Ca before display.
            For j = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Item(j, 0) = fg.Item(j, "thu")
                fg.Item(j, 1) = Get_Ca(fg.Item(j, "Ca"))
                fg.Item(j, 2) = fg.Item(j, "tiet")
            Next
        Catch ex As Exception
            ' Any layout error is shown to the user and leaves the grid partly formatted.
            Call Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        End Try
    End Sub
    ''' <summary>
    ''' Colours each data cell from column Cols.Fixed + 2 onward. An empty (DBNull) cell gets
    ''' Normal_Style. A value ending in a line feed gets ThucHanh_Style, and any other value gets
    ''' LyThuyet_Style.
    ''' </summary>
    Private Sub Set_Style(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim r As Integer
        For r = fg.Rows.Fixed To fg.Rows.Count - 1
            Dim th As Integer
            For th = fg.Cols.Fixed + 2 To fg.Cols.Count - 1
                If fg.Item(r, th) Is DBNull.Value Then
                    fg.SetCellStyle(r, th, fg.Styles("Normal_Style"))
                Else
                    Dim fg_changecomput As String = fg.Item(r, th).ToString
                    If fg_changecomput.Chars(fg_changecomput.Length - 1) = ControlChars.Lf Then 'This is the different between thuc hanh and ly thuyet of this subject
                        fg.SetCellStyle(r, th, fg.Styles("ThucHanh_Style"))
                    Else
                        fg.SetCellStyle(r, th, fg.Styles("LyThuyet_Style"))
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Registers the named styles that Set_Style and the fixed area depend on. It is Shared so it
    ''' takes the grid as a parameter.
    ''' </summary>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim myFont As New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point)
        With fg
            Dim Hoc_Style As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Hoc_Style")
            With Hoc_Style
                .BackColor = System.Drawing.Color.Gray
                ' use border to set .grid lines
                .Border.Color = System.Drawing.Color.Gray
                .ForeColor = Color.Red
                .Font = myFont
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            End With
            Dim cs As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Free_Style")

            With cs
                .BackColor = Color.LemonChiffon
            End With

            Dim BlockGreen As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Normal_Style")
            With BlockGreen
                .BackColor = Color.Azure
                .ForeColor = Color.Black
                .Font = myFont
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            End With
            Dim Tong_Style As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Tong_Style")
            With Tong_Style
                .BackColor = Color.Azure
                .ForeColor = Color.Black
                ' myFont is replaced with a bold font here. Tong_Style and every style added after
                ' it use bold, while Hoc_Style and Normal_Style keep the regular font.
                myFont = New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point)
                .Font = myFont
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                .Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
                .Border.Color = Color.Azure
            End With
            Dim Lop_Style As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Lop_Style")
            With Lop_Style
                .BackColor = Color.Peru
                .ForeColor = Color.White
                .Font = myFont
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                .ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.RightBottom
                .Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
                .Border.Color = Color.Peru
            End With
            Dim LyThuyet_Style As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("LyThuyet_Style")
            With LyThuyet_Style
                .BackColor = Color.CornflowerBlue
                .ForeColor = Color.White
                .Font = myFont
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                .ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.RightBottom
                .Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Raised
                .Border.Color = Color.Blue
            End With
            Dim ThucHanh_Style As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("ThucHanh_Style")
            With ThucHanh_Style
                .BackColor = Color.Peru
                .ForeColor = Color.White
                .Font = myFont
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                .ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.RightBottom
                .Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Raised
                .Border.Color = Color.Blue
            End With
            Dim Chon_Style As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Chon_Style")
            With Chon_Style
                .BackColor = Color.Tomato
                .ForeColor = Color.White
                .Font = myFont
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                .ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.RightBottom
                .Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Raised
                .Border.Color = Color.Blue
            End With
            Dim ReadOnly_Style As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("ReadOnly_Style")
            With ReadOnly_Style
                .BackColor = Color.Gainsboro
                .ForeColor = Color.Black
                .Font = myFont
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                .ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.RightBottom
                .Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Raised
            End With

        End With
    End Sub
    ''' <summary>
    ''' Sets the look of the fixed header rows and columns that FormatFlexgrid fills in.
    ''' </summary>
    Public Shared Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        With fg
            .Styles.Fixed.BackColor = Color.PowderBlue
            .Styles.Fixed.Font = New Font("Arial", 10, FontStyle.Regular)
            .Styles.Fixed.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        End With
    End Sub
End Class
