' A form that shows a timetable report in a C1FlexGrid with three fixed header rows and three
' fixed key columns. Load picks one of three report calls from the constructor arguments: a single
' Ky_hieu_lop_tc, a DataView (which also fills the combo), or neither. show_lop binds the returned
' table, copies each row's key fields into the fixed columns, and turns the remaining column names
' into header text. It then sizes the grid, styles slot cells by their trailing character and
' enables merging. Later combo changes rerun the same choice, and export sends the grid to Excel.
Imports ESS.Bussines
Imports ESS.Objects
Public Class lorlaVia_XemThoiKhoaBieuLopTinChi
    Private _plan As Scheduling_TC_Bussines
    Private mdvMon As System.Data.DataView = Nothing
    Private mKy_hieu_lop_tc As String = ""
    ''' <summary>
    ''' Stays False until Load finishes, so any SelectedIndexChanged raised while Load fills the
    ''' combo does not trigger a second report load.
    ''' </summary>
    Private loader As Boolean = False
    Public Changed As Boolean = False
    ''' <summary>
    ''' Only stores the arguments; Load decides which report to run, and a non-empty _Ky_hieu_lop_tc
    ''' takes precedence over dv.
    ''' </summary>
    Public Sub New(ByRef plan As Scheduling_TC_Bussines, Optional ByVal dv As DataView = Nothing, Optional _Ky_hieu_lop_tc As String = "")
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _plan = plan
        mdvMon = dv
        mKy_hieu_lop_tc = _Ky_hieu_lop_tc

    End Sub
    Private Sub lorlaVia_Lich_gv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            fonction.Flexgrid_setup(fgLopTinChi)
            fonction.Format_fix_region(fgLopTinChi)
            ' A single class key wins: dv is ignored and the combo is hidden because there is
            ' nothing to filter.
            If mKy_hieu_lop_tc.Length > 0 Then
                show_lop(_plan.Baocao_TKB_Lop_TinChi(mKy_hieu_lop_tc))
                cmbMonTinChi.Visible = False
            Else
                If Not mdvMon Is Nothing Then

                    FillCombo(cmbMonTinChi.ComboBox, mdvMon, "Ky_hieu_lop_tc", "Ten_mon")
                    show_lop(_plan.Baocao_TKB_Lop_TinChi(mdvMon))
                Else
                    show_lop(_plan.Baocao_TKB_Lop_TinChi())
                End If
            End If
            loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub lorlaVia_Lich_gv_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The background gradient is repainted on each Paint, and the brush is disposed straight
        ' after so no GDI handle is held.
        Dim gBr As Brush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(gBr, 0, 0, Me.Width, Me.Height)
        gBr.Dispose()
    End Sub

    Private Sub show_lop(ByVal dt As DataTable)
        ' Three fixed rows hold the three header lines built below; three fixed columns hold the
        ' key, name and class copied from hidden data columns.
        fgLopTinChi.Rows.Fixed = 3
        fgLopTinChi.Cols.Fixed = 3
        fgLopTinChi.DataSource = dt.DefaultView
        fgLopTinChi.Cols("STT").Visible = False
        fgLopTinChi.Cols("Ten_lop_tc").Visible = False
        fgLopTinChi.Cols("Ten_mon").Visible = False
        fgLopTinChi.Cols("Ky_hieu").Visible = False
        ' Grid data rows start after the fixed rows, so grid row i reads view item i - 3; grid row
        ' 3 reads item 0.
        Dim first As Integer = fgLopTinChi.Rows.Fixed
        Dim last As Integer = fgLopTinChi.Rows.Count - 1
        Dim i As Integer
        For i = first To last
            fgLopTinChi(i, 0) = dt.DefaultView.Item(i - fgLopTinChi.Rows.Fixed).Item("Ky_hieu").ToString
            fgLopTinChi(i, 1) = dt.DefaultView.Item(i - fgLopTinChi.Rows.Fixed).Item("Ten_mon").ToString
            fgLopTinChi(i, 2) = dt.DefaultView.Item(i - fgLopTinChi.Rows.Fixed).Item("Ten_lop_tc").ToString
        Next
        ' Table columns 0 to 3 are the hidden descriptive ones, and each later column name is
        ' split on the dot. For example, a column at table index 4 named "2.0" fills grid column 7
        ' with Get_Thu("2"), Get_Ca_TheoTinChi("0") and the number 1. A name without a dot makes
        ' s(1) throw.
        For i = 4 To dt.Columns.Count - 1
            Dim s() As String = dt.Columns(i).ColumnName.Split(".")
            fgLopTinChi(0, fgLopTinChi.Cols.Fixed + i) = Get_Thu(s(0))
            fgLopTinChi(1, fgLopTinChi.Cols.Fixed + i) = Get_Ca_TheoTinChi(s(1))
            fgLopTinChi(2, fgLopTinChi.Cols.Fixed + i) = CInt(s(1)) + 1

        Next
        ' The same text is written in all three header rows so that, with merging enabled in
        ' Allow_merge, they can show as one tall cell.
        fgLopTinChi(0, 0) = "Ký hiệu"
        fgLopTinChi(1, 0) = "Ký hiệu"
        fgLopTinChi(2, 0) = "Ký hiệu"
        'HP
        fgLopTinChi(0, 1) = "Tên học phần"
        fgLopTinChi(1, 1) = "Tên học phần"
        fgLopTinChi(2, 1) = "Tên học phần"

        fgLopTinChi(0, 2) = "Tên Lớp"
        fgLopTinChi(1, 2) = "Tên Lớp"
        fgLopTinChi(2, 2) = "Tên Lớp"
        Set_WidHei(fgLopTinChi)
        Set_Style(fgLopTinChi)
        Allow_merge(fgLopTinChi)
    End Sub
    Private Sub Set_Style(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim irow, icol As Integer
        Dim temp As String
        Dim first As Integer = fg.Rows.Fixed
        Dim last As Integer = fg.Rows.Count - 1
        For irow = first To last
            For icol = fg.Cols.Fixed + 3 - 1 To fg.Cols.Count - 1
                ' Null cells get the normal style. Otherwise the last character picks the style: a
                ' CR marks a locked cell, an LF selects ThucHanh_Style, and anything else selects
                ' LyThuyet_Style. A non-null empty string has no last character and throws.
                If fg(irow, icol) Is DBNull.Value Then
                    fg.SetCellStyle(irow, icol, fg.Styles("Normal_Style"))
                Else
                    temp = fg(irow, icol).ToString
                    If temp(temp.Length - 1) = vbCr Then
                        ' The trailing CR is stripped so the marker is not displayed, and the lock
                        ' image shows it instead.
                        fg(irow, icol) = temp.TrimEnd(Chr(13))
                        fg.SetCellStyle(irow, icol, fg.Styles("ReadOnly_Style"))
                        'them icon
                        fg.SetCellImage(irow, icol, picLock.Image)
                    Else
                        If temp(temp.Length - 1) = Chr(10) Then
                            fg.SetCellStyle(irow, icol, fg.Styles("ThucHanh_Style"))
                        Else
                            fg.SetCellStyle(irow, icol, fg.Styles("LyThuyet_Style"))
                        End If
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Sets every data row to 40 and every slot column to 25, then widens the three fixed columns.
    ''' Any exception is swallowed, so a failure here leaves the sizes partly set.
    ''' </summary>
    Private Sub Set_WidHei(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Try

            Dim wid As Integer = 25
            Dim hei As Integer = 40
            Dim i As Integer
            Dim first As Integer = fg.Rows.Fixed
            Dim last As Integer = fg.Rows.Count - 1
            For i = first To last
                fg.Rows(i).Height = hei
            Next
            For i = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(i).Width = wid
            Next
            fg.Cols(0).Width = 80
            fg.Cols(1).Width = 200
            fg.Cols(2).Width = 120

        Catch ex As Exception

        End Try
    End Sub
    Private Sub Allow_merge(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Cols(0).AllowMerging = True
        fg.Cols(1).AllowMerging = True
        fg.Cols(2).AllowMerging = True

        fg.Cols(3).AllowMerging = True

        Dim i As Integer
        ' The row count is read from fgLopTinChi, which is the grid every caller here passes as
        ' fg.
        For i = 0 To fgLopTinChi.Rows.Count - 1
            fg.Rows(i).AllowMerging = True
        Next
        fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Rows(1).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Rows(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        fg.Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter

        fg.Cols(1).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter

        fg.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter

    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub


    Private Sub cmbMonTinChi_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbMonTinChi.KeyDown
        ' Any key press clears the selection. If that changes the index, SelectedIndexChanged
        ' reloads the report without a single-item filter.
        cmbMonTinChi.ComboBox.SelectedIndex = -1
        cmbMonTinChi.ComboBox.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Repeats Load's precedence. When the combo has text, its SelectedValue is passed to the
    ''' report; otherwise the whole mdvMon is used.
    ''' </summary>
    Private Sub cmbMonTinChi_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbMonTinChi.SelectedIndexChanged
        If Not loader Then Exit Sub
        If mKy_hieu_lop_tc.Length > 0 Then
            show_lop(_plan.Baocao_TKB_Lop_TinChi(mKy_hieu_lop_tc))
            cmbMonTinChi.Visible = False
        Else
            If Not mdvMon Is Nothing Then
                If cmbMonTinChi.ComboBox.Text <> "" Then
                    show_lop(_plan.Baocao_TKB_Lop_TinChi(cmbMonTinChi.ComboBox.SelectedValue))
                Else
                    show_lop(_plan.Baocao_TKB_Lop_TinChi(mdvMon))
                End If
            Else
                show_lop(_plan.Baocao_TKB_Lop_TinChi())
            End If
        End If


    End Sub


    Private Sub cmdExport_Click(sender As System.Object, e As System.EventArgs) Handles cmdExport.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            ' DataSource is still Nothing only if no show_lop call has bound a table yet, for
            ' example when the report call in Load threw.
            If fgLopTinChi.DataSource IsNot Nothing Then
                Dim _export As New ESSUtility.ExportCommon
                _export.ExportFromC1flexgridToExcel(fgLopTinChi, Nothing, 1, 1, False, "Arial", 8)
            Else
                Thongbao("Bạn phải mở kế hoạch trước khi xuất ra Excel", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' Reached after both success and a caught error, so the wait cursor is always restored.
        Me.Cursor = Cursors.Default
    End Sub


End Class
