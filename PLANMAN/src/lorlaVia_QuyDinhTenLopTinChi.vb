' Lets the user compose a naming formula for credit classes by dragging name components from an
' in-memory catalog grid (grcDanhMuc) into a list grid (grcDanhSach) backed by the table
' PLAN_QuyDinhTenLopTinChi_TC. Both grids share the MouseDown, MouseMove, DragOver and DragDrop
' handlers. A press on a row records downHitInfo, moving past the drag box starts a drag of that
' DataRow, and a drop on the list inserts the row into the database and reloads. The STT column
' holds the order: Up and Down change it in memory, and Lưu writes it back. After every change,
' GenCongThuc rebuilds the formula text from the list's rows in display order.
Imports System
Imports System.Linq
Imports System.Windows.Forms
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraSplashScreen
Imports ESS.Objects

Public Class lorlaVia_QuyDinhTenLopTinChi
    ''' <summary>
    ''' Holds the hit information from the last left-button press on a data row of either grid, or
    ''' Nothing when no drag may start. MouseMove reads it and clears it once a drag begins.
    ''' </summary>
    Private downHitInfo As GridHitInfo = Nothing

    Private Sub lorlaVia_QuyDinhTenLopTinChi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load dữ liệu
        Load()
        ' Gen Công thức
        GenCongThuc()
        ' Sorting by STT ascending makes the display order follow the STT values that Up and Down
        ' swap. Turning off header sorting keeps row handles equal to the formula order that Lưu
        ' saves.
        grvDanhSach.Columns("STT").SortOrder = ColumnSortOrder.Ascending
        grvDanhSach.OptionsCustomization.AllowSort = False
        ' Tag works as a saved flag: it is False here and is set to True only after Lưu has
        ' written every row.
        Me.Tag = False
    End Sub

    Private Sub Load()
        Try
            ' The catalog is rebuilt in code on each load and every entry has STT 0.
            ' Ten_thanh_phan is the text that goes into the formula, so the punctuation entries
            ' hold the symbol itself.
            Dim dtThanhPhan = New DataTable()
            dtThanhPhan.TableName = "DmThanhPhan"
            Add(dtThanhPhan, "Thanh_phan", Nothing, "", -1)
            Add(dtThanhPhan, "Ten_thanh_phan", Nothing, "", -1)
            Add(dtThanhPhan, "Mo_ta", Nothing, "", -1)
            Add(dtThanhPhan, "STT", Nothing, "", -1)
            dtThanhPhan.Rows.Add("Ky_hieu", "Ký hiệu", "Ký hiệu của môn học", 0)
            dtThanhPhan.Rows.Add("Ten_mon", "Tên môn", "Tên môn học", 0)
            dtThanhPhan.Rows.Add("So_hoc_trinh", "Số tín chỉ", "Số tín chỉ môn học", 0)
            dtThanhPhan.Rows.Add("Ten_lop", "Tên lớp", "Tên lớp hành chính", 0)
            dtThanhPhan.Rows.Add("Khoa_hoc", "Khóa học", "Khóa học của lớp hành chính", 0)
            dtThanhPhan.Rows.Add("Khoa_hoc2", "Khóa học (2 chữ số cuối)", "Khóa học (2 chữ số cuối)", 0)
            dtThanhPhan.Rows.Add("Hoc_ky", "Học kỳ", "Học kỳ", 0)
            dtThanhPhan.Rows.Add("Hoc_ky2", "Học kỳ (format 2 chữ số)", "Học kỳ (format 2 chữ số)", 0)
            dtThanhPhan.Rows.Add("Nam_hoc", "Năm học", "Năm học", 0)
            dtThanhPhan.Rows.Add("Nam_hoc2", "Năm học (2 chữ số cuối)", "Năm học (2 chữ số cuối)", 0)
            dtThanhPhan.Rows.Add("So_tt", "Số thứ tự lớp", "Số thứ tự của lớp tín chỉ trong cùng môn tín chỉ", 0)
            dtThanhPhan.Rows.Add("Gach_duoi", "_", "Dấu gạch chân", 0)
            dtThanhPhan.Rows.Add("Gach_ngang", "-", "Dấu gạch ngang", 0)
            dtThanhPhan.Rows.Add("Dau_cach", " ", "Dấu cách", 0)
            dtThanhPhan.Rows.Add("Dau_ngoac_tron_trai", "(", "Dấu ngoặc tròn trái", 0)
            dtThanhPhan.Rows.Add("Dau_ngoac_tron_phải", ")", "Dấu ngoặc tròn phải", 0)
            dtThanhPhan.Rows.Add("Dau_ngoac_vuong_trai", "[", "Dấu ngoặc vuông trái", 0)
            dtThanhPhan.Rows.Add("Dau_ngoac_vuong_phai", "]", "Dấu ngoặc vuông phải", 0)
            dtThanhPhan.Rows.Add("Dau_gach_cheo_trai", "/", "Dấu chéo trái", 0)
            dtThanhPhan.Rows.Add("Dau_gach_cheo_phải", "\", "Dấu chéo phải", 0)
            grcDanhMuc.DataSource = dtThanhPhan
            ' The list is read back sorted by STT so it matches the grid's sort. Load replaces
            ' both data sources, which drops any unsaved Up/Down reordering.
            Dim dt = ESSConnect.Connect.SelectTable("SELECT * FROM PLAN_QuyDinhTenLopTinChi_TC ORDER BY STT", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            dt.TableName = "DmThanhPhanChon"
            grcDanhSach.DataSource = dt
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub GenCongThuc()
        Try
            Dim ketqua As String = ""
            With grvDanhSach
                ' Walks the list in view order, which is STT order, so the formula follows the
                ' grid. For example, rows Ký hiệu, _, Số thứ tự lớp give "Ký hiệu_Số thứ tự lớp".
                ' Any error is ignored and the previous text stays.
                For i As Integer = 0 To .RowCount - 1
                    ketqua = ketqua & .GetDataRow(i)("Ten_thanh_phan").ToString()
                Next
            End With
            Me.txtCongThuc.Text = ketqua
        Catch ex As Exception

        End Try
    End Sub

    Private Sub grvDanhSach_MouseDown(sender As Object, e As MouseEventArgs) Handles grvDanhSach.MouseDown, grvDanhMuc.MouseDown
        Dim view As GridView = TryCast(sender, GridView)
        downHitInfo = Nothing

        Dim hitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
        ' A held modifier key makes this value non-zero, which counts as True, so Ctrl- or
        ' Shift-clicks never arm a drag.
        If Control.ModifierKeys Then Return
        ' Only left presses on real data rows (non-negative handles) arm a drag. Hits on headers
        ' or empty space do not.
        If e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then
            downHitInfo = hitInfo
        End If
    End Sub

    Private Sub grvDanhSach_MouseMove(sender As Object, e As MouseEventArgs) Handles grvDanhSach.MouseMove, grvDanhMuc.MouseMove
        Dim view As GridView = TryCast(sender, GridView)
        If e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize

            ' The box has the system drag size, centred on the press point. If DragSize were 4x4
            ' and the press at (100,50), the box would span x 98–101 and y 48–51, so moving to
            ' (103,50) leaves it and starts the drag.
            Dim dragRect As Rectangle = New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - dragSize.Width / 2), CInt(downHitInfo.HitPoint.Y - dragSize.Height / 2)), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim row = view.GetDataRow(downHitInfo.RowHandle)
                ' The DataRow itself is the drag payload, and DragOver and DragDrop accept only
                ' data of that type.
                view.GridControl.DoDragDrop(row, DragDropEffects.Move)
                downHitInfo = Nothing
                ' Marking the mouse event handled keeps the grid from processing this move any
                ' further.
                DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub

    Private Sub grcDanhSach_DragDrop(sender As Object, e As DragEventArgs) Handles grcDanhSach.DragDrop, grcDanhMuc.DragDrop
        Try
            If e.Data.GetDataPresent(GetType(DataRow)) Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang kiểm tra các điều kiện...")
                Dim targetGridControl As GridControl = TryCast(sender, GridControl)
                Dim targetTable As DataTable = TryCast(targetGridControl.DataSource, DataTable)

                Dim sourceRow As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)

                ' Only drops onto the list grid do anything. A drop on the catalog grid falls
                ' through with no effect.
                Select Case targetGridControl.Name
                    Case "grcDanhSach"
                        If sourceRow IsNot Nothing AndAlso targetTable IsNot Nothing Then
                            ' A row dragged within the list belongs to the same table and is
                            ' ignored, so only catalog rows are inserted. The catalog STT of 0 is
                            ' stored, which places the new item among the lowest STT values until
                            ' Lưu renumbers.
                            If sourceRow.Table IsNot targetTable Then
                                ESSConnect.Connect.Execute(String.Format("INSERT INTO PLAN_QuyDinhTenLopTinChi_TC(Thanh_phan,Ten_thanh_phan,STT) VALUES(N'{0}',N'{1}',{2})", sourceRow("Thanh_phan").ToString().Replace("'", "''"), sourceRow("Ten_thanh_phan").ToString().Replace("'", "''"), sourceRow("STT")))
                                ' Reloading picks up the new row's database ID, which Xóa and Lưu
                                ' need.
                                Load()
                                GenCongThuc()
                            End If
                        End If
                End Select
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Closing in Finally removes the wait form whether the insert succeeds or fails.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub grcDanhSach_DragOver(sender As Object, e As DragEventArgs) Handles grcDanhSach.DragOver, grcDanhMuc.DragOver
        ' Both grids show the move cursor for any DataRow payload, even where DragDrop will ignore
        ' it.
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub


    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnXoa_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnXoa.ButtonClick
        Try
            Dim dr As DataRow = grvDanhSach.GetFocusedDataRow()
            If IsNothing(dr) Then Return
            ' Deletes by the row's database ID. The remaining rows keep their STT values, gaps
            ' included, until Lưu renumbers them.
            ESSConnect.Connect.Execute(String.Format("DELETE PLAN_QuyDinhTenLopTinChi_TC WHERE ID = {0}", dr("ID")))
            Load()
            GenCongThuc()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the STT of every list row in memory to its current view index, 0..n-1. A following
    ''' swap of two neighbours then gives unique, consecutive values even if the stored STTs repeat
    ''' or skip.
    ''' </summary>
    Private Sub DanhLaiSTT()
        With grvDanhSach
            Dim rows As New List(Of DataRow)
            For i As Integer = 0 To .DataRowCount - 1
                rows.Add(.GetDataRow(i))
            Next
            For i As Integer = 0 To rows.Count - 1
                rows(i)("STT") = i
            Next
        End With
    End Sub

    Private Sub btnUp_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnUp.ButtonClick
        Try
            With grvDanhSach
                .GridControl.Focus()
                Dim rowHandle As Integer = .FocusedRowHandle
                ' The first row (handle 0) cannot move up. Example: rows A, B, C are stored with
                ' STT 0, 0, 3 and C is focused at handle 2. Renumbering gives 0, 1, 2, then C gets
                ' 1 and B gets 2, so the sorted view shows A, C, B.
                If (rowHandle > 0) Then
                    Dim rowCurrent As DataRow = .GetDataRow(rowHandle)
                    Dim rowUp As DataRow = .GetDataRow(rowHandle - 1)
                    DanhLaiSTT()
                    rowCurrent("STT") = rowHandle - 1
                    rowUp("STT") = rowHandle
                    .FocusedRowHandle = rowHandle - 1
                    ' Refreshing re-sorts by the new STT values. The change stays in memory until
                    ' Lưu.
                    .RefreshData()
                    GenCongThuc()
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnDown_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnDown.ButtonClick
        Try
            With grvDanhSach
                .GridControl.Focus()
                Dim rowHandle As Integer = .FocusedRowHandle
                ' The last row cannot move down. Otherwise this mirrors Up: the focused row gets
                ' handle+1 and the row below it gets handle.
                If (rowHandle < (.DataRowCount - 1)) Then
                    Dim rowCurrent As DataRow = .GetDataRow(rowHandle)
                    Dim rowDown As DataRow = .GetDataRow(rowHandle + 1)
                    DanhLaiSTT()
                    rowCurrent("STT") = rowHandle + 1
                    rowDown("STT") = rowHandle
                    .FocusedRowHandle = rowHandle + 1
                    .RefreshData()
                    GenCongThuc()
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            With grvDanhSach
                ' Writes each row's view index as its STT, one UPDATE per row keyed by ID, so the
                ' saved order is whatever the grid shows. If one update fails, the earlier ones
                ' stay written and Tag is not set.
                For i = 0 To .RowCount - 1
                    ESSConnect.Connect.Execute(String.Format("UPDATE PLAN_QuyDinhTenLopTinChi_TC SET STT = {0} WHERE ID = {1}", i, .GetDataRow(i)("ID")))
                Next
                Me.Tag = True
                MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End With
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
