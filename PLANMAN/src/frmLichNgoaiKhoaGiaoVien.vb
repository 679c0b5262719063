' Shows and edits one staff member's extracurricular timetable for one term of a yearly plan, as a
' grid with one row per weekday and period and one column per week. On load, the grid styles and
' combo boxes are set up first, and only then is the Loader flag raised. After that, any change of
' term, year or staff combo reloads the week range and the schedule table, rebuilds the week
' headers and recolours the cells. The add and delete buttons turn each selected cell into a
' weekday, period and week id, send each one to the business layer, and reload the grid.
' Form-level fields carry the plan id, term, year text and week range between these steps.
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports ESS
Imports ESS.Bussines
Imports System.Drawing.Imaging
Imports C1.Win.C1FlexGrid
Public Class frmLichNgoaiKhoaGiaoVien
    ''' <summary>
    ''' Width in pixels that FormatFlexgrid gives each week column it labels.
    ''' </summary>
    Private Wid As Integer = 36
    Private Hei As Integer = 20
    ''' <summary>
    ''' Plan id taken from the year combo's SelectedValue; FormatFlexgrid uses it to fetch the list
    ''' of weeks.
    ''' </summary>
    Private mID_kh As Integer = 0
    ''' <summary>
    ''' Term number; FormatFlexgrid labels weeks 1–26 only when it is 1, and later weeks only when
    ''' it is 2.
    ''' </summary>
    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    ''' <summary>
    ''' Stays False until Load has finished, so the SelectedIndexChanged events raised while the
    ''' combos are being filled do not query the database.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Week range passed to the plan loader, the schedule query and the week list in
    ''' FormatFlexgrid.
    ''' </summary>
    Private Tu_tuan As Integer
    Private Den_tuan As Integer
    Private Sub frmLichNgoaiKhoaLop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The named styles must exist before Set_Style looks them up by name.
        Call Flexgrid_setup(fg)
        Call Format_fix_region(fg)
        Call LoadComboBox()
        Call EnumNConst.Doc_tham_so_he_thong()
        ' Raised last, so the combos are already filled and the parameters already read before any
        ' reload can run.
        Loader = True
    End Sub
    Private Sub frmLichNgoaiKhoaLop_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        ' A 90-degree angle makes the gradient run vertically from gBgColor1 to gBgColor2 over the
        ' whole form; Using disposes the brush after each paint.
        Using bBrush As Brush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90.0F)
            e.Graphics.FillRectangle(bBrush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    Private Sub frmLichNgoaiKhoaLop_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Only the Delete key is handled, and it is passed to the shared helper together with the
        ' whole form.
        If e.KeyCode = Keys.Delete Then mdlCommon.HandleCombo_Delkey(Me)
    End Sub

    ''' <summary>
    ''' One handler serves all three combos, so changing any of them rebuilds the whole grid.
    ''' </summary>
    Private Sub LoadSuKienNgoaiKhoa(sender As Object, e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged,
        cmbNam_hoc.SelectedIndexChanged,
        cmbID_cb.SelectedIndexChanged

        If Loader = True Then
            Dim oBLL As New ESS.Bussines.Xep_ThoiKhoaBieu_BLL
            mID_kh = cmbNam_hoc.SelectedValue
            ' The term comes from the combo position, so the first item gives 1 and the second
            ' gives 2.
            mHoc_ky = cmbHoc_ky.SelectedIndex + 1
            mNam_hoc = cmbNam_hoc.Text
            Dim dt As DataTable
            Dim oBLLPLAN As New ESS.Bussines.KehoachMonChiTiet_BLL()
            ' Called before the schedule query, because that query and FormatFlexgrid both receive
            ' Tu_tuan and Den_tuan.
            oBLLPLAN.Load_PLAN_KeHoachKy(mHoc_ky, mNam_hoc, Tu_tuan, Den_tuan)
            dt = oBLL.LoadLichNgoaiKhoa(ESS.EnumNConst_TC.eLOAI_SK.LOPSH, mID_kh, mHoc_ky, mNam_hoc, cmbID_cb.SelectedValue, Tu_tuan, Den_tuan)
            FormatFlexgrid(dt)
            ' Runs after the data is bound, because the colour of each cell depends on its value.
            Call Set_Style(fg)
            ' Copies the current term and year into the module-level globals getGlobalHocKy and
            ' getGlobalNamHoc.
            getGlobalHocKy = cmbHoc_ky.SelectedValue
            getGlobalNamHoc = cmbNam_hoc.Text
        End If
    End Sub
    Private Sub cmdKeHoach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeHoach.Click
        Try
            ' A staff member must be selected; otherwise a message is shown and focus moves to the
            ' staff combo.
            If cmbID_cb.SelectedIndex >= 0 Then
                Dim oBLL As New ESS.Bussines.Xep_ThoiKhoaBieu_BLL
                Dim mID_cb As String = cmbID_cb.SelectedValue
                Dim t As Integer = -1
                Dim c As Integer = -1
                Dim tuan As Integer = -1
                Dim obj As ESS.Objects.Sukien_gv
                ' The selection is captured before the note dialog opens, so it still holds the
                ' cells the user picked.
                Dim oRange As C1.Win.C1FlexGrid.CellRange = fg.Selection

                Dim frm As New frmNote
                Call frm.ShowDialog()
                ' Nothing is saved unless the dialog was confirmed.
                If frm.OK_Click Then
                    Dim arrList() As String
                    For I As Integer = oRange.TopRow To oRange.BottomRow
                        ' Weekday and period are read once per row and reused for every column in
                        ' that row; for example, Thu 2 gives t 0 and Tiet 1 gives c 0.
                        t = CInt(fg.Item(I, "Thu") - 2)
                        c = CInt(fg.Item(I, "Tiet") - 1)
                        For J As Integer = oRange.LeftCol To oRange.RightCol
                            ' Skips the four header rows and columns 0–5, which are the three
                            ' label columns and the three hidden columns, so only week cells are
                            ' saved.
                            If (I > 3 And J > 5) Then
                                ' Row 0 holds the bound column captions of the form "T.<week id>";
                                ' for example, "T.15" splits into "T" and "15", giving week 15.
                                arrList = Split(fg(0, J), ".")
                                tuan = CInt(arrList(1))
                                obj = New ESS.Objects.Sukien_gv
                                obj.ID_kh_tuan = tuan
                                obj.Thu = t
                                obj.Tiet = c
                                obj.ID_cb = mID_cb
                                ' Every cell added here gets 3 periods and the same note text.
                                obj.So_tiet = 3
                                obj.Mo_ta = frm.Note
                                ' One call is made per cell, so a selection of 2 rows by 3 weeks
                                ' makes 6 calls.
                                oBLL.ThemLichNgoaiKhoaGiaoVien(tuan, obj)
                            End If
                        Next
                    Next
                    ' Rebuilds the grid with a Nothing sender; Loader is already True at this
                    ' point.
                    Call LoadSuKienNgoaiKhoa(Nothing, Nothing)
                    Thongbao("Đã thêm sự kiện ngoại khóa thành công !", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                End If
                frm.Dispose()

            Else
                Thongbao("Bạn phải chọn lớp để thêm sự kiện !", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                cmbID_cb.Focus()
            End If
        Catch ex As Exception
            ' An exception from any step is shown as a message, and the grid is not reloaded.
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If cmbID_cb.SelectedIndex >= 0 Then
                Dim oBLL As New ESS.Bussines.Xep_ThoiKhoaBieu_BLL
                Dim obj As ESS.Objects.Sukien_gv
                Dim mID_cb As String = cmbID_cb.SelectedValue
                Dim t As Integer = -1
                Dim c As Integer = -1
                Dim tuan As Integer = -1
                Dim oRange As C1.Win.C1FlexGrid.CellRange = fg.Selection
                ' Deletion goes ahead only when the user answers Yes.
                If Thongbao("Chắc chắn bạn muốn xóa không?", vbYesNo + vbCritical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                    Dim arrList() As String
                    For I As Integer = oRange.TopRow To oRange.BottomRow
                        t = CInt(fg.Item(I, "Thu") - 2)
                        c = CInt(fg.Item(I, "Tiet") - 1)
                        For J As Integer = oRange.LeftCol To oRange.RightCol
                            ' Uses the same header-row and hidden-column filter as the add path.
                            If (I > 3 And J > 5) Then
                                arrList = Split(fg(0, J), ".")
                                tuan = CInt(arrList(1))
                                obj = New ESS.Objects.Sukien_gv
                                obj.ID_kh_tuan = tuan
                                obj.Thu = t
                                obj.Tiet = c
                                obj.ID_cb = mID_cb
                                ' Only week, weekday, period and staff id are set, and these
                                ' identify the event to delete.
                                oBLL.XoaLichNgoaiKhoaGiaoVien(tuan, obj)
                            End If
                        Next
                    Next
                    Call LoadSuKienNgoaiKhoa(Nothing, Nothing)
                    Thongbao("Đã xóa sự kiện ngoại khóa thành công !", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                End If

            Else
                Thongbao("Bạn phải chọn lớp để xóa sự kiện !", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                cmbID_cb.Focus()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills the term, year and staff combos; Load calls it before Loader is raised.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Dim dt As New DataTable
            Dim bllKH As New ESS.Bussines.KeHoachLop_BLL
            Dim bllGV As New ESS.Bussines.GiangVien_BLL(True)
            Dim bllLop As New ESS.Bussines.Lop_BLL(mNam_hoc, gobjUser.dsID_lop)
            mdlCommon.FillComboHocky(Me.cmbHoc_ky)
            dt = bllKH.Load_KeHoachNam_List()
            ' The year combo uses ID_kh as its value and Nam_hoc as its text, so SelectedValue
            ' gives the plan id and Text gives the year string.
            mdlCommon.FillCombo(Me.cmbNam_hoc, dt, "ID_kh", "Nam_hoc")
            dt = bllGV.DanhSachGiangVien(0)
            ' The staff combo uses ID_cb as its value and Ho_ten as its display text.
            mdlCommon.FillCombo(Me.cmbID_cb, dt, "ID_cb", "Ho_ten")
        Catch ex As Exception
            ' On failure the message is shown, and any combos not yet filled stay empty.
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub
    Private Sub FormatFlexgrid(ByVal dt As DataTable)
        Try
            ' Binding replaces the grid columns with the table's columns, so later lookups by name
            ' ("T.<id>", "Thu", "Tiet", "Ca") depend on the query's column names.
            fg.DataSource = dt.DefaultView
            'Thiết lập số dòng và số cột cố định của flexgrid
            fg.Rows.Fixed = 4
            fg.Cols.Fixed = 3
            ' Thiết lập các thuộc tính cơ bản cho grid
            fg.Rows.DefaultSize = Hei

            ' Row 0 holds the column captions; it is hidden with zero height but is still read by
            ' the add and delete handlers.
            fg.Rows(0).Height = 0
            fg.Rows(1).Height = 20
            fg.Rows(2).Height = 20
            ' Row 3 is taller because it shows the start and end day of each week.
            fg.Rows(3).Height = 35

            fg.Rows(1).AllowMerging = True
            fg.AllowResizing = AllowResizingEnum.Columns

            fg.Cols(0).Width = 30
            fg.Cols(0).TextAlign = TextAlignEnum.CenterCenter
            fg.Cols(0).AllowMerging = True

            fg.Cols(1).Width = 45
            fg.Cols(1).TextAlign = TextAlignEnum.CenterCenter
            fg.Cols(1).AllowMerging = True

            fg.Cols(2).Width = 30
            fg.Cols(2).TextAlign = TextAlignEnum.CenterCenter
            fg.Cols(2).AllowMerging = True


            ' Columns 3–5 are kept in the grid but given zero width, so they do not show.
            fg.Cols(3).Width = 0
            fg.Cols(4).Width = 0
            fg.Cols(5).Width = 0


            ' Each label cell spans header rows 1–3 in its column.
            Dim rg1 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, 0, 3, 0)
            rg1.Data = "Thứ"
            rg1.StyleDisplay.WordWrap = True

            Dim rg2 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, 1, 3, 1)
            rg2.Data = "Ca"
            rg2.StyleDisplay.WordWrap = True

            Dim rg3 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, 2, 3, 2)
            rg3.Data = "Cặp tiết"
            rg3.StyleDisplay.WordWrap = True

            fg.AllowMerging = AllowMergingEnum.Spill

            ' Loads the weeks of plan mID_kh within the week range, then labels the matching
            ' columns.
            Dim bllKHT As New ESS.Bussines.KeHoachTuan_BLL(mID_kh, Tu_tuan, Den_tuan)
            For I As Integer = 0 To bllKHT.Count - 1
                ' Term 1 labels weeks with Tuan_thu up to 26 and term 2 labels the weeks after
                ' that; for any other term no headers are written and the week columns keep their
                ' default width.
                If mHoc_ky = 1 Then
                    If bllKHT.get_KeHoachTuan(I).Tuan_thu <= 26 Then
                        ' The key "T." plus ID_kh_tuan must name a column in the bound table; if
                        ' none matches, the Catch below stops the formatting.
                        fg.Item(1, "T." & bllKHT.get_KeHoachTuan(I).ID_kh_tuan.ToString) = "Tháng " & bllKHT.get_KeHoachTuan(I).Tu_ngay.Month
                        fg.Item(2, "T." & bllKHT.get_KeHoachTuan(I).ID_kh_tuan.ToString) = bllKHT.get_KeHoachTuan(I).Tuan_thu
                        ' For example, a week from day 3 to day 9 shows as "03 09".
                        fg.Item(3, "T." & bllKHT.get_KeHoachTuan(I).ID_kh_tuan.ToString) = bllKHT.get_KeHoachTuan(I).Tu_ngay.Day.ToString.PadLeft(2, "0") & " " & bllKHT.get_KeHoachTuan(I).Den_ngay.Day.ToString.PadLeft(2, "0")
                        fg.Cols("T." & bllKHT.get_KeHoachTuan(I).ID_kh_tuan.ToString).Width = Wid
                        fg.Cols("T." & bllKHT.get_KeHoachTuan(I).ID_kh_tuan.ToString).TextAlign = TextAlignEnum.CenterCenter
                    End If
                ElseIf mHoc_ky = 2 Then
                    If bllKHT.get_KeHoachTuan(I).Tuan_thu > 26 Then
                        fg.Item(1, "T." & bllKHT.get_KeHoachTuan(I).ID_kh_tuan.ToString) = "Tháng " & bllKHT.get_KeHoachTuan(I).Tu_ngay.Month
                        fg.Item(2, "T." & bllKHT.get_KeHoachTuan(I).ID_kh_tuan.ToString) = bllKHT.get_KeHoachTuan(I).Tuan_thu
                        fg.Item(3, "T." & bllKHT.get_KeHoachTuan(I).ID_kh_tuan.ToString) = bllKHT.get_KeHoachTuan(I).Tu_ngay.Day.ToString.PadLeft(2, "0") & " " & bllKHT.get_KeHoachTuan(I).Den_ngay.Day.ToString.PadLeft(2, "0")
                        fg.Cols("T." & bllKHT.get_KeHoachTuan(I).ID_kh_tuan.ToString).Width = Wid
                        fg.Cols("T." & bllKHT.get_KeHoachTuan(I).ID_kh_tuan.ToString).TextAlign = TextAlignEnum.CenterCenter
                    End If
                End If
            Next

            ' Starts below the four header rows and copies each row's weekday, shift and period
            ' into the three visible label columns.
            For R As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Item(R, 0) = fg.Item(R, "thu")

                ' The raw Ca value is converted by Get_Ca_TheoTinChi before display.
                fg.Item(R, 1) = Get_Ca_TheoTinChi(fg.Item(R, "Ca"))

                fg.Item(R, 2) = fg.Item(R, "tiet")
            Next
        Catch ex As Exception
            ' Any failure shows the message and leaves the grid partly formatted.
            Call Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Colours the data cells by their value, using styles that Flexgrid_setup must already have
    ''' added.
    ''' </summary>
    Private Sub Set_Style(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        'Thiết lập style cho grid
        For R As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
            ' With 3 fixed columns, colouring starts at column 5.
            For C As Integer = fg.Cols.Fixed + 2 To fg.Cols.Count - 1
                ' An empty (null) cell gets Normal_Style.
                If fg.Item(R, C) Is DBNull.Value Then
                    fg.SetCellStyle(R, C, fg.Styles.Item("Normal_Style"))
                Else
                    Dim sValue As String = fg.Item(R, C).ToString()
                    ' A value ending in a line feed gets ThucHanh_Style, and any other value gets
                    ' LyThuyet_Style; a non-null value must have at least one character, because
                    ' its last character is read.
                    If sValue.Chars(sValue.Length - 1) = ControlChars.Lf Then
                        fg.SetCellStyle(R, C, fg.Styles.Item("ThucHanh_Style"))
                    Else
                        fg.SetCellStyle(R, C, fg.Styles.Item("LyThuyet_Style"))
                    End If
                End If

            Next
        Next

    End Sub
    ''' <summary>
    ''' Adds the named cell styles to the given grid; Set_Style finds Normal_Style, LyThuyet_Style
    ''' and ThucHanh_Style by name.
    ''' </summary>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        ' Hoc_Style and Normal_Style use this regular font.
        Dim bFont As Font = New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point)
        'tạo style để order dòng
        Dim mSt As C1.Win.C1FlexGrid.CellStyle
        mSt = fg.Styles.Add("Hoc_Style")
        mSt.BackColor = Color.Gray
        mSt.Border.Color = Color.Gray
        mSt.ForeColor = Color.Red
        mSt.Font = bFont
        mSt.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        Dim stFree As C1.Win.C1FlexGrid.CellStyle
        stFree = fg.Styles.Add("Free_Style")
        stFree.BackColor = Color.LemonChiffon


        Dim stNormal As C1.Win.C1FlexGrid.CellStyle
        stNormal = fg.Styles.Add("Normal_Style")
        stNormal.BackColor = Color.Azure
        stNormal.ForeColor = Color.Black
        stNormal.Font = bFont
        stNormal.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        Dim stTong As C1.Win.C1FlexGrid.CellStyle
        stTong = fg.Styles.Add("Tong_Style")
        stTong.BackColor = Color.Azure
        stTong.ForeColor = Color.Black
        ' From here on bFont is bold, so Tong_Style and every style after it use the bold font.
        bFont = New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point)
        stTong.Font = bFont
        stTong.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        stTong.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
        stTong.Border.Color = Color.Azure

        Dim stFixedLop As C1.Win.C1FlexGrid.CellStyle
        stFixedLop = fg.Styles.Add("Lop_Style")
        stFixedLop.BackColor = Color.Peru
        stFixedLop.ForeColor = Color.White
        stFixedLop.Font = bFont
        stFixedLop.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        stFixedLop.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.RightBottom
        stFixedLop.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
        stFixedLop.Border.Color = Color.Peru

        Dim stLyThuyet As C1.Win.C1FlexGrid.CellStyle
        stLyThuyet = fg.Styles.Add("LyThuyet_Style")
        stLyThuyet.BackColor = Color.CornflowerBlue
        stLyThuyet.ForeColor = Color.White
        stLyThuyet.Font = bFont
        stLyThuyet.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        stLyThuyet.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.RightBottom
        stLyThuyet.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Raised
        stLyThuyet.Border.Color = Color.Blue

        Dim stThucHanh As C1.Win.C1FlexGrid.CellStyle
        stThucHanh = fg.Styles.Add("ThucHanh_Style")
        stThucHanh.BackColor = Color.Peru
        stThucHanh.ForeColor = Color.White
        stThucHanh.Font = bFont
        stThucHanh.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        stThucHanh.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.RightBottom
        stThucHanh.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Raised
        stThucHanh.Border.Color = Color.Blue


        Dim stChon As C1.Win.C1FlexGrid.CellStyle
        stChon = fg.Styles.Add("Chon_Style")
        stChon.BackColor = Color.Tomato
        stChon.ForeColor = Color.White
        stChon.Font = bFont
        stChon.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        stChon.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.RightBottom
        stChon.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Raised
        stChon.Border.Color = Color.Blue

        Dim stReadOnly As C1.Win.C1FlexGrid.CellStyle
        stReadOnly = fg.Styles.Add("ReadOnly_Style")
        stReadOnly.BackColor = Color.Gainsboro
        stReadOnly.ForeColor = Color.Black
        stReadOnly.Font = bFont
        stReadOnly.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        stReadOnly.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.RightBottom
        stReadOnly.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Raised
    End Sub
    ''' <summary>
    ''' Styles the fixed header rows and label columns: light blue background, Arial 10 and centred
    ''' text.
    ''' </summary>
    Public Shared Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Styles.Fixed.BackColor = Color.PowderBlue
        fg.Styles.Fixed.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        fg.Styles.Fixed.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
    End Sub
End Class
