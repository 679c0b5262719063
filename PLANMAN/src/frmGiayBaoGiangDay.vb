' Shows a semester's teaching-plan notices for departments in a grid, which the user can narrow
' with combo filters, print as a report or export to Excel. Choosing a semester or school year
' builds a new KeHoachMon_BLL and binds its table's DefaultView to fg. Every filter change then
' rewrites that view's RowFilter and formats the grid again. Printing and export both read the
' bound view, so they only see the rows left by the current filters. The Loader flag blocks
' filtering until Load has filled the combos.
Imports System.Drawing.Drawing2D
Imports C1.Win.C1FlexGrid
Imports ESSUtility
Imports ESS.Bussines

Public Class frmGiayBaoGiangDay

    ''' <summary>
    ''' Replaced on each semester or year selection; the grid is bound to a view of the table held
    ''' by the latest instance.
    ''' </summary>
    Dim mclsKHM As New ESS.Bussines.KeHoachMon_BLL
    ''' <summary>
    ''' Set only after Load finishes, so filter events fired while the combos are being filled do
    ''' not touch fg before a DataView is bound.
    ''' </summary>
    Dim Loader As Boolean = False

    Private Sub frmGiayBaoGiangDay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only the Delete key is handled here; all other keys pass through untouched.
        If e.KeyCode = Keys.Delete Then Call HandleCombo_Delkey(Me)
    End Sub

    Private Sub frmGiayBaoGiangDay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Grid setup runs before LoadComboBox, so the grid is ready before any combo event can
            ' reach it.
            Call Flexgrid_setup(fg)
            Call Format_fix_region(fg)
            Call LoadComboBox()
            Loader = True
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmGiayBaoGiangDay_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' A 90-degree angle makes the gradient run top to bottom, from gBgColor1 to gBgColor2,
        ' over the whole client size; Using disposes the brush after each paint.
        Using b As Brush = New LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
            e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            ' Semesters are numbered from the combo index plus one, so index 0 loads semester 1.
            ' The year is passed as the combo's display text, not its ID_kh value.
            LoadGiaoBaoKeHoachGiangDay(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text)
            ' The globals are set only after the load succeeds; if it throws, control jumps to
            ' Catch and they keep their old values.
            getGlobalHocKy = cmbHoc_ky.SelectedIndex + 1
            getGlobalNamHoc = cmbNam_hoc.Text
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_bm.SelectedIndexChanged, cmbID_he.SelectedIndexChanged, cmbID_khoa.SelectedIndexChanged, cmbKhoa_hoc.SelectedIndexChanged, cmbCa_hoc.SelectedIndexChanged
        Try
            If Loader = True Then
                Dim dv As DataView = fg.DataSource
                ' Starting with "1=1" lets each active filter be appended with " AND ..." without
                ' checking whether it is the first one. Example: He 2, no Khoa_hoc and Ca_hoc
                ' index 1 give "1=1 AND ID_he=2 AND Ca_hoc=1".
                Dim strFilter As String = "1=1"
                ' A SelectedValue of 0 or less means "all", so that combo adds no clause.
                If cmbID_he.SelectedValue > 0 Then strFilter &= " AND ID_he=" + cmbID_he.SelectedValue.ToString
                If cmbID_khoa.SelectedValue > 0 Then strFilter &= " AND ID_khoa=" + cmbID_khoa.SelectedValue.ToString
                If cmbKhoa_hoc.SelectedValue > 0 Then strFilter &= " AND Khoa_hoc=" + cmbKhoa_hoc.SelectedValue.ToString
                ' Ca_hoc filters on the selected index, not on a value, and index 0 is a real
                ' filter (Ca_hoc=0). Only an unselected combo (-1) leaves shifts unfiltered.
                If cmbCa_hoc.SelectedIndex >= 0 Then strFilter &= " AND Ca_hoc=" + cmbCa_hoc.SelectedIndex.ToString
                If cmbID_bm.SelectedValue > 0 Then strFilter &= " AND ID_bm=" + cmbID_bm.SelectedValue.ToString
                ' Setting RowFilter updates the bound grid at once, and the print and export paths
                ' read the same view.
                dv.RowFilter = strFilter
                ' The grid is formatted again after each filter change, so the custom headers and
                ' widths are reapplied.
                Call FormatFlexGridGiayBao()
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' InGiayBaoGiangDayBoMon catches its own exceptions, so this line returns normally and
            ' the cursor is reset.
            Call InGiayBaoGiangDayBoMon()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExportExcel.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Excel_Export catches its own errors and resets the cursor itself.
            Call Excel_Export()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#Region "Function hàm"

    Private Sub LoadGiaoBaoKeHoachGiangDay(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)
        ' Each call builds a new business object, so results always reflect the chosen semester
        ' and year.
        mclsKHM = New ESS.Bussines.KeHoachMon_BLL(Hoc_ky, Nam_hoc, "0")
        ' This binds a new DefaultView with no RowFilter, so the combo filters are applied to it
        ' again.
        fg.DataSource = mclsKHM.GiayBaoKeHoachGiangDayBoMon.DefaultView
        ' Formatting needs the bound columns such as Ten_mon and ID_he to exist, so it must come
        ' after the DataSource is set.
        Call FormatFlexGridGiayBao()
        ' The filter handler is called directly so the current combo selections apply to the newly
        ' loaded rows.
        Call cmbID_he_SelectedIndexChanged(Nothing, EventArgs.Empty)
    End Sub

    Private Sub LoadComboBox()
        Try
            Dim mclsDM As New DanhMuc_Bussines
            Dim mclsLop As New Lop_BLL
            Dim mclsKHL As New KeHoachLop_BLL
            Dim dt As New DataTable
            dt = mclsKHL.Load_KeHoachNam_List
            ' Years show Nam_hoc as text and keep ID_kh as value; the load code uses the text.
            Call FillCombo(cmbNam_hoc, dt, "ID_kh", "Nam_hoc")
            dt = mclsLop.He_dao_tao
            ' The remaining combos use FillCombo's default columns; their values become the
            ' numeric filters in the filter handler.
            Call FillCombo(cmbID_he, dt)
            dt = mclsLop.Khoa
            Call FillCombo(cmbID_khoa, dt)
            dt = Khoa_hocs()
            Call FillCombo(cmbKhoa_hoc, dt)
            dt = mclsDM.DanhMuc_Load("dmBoMon", "ID_bm", "Bo_mon")
            Call FillCombo(cmbID_bm, dt)
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Excel_Export()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' With no plan loaded yet, there is nothing to export, so the user is told to open a
            ' plan first.
            If fg.DataSource IsNot Nothing Then
                Dim mExport As New ExportCommon
                Dim mstrExcelName As String = ""
                ' The export is taken from the grid itself, so hidden columns and the custom
                ' header rows come from the grid's current state.
                mExport.ExportFromC1flexgridToExcel(fg, Nothing, 1, 1, False, "Arial", 8)
            Else
                Call Thongbao("Bạn phải mở kế hoạch trước khi xuất ra Excel", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub InGiayBaoGiangDayBoMon()
        Try
            Dim objForm As New frmReportView
            ' The report gets only the view's filtered rows, so the combo filters narrow the
            ' printed rows.
            Dim mdt As DataTable = CType(fg.DataSource, DataView).ToTable()
            ' The semester number uses the same index-plus-one rule as the loader, e.g. index 1
            ' gives "HỌC KỲ 2".
            Dim mstrTitle As String = "GIẤY BÁO KẾ HOẠCH GIẢNG DẠY HỌC KỲ " + (cmbHoc_ky.SelectedIndex + 1).ToString + " NĂM HỌC " + cmbNam_hoc.Text
            Dim mstrBanGiuHong As String
            ' With no department selected, a dotted line leaves room to write the department name
            ' by hand on the printed notice.
            If cmbID_bm.SelectedIndex >= 0 Then
                mstrBanGiuHong = "Kính gửi bộ môn : " + cmbID_bm.Text
            Else
                mstrBanGiuHong = "Kính gửi bộ môn : ............................................."
            End If

            ' The report key selects the department notice layout; the title and addressee line
            ' are passed as its first two text values.
            objForm.ShowDialog("GIAY_BAO_KE_HOACH_BO_MON", mdt, mstrTitle, mstrBanGiuHong, "", Nothing, "", Nothing, "", Nothing, Nothing)
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Set_Cell(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal row As Integer, ByVal col As Integer, ByVal loai As Integer)
        ' Values other than 0, 1 and 2 leave the cell style unchanged. The named styles must
        ' already exist in fg.Styles.
        Select Case loai
            Case 0 : fg.SetCellStyle(row, col, fg.Styles("Normal_Style"))
            Case 1 : fg.SetCellStyle(row, col, fg.Styles("LyThuyet_Style"))
            Case 2 : fg.SetCellStyle(row, col, fg.Styles("Chon_Style"))
        End Select
    End Sub
#End Region

#Region "Format FlexGrid"

    Private Sub FormatFlexGridGiayBao()
        Try
            With fg
                ' FixedOnly limits merging to fixed cells, so equal data values in the body are
                ' never merged.
                fg.AllowMerging = AllowMergingEnum.FixedOnly
                .Rows.Fixed = 3
                ' Three fixed rows: row 0 gets zero height to hide the bound column captions, and
                ' rows 1 and 2 form a two-level header.
                .Rows(0).Height = 0
                .Rows(1).Height = 20
                .Rows(2).Height = 40
                .Rows.DefaultSize = 25
                .Rows(1).AllowMerging = True
                .Rows(2).AllowMerging = True
                ' Columns without sub-columns allow merging, so their caption fills both header
                ' rows at once (vertical merge).
                .Cols("Ten_mon").AllowMerging = True
                .Cols("Ten_lop").AllowMerging = True
                .Cols("So_sv").AllowMerging = True
                .Cols("So_tiet").AllowMerging = True
                .Cols("Phu_dao").AllowMerging = True
                .Cols("Thi_quy_doi").AllowMerging = True
                .Cols("Tong_so_tiet_quy_doi").AllowMerging = True
                .Cols("Thoi_gian").AllowMerging = True
                .Cols("Thuc_tap").AllowMerging = True

                .Cols.Fixed = 1
                .AllowResizing = AllowResizingEnum.Columns
                .Cols(0).Width = 25
                ' The filter key columns get zero width, which hides them while keeping them in
                ' the view so RowFilter can still use them.
                .Cols("ID_he").Width = 0
                .Cols("ID_khoa").Width = 0
                .Cols("Khoa_hoc").Width = 0
                .Cols("ID_bm").Width = 0
                .Cols("Ca_hoc").Width = 0
                .Cols("Ten_mon").Width = 200
                .Cols("Ten_lop").Width = 80
                .Cols("So_sv").Width = 40
                .Cols("So_tiet").Width = 40
                .Cols("LT").Width = 40
                .Cols("LT_quy_doi").Width = 40
                .Cols("TH").Width = 40
                .Cols("So_top").Width = 50
                .Cols("TH_quy_doi").Width = 40
                .Cols("BT").Width = 40
                .Cols("BT_quy_doi").Width = 40
                .Cols("BTL").Width = 40
                .Cols("BTL_quy_doi").Width = 40
                .Cols("Phu_dao").Width = 40
                .Cols("Thi_quy_doi").Width = 45
                .Cols("Tong_so_tiet_quy_doi").Width = 60
                .Cols("Thoi_gian").Width = 120
                .Cols("Thuc_tap").Width = 35
                ' The header ranges use fixed column numbers, so they depend on the source table's
                ' column order. A change in that order moves captions onto the wrong columns.
                Dim rng As CellRange = .GetCellRange(1, 5, 2, 5)
                rng.Data = "Tên học phần"
                Dim rng1 As CellRange = .GetCellRange(1, 6, 2, 6)
                rng1.Data = "Tên lớp"
                Dim rng2 As CellRange = .GetCellRange(1, 7, 2, 7)
                rng2.Data = "Số sv"
                Dim rng3 As CellRange = .GetCellRange(1, 8, 2, 8)
                rng3.Data = "Số tiết"
                ' Setting Data on a range writes the same text into each cell, and row 1's merging
                ' turns equal neighbours into one group caption. Here "Lý thuyết" spans columns 9
                ' and 10, with sub-captions in row 2.
                Dim rng4 As CellRange = .GetCellRange(1, 9, 1, 10)
                rng4.Data = "Lý thuyết"
                Dim rng4a As CellRange = .GetCellRange(2, 9, 2, 9)
                rng4a.Data = "Thực tế"
                Dim rng4b As CellRange = .GetCellRange(2, 10, 2, 10)
                rng4b.Data = "Quy đổi"
                Dim rng5 As CellRange = .GetCellRange(1, 11, 1, 13)
                rng5.Data = "TN - TH(t)"
                Dim rng5a As CellRange = .GetCellRange(2, 11, 2, 11)
                rng5a.Data = "Số tiết"
                Dim rng5b As CellRange = .GetCellRange(2, 12, 2, 12)
                rng5b.Data = "Số nhóm"
                Dim rng5c As CellRange = .GetCellRange(2, 13, 2, 13)
                rng5c.Data = "Quy đổi"
                Dim rng6 As CellRange = .GetCellRange(1, 14, 1, 15)
                rng6.Data = "TL/BT"
                Dim rng6a As CellRange = .GetCellRange(2, 14, 2, 14)
                rng6a.Data = "Thực tế"
                Dim rng6b As CellRange = .GetCellRange(2, 15, 2, 15)
                rng6b.Data = "Quy đổi"
                Dim rng7 As CellRange = .GetCellRange(1, 16, 1, 17)
                rng7.Data = "BTL-TKDA"
                Dim rng7a As CellRange = .GetCellRange(2, 16, 2, 16)
                rng7a.Data = "Thực tế"
                Dim rng7b As CellRange = .GetCellRange(2, 17, 2, 17)
                rng7b.Data = "Quy đổi"
                Dim mcell As CellRange = .GetCellRange(1, 18, 2, 18)
                mcell.Data = "Phù đạo"
                Dim mcell1 As CellRange = .GetCellRange(1, 19, 2, 19)
                mcell1.Data = "Thi / K.Tra(t)"
                Dim mcell2 As CellRange = .GetCellRange(1, 20, 2, 20)
                mcell2.Data = "Tổng số tiết (quy chuẩn)"
                Dim mcell3 As CellRange = .GetCellRange(1, 21, 2, 21)
                mcell3.Data = "Thời gian thực hiện"
                Dim mcell4 As CellRange = .GetCellRange(1, 22, 2, 22)
                mcell4.Data = "TTSX"

                ' Columns 6 to 22 are centred; column 5, which holds the course-name header, keeps
                ' its default alignment.
                For i = 6 To 22
                    .Cols(i).TextAlign = TextAlignEnum.CenterCenter
                Next
            End With
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

#End Region
End Class
