' Shows a timetable report in a C1FlexGrid and lets the user export it to Excel. On load the grid
' is prepared first, then the DataTable from _plan.Baocao_TKB_giaovien(Nothing) goes to
' show_giaovien. show_giaovien binds the table, builds three header rows, and then calls
' Set_WidHei, Set_Style and Allow_merge, which all rely on the bound rows already being present.
' Any error during loading or export is shown through Thongbao rather than thrown.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting

Public Class lorlaVia_XemThoiKhoaBieuGiaoVien

    Private _plan As ESS.Bussines.Scheduling_TC_Bussines
    Public Changed As Boolean = False

    Public Sub New(ByRef plan As ESS.Bussines.Scheduling_TC_Bussines)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        _plan = plan
    End Sub

    Private Sub lorlaVia_Lich_gv_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Try
            ' The grid is set up and formatted before the data is bound, so show_giaovien can rely
            ' on that state.
            Flexgrid_setup(fgGiaoVien)
            Format_fix_region(fgGiaoVien)
            show_giaovien(_plan.Baocao_TKB_giaovien(Nothing))
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub lorlaVia_Lich_gv_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim b As Drawing.Brush

        b = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0!)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub

    ''' <summary>
    ''' Table column j (from 2 on) maps to grid column Cols.Fixed + j, and table row r maps to grid
    ''' row r + 3. A name such as "3.1" puts Get_Thu(3) in header row 0, Get_Ca(1) in row 1 and the
    ''' number 2 in row 2.
    ''' </summary>
    Private Sub show_giaovien(ByVal dt As DataTable)
        Dim i, j As Integer
        fgGiaoVien.Rows.Fixed = 3
        fgGiaoVien.Cols.Fixed = 1

        fgGiaoVien.DataSource = dt
        ' These two columns are hidden because the name is copied into fixed column 0 instead.
        fgGiaoVien.Cols("STT").Visible = False
        fgGiaoVien.Cols("Ten_giaovien").Visible = False
        For i = fgGiaoVien.Rows.Fixed To fgGiaoVien.Rows.Count - 1
            fgGiaoVien(i, 0) = dt.Rows(i - fgGiaoVien.Rows.Fixed).Item("Ten_giaovien").ToString
        Next
        For j = 2 To dt.Columns.Count - 1
            ' A column name without two integer parts separated by a dot makes CInt or the index
            ' throw, and the exception reaches the Load handler.
            Dim _strs0() As String = dt.Columns(j).ColumnName.Split("."c)
            fgGiaoVien(0, fgGiaoVien.Cols.Fixed + j) = Get_Thu(CInt(_strs0(0)))
            fgGiaoVien(1, fgGiaoVien.Cols.Fixed + j) = Get_Ca(CInt(_strs0(1)))
            fgGiaoVien(2, fgGiaoVien.Cols.Fixed + j) = CInt(_strs0(1)) + 1
        Next
        ' The same text goes into all three header rows so that merging joins them into one cell.
        fgGiaoVien(0, 0) = "Giáo viên"
        fgGiaoVien(1, 0) = "Giáo viên"
        fgGiaoVien(2, 0) = "Giáo viên"

        Set_WidHei(fgGiaoVien)
        Set_Style(fgGiaoVien)
        Allow_merge(fgGiaoVien)

    End Sub
    ''' <summary>
    ''' Starts at Cols.Fixed + 2 to skip the grid columns bound to the first two table columns. The
    ''' last character of each cell picks its style. An empty, non-null string makes Chars(-1)
    ''' throw.
    ''' </summary>
    Private Sub Set_Style(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim i, j As Integer
        For i = fg.Rows.Fixed To fg.Rows.Count - 1
            For j = fg.Cols.Fixed + 2 To fg.Cols.Count - 1
                If fg(i, j) Is DBNull.Value Then
                    fg.SetCellStyle(i, j, fg.Styles.Item("Normal_Style"))
                Else
                    Dim str As String = fg(i, j).ToString
                    If str.Chars(str.Length - 1) = vbCr Then
                        ' The trailing carriage return is only a marker, so it is removed before
                        ' the cell is displayed.
                        fg(i, j) = str.TrimEnd(Chr(13))
                        fg.SetCellStyle(i, j, fg.Styles.Item("ReadOnly_Style"))
                        fg.SetCellImage(i, j, picLock.Image)
                    Else
                        If str.Chars(str.Length - 1) = Chr(10) Then ' la thuc hanh
                            fg.SetCellStyle(i, j, fg.Styles.Item("ThucHanh_Style"))
                        Else
                            fg.SetCellStyle(i, j, fg.Styles.Item("LyThuyet_Style"))
                        End If
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Data rows get a fixed height and columns a fixed width, with column 0 widened for the names.
    ''' Any exception here is swallowed.
    ''' </summary>
    Private Sub Set_WidHei(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            Dim wid As Integer = 25
            Dim hei As Integer = 40
            Dim i, j As Integer
            For i = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Rows(i).Height = hei
            Next
            For j = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(j).Width = wid
            Next
            fg.Cols(0).Width = 120
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Merging is allowed on the first two columns and on every row, so adjacent cells with equal
    ''' text, such as the headers, combine.
    ''' </summary>
    Private Sub Allow_merge(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Cols(0).AllowMerging = True
        fg.Cols(1).AllowMerging = True
        Dim i As Integer
        For i = 0 To fgGiaoVien.Rows.Count - 1
            fg.Rows(i).AllowMerging = True
        Next
        fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Rows(1).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Rows(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        ' The cursor is reset after the Try block, so it returns to default even when the export
        ' fails.
        Me.Cursor = Cursors.WaitCursor
        Try
            ' A null DataSource means no report has been loaded yet.
            If fgGiaoVien.DataSource IsNot Nothing Then

                Dim _export As New ESSUtility.ExportCommon
                Dim _fontName As String = ""

                _export.ExportFromC1flexgridToExcel(fgGiaoVien, Nothing _
                                                     , 1 _
                                                     , 1 _
                                                     , False, "Arial", 8 _
                                                    )
            Else
                Thongbao("Bạn phải mở kế hoạch trước khi xuất ra Excel", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

End Class
