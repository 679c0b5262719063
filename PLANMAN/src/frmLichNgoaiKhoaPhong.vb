' Lets a user view and edit extracurricular events booked against a room, shown as a grid of
' weekday and period rows by week columns. On load, the grid styles and fixed-cell look are set
' and the term, school-year and room combos are filled; only after that is the Loader flag raised,
' so that combo changes start driving LoadSuKienNgoaiKhoa. That method reads the selected term,
' plan and room, fetches the week range and the schedule table, then hands the table to
' FormatFlexgrid for the headers and to Set_Style for the cell colours. The add and delete buttons
' walk the selected grid cells and turn each one into a Sukien_phong keyed by week id, weekday and
' period. They send it to the business layer and then reload the grid through the same method.
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Imports ESS.Bussines
Imports ESS.Objects
Imports System.Math
Imports System.Drawing.Drawing2D
Imports DevExpress.Utils
Public Class frmLichNgoaiKhoaPhong
    ''' <summary>
    ''' Pixel width given to every labelled week column in FormatFlexgrid.
    ''' </summary>
    Dim Wid As Integer = 36
    ''' <summary>
    ''' Default height in pixels for grid rows; the header rows 1 to 3 are then set explicitly.
    ''' </summary>
    Dim Hei As Integer = 20
    ''' <summary>
    ''' Plan id, term number and school-year text are captured by LoadSuKienNgoaiKhoa and read
    ''' afterwards by FormatFlexgrid when it builds the week headers.
    ''' </summary>
    Dim mID_kh As Integer = 0
    Dim mHoc_ky As Integer = 0
    Dim mNam_hoc As String = ""
    ''' <summary>
    ''' Stays False until the form has finished loading, so SelectedIndexChanged events raised while
    ''' the combos are being filled do not query the schedule.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' First and last week numbers of the term. They are passed to the plan and schedule loaders
    ''' and used by FormatFlexgrid to decide which weeks get headers.
    ''' </summary>
    Dim Tu_tuan As Integer
    Dim Den_tuan As Integer
    Private Sub frmLichNgoaiKhoaLop_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The styles must exist before Set_Style looks them up by name, so they are added here
        ' before any data is loaded.
        Flexgrid_setup(fg)
        Format_fix_region(fg)
        LoadComboBox()
        EnumNConst.Doc_tham_so_he_thong()
        ' Raised last: from here on, any combo change reloads the grid.
        Loader = True
    End Sub

    Private Sub frmLichNgoaiKhoaLop_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' An angle of 90 makes the gradient run vertically, from gBgColor1 at the top to gBgColor2
        ' at the bottom, over the form's full width and height.
        Using brush As Brush = New LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
            e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    Private Sub frmLichNgoaiKhoaLop_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then Call HandleCombo_Delkey(Me)
    End Sub

    ''' <summary>
    ''' Shared by the three combos and also called directly with Nothing after an add or delete; it
    ''' rebuilds the whole grid from the database each time.
    ''' </summary>
    Private Sub LoadSuKienNgoaiKhoa(sender As Object, e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged, cmbID_phong.SelectedIndexChanged
        If Loader = True Then
            ' ve lich
            Dim xeplich_bll As New Xep_ThoiKhoaBieu_BLL()
            mID_kh = CInt(cmbNam_hoc.SelectedValue)
            ' The term number comes from the list position, so the first entry is term 1 and the
            ' second is term 2; FormatFlexgrid labels weeks only for these two values.
            mHoc_ky = cmbHoc_ky.SelectedIndex + 1
            mNam_hoc = cmbNam_hoc.Text
            Dim dt As DataTable
            Dim kehoach_mon_chitiet_bll As New KehoachMonChiTiet_BLL
            ' The Tu_tuan and Den_tuan fields given here are the same ones then passed to the
            ' schedule query and read by FormatFlexgrid.
            kehoach_mon_chitiet_bll.Load_PLAN_KeHoachKy(mHoc_ky, mNam_hoc, Tu_tuan, Den_tuan)
            dt = xeplich_bll.LoadLichNgoaiKhoa(ESS.EnumNConst_TC.eLOAI_SK.PHONG, mID_kh, mHoc_ky, mNam_hoc, CStr(cmbID_phong.SelectedValue), Tu_tuan, Den_tuan)
            FormatFlexgrid(dt)
            ' Styling must follow the binding, because FormatFlexgrid replaces the data source and
            ' Set_Style colours cells by their loaded values.
            Set_Style(fg)
            ' The global term is taken from the combo value, whereas mHoc_ky uses the list index.
            getGlobalHocKy = CInt(cmbHoc_ky.SelectedValue)
            getGlobalNamHoc = cmbNam_hoc.Text

        End If
    End Sub

    ''' <summary>
    ''' Adds one event per selected week cell for the chosen room; the single note typed into
    ''' frmNote is shared by all of them.
    ''' </summary>
    Private Sub cmdKeHoach_Click(sender As Object, e As EventArgs) Handles cmdKeHoach.Click
        Try
            If cmbID_phong.SelectedIndex >= 0 Then
                ' them su kien ngoai khoa
                Dim xepthoikhoabieu_bll As New Xep_ThoiKhoaBieu_BLL()
                Dim id_phong As Integer = CInt(cmbID_phong.SelectedValue)
                Dim thu As Integer = -1
                Dim ca As Integer = -1
                Dim idtuan As Integer = -1
                Dim sk As Sukien_phong
                Dim rng As CellRange = fg.Selection
                'Lay note
                Dim frm As New frmNote
                frm.ShowDialog()
                ' Nothing is saved when the note dialog is not confirmed.
                If frm.OK_Click = True Then
                    For i = rng.TopRow To rng.BottomRow
                        ' Weekday and period come from the row's bound Thu and Tiet values,
                        ' shifted down by 2 and 1: a row with Thu 2 and Tiet 1 becomes Thu 0 and
                        ' Tiet 0.
                        thu = CInt(fg(i, "Thu") - 2)
                        ca = CInt(fg(i, "Tiet") - 1)
                        For j = rng.LeftCol To rng.RightCol
                            ' Rows 0 to 3 are fixed header rows. Columns 0 to 5 are the three
                            ' display columns plus three zero-width ones. So only cells under a
                            ' week column in a data row become events.
                            If i > 3 And j > 5 Then
                                ' Row 0 holds the bound column captions, hidden by zero height, in
                                ' the form T.<week id>. Splitting T.125 on the dot gives T and
                                ' 125, so idtuan becomes 125.
                                Dim s() As String = Split(CStr(fg(0, j)), ".", , CompareMethod.Binary)
                                idtuan = CInt(s(1))
                                sk = New Sukien_phong
                                sk.ID_kh_tuan = idtuan
                                sk.Thu = thu
                                sk.Tiet = ca
                                sk.ID_phong = id_phong
                                ' Every event added here is stored with So_tiet fixed at 3.
                                sk.So_tiet = 3
                                sk.Mo_ta = frm.Note
                                xepthoikhoabieu_bll.ThemLichNgoaiKhoaPhong(idtuan, sk)
                            End If
                        Next
                    Next
                    ' The reload shows the new events and reapplies the cell styles.
                    LoadSuKienNgoaiKhoa(Nothing, Nothing)
                    Thongbao("Đã thêm sự kiện ngoại khóa thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
                frm.Dispose()
            Else
                Thongbao("Bạn phải chọn lớp để thêm sự kiện !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                cmbID_phong.Focus()
            End If
        Catch ex As Exception
            ' Any failure, including one part-way through the loops, is only reported; events
            ' already sent to the business layer are not undone here.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors cmdKeHoach_Click. After a Yes confirmation it maps each selected week cell to the
    ''' same week id, weekday and period, and asks the business layer to remove the room's event
    ''' there.
    ''' </summary>
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        Try
            If cmbID_phong.SelectedIndex >= 0 Then
                Dim xepthoikhoabieu_bll As New Xep_ThoiKhoaBieu_BLL()
                Dim id_phong As Integer = CInt(cmbID_phong.SelectedValue)
                Dim sk As Sukien_phong
                Dim thu As Integer = -1
                Dim ca As Integer = -1
                Dim idtuan As Integer = -1
                Dim rng As CellRange = fg.Selection
                If Thongbao("Chắc chắn bạn muốn xóa không?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                    For i = rng.TopRow To rng.BottomRow
                        thu = CInt(fg(i, "Thu") - 2)
                        ca = CInt(fg(i, "Tiet") - 1)
                        For j = rng.LeftCol To rng.RightCol
                            If i > 3 And j > 5 Then
                                Dim s() As String = Split(CStr(fg(0, j)), ".", , CompareMethod.Binary)
                                idtuan = CInt(s(1))
                                sk = New Sukien_phong
                                sk.ID_kh_tuan = idtuan
                                sk.Thu = thu
                                sk.Tiet = ca
                                sk.ID_phong = id_phong
                                ' Only the key fields are set on the delete request; So_tiet and
                                ' Mo_ta keep their defaults.
                                xepthoikhoabieu_bll.XoaLichNgoaiKhoaPhong(idtuan, sk)
                            End If
                        Next
                    Next
                    LoadSuKienNgoaiKhoa(Nothing, Nothing)
                    Thongbao("Đã xóa sự kiện ngoại khóa thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn phải chọn lớp để xóa sự kiện !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                cmbID_phong.Focus()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Close()
    End Sub

    ''' <summary>
    ''' Fills the three selector combos. Loader is still False at this point, so filling them does
    ''' not trigger a schedule load.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Dim dt As New DataTable
            Dim kehoachnamlop_bll As New KeHoachLop_BLL
            Dim phong_bll As New PhongHoc_BLL
            Dim lop_bll As New Lop_BLL(mNam_hoc, "SELECT ID_Lop FROM STU_Lop")
            FillComboHocky(cmbHoc_ky)
            dt = kehoachnamlop_bll.Load_KeHoachNam_List()
            ' Year combo values are plan ids (ID_kh), which LoadSuKienNgoaiKhoa reads as mID_kh;
            ' the displayed Nam_hoc text becomes the school-year string.
            FillCombo(cmbNam_hoc, dt, "ID_kh", "Nam_hoc")

            dt = phong_bll.DanhSachPhongHoc()
            ' Room combo values are ID_phong. They are converted to Integer when saving events and
            ' passed as a string to the schedule query.
            FillCombo(cmbID_phong, dt, "ID_phong", "So_phong")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the schedule table and lays out the header: three fixed rows for month, week number
    ''' and day span, and three fixed columns for weekday, session and period pair.
    ''' </summary>
    Private Sub FormatFlexgrid(dt As DataTable)
        Try
            fg.DataSource = dt.DefaultView
            ' Four fixed rows: row 0 keeps the bound captions, and rows 1 to 3 take the week
            ' headers written below.
            fg.Rows.Fixed = 4
            fg.Cols.Fixed = 3
            fg.Rows.DefaultSize = Hei
            ' Row 0 is hidden rather than removed, because add and delete read the week ids from
            ' its captions.
            fg.Rows(0).Height = 0
            fg.Rows(1).Height = 20
            fg.Rows(2).Height = 20
            fg.Rows(3).Height = 35
            ' Merging on row 1 lets adjacent weeks of the same month share one month label.
            fg.Rows(1).AllowMerging = True
            fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns

            fg.Cols(0).Width = 30
            fg.Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols(0).AllowMerging = True

            fg.Cols(1).Width = 45
            fg.Cols(1).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols(1).AllowMerging = True

            fg.Cols(2).Width = 30
            fg.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols(2).AllowMerging = True

            ' Columns 3 to 5 stay in the grid but are hidden with zero width.
            fg.Cols(3).Width = 0
            fg.Cols(4).Width = 0
            fg.Cols(5).Width = 0

            ' Setting Data on a three-row range writes the label into each cell; with custom
            ' merging enabled below, the equal cells in these columns display as one.
            Dim rng0 As CellRange = fg.GetCellRange(1, 0, 3, 0)
            rng0.Data = "Thứ"
            rng0.StyleDisplay.WordWrap = True
            Dim rng1 As CellRange = fg.GetCellRange(1, 1, 3, 1)
            rng1.Data = "Ca"
            rng1.StyleDisplay.WordWrap = True
            Dim rng2 As CellRange = fg.GetCellRange(1, 2, 3, 2)
            rng2.Data = "Cặp tiết"
            rng2.StyleDisplay.WordWrap = True

            fg.AllowMerging = AllowMergingEnum.Custom

            ' Week plans for this plan id and week range. Each week's column is found by the name
            ' T.<ID_kh_tuan>, which matches the bound captions.
            Dim kht_bll As New KeHoachTuan_BLL(mID_kh, Tu_tuan, Den_tuan)
            For i = 0 To kht_bll.Count - 1
                ' Term 1 labels only weeks up to Den_tuan, and term 2 only weeks from Tu_tuan on;
                ' any other term number leaves every week header blank.
                If mHoc_ky = 1 Then
                    If kht_bll.get_KeHoachTuan(i).Tuan_thu <= Den_tuan Then
                        fg.Item(1, "T." & kht_bll.get_KeHoachTuan(i).ID_kh_tuan.ToString()) = "Tháng " & kht_bll.get_KeHoachTuan(i).Tu_ngay.Month
                        fg.Item(2, "T." & kht_bll.get_KeHoachTuan(i).ID_kh_tuan.ToString()) = kht_bll.get_KeHoachTuan(i).Tuan_thu
                        ' The day span is the start and end day, each padded to two digits; for
                        ' example, a week from the 3rd to the 9th shows 03 09.
                        fg.Item(3, "T." & kht_bll.get_KeHoachTuan(i).ID_kh_tuan.ToString()) = kht_bll.get_KeHoachTuan(i).Tu_ngay.Day.ToString().PadLeft(2, "0"c) & " " & kht_bll.get_KeHoachTuan(i).Den_ngay.Day.ToString().PadLeft(2, "0"c)
                        fg.Cols("T." & kht_bll.get_KeHoachTuan(i).ID_kh_tuan.ToString()).Width = Wid
                        fg.Cols("T." & kht_bll.get_KeHoachTuan(i).ID_kh_tuan.ToString()).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    End If


                ElseIf mHoc_ky = 2 Then
                    If kht_bll.get_KeHoachTuan(i).Tuan_thu >= Tu_tuan Then
                        fg.Item(1, "T." & kht_bll.get_KeHoachTuan(i).ID_kh_tuan.ToString()) = "Tháng " & kht_bll.get_KeHoachTuan(i).Tu_ngay.Month
                        fg.Item(2, "T." & kht_bll.get_KeHoachTuan(i).ID_kh_tuan.ToString()) = kht_bll.get_KeHoachTuan(i).Tuan_thu
                        fg.Item(3, "T." & kht_bll.get_KeHoachTuan(i).ID_kh_tuan.ToString()) = kht_bll.get_KeHoachTuan(i).Tu_ngay.Day.ToString().PadLeft(2, "0"c) & " " & kht_bll.get_KeHoachTuan(i).Den_ngay.Day.ToString().PadLeft(2, "0"c)
                        fg.Cols("T." & kht_bll.get_KeHoachTuan(i).ID_kh_tuan.ToString()).Width = Wid
                        fg.Cols("T." & kht_bll.get_KeHoachTuan(i).ID_kh_tuan.ToString()).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    End If
                End If
            Next
            '------------------------------------------------------------------
            For i = fg.Rows.Fixed To fg.Rows.Count - 1

                fg.Item(i, 0) = fg.Item(i, "thu")

                fg.Item(i, 1) = Get_Ca_TheoTinChi(CInt(fg.Item(i, "Ca")))

                fg.Item(i, 2) = fg.Item(i, "tiet")

            Next

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Colours the data cells by content: DBNull cells get Normal_Style, text ending in a line feed
    ''' gets ThucHanh_Style, and any other text gets LyThuyet_Style.
    ''' </summary>
    Private Sub Set_Style(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        For r As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
            ' With 3 fixed columns, the scan starts at column 5 and runs to the last week column.
            For c As Integer = fg.Cols.Fixed + 2 To fg.Cols.Count - 1
                If fg.Item(r, c) Is DBNull.Value Then
                    fg.SetCellStyle(r, c, fg.Styles("Normal_Style"))
                Else
                    Dim str As String = fg.Item(r, c).ToString()
                    If str(str.Length - 1) = Chr(10) Then
                        fg.SetCellStyle(r, c, fg.Styles("ThucHanh_Style"))
                    Else
                        fg.SetCellStyle(r, c, fg.Styles("LyThuyet_Style"))
                    End If
                End If
            Next c
        Next r
    End Sub

    ''' <summary>
    ''' Adds the named cell styles to the grid. Set_Style picks three of them by name, so renaming
    ''' one here needs the same change there.
    ''' </summary>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim fnNormal As New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point)
        ' ----------------------------------------------------------------------------------------------------
        Dim csHoc As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Hoc_Style")
        With csHoc
            .BackColor = Color.Gray
            .Border.Color = Color.Gray
            .ForeColor = Color.Red
            .Font = fnNormal
            .TextAlign = TextAlignEnum.CenterCenter
        End With
        ' ---------------------------------------------------------------------------------------------------
        Dim csFree As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Free_Style")
        With csFree
            .BackColor = Color.LemonChiffon
        End With
        ' ----------------------------------------------------------------------------------------------------
        Dim csNormal As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Normal_Style")
        With csNormal
            .BackColor = Color.Azure
            .ForeColor = Color.Black
            .Font = fnNormal
            .TextAlign = TextAlignEnum.CenterCenter
        End With
        ' ----------------------------------------------------------------------------------------------------
        Dim csTong As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Tong_Style")
        With csTong
            .BackColor = Color.Azure
            .ForeColor = Color.Black
            ' fnNormal is replaced by a bold font here, so Tong_Style and every style added after
            ' it use bold Arial 10, while Hoc_Style and Normal_Style stay regular.
            fnNormal = New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point)
            .Font = fnNormal
            .TextAlign = TextAlignEnum.CenterCenter
            .Border.Style = BorderStyleEnum.Flat
            .Border.Color = Color.Azure
        End With
        ' ----------------------------------------------------------------------------------------------------
        Dim csLop As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Lop_Style")
        With csLop
            .BackColor = Color.Peru
            .ForeColor = Color.White
            .Font = fnNormal
            .TextAlign = TextAlignEnum.CenterCenter
            .ImageAlign = ImageAlignEnum.RightBottom
            .Border.Style = BorderStyleEnum.Flat
            .Border.Color = Color.Peru
        End With
        ' **************************************************************************************************************
        Dim csLyThuyet As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("LyThuyet_Style")
        With csLyThuyet
            .BackColor = Color.CornflowerBlue
            .ForeColor = Color.White
            .Font = fnNormal
            .TextAlign = TextAlignEnum.CenterCenter
            .ImageAlign = ImageAlignEnum.RightBottom
            .Border.Style = BorderStyleEnum.Raised
            .Border.Color = Color.Blue
        End With
        Dim csThucHanh As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("ThucHanh_Style")
        With csThucHanh
            .BackColor = Color.Peru
            .ForeColor = Color.White
            .Font = fnNormal
            .TextAlign = TextAlignEnum.CenterCenter
            .ImageAlign = ImageAlignEnum.RightBottom
            .Border.Style = BorderStyleEnum.Raised
            .Border.Color = Color.Blue
        End With
        ' **************************************************************************************************************
        Dim csChon As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Chon_Style")
        With csChon
            .BackColor = Color.Tomato
            .ForeColor = Color.White
            .Font = fnNormal
            .TextAlign = TextAlignEnum.CenterCenter
            .ImageAlign = ImageAlignEnum.RightBottom
            .Border.Style = BorderStyleEnum.Raised
            .Border.Color = Color.Blue
        End With
        Dim csReadOnly As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("ReadOnly_Style")
        With csReadOnly
            .BackColor = Color.Gainsboro
            .ForeColor = Color.Black
            .Font = fnNormal
            .TextAlign = TextAlignEnum.CenterCenter
            .ImageAlign = ImageAlignEnum.RightBottom
            .Border.Style = BorderStyleEnum.Raised
        End With
    End Sub
    ' FORMAT FIX REGION
    Public Shared Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        ' FIX REGION FORMAT
        fg.Styles.Fixed.BackColor = Color.PowderBlue
        ' Gives the fixed header rows and columns a light blue background with centred, regular
        ' Arial 10 text.
        fg.Styles.Fixed.Font = New Font("Arial", 10, FontStyle.Regular)
        fg.Styles.Fixed.TextAlign = TextAlignEnum.CenterCenter
    End Sub

End Class
