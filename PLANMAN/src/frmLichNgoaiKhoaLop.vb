' Shows and edits the extracurricular events of one class on a grid with a column per week, and a
' row per weekday and period pair. On load it creates the grid's named styles and fills the filter
' combos, and only then sets Loader, so combo change events start querying. Changing the class,
' year or term reloads the term's week range and the events table. It then builds the three header
' rows and colours each cell by its content. The add and delete buttons walk the selected cells,
' turn each one into a week id, weekday and period, call the business layer once per cell and
' reload the grid.
Imports ESS.Bussines

Public Class frmLichNgoaiKhoaLop
    ''' <summary>
    ''' Wid is the pixel width given to each visible week column in FormatFlexgrid, and Hei is the
    ''' default height of the grid's rows.
    ''' </summary>
    Private Wid As Integer = 36
    Private Hei As Integer = 20
    ''' <summary>
    ''' Holds the selected value of the year combo, which is bound to ID_kh. It is used both for
    ''' loading events and for building the week list.
    ''' </summary>
    Private mID_kh As Integer = 0
    ''' <summary>
    ''' mHoc_ky comes from the term combo's index plus one, so the first item gives 1.
    ''' FormatFlexgrid only builds week headers for 1 or 2.
    ''' </summary>
    Private mHoc_ky As Integer = 0, mNam_hoc As String = ""
    ''' <summary>
    ''' Stays False until the Load handler finishes. This makes the combo SelectedIndexChanged
    ''' handlers exit while LoadComboBox is still filling the combos.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Nothing in this form assigns these directly. They are passed to Load_PLAN_KeHoachKy and then
    ''' used to filter the events and to pick which week columns get headers.
    ''' </summary>
    Private Tu_tuan, Den_tuan As Integer
    Private Sub frmLichNgoaiKhoaLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The named styles must exist before Set_Style looks them up by name, so they are created
        ' before any data is loaded.
        Flexgrid_setup(fg)
        Format_fix_region(fg)
        LoadComboBox()
        Doc_tham_so_he_thong()
        ' Set last so that the selection changes made while filling the combos do not trigger a
        ' load with half-set filters.
        Loader = True
    End Sub

    Private Sub frmLichNgoaiKhoaLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Paints a vertical gradient (90 degrees) over the whole client area, using the two global
        ' background colours.
        Using gbrush As Brush = _
    New System.Drawing.Drawing2D.LinearGradientBrush( _
        New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(gbrush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    Private Sub frmLichNgoaiKhoaLop_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
#Region "Functions"
    ''' <summary>
    ''' One handler serves all three filter combos. The add and delete handlers also call it
    ''' directly with Nothing arguments to refresh after changes.
    ''' </summary>
    Private Sub LoadSuKienNgoaiKhoa(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    cmbID_lop.SelectedIndexChanged, _
    cmbNam_hoc.SelectedIndexChanged, _
    cmbHoc_ky.SelectedIndexChanged
        If Loader Then
            Dim bll As New ESS.Bussines.Xep_ThoiKhoaBieu_BLL
            mID_kh = CInt(cmbNam_hoc.SelectedValue)
            mHoc_ky = cmbHoc_ky.SelectedIndex + 1
            mNam_hoc = cmbNam_hoc.Text
            '
            Dim dt As DataTable
            Dim kh_bll As New KehoachMonChiTiet_BLL
            ' Runs before the event query because the week range it deals with is passed to
            ' LoadLichNgoaiKhoa and later read by FormatFlexgrid.
            kh_bll.Load_PLAN_KeHoachKy(mHoc_ky, mNam_hoc, Tu_tuan, Den_tuan)
            ' The class id is passed as the string form of the class combo's selected value, and
            ' the event type is fixed to NGOAI_KHOA_LOP.
            dt = bll.LoadLichNgoaiKhoa(ESS.EnumNConst_TC.eLOAI_SK.NGOAI_KHOA_LOP, mID_kh, mHoc_ky, mNam_hoc, CStr(cmbID_lop.SelectedValue), Tu_tuan, Den_tuan)
            ' Binding and layout must come before Set_Style, which styles the cells that the new
            ' data source produced.
            Me.FormatFlexgrid(dt)
            Me.Set_Style(fg)
            ' Publishes the term combo's SelectedValue and the year text into mdlCommon. This
            ' differs from mHoc_ky, which is based on the index.
            mdlCommon.getGlobalHocKy = CInt(cmbHoc_ky.SelectedValue)
            mdlCommon.getGlobalNamHoc = cmbNam_hoc.Text
        End If
    End Sub

    ''' <summary>
    ''' Adds one event, with the note typed in frmNote, to every week cell in the current selection,
    ''' for the selected class.
    ''' </summary>
    Private Sub cmdKeHoach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmdKeHoach.Click
        Try
            ' A class must be chosen, since its selected value becomes ID_lop on each event.
            If cmbID_lop.SelectedIndex >= 0 Then
                Dim bll As New ESS.Bussines.Xep_ThoiKhoaBieu_BLL
                '
                Dim id_lop As Integer = CInt(cmbID_lop.SelectedValue)
                Dim thu, ca, id_kh_tuan As Integer
                thu = -1 : ca = -1 : id_kh_tuan = -1
                '
                Dim rg As C1.Win.C1FlexGrid.CellRange
                rg = fg.Selection
                '
                Dim strID() As String
                Dim sk As ESS.Objects.Sukien_lop
                Dim frm As New frmNote
                ' The dialog is modal, and nothing is written unless it reports OK_Click.
                frm.ShowDialog()
                If frm.OK_Click = True Then
                    For i As Integer = rg.TopRow To rg.BottomRow
                        ' The weekday and period come from the row's Thu and Tiet columns, shifted
                        ' to zero-based values. For example, Thu 3 and Tiet 1 give thu 1 and ca 0.
                        ' Both are read even for header rows, which the check below then skips.
                        thu = fg(i, "Thu") - 2
                        ca = fg(i, "Tiet") - 1
                        For j As Integer = rg.LeftCol To rg.RightCol
                            ' Rows 0 to 3 are the fixed header rows. Columns 0 to 5 are the three
                            ' label columns plus three hidden columns, so only week cells produce
                            ' an event.
                            If i > 3 And j > 5 Then
                                ' Row 0 holds the column key in the form T.<id>, which is the key
                                ' FormatFlexgrid addresses week columns by. Splitting on the dot
                                ' gives the id at index 1; for example, T.57 gives 57.
                                strID = Split(CStr(fg.Item(0, j)), ".")
                                id_kh_tuan = CInt(strID(1))
                                sk = New ESS.Objects.Sukien_lop
                                sk.ID_kh_tuan = id_kh_tuan
                                sk.Thu = thu
                                sk.Tiet = ca
                                sk.ID_lop = id_lop
                                ' Every added event gets So_tiet set to 3, whatever the selection
                                ' size.
                                sk.So_tiet = 3
                                sk.Mo_ta = frm.Note
                                ' Called once per cell. If one call throws, the loop stops, the
                                ' Catch shows the message, and the cells already processed stay
                                ' added.
                                bll.ThemLichNgoaiKhoaLop(id_kh_tuan, sk)
                            End If
                        Next
                    Next
                    ' Reloads with the current filters so the new events appear and are
                    ' recoloured.
                    Me.LoadSuKienNgoaiKhoa(Nothing, Nothing)
                    Thongbao("Đã thêm sự kiện ngoại khóa thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
                frm.Dispose()
            Else
                Thongbao("Bạn phải chọn lớp để thêm sự kiện !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                cmbID_lop.Focus()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors cmdKeHoach_Click, but removes events. Each selected week cell builds a Sukien_lop
    ''' with the same week id, weekday, period and class mapping.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If cmbID_lop.SelectedIndex >= 0 Then
                Dim bll As New ESS.Bussines.Xep_ThoiKhoaBieu_BLL
                Dim sk As ESS.Objects.Sukien_lop
                '
                Dim id_lop As Integer = CInt(cmbID_lop.SelectedValue)
                Dim thu, tiet, id_kh_tuan As Integer
                thu = -1 : tiet = -1 : id_kh_tuan = -1
                '
                Dim rg As C1.Win.C1FlexGrid.CellRange
                rg = fg.Selection
                ' Deletion only runs when the user answers Yes; otherwise nothing is changed and
                ' the grid is not reloaded.
                If Thongbao("Chắc chắn bạn muốn xóa không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                    Dim strID() As String
                    For i As Integer = rg.TopRow To rg.BottomRow
                        ' The same zero-based conversion as in the add handler, so a cell deletes
                        ' exactly what adding on it would have created.
                        thu = fg(i, "Thu") - 2
                        tiet = fg(i, "Tiet") - 1
                        For j As Integer = rg.LeftCol To rg.RightCol
                            If i > 3 And j > 5 Then
                                strID = Split(CStr(fg.Item(0, j)), ".")
                                id_kh_tuan = CInt(strID(1))
                                sk = New ESS.Objects.Sukien_lop
                                sk.ID_kh_tuan = id_kh_tuan
                                sk.Thu = thu
                                sk.Tiet = tiet
                                sk.ID_lop = id_lop
                                ' One delete call per cell. An exception part way leaves the
                                ' earlier cells already deleted.
                                bll.XoaLichNgoaiKhoaLop(id_kh_tuan, sk)
                            End If
                        Next
                    Next
                    Me.LoadSuKienNgoaiKhoa(Nothing, Nothing)
                    Thongbao("Đã xóa sự kiện ngoại khóa thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn phải chọn lớp để xóa sự kiện !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                cmbID_lop.Focus()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills the term, year, training system and course combos. It runs while Loader is still
    ''' False, so the change events it raises do not load data.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Dim dt As New DataTable
            Dim kh_bll As New KeHoachLop_BLL
            Dim lop_bll As New Lop_BLL(mNam_hoc, "SELECT ID_Lop FROM STU_Lop")
            '
            FillComboHocky(cmbHoc_ky)
            dt = kh_bll.Load_KeHoachNam_List
            ' The year combo's value member is ID_kh, which is why LoadSuKienNgoaiKhoa converts
            ' SelectedValue to the plan id.
            FillCombo(cmbNam_hoc, dt, "ID_kh", "Nam_hoc")
            '
            Dim lop As New Lop_BLL
            dt = lop.He_dao_tao
            FillCombo(cmbID_he, dt)
            dt = Khoa_hocs()
            ' Sorting the default view orders the course combo by Khoa_hoc. The view itself, not
            ' the table, is what gets bound.
            dt.DefaultView.Sort = "Khoa_hoc"
            FillCombo(cmbKhoa_hoc, dt.DefaultView)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the events table and lays out the grid. Row 0 holds the column keys, rows 1 to 3 are
    ''' the month, week number and date headers, and columns 0 to 2 are readable weekday, shift and
    ''' period labels.
    ''' </summary>
    Private Sub FormatFlexgrid(ByVal dt As DataTable)
        Try
            ' Binding replaces the grid's columns with the table's, so every width and header set
            ' below must be reapplied on each reload.
            fg.DataSource = dt.DefaultView
            fg.Rows.Fixed = 4
            fg.Cols.Fixed = 3
            '--------------------------------------
            fg.Rows.DefaultSize = Hei
            ' Row 0 is hidden with zero height, but its values are still read by the add and
            ' delete handlers to get the week ids.
            fg.Rows(0).Height = 0
            fg.Rows(1).Height = 20
            fg.Rows(2).Height = 20
            fg.Rows(3).Height = 35
            fg.Rows(1).AllowMerging = True
            '--------------------------------------
            fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
            fg.Cols(0).Width = 30
            fg.Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols(0).AllowMerging = True
            fg.Cols(1).Width = 45
            fg.Cols(1).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols(1).AllowMerging = True

            fg.Cols(2).Width = 50
            fg.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols(2).AllowMerging = True

            ' The three columns after the fixed labels are hidden. The row loop at the end copies
            ' their kind of data into the readable label columns.
            fg.Cols(3).Width = 0
            fg.Cols(4).Width = 0
            fg.Cols(5).Width = 0
            '--------------------------------------
            Dim rg1 As C1.Win.C1FlexGrid.CellRange
            ' Spans rows 1 to 3 of column 0, so the weekday caption covers all three header rows;
            ' the Ca and period captions below do the same.
            rg1 = fg.GetCellRange(1, 0, 3, 0)
            rg1.Data = "Thứ"
            rg1.StyleDisplay.WordWrap = True
            '
            Dim rg2 As C1.Win.C1FlexGrid.CellRange
            rg2 = fg.GetCellRange(1, 1, 3, 1)
            rg2.Data = "Ca"
            rg2.StyleDisplay.WordWrap = True
            '
            Dim rg3 As C1.Win.C1FlexGrid.CellRange
            rg3 = fg.GetCellRange(1, 2, 3, 2)
            rg3.Data = "Cặp tiết"
            rg3.StyleDisplay.WordWrap = True
            '--------------------------------------
            fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Custom
            '--------------------------------------
            Dim itemp As Integer
            ' Loads the week plans for the selected year and week range; each one maps to a column
            ' named T.<ID_kh_tuan>.
            Dim bll As New KeHoachTuan_BLL(mID_kh, Tu_tuan, Den_tuan)
            For itemp = 0 To bll.Count - 1
                ' Term 1 keeps weeks up to Den_tuan, and term 2 keeps weeks from Tu_tuan on. Any
                ' other term value adds no headers, and skipped weeks keep their default width.
                If mHoc_ky = 1 Then
                    If bll.KeHoachTuan(itemp).Tuan_thu <= Den_tuan Then
                        fg.Item(1, "T." & bll.KeHoachTuan(itemp).ID_kh_tuan.ToString) = "Tháng " & bll.KeHoachTuan(itemp).Tu_ngay.Month
                        fg.Item(2, "T." & bll.KeHoachTuan(itemp).ID_kh_tuan.ToString) = bll.KeHoachTuan(itemp).Tuan_thu
                        ' The date header is the start and end day, padded to two digits. For
                        ' example, days 3 and 9 give "03 09".
                        fg.Item(3, "T." & bll.KeHoachTuan(itemp).ID_kh_tuan.ToString) = bll.KeHoachTuan(itemp).Tu_ngay.Day.ToString.PadLeft(2, "0"c) & " " & bll.KeHoachTuan(itemp).Den_ngay.Day.ToString.PadLeft(2, "0"c)
                        '
                        fg.Cols("T." & bll.KeHoachTuan(itemp).ID_kh_tuan.ToString).Width = Wid
                        fg.Cols("T." & bll.KeHoachTuan(itemp).ID_kh_tuan.ToString).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    End If
                ElseIf mHoc_ky = 2 Then
                    If bll.KeHoachTuan(itemp).Tuan_thu >= Tu_tuan Then
                        fg.Item(1, "T." & bll.KeHoachTuan(itemp).ID_kh_tuan.ToString) = "Tháng " & bll.KeHoachTuan(itemp).Tu_ngay.Month
                        fg.Item(2, "T." & bll.KeHoachTuan(itemp).ID_kh_tuan.ToString) = bll.KeHoachTuan(itemp).Tuan_thu
                        fg.Item(3, "T." & bll.KeHoachTuan(itemp).ID_kh_tuan.ToString) = bll.KeHoachTuan(itemp).Tu_ngay.Day.ToString.PadLeft(2, "0"c) & " " & bll.KeHoachTuan(itemp).Den_ngay.Day.ToString.PadLeft(2, "0"c)
                        '
                        fg.Cols("T." & bll.KeHoachTuan(itemp).ID_kh_tuan.ToString).Width = Wid
                        fg.Cols("T." & bll.KeHoachTuan(itemp).ID_kh_tuan.ToString).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    End If
                End If
            Next
            'Noi dung
            For row As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Item(row, 0) = fg.Item(row, "thu")
                fg.Item(row, 1) = Get_Ca_TheoTinChi(CInt(fg.Item(row, "Ca")))
                fg.Item(row, 2) = fg.Item(row, "tiet")
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Colours the data cells from column Cols.Fixed + 2 onward. Empty cells get Normal_Style, text
    ''' ending in a line feed gets ThucHanh_Style, and other text gets LyThuyet_Style.
    ''' </summary>
    Private Sub Set_Style(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        For row As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
            For col As Integer = fg.Cols.Fixed + 2 To fg.Cols.Count - 1
                If fg.Item(row, col) Is DBNull.Value Then
                    fg.SetCellStyle(row, col, fg.Styles.Item("Normal_Style"))
                Else
                    Dim strText As String = fg.Item(row, col).ToString
                    If strText(strText.Length - 1) = ChrW(10) Then
                        fg.SetCellStyle(row, col, fg.Styles.Item("ThucHanh_Style"))
                    Else
                        fg.SetCellStyle(row, col, fg.Styles.Item("LyThuyet_Style"))
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Registers the named cell styles on the given grid; Set_Style only uses Normal_Style,
    ''' LyThuyet_Style and ThucHanh_Style.
    ''' </summary>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim font As New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point)
        '-----------------------------
        Dim nhoStyle As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Hoc_Style")
        nhoStyle.BackColor = Color.Gray
        nhoStyle.Border.Color = Color.Gray
        nhoStyle.ForeColor = Color.Red
        nhoStyle.Font = font
        nhoStyle.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        '-----------------------------
        Dim freeStyle As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Free_Style")
        freeStyle.BackColor = Color.LemonChiffon
        '-----------------------------
        Dim normalStyle As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Normal_Style")
        normalStyle.BackColor = Color.Azure
        normalStyle.ForeColor = Color.Black
        normalStyle.Font = font
        normalStyle.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        '-----------------------------
        Dim tongStyle As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Tong_Style")
        tongStyle.BackColor = Color.Azure
        tongStyle.ForeColor = Color.Black
        ' From here on, every style added shares this bold font; Hoc_Style and Normal_Style keep
        ' the regular one.
        font = New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point)
        tongStyle.Font = font
        tongStyle.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        tongStyle.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
        tongStyle.Border.Color = Color.Azure
        '-----------------------------
        Dim ocStyle As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Lop_Style")
        ocStyle.BackColor = Color.Peru
        ocStyle.ForeColor = Color.White
        ocStyle.Font = font
        ocStyle.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        ocStyle.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.RightBottom
        ocStyle.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
        ocStyle.Border.Color = Color.Peru
        '-----------------------------
        Dim lythuyetStyle As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("LyThuyet_Style")
        lythuyetStyle.BackColor = Color.CornflowerBlue
        lythuyetStyle.ForeColor = Color.White
        lythuyetStyle.Font = font
        lythuyetStyle.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        lythuyetStyle.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.RightBottom
        lythuyetStyle.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Raised
        lythuyetStyle.Border.Color = Color.Blue
        '-----------------------------
        Dim thuchanhStyle As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("ThucHanh_Style")
        thuchanhStyle.BackColor = Color.Peru
        thuchanhStyle.ForeColor = Color.White
        thuchanhStyle.Font = font
        thuchanhStyle.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        thuchanhStyle.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.RightBottom
        thuchanhStyle.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Raised
        thuchanhStyle.Border.Color = Color.Blue
        '-----------------------------
        Dim selStyle As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Chon_Style")
        selStyle.BackColor = Color.Tomato
        selStyle.ForeColor = Color.White
        selStyle.Font = font
        selStyle.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        selStyle.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.RightBottom
        selStyle.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Raised
        selStyle.Border.Color = Color.Blue
        '-----------------------------
        Dim readonlyStyle As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("ReadOnly_Style")
        readonlyStyle.BackColor = Color.Gainsboro
        readonlyStyle.ForeColor = Color.Black
        readonlyStyle.Font = font
        readonlyStyle.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        readonlyStyle.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.RightBottom
        readonlyStyle.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Raised
        '-----------------------------
    End Sub
    ''' <summary>
    ''' Sets the look of the fixed header rows and columns, which FormatFlexgrid uses for the labels
    ''' and week headers.
    ''' </summary>
    Public Shared Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Styles.Fixed.BackColor = Color.PowderBlue
        fg.Styles.Fixed.Font = New Font("Arial", 10, FontStyle.Regular)
        fg.Styles.Fixed.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
    End Sub

    ''' <summary>
    ''' Rebuilds the class list when the training system or course changes, but only after loading
    ''' has finished and when both combos have text.
    ''' </summary>
    Private Sub cmbKhoa_hoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged, cmbKhoa_hoc.SelectedIndexChanged
        If Not Loader Then Exit Sub
        If cmbID_he.Text = "" Or cmbKhoa_hoc.Text = "" Then Exit Sub
        '
        Dim lop As New ESS.Bussines.Lop_BLL
        ' The course text is converted to an integer, and the system combo's SelectedValue is
        ' passed as the system id.
        Dim dt As DataTable = lop.Load_Lop(CInt(cmbID_he.SelectedValue), CInt(cmbKhoa_hoc.Text))
        FillCombo(cmbID_lop, dt)
    End Sub
#End Region
End Class
