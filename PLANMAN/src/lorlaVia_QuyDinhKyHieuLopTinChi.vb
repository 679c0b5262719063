' Lets the user build the naming formula for credit classes as an ordered list of components. A
' fixed in-memory catalog is shown in one grid, and the stored list from
' PLAN_QuyDinhKyHieuLopTinChi_TC is shown in the other. Dragging a catalog row onto the list and
' deleting a list row both write to the database at once and then reload. The up and down buttons
' only change STT in memory until Save writes each row's position back. After every change
' GenCongThuc rebuilds the formula text from the list. Because the list grid is sorted by STT, STT
' decides both the display order and the formula order.
Imports DevExpress.Data

Public Class lorlaVia_QuyDinhKyHieuLopTinChi

    ''' <summary>
    ''' Tag starts as False and becomes True only after a successful save, so code holding the form
    ''' can tell whether the order was stored.
    ''' </summary>
    Private Sub lorlaVia_QuyDinhKyHieuLopTinChi_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Load()
        GenCongThuc()
        ' The list is sorted by STT and header sorting is turned off, so the user cannot reorder
        ' it by clicking a column; only the up and down buttons change the order.
        grvDanhSach.Columns("STT").SortOrder = ColumnSortOrder.Ascending
        grvDanhSach.OptionsCustomization.AllowSort = False
        Me.Tag = False
    End Sub

    ''' <summary>
    ''' Rebuilds the catalog from scratch and requeries the list, replacing both data sources, so
    ''' any unsaved up or down moves in the list are discarded.
    ''' </summary>
    Private Sub Load()
        Try
            Dim dtDanhMuc As New DataTable
            dtDanhMuc.TableName = "DmThanhPhan"
            mdlCommon.Add(dtDanhMuc, "Thanh_phan", Nothing, "", -1)
            mdlCommon.Add(dtDanhMuc, "Ten_thanh_phan", Nothing, "", -1)
            mdlCommon.Add(dtDanhMuc, "Mo_ta", Nothing, "", -1)
            mdlCommon.Add(dtDanhMuc, "STT", Nothing, "", -1)
            ' Every catalog row carries STT 0, and that value is copied into the database when the
            ' row is dropped onto the list.
            dtDanhMuc.Rows.Add(New Object() {"Ky_hieu", "Ký hiệu", "Ký hiệu của môn học", 0})
            dtDanhMuc.Rows.Add(New Object() {"Khoa_hoc", "Khóa học", "Khóa học của lớp hành chính", 0})
            dtDanhMuc.Rows.Add(New Object() {"Khoa_hoc2", "Khóa học (2 chữ số cuối)", "Khóa học (2 chữ số cuối)", 0})
            dtDanhMuc.Rows.Add(New Object() {"Hoc_ky", "Học kỳ", "Học kỳ", 0})
            dtDanhMuc.Rows.Add(New Object() {"Hoc_ky2", "Học kỳ (format 2 chữ số)", "Học kỳ (format 2 chữ số)", 0})
            dtDanhMuc.Rows.Add(New Object() {"Nam_hoc", "Năm học", "Năm học", 0})
            dtDanhMuc.Rows.Add(New Object() {"Nam_hoc2", "Năm học (2 chữ số cuối)", "Năm học (2 chữ số cuối)", 0})
            dtDanhMuc.Rows.Add(New Object() {"So_tt", "Số thứ môn đã mở", "Số thứ tự của môn tín chỉ trong cùng môn tín chỉ", 0})
            dtDanhMuc.Rows.Add(New Object() {"Gach_duoi", "_", "Dấu gạch chân", 0})
            dtDanhMuc.Rows.Add(New Object() {"Gach_ngang", "-", "Dấu gạch ngang", 0})
            dtDanhMuc.Rows.Add(New Object() {"Dau_cach", " ", "Dấu cách", 0})
            dtDanhMuc.Rows.Add(New Object() {"Dau_ngoac_tron_trai", "(", "Dấu ngoặc tròn trái", 0})
            dtDanhMuc.Rows.Add(New Object() {"Dau_ngoac_tron_phải", ")", "Dấu ngoặc tròn phải", 0})
            dtDanhMuc.Rows.Add(New Object() {"Dau_ngoac_vuong_trai", "[", "Dấu ngoặc vuông trái", 0})
            dtDanhMuc.Rows.Add(New Object() {"Dau_ngoac_vuong_phai", "]", "Dấu ngoặc vuông phải", 0})
            dtDanhMuc.Rows.Add(New Object() {"Dau_gach_cheo_trai", "/", "Dấu chéo trái", 0})
            ' VB string literals have no escapes, so this text is one backslash character.
            dtDanhMuc.Rows.Add(New Object() {"Dau_gach_cheo_phải", "\", "Dấu chéo phải", 0})

            grcDanhMuc.DataSource = dtDanhMuc

            Dim dtDanhSach As DataTable = ESSConnect.Connect.SelectTable("SELECT * FROM PLAN_QuyDinhKyHieuLopTinChi_TC ORDER BY STT", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            dtDanhSach.TableName = "DmThanhPhanChon"
            grcDanhSach.DataSource = dtDanhSach

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Joins the display names of the list rows in grid order. For example, the rows Ky_hieu,
    ''' Gach_duoi and Khoa_hoc give "Ký hiệu_Khóa học". An empty list gives an empty text, and any
    ''' error leaves the previous text in place.
    ''' </summary>
    Private Sub GenCongThuc()
        Try
            Dim strCongThuc As String = ""

            With grvDanhSach
                For nRow As Integer = 0 To .RowCount - 1
                    strCongThuc &= .GetDataRow(nRow)("Ten_thanh_phan").ToString
                Next
            End With

            txtCongThuc.Text = strCongThuc
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets STT to 0..n-1 in the current display order. The rows are collected first, so that a
    ''' re-sort caused by writing STT cannot change which row a handle points to in the middle of
    ''' the loop.
    ''' </summary>
    Private Sub DanhLaiSTT()
        With grvDanhSach
            Dim rows As New List(Of DataRow)
            For nRow As Integer = 0 To .DataRowCount - 1
                rows.Add(.GetDataRow(nRow))
            Next
            For nRow As Integer = 0 To rows.Count - 1
                rows(nRow)("STT") = nRow
            Next
        End With
    End Sub

    ''' <summary>
    ''' Holds the row pressed with the left button. MouseMove reads it to start a drag, and it is
    ''' cleared once the drag starts or on the next press.
    ''' </summary>
    Private downHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = Nothing

    Private Sub grvDanhSach_MouseDown(sender As Object, e As MouseEventArgs) Handles grvDanhMuc.MouseDown, grvDanhSach.MouseDown
        Dim View As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        downHitInfo = Nothing

        Dim hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = View.CalcHitInfo(New Point(e.X, e.Y))
        ' If any modifier key is held, the press never arms a drag. Negative row handles, such as
        ' group or new-item rows, are also ignored.
        If ModifierKeys <> Keys.None Then Return
        If e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then
            downHitInfo = hitInfo
        End If
    End Sub

    Private Sub grvDanhSach_MouseMove(sender As Object, e As MouseEventArgs) Handles grvDanhMuc.MouseMove, grvDanhSach.MouseMove
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        If e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            ' The drag starts only when the pointer leaves a box of the system drag size centred
            ' on the press point. With a 4×4 size and a press at (100,50), the box starts at
            ' (98,48), so small jitters do not start a drag.
            Dim dragRect As New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - dragSize.Width / 2), _
                                                    CInt(downHitInfo.HitPoint.Y - dragSize.Height / 2)), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim row As DataRow = view.GetDataRow(downHitInfo.RowHandle)
                ' The DataRow itself is the drag payload, so the drop handler can read its columns
                ' and its owning table.
                view.GridControl.DoDragDrop(row, DragDropEffects.Move)
                downHitInfo = Nothing
                ' Marking the event handled keeps the grid from also treating this move as its own
                ' mouse action.
                DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub

    Private Sub grcDanhSach_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles grcDanhSach.DragDrop, grcDanhMuc.DragDrop
        Try
            If e.Data.GetDataPresent(GetType(DataRow)) Then
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang kiểm tra các điều kiện...")

                Dim grc As DevExpress.XtraGrid.GridControl = TryCast(sender, DevExpress.XtraGrid.GridControl)
                Dim dtReceive As DataTable = TryCast(grc.DataSource, DataTable)
                Dim dtDrop As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
                ' Only drops onto the list grid do anything. Drops onto the catalog grid match no
                ' case and are ignored.
                Select Case grc.Name
                    Case "grcDanhSach"
                        ' Rejects a row that comes from the list's own table, so reordering by
                        ' drag does nothing. Exit Sub still runs the Finally block, which closes
                        ' the wait form. The same component may be added more than once, because
                        ' no check looks for an existing row.
                        If dtDrop Is Nothing OrElse dtReceive Is Nothing OrElse dtDrop.Table Is dtReceive Then Exit Sub
                        ' Single quotes in the two text values are doubled so the N'' literals
                        ' stay intact. The copied STT is the catalog's 0, so the new row sorts
                        ' among the lowest values until it is renumbered and saved.
                        ESSConnect.Connect.Execute(String.Format("INSERT INTO PLAN_QuyDinhKyHieuLopTinChi_TC(Thanh_phan,Ten_thanh_phan,STT) VALUES(N'{0}',N'{1}',{2})", dtDrop("Thanh_phan").ToString().Replace("'", "''"), dtDrop("Ten_thanh_phan").ToString().Replace("'", "''"), dtDrop("STT")))

                        Load()
                        GenCongThuc()

                End Select
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub grcDanhSach_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles grcDanhSach.DragOver, grcDanhMuc.DragOver
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the focused list row by its ID and then reloads from the database. This also drops
    ''' any unsaved reordering.
    ''' </summary>
    Private Sub btnXoa_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnXoa.ButtonClick
        Try
            Dim row As DataRow = grvDanhSach.GetFocusedDataRow
            If IsNothing(row) Then
                Exit Sub
            Else
                ESSConnect.Connect.Execute(String.Format("DELETE PLAN_QuyDinhKyHieuLopTinChi_TC WHERE ID = {0}", row("ID")))
                Load()
                GenCongThuc()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnUp_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnUp.ButtonClick
        Try
            With grvDanhSach
                .GridControl.Focus()
                Dim nCurRow As Integer = .FocusedRowHandle
                ' Handle 0 is the top row and cannot move up. Negative handles also stop here.
                If nCurRow <= 0 Then Exit Sub

                Dim rowCurrent As DataRow = .GetDataRow(nCurRow)
                Dim rowMustChanger As DataRow = .GetDataRow(nCurRow - 1)

                ' Renumbering first makes STT equal each row's position, so swapping works even if
                ' the stored STT values have gaps or ties. For example, moving the row at position
                ' 3 gives it STT 2 and gives the row above it STT 3. RefreshData then re-sorts,
                ' and focus follows the moved row. Errors are swallowed silently.
                DanhLaiSTT()
                rowCurrent("STT") = (nCurRow - 1)
                rowMustChanger("STT") = nCurRow

                .FocusedRowHandle = nCurRow - 1
                .RefreshData()
                GenCongThuc()
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnDown_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnDown.ButtonClick
        Try
            With grvDanhSach
                .GridControl.Focus()
                Dim nCurRow As Integer = .FocusedRowHandle
                ' The last data row cannot move down.
                If nCurRow >= .DataRowCount - 1 Then Exit Sub

                Dim rowCurrent As DataRow = .GetDataRow(nCurRow)
                Dim rowMustChanger As DataRow = .GetDataRow(nCurRow + 1)

                ' Same renumber-then-swap as moving up, in the opposite direction: the current row
                ' gets the next position and the row below takes the current one.
                DanhLaiSTT()
                rowCurrent("STT") = (nCurRow + 1)
                rowMustChanger("STT") = nCurRow

                .FocusedRowHandle = nCurRow + 1
                .RefreshData()
                GenCongThuc()
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stores each row's display index as its STT by ID, using one UPDATE per row. If one UPDATE
    ''' fails, the earlier ones stay applied, the error is shown, and Tag is not set to True.
    ''' </summary>
    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            With grvDanhSach
                For nRow As Integer = 0 To .RowCount - 1
                    ESSConnect.Connect.Execute(String.Format("UPDATE PLAN_QuyDinhKyHieuLopTinChi_TC SET STT = {0} WHERE ID = {1}", nRow, .GetDataRow(nRow)("ID")))
                Next

                Me.Tag = True
                MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End With

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
