' Shows one clinical plan as a C1FlexGrid timetable with one row per Bo_mon and Nhom and one
' column per week, and lets the user reload, edit, save and export it. cmdOpen_Click takes mID_kh,
' mHoc_ky and mNam_hoc from a chooser dialog and builds mkhLS for the Ca_hoc selected in
' cmbCa_hoc. HienThiKeHoach then loads the table from mkhLS, FormatFlexgrid builds the headers and
' Set_Style colours the cells. Changing Ca_hoc or finishing the scheduling dialog rebuilds or
' redraws from the same shared fields. Save, plan and export stay disabled until a plan is opened.
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports ESSUtility
Imports ESSConnect
Imports ESS.Bussines
Imports System.Drawing.Drawing2D
Public Class frmLapKeHoachThucTapLamSangList
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Width in pixels of each week column; Hei is the default row height.
    ''' </summary>
    Dim Wid As Integer = 32
    Dim Hei As Integer = 25

    Private mID_kh As Integer = 0
    Private mHoc_ky As Int32 = 0
    Private mNam_hoc As String = ""
    ''' <summary>
    ''' Replaced whenever the plan or Ca_hoc changes, so Save always writes the object that is
    ''' currently shown.
    ''' </summary>
    Private mkhLS As New KeHoachLamSang_BLL()

    Private Sub frmKeHoachLamSang_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Flexgrid_setup(fg)
        Format_fix_region(fg)

        ' Nothing is loaded yet, so the buttons that need mkhLS start disabled.
        SetControlForm(False)
        ' If this changes the index, SelectedIndexChanged runs HienThiKeHoach while the plan
        ' fields are still 0 and "".
        cmbCa_hoc.SelectedIndex = 0
    End Sub
    Private Sub frmKeHoachLamSang_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim oBrush As Brush
        ' An angle of 90 makes the gradient run from top to bottom, gBgColor1 at the top and
        ' gBgColor2 at the bottom.
        oBrush = New LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(oBrush, 0, 0, Me.Width, Me.Height)
        ' A new brush is made on every paint, so it is disposed here to release its GDI resources.
        oBrush.Dispose()
    End Sub
    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        Dim frm As New frmLapKeHoachThucTapLamSangOpen
        frm.ShowDialog()
        If frm.OK Then
            mHoc_ky = frm.Hoc_ky
            mNam_hoc = frm.Nam_hoc
            mID_kh = frm.ID_kh
            ' The plan fields must be set before this line because the constructor takes them
            ' along with the Ca_hoc index.
            mkhLS = New KeHoachLamSang_BLL(mHoc_ky, mNam_hoc, cmbCa_hoc.SelectedIndex)
            HienThiKeHoach()
            SetControlForm(True)
        Else
            ' A cancelled dialog disables the buttons again, even if a plan was open before.
            SetControlForm(False)
        End If
    End Sub
    Private Sub cmbCa_hoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCa_hoc.SelectedIndexChanged
        ' Rebuilding mkhLS drops any unsaved edits held in the previous object.
        mkhLS = New KeHoachLamSang_BLL(mHoc_ky, mNam_hoc, cmbCa_hoc.SelectedIndex)
        HienThiKeHoach()
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            mkhLS.LuuKeHoach()
            Thongbao("Đã lưu xong kế hoạch lâm sàng", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdKeHoach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeHoach.Click
        Try
            Dim frm As New frmLapKeHoachThucTapLamSangXepLop
            Dim r1 As CellRange = fg.Selection
            ' Only the top row and left column of the selection are used. A value that CInt cannot
            ' convert, such as from a header row, throws and is reported by the Catch.
            Dim ID_bm As Integer = CInt(fg(r1.TopRow, "ID_bm"))
            Dim nhom As Integer = CInt(fg(r1.TopRow, "Nhom"))
            Dim Thu As Integer = 0

            ' A week column is named "T.<id>"; its week number (header row 2) is taken. Any other
            ' column leaves Thu at 0.
            Dim arr() As String = Split(fg.Cols(r1.LeftCol).Name, ".")
            If arr.Length >= 2 Then
                Thu = CInt(fg(2, r1.LeftCol))
            End If
            ' The dialog gets the shared mkhLS, so its changes land in the object that cmdSave
            ' later saves.
            frm.ShowDialog(mHoc_ky, mNam_hoc, mkhLS, ID_bm, Thu, nhom, cmbCa_hoc.SelectedIndex)
            If frm.OK Then
                ' The grid is redrawn only when the dialog reports OK.
                HienThiKeHoach()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            Dim oExcel As New ExportCommon
            Dim dTitle As String = ""

            ' The whole grid is exported as it is displayed, in Arial 8.
            oExcel.ExportFromC1flexgridToExcel(fg, Nothing, 1, 1, False, "Arial", 8)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    Private Sub HienThiKeHoach()
        Try
            ' The data comes from mkhLS, so it reflects the current Ca_hoc and any unsaved changes
            ' made there.
            Dim dt As DataTable = mkhLS.Load_KeHoachLamSang(mID_kh, mHoc_ky, mNam_hoc)
            FormatFlexgrid(dt)
            ' Runs after FormatFlexgrid so that it colours the rows just bound.
            Set_Style(fg)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub SetControlForm(ByVal flag As Boolean)
        cmdSave.Enabled = flag
        cmdKeHoach.Enabled = flag
        cmdExcel.Enabled = flag
    End Sub
    Private Sub FormatFlexgrid(ByVal dt As DataTable)
        Try
            ' Binding replaces the grid's rows and columns, so every layout setting below has to
            ' be applied again on each call.
            fg.DataSource = dt.DefaultView
            ' Rows 1–3 are header rows filled below: row 1 holds the month, row 2 the week number
            ' and row 3 the day range. Row 0 is hidden.
            fg.Rows.Fixed = 4
            fg.Cols.Fixed = 2
            fg.Rows.DefaultSize = Hei
            fg.Rows(0).Height = 0
            fg.Rows(1).Height = 20
            fg.Rows(2).Height = 20
            fg.Rows(3).Height = 35
            fg.Rows(1).AllowMerging = True
            fg.AllowResizing = AllowResizingEnum.Columns
            fg.Cols(0).AllowMerging = True
            fg.Cols(0).Width = 150
            fg.Cols(0).TextAlign = TextAlignEnum.LeftCenter

            ''Col_Nhom
            fg.Cols(1).AllowMerging = True
            fg.Cols(1).Width = 40
            fg.Cols(1).TextAlign = TextAlignEnum.CenterCenter

            ' These bound columns are hidden; their values are copied into the two fixed columns
            ' by the loop at the end.
            fg.Cols("ID_bm").Width = 0
            fg.Cols("Bo_mon").Width = 0
            fg.Cols("Nhom").Width = 0

            ' Assigning Data to a range writes the same text into rows 1–3, so merging can show it
            ' as a single header cell.
            Dim rg As CellRange = fg.GetCellRange(1, 0, 3, 0)
            rg.Data = "Tên bộ môn"
            rg.StyleDisplay.WordWrap = True

            Dim rg2 As CellRange = fg.GetCellRange(1, 1, 3, 1)
            rg2.Data = "Nhóm"
            rg2.StyleDisplay.WordWrap = True
            ''Tuần 
            Dim ds As New KeHoachTuan_BLL(mID_kh, 0, 0)
            Dim i As Integer
            For i = 0 To ds.Count - 1
                ' Semester 1 labels weeks numbered 26 or lower, and semester 2 labels weeks above
                ' 26. Any other mHoc_ky labels none. For example, in semester 2, a week numbered
                ' 30 that runs from 3 to 9 February gets "Tháng 2", 30 and "03 09".
                If mHoc_ky = 1 Then
                    If ds.KeHoachTuan(i).Tuan_thu <= 26 Then

                        fg(1, "T." + ds.KeHoachTuan(i).ID_kh_tuan.ToString()) = "Tháng " & ds.KeHoachTuan(i).Tu_ngay.Month
                        ' Row 2 holds the week number that cmdKeHoach_Click reads back as Thu.
                        fg(2, "T." + ds.KeHoachTuan(i).ID_kh_tuan.ToString()) = ds.KeHoachTuan(i).Tuan_thu
                        fg(3, "T." + ds.KeHoachTuan(i).ID_kh_tuan.ToString()) = ds.KeHoachTuan(i).Tu_ngay.Day.ToString.PadLeft(2, "0"c) & " " & ds.KeHoachTuan(i).Den_ngay.Day.ToString.PadLeft(2, "0"c)
                        fg.Cols("T." + ds.KeHoachTuan(i).ID_kh_tuan.ToString()).Width = Wid
                        fg.Cols("T." + ds.KeHoachTuan(i).ID_kh_tuan.ToString()).TextAlign = TextAlignEnum.CenterCenter
                    End If
                ElseIf mHoc_ky = 2 Then
                    If ds.KeHoachTuan(i).Tuan_thu > 26 Then
                        fg(1, "T." + ds.KeHoachTuan(i).ID_kh_tuan.ToString()) = "Tháng " & ds.KeHoachTuan(i).Tu_ngay.Month
                        fg(2, "T." + ds.KeHoachTuan(i).ID_kh_tuan.ToString()) = ds.KeHoachTuan(i).Tuan_thu
                        fg(3, "T." + ds.KeHoachTuan(i).ID_kh_tuan.ToString()) = ds.KeHoachTuan(i).Tu_ngay.Day.ToString.PadLeft(2, "0"c) & " " & ds.KeHoachTuan(i).Den_ngay.Day.ToString.PadLeft(2, "0"c)
                        fg.Cols("T." + ds.KeHoachTuan(i).ID_kh_tuan.ToString()).Width = Wid
                        fg.Cols("T." + ds.KeHoachTuan(i).ID_kh_tuan.ToString()).TextAlign = TextAlignEnum.CenterCenter

                    End If

                End If

            Next
            Dim r As Integer = 0
            ' Fills the fixed columns of each data row from the hidden Bo_mon and Nhom columns, so
            ' equal adjacent names can merge.
            For r = fg.Rows.Fixed To fg.Rows.Count - 1
                fg(r, 0) = fg(r, "Bo_mon")
                fg(r, 1) = fg(r, "Nhom")
                fg.Rows(r).AllowMerging = True
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    Private Sub Set_Style(ByVal fg As C1FlexGrid)
        Try
            Dim Value As String = ""
            Dim KyHieuBLL As New KeHoachKyHieu_BLL
            Dim r As Integer = 0
            Dim c As Integer = 0

            For r = fg.Rows.Fixed To fg.Rows.Count - 1
                ' Only scrollable cells are checked. Every non-empty cell gets ThucHanh_Style,
                ' whatever its text is.
                For c = fg.Cols.Fixed To fg.Cols.Count - 1
                    Value = fg(r, c).ToString
                    If Value <> "" Then
                        fg.SetCellStyle(r, c, fg.Styles("ThucHanh_Style"))
                    End If
                Next
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Adds the named styles that this form and Set_Style refer to. It is Shared so that other
    ''' grids can use the same setup.
    ''' </summary>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1FlexGrid)
        Dim f As New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point)

        ''Tạo Style cho vùng ngày học
        With fg.Styles.Add("Hoc_Style")
            .BackColor = Color.Gray
            .Border.Style = BorderStyleEnum.Dotted
            .Border.Color = Color.Gray
            .ForeColor = Color.Red
            .Font = f
            .TextAlign = TextAlignEnum.CenterCenter
        End With

        ''Tạo style cho vùng không thực hành
        With fg.Styles.Add("Free_Style")
            .Border.Style = BorderStyleEnum.Dotted
            .BackColor = Color.LemonChiffon
        End With

        ''Tạo style cho vùng học bình thường
        With fg.Styles.Add("Normal_Style")
            .BackColor = Color.Azure
            .Border.Style = BorderStyleEnum.Dotted
            .ForeColor = Color.Black
            .Font = f
            .TextAlign = TextAlignEnum.CenterCenter
        End With

        ''Tạo style cho vùng tổng số
        With fg.Styles.Add("Tong_Style")
            .BackColor = Color.LightGray
            .Border.Style = BorderStyleEnum.Dotted
            .ForeColor = Color.Black
            ' f is replaced here, so this style and every style added after it use the bold font.
            f = New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point)
            .Font = f
            .TextAlign = TextAlignEnum.CenterCenter
        End With

        ''Tạo Style cho vùng Lớp 
        With fg.Styles.Add("Lop_Style")
            .BackColor = Color.Gainsboro
            .Border.Style = BorderStyleEnum.Dotted
            .ForeColor = Color.Black
            .Font = f
            .TextAlign = TextAlignEnum.CenterCenter
            .ImageAlign = ImageAlignEnum.RightBottom
            .Border.Color = Color.Peru
        End With

        ''Tạo Style cho vùng Lý thuyết
        With fg.Styles.Add("LyThuyet_Style")
            .BackColor = Color.CornflowerBlue
            .Border.Style = BorderStyleEnum.Dotted
            .ForeColor = Color.White
            .Font = f
            .TextAlign = TextAlignEnum.CenterCenter
            .ImageAlign = ImageAlignEnum.RightBottom
            .Border.Color = Color.Blue
        End With

        ''Tạo Style cho vùng Thực hành
        With fg.Styles.Add("ThucHanh_Style")
            .BackColor = Color.Peru
            .Border.Style = BorderStyleEnum.Dotted
            .ForeColor = Color.White
            .Font = f
            .TextAlign = TextAlignEnum.CenterCenter
            .ImageAlign = ImageAlignEnum.RightBottom
            .Border.Color = Color.Blue
        End With

        ''Tạo Style cho vùng đang chọn
        With fg.Styles.Add("Chon_Style")
            .BackColor = Color.Tomato
            .Border.Style = BorderStyleEnum.Dotted
            .ForeColor = Color.White
            .Font = f
            .TextAlign = TextAlignEnum.CenterCenter
            .ImageAlign = ImageAlignEnum.RightBottom
            .Border.Color = Color.Blue
        End With

        ''Tạo Style cho vùng chỉ đọc
        With fg.Styles.Add("ReadOnly_Style")
            .BackColor = Color.Gainsboro
            .Border.Style = BorderStyleEnum.Dotted
            .ForeColor = Color.Black
            .Font = f
            .TextAlign = TextAlignEnum.CenterCenter
            .ImageAlign = ImageAlignEnum.RightBottom
        End With
    End Sub
    Public Shared Sub Format_fix_region(ByVal fg As C1FlexGrid)
        ' Changes the style of the fixed rows and columns, which covers the four header rows and
        ' the two name columns that FormatFlexgrid sets up.
        fg.Styles.Fixed.BackColor = Color.PowderBlue
        fg.Styles.Fixed.Font = New Font("Arial", 10, FontStyle.Regular)
        fg.Styles.Fixed.TextAlign = TextAlignEnum.CenterCenter
    End Sub

End Class
