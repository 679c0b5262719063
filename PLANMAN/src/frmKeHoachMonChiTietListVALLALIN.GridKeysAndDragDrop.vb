' This code prints the detailed subject plan and handles editing in the main plan grid. Digit keys
' edit or schedule the focused cell, and Delete removes the selected period cells. A button
' creates plan rows from each chosen class's curriculum. Teacher and room rows can be dragged onto
' the main grid: MouseDown records the pressed row in the shared downHitInfo field, MouseMove on
' grvGiaoVien or grvPhongHoc starts the drag once the pointer leaves the drag rectangle, and the
' drop handler on grcDanhSach applies the row. Every group in the three views is kept expanded.
Imports ESS
Imports ESS.Bussines
Imports ESS.Objects
Imports ESSUtility
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPivotGrid
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraReports.UI

Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form

#Region "Print"

    ''' <summary>
    ''' Builds the week table and the detailed plan table, adds a Tong_tiet total per row, and
    ''' applies the on-screen lookup filters. It then drops rows without an ID_kh_mon and passes
    ''' everything, with header strings, to rptKeHoachMonChiTiet for preview.
    ''' </summary>
    Private Sub btnIn_Click(sender As Object, e As EventArgs)
        Dim kehoach_tuan As KeHoachTuan_BLL = New KeHoachTuan_BLL()
        Dim dt_tuan As DataTable = kehoach_tuan.Load_KeHoachTuan_List(mID_khs, Tu_tuan, Den_tuan)
        Dim dtKeHoachMon As DataTable = mkhMonCT.Baocao_KehoachMon_Chitiet(mID_khs, mHoc_ky, mNam_hoc, mdsID_lops, Tu_tuan, Den_tuan, False, mID_he, mKhoa_hoc, True)

        ' Tong_tiet is Ly_thuyet plus Thuc_hanh, skipping blank cells. For example, 30 and 15 give
        ' 45, blank and 15 give 15, and both blank leave DBNull.
        If Not dtKeHoachMon.Columns.Contains("Tong_tiet") Then dtKeHoachMon.Columns.Add("Tong_tiet", GetType(Integer))
        For i As Integer = 0 To dtKeHoachMon.Rows.Count - 1
            If Not dtKeHoachMon.Rows(i)("Ly_thuyet").ToString() = "" Then dtKeHoachMon.Rows(i)("Tong_tiet") = dtKeHoachMon.Rows(i)("Ly_thuyet")
            If Not dtKeHoachMon.Rows(i)("Thuc_hanh").ToString() = "" Then
                ' Seeding 0 is needed because adding Thuc_hanh to a DBNull cell would fail when
                ' Ly_thuyet was blank.
                If dtKeHoachMon.Rows(i)("Tong_tiet") Is DBNull.Value Then dtKeHoachMon.Rows(i)("Tong_tiet") = 0
                dtKeHoachMon.Rows(i)("Tong_tiet") += dtKeHoachMon.Rows(i)("Thuc_hanh")
            End If
        Next
        ' Starting with "1=1" lets each condition be appended as " And ...". Only numeric lookup
        ' values add a condition, so an empty lookup leaves that field unfiltered.
        Dim Filter As String = "1=1"
        If IsNumeric(luID_he.EditValue) Then Filter += " And ID_he=" & luID_he.EditValue
        If IsNumeric(luKhoaHoc.EditValue) Then Filter += " And Khoa_hoc=" & luKhoaHoc.EditValue
        If IsNumeric(luID_bm.EditValue) Then Filter += " And ID_bo_mon=" & luID_bm.EditValue

        Dim dv As DataView = dtKeHoachMon.DefaultView
        If dv Is Nothing Then Exit Sub
        dv.RowFilter = Filter
        ' ToTable copies only the rows that pass the filter, so the removal loop and the report
        ' see just the filtered set.
        dtKeHoachMon = dv.ToTable()
        ' dtlophoc is handed to the report with three columns and no rows.
        Dim dtlophoc As DataTable = New DataTable
        dtlophoc.Columns.Add("ID_lop")
        dtlophoc.Columns.Add("ID_kh_tuan")
        dtlophoc.Columns.Add("Sum", GetType(Integer))
        ' The loop walks backwards so that RemoveAt does not shift the indexes still to be
        ' visited.
        For i As Integer = dtKeHoachMon.Rows.Count - 1 To 0 Step -1
            If dtKeHoachMon.Rows(i)("ID_kh_mon").ToString = "" Then
                dtKeHoachMon.Rows.RemoveAt(i)
            End If
        Next

        ' Ten_bo_mon stays empty when no ID_bm value is chosen, so the report then gets no unit
        ' line.
        Dim Hoc_ky_nam_hoc As String = "HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
        Dim Ten_bo_mon As String = ""
        If IsNumeric(luID_bm.EditValue) Then Ten_bo_mon = "ĐƠN VỊ : " & luID_bm.Text
        Dim rpt As New rptKeHoachMonChiTiet(dt_tuan, dtKeHoachMon, Hoc_ky_nam_hoc, Ten_bo_mon, dtlophoc)
        Dim f2 As New ReportPrintTool(rpt, False)
        f2.ShowPreview()
    End Sub

#End Region
    ''' <summary>
    ''' Cancelling every collapse, together with ExpandAllGroups after regrouping, keeps all group
    ''' rows of this view open.
    ''' </summary>
    Private Sub grvDanhSach_GroupRowCollapsing(sender As Object, e As RowAllowEventArgs) Handles grvDanhSach.GroupRowCollapsing
        Try
            e.Allow = False
        Catch ex As Exception
        End Try
    End Sub
    Private Sub grvDanhSach_EndGrouping(sender As Object, e As EventArgs) Handles grvDanhSach.EndGrouping
        Try
            Dim gv As DevExpress.XtraGrid.Views.Grid.GridView = sender
            gv.ExpandAllGroups()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' A typed digit is handled in one of three ways. In a column whose FieldName contains "T." it
    ''' goes to XepKeHoachThuCong. In So_top or So_lop_LT, after confirmation, it is stored for the
    ''' focused row's ID_kh_mon. Only a single key is read, so stored values are 0 to 9, and any
    ''' error is ignored.
    ''' </summary>
    Private Sub grvDanhSach_KeyPress(sender As Object, e As KeyPressEventArgs) Handles grvDanhSach.KeyPress
        Try
            If IsNumeric(e.KeyChar.ToString) Then
                If grvDanhSach.FocusedColumn.FieldName.Contains("T.") Then
                    XepKeHoachThuCong(e.KeyChar.ToString)
                ElseIf grvDanhSach.FocusedColumn.FieldName = "So_top" Then
                    If MessageBox.Show("Xác nhận cập nhật số lớp thực hành", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        ' The database is written first and the grid cell set afterwards, so the
                        ' grid shows the value that was stored.
                        ESSConnect.Connect.Execute("UPDATE PLAN_KehoachMon SET So_top = " & CByte(e.KeyChar.ToString) & " WHERE ID_kh_mon = " & CInt(grvDanhSach.GetFocusedDataRow()("ID_kh_mon")))
                        grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "So_top", CByte(e.KeyChar.ToString))
                    End If
                ElseIf grvDanhSach.FocusedColumn.FieldName = "So_lop_LT" Then
                    If MessageBox.Show("Xác nhận cập nhật số lớp thực hành", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        ESSConnect.Connect.Execute("UPDATE PLAN_KehoachMon SET So_lop_LT = " & CByte(e.KeyChar.ToString) & " WHERE ID_kh_mon = " & CInt(grvDanhSach.GetFocusedDataRow()("ID_kh_mon")))
                        grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "So_lop_LT", CByte(e.KeyChar.ToString))
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' On Delete, each selected cell whose field name has a dot is removed from the plan. The part
    ''' after the first dot is read as Kip_hoc, so field "T.3" gives Kip_hoc 3. Each removal is
    ''' passed, with the grid's own DataTable, to XoaKeHoach_New.
    ''' </summary>
    Private Sub grvDanhSach_KeyDown(sender As Object, e As KeyEventArgs) Handles grvDanhSach.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                If MessageBox.Show("Chắc chắn bạn muốn xóa những kế hoạch được chọn không?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Dim dt As DataTable = DirectCast(grcDanhSach.DataSource, DataTable)
                    Dim selectRows() As Integer = grvDanhSach.GetSelectedRows()
                    For i As Integer = 0 To selectRows.Length - 1
                        Dim arrCol() As GridColumn = grvDanhSach.GetSelectedCells(selectRows(i))
                        Dim ID_kh_mon As Integer = grvDanhSach.GetRowCellValue(selectRows(i), "ID_kh_mon").ToString()
                        For j As Integer = 0 To arrCol.Length - 1
                            Dim strFieldName As String = arrCol(j).FieldName
                            ' Cells in columns without a dot, such as Ten_mon, are skipped.
                            If strFieldName.Split(".").Length > 1 Then
                                Dim Kip_hoc As Integer = strFieldName.Split(".")(1)
                                mkhMonCT.XoaKeHoach_New(dt, ID_kh_mon, Kip_hoc)

                            End If
                        Next
                    Next
                    ' The grid is reformatted once, after all removals have been applied to dt.
                    FormatGridView(dt)

                End If

            End If

        Catch ex As Exception
            ' Any failure in the confirmation or removal steps is shown to the user.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Opens lorlaVia_ChonLops seeded with the focused row's ID_lop, then reads the comma-separated
    ''' class IDs it returns. For each class it derives the curriculum term, filters that class's
    ''' curriculum to it, and inserts a KeHoachMon for each subject not yet planned. Finally it
    ''' rebuilds mkhMonCT and redraws.
    ''' </summary>
    Private Sub btnAutoMonHoc_Click(sender As Object, e As EventArgs) Handles btnAutoMonHoc.Click
        Dim ID_lop As Integer = 0
        Dim k As Integer = 0
        If DialogResult.No = MessageBox.Show("Chọn tự động môn học cho những môn chưa được chọn theo chương trình đào tạo của 1 hoặc nhiều lớp, Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then Return
        Try
            ' With no focused row this read fails and the Catch below reports it.
            Dim ID_lop_Goc As Integer = grvDanhSach.GetFocusedRow()("ID_lop")
            Using f As New lorlaVia_ChonLops(ID_lop_Goc.ToString, mdsID_lops)
            f.ShowDialog()
            ' A true Tag on the dialog means the user confirmed a selection; otherwise nothing is
            ' changed.
            If f.Tag Then
                Dim ID_str_Lops As String = f.ID_lops
                Dim k1 As Integer = 0
                Dim arr_lops() As String = ID_str_Lops.Split(",")
                'ID_lops, Nien-Khoa
                Dim dtLops As DataTable = ESSConnect.Connect.SelectTable("Select ID_lop,Nien_khoa FROM STU_Lop WHERE ID_lop IN (" + String.Join(",", arr_lops.Select(Function(sID As String) CInt(sID).ToString())) + ")", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim kehoach_mon_BLL As KeHoachMon_BLL = New KeHoachMon_BLL(mHoc_ky, mNam_hoc, "0")
                For Each xID_lop As String In arr_lops
                    ID_lop = xID_lop
                    ' The -1 default is used as the Ky_thu filter when no Nien_khoa is found, so
                    ' that class only matches curriculum rows with Ky_thu -1.
                    Dim ky_thu_chuan As Integer = -1
                    Dim Nien_khoa As String = ""
                    If xID_lop > 0 Then Nien_khoa = IIf(dtLops.Select("ID_lop='" & xID_lop & "'").Length > 0, dtLops.Select("ID_lop='" & xID_lop & "'")(0)("Nien_khoa"), "")

                    If Nien_khoa <> "" Then
                        '1,2,3,4,5,6,7,8,9,10 => Khóa 3,4,5,6,7,8,9,10,11
                        'Học kỳ 1 năm học nào đó + (Nien_khoa - Nam_hoc)*2
                        ky_thu_chuan = mHoc_ky + 2 * (Integer.Parse(mNam_hoc.Substring(0, 4)) - Integer.Parse(Nien_khoa.Substring(0, 4)))
                    End If


                    Dim dtChuongTrinh As DataTable = kehoach_mon_BLL.ChuongtrinhDaotaoLop(xID_lop)
                    Dim dv As DataView = dtChuongTrinh.DefaultView
                    dv.RowFilter = "Ky_thu=" & ky_thu_chuan
                    For i As Integer = 0 To dv.Count - 1
                        k = i

                        ' A negative result from Tim_mon_hoc means the subject has no plan row for
                        ' this class. Existing subjects are skipped, so running the button again
                        ' creates no duplicates.
                        Dim ID_kh_mon As Integer = kehoach_mon_BLL.Tim_mon_hoc(dv(i)("ID_mon"), xID_lop)
                        If ID_kh_mon < 0 Then
                            Dim kehoachmon As KeHoachMon = New KeHoachMon
                            kehoachmon.Hoc_ky = mHoc_ky
                            kehoachmon.Nam_hoc = mNam_hoc
                            kehoachmon.ID_lop = xID_lop
                            kehoachmon.ID_mon = dv(i)("ID_mon")
                            Dim Tong_thoigian As Double = 0

                            ' Only numeric curriculum cells are copied; the others keep the
                            ' KeHoachMon defaults.
                            If IsNumeric(dv(i)("Ly_thuyet")) Then kehoachmon.Ly_thuyet = dv(i)("Ly_thuyet")
                            If IsNumeric(dv(i)("Thuc_hanh").ToString) Then kehoachmon.Thuc_hanh = dv(i)("Thuc_hanh")
                            If IsNumeric(dv(i)("Bai_tap").ToString) Then kehoachmon.Bai_tap = dv(i)("Bai_tap")
                            If IsNumeric(dv(i)("Bai_tap_lon").ToString) Then kehoachmon.Bai_tap_lon = dv(i)("Bai_tap_lon")
                            If IsNumeric(dv(i)("Thuc_tap").ToString) Then kehoachmon.Thuc_tap = dv(i)("Thuc_tap")

                            If IsNumeric(dv(i)("So_hoc_trinh").ToString) Then kehoachmon.So_hoc_trinh = dv(i)("So_hoc_trinh")
                            If IsNumeric(dv(i)("So_top").ToString) Then kehoachmon.So_top = dv(i)("So_top")
                            If IsNumeric(dv(i)("STT_mon").ToString) Then kehoachmon.STT_mon = dv(i)("STT_mon")
                            kehoach_mon_BLL.Insert_KeHoachMon(kehoachmon)
                        End If

                    Next
                Next

                Thongbao("Chọn môn học tự động dựa trên chương trình đào tạo thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ' A fresh KehoachMonChiTiet_BLL is created before HienThiKeHoach, so the display
                ' reloads with the rows just inserted.
                mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, "0")
                HienThiKeHoach()
            End If
            End Using

        Catch ex As Exception
            ID_lop = ID_lop
            k = k
            ' Rows inserted before a failure are not undone here; the error is only shown.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    Private Sub grvGiaoVien_GroupRowCollapsing(sender As Object, e As RowAllowEventArgs) Handles grvGiaoVien.GroupRowCollapsing
        Try
            e.Allow = False
        Catch ex As Exception
        End Try
    End Sub
    Private Sub grvPhongHoc_GroupRowCollapsing(sender As Object, e As RowAllowEventArgs) Handles grvPhongHoc.GroupRowCollapsing
        Try
            e.Allow = False
        Catch ex As Exception
        End Try
    End Sub
    Private Sub grvGiaoVien_EndGrouping(sender As Object, e As EventArgs) Handles grvGiaoVien.EndGrouping
        Try
            Dim gv As DevExpress.XtraGrid.Views.Grid.GridView = sender
            gv.ExpandAllGroups()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub grvPhongHoc_EndGrouping(sender As Object, e As EventArgs) Handles grvPhongHoc.EndGrouping
        Try
            Dim gv As DevExpress.XtraGrid.Views.Grid.GridView = sender
            gv.ExpandAllGroups()
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Shared by all three views. downHitInfo is cleared first and only set for a plain left press
    ''' on a data row (RowHandle &gt;= 0). Holding any modifier key leaves it Nothing, so Ctrl or
    ''' Shift selection never starts a drag.
    ''' </summary>
    Private Sub grvDanhSachHocPhan_MouseDown(sender As Object, e As MouseEventArgs) Handles grvDanhSach.MouseDown, grvGiaoVien.MouseDown, grvPhongHoc.MouseDown
        Dim view As GridView = TryCast(sender, GridView)
        downHitInfo = Nothing
        Dim hitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
        If Control.ModifierKeys <> Keys.None Then
            Return
        End If

        If e.Button = System.Windows.Forms.MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then
            downHitInfo = hitInfo
        End If

    End Sub

    Private Sub grvGiaoVien_MouseMove(sender As Object, e As MouseEventArgs) Handles grvGiaoVien.MouseMove, grvPhongHoc.MouseMove
        Dim view As GridView = TryCast(sender, GridView)
        If e.Button = System.Windows.Forms.MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then
            Dim dragSize As Size = System.Windows.Forms.SystemInformation.DragSize
            ' The rectangle is centred on the press point with the system DragSize. For example, a
            ' 4x4 size and a press at (100,50) give a box from (98,48) to (102,54), and a drag
            ' starts only once the pointer leaves it.
            Dim dragRect As New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - dragSize.Width / 2), CInt(downHitInfo.HitPoint.Y - dragSize.Height / 2)), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim dr As DataRow = view.GetDataRow(downHitInfo.RowHandle)
                ' The DataRow itself is the drag payload. Clearing downHitInfo means one press
                ' starts only one drag, and marking the event handled stops the grid from treating
                ' the move as a selection.
                view.GridControl.DoDragDrop(dr, DragDropEffects.Move)
                downHitInfo = Nothing
                DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' A drop is only offered for DataRow payloads, which is what the MouseMove handler sends.
    ''' </summary>
    Private Sub grcDanhSachPhong_DragOver(sender As Object, e As DragEventArgs) Handles grcDanhSach.DragOver, grcGiaoVien.DragOver
        If e.Data.GetDataPresent(GetType(System.Data.DataRow)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Only drops on grcDanhSach change data, and only for rows from another table. A row with an
    ''' ID_cb column is applied as the teacher. A row with an ID_phong_hoc column is applied as the
    ''' room of the plan row under the drop point.
    ''' </summary>
    Private Sub grcDanhSachPhong_DragDrop(sender As Object, e As DragEventArgs) Handles grcDanhSach.DragDrop, grcGiaoVien.DragDrop
        If e.Data.GetDataPresent(GetType(System.Data.DataRow)) Then
            ' A registration period (Ky_dang_ky and luDot) must be chosen before any drop is
            ' applied.
            If Ky_dang_ky = 0 Or luDot.Text = "" Then
                MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                Return
            End If
            Dim grc As GridControl = TryCast(sender, GridControl)
            Dim dt As DataTable = TryCast(grc.DataSource, DataTable)
            Dim drv As DataRow = TryCast(e.Data.GetData(GetType(System.Data.DataRow)), DataRow)
            Dim dcName As String = grc.Name
            If dcName.ToLower() = "grcdanhsach" Then
                If drv IsNot Nothing AndAlso dt IsNot Nothing AndAlso drv.Table IsNot dt Then
                    ' e.X and e.Y are screen coordinates, so they are converted to the grid's
                    ' client space before the hit test.
                    Dim gridHitInfo As GridHitInfo = grvDanhSach.CalcHitInfo(grc.PointToClient(New Point(e.X, e.Y)))
                    If drv.Table.Columns.Contains("ID_cb") Then
                        Dim ID_cb As String = drv("ID_cb")
                        Dim Ho_ten As String = drv("Ho_ten")
                        Dim Ma_cb As String = drv("Ma_cb")
                        Dim row_index As Integer = gridHitInfo.RowHandle

                        Dim ID_kh_mon As Integer = grvDanhSach.GetRowCellValue(row_index, "ID_kh_mon")
                        grvDanhSach.SetRowCellValue(row_index, "ID_cb", ID_cb)
                        grvDanhSach.SetRowCellValue(row_index, "Ma_cb", Ma_cb)
                        grvDanhSach.SetRowCellValue(row_index, "Ho_ten", Ho_ten)
                        ' The grid cells are set first, then the teacher is stored through
                        ' mkhMonCT, and the change is logged with user, teacher code, class,
                        ' subject and ID.
                        mkhMonCT.SetGiaoVien(ID_kh_mon, ID_cb, Ho_ten)
                        SaveLog(733, LoaiSuKien.Sua, gobjUser.UserName & " kéo giáo viên " & Ma_cb & " cho lớp " & grvDanhSach.GetRowCellValue(row_index, "Ten_lop") & " môn " & grvDanhSach.GetRowCellValue(row_index, "Ten_mon") & " - ID " & ID_kh_mon)
                        If MessageBox.Show("Bạn vừa kéo giáo viên! Bạn có muốn cật nhập lại các lịch học của lớp này theo giáo viên vừa kéo ?" & vbCrLf & "Nhấn Yes để update, sẽ tiến hành kiểm tra, nếu đã có lịch học sẽ update theo!", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            ' On Yes, the updated row is passed on so existing schedule entries of
                            ' the class follow the new teacher.
                            UpdateGiaoVienChoLopTinChiSuKien(grvDanhSach.GetDataRow(row_index))
                        End If
                    End If
                    If drv.Table.Columns.Contains("ID_phong_hoc") Then
                        Dim ID_phong_hoc2 As Integer = drv("ID_phong_hoc")
                        Dim So_phong As String = drv("So_phong")
                        Dim row_index As Integer = gridHitInfo.RowHandle
                        ' A room drop needs a column under the pointer; a drop outside any column
                        ' does nothing.
                        If gridHitInfo.Column Is Nothing Then Return
                        Dim column As String = gridHitInfo.Column.FieldName
                        Dim ID_kh_mon As Integer = grvDanhSach.GetRowCellValue(row_index, "ID_kh_mon")
                        ' Only a drop on the So_phong column writes the room, marks the row
                        ' Changed and stores it. A drop on another column still logs and still
                        ' offers the schedule update.
                        If column.ToLower() = "so_phong" Then
                            grvDanhSach.SetRowCellValue(row_index, "Changed", True)
                            grvDanhSach.SetRowCellValue(row_index, "ID_phong_hoc", ID_phong_hoc2)
                            grvDanhSach.SetRowCellValue(row_index, column, So_phong)
                            mkhMonCT.SetPhongHoc(ID_kh_mon, ID_phong_hoc2, So_phong)
                        End If
                        SaveLog(733, LoaiSuKien.Sua, gobjUser.UserName & " kéo phòng " & So_phong & " cho lớp " & grvDanhSach.GetRowCellValue(row_index, "Ten_lop") & " môn " & grvDanhSach.GetRowCellValue(row_index, "Ten_mon") & " - ID " & ID_kh_mon)
                        If MessageBox.Show("Bạn vừa kéo phòng học! Bạn có muốn cật nhập lại các lịch học của lớp này theo phòng học vừa kéo ?" & vbCrLf & "Nhấn Yes để update, sẽ tiến hành kiểm tra, nếu đã có lịch học sẽ update theo!", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            ' On Yes, the row is passed on so existing schedule entries follow the
                            ' dropped room.
                            UpdatePhongHocChoLopTinChiSuKien(grvDanhSach.GetDataRow(row_index))
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub grvDanhSach_CustomDrawColumnHeader(sender As Object, e As ColumnHeaderCustomDrawEventArgs) Handles grvDanhSach.CustomDrawColumnHeader
        If e.Column Is Nothing Then
            Return
        End If
        ' Custom colouring is turned on only for headers with a BackColor set, so other headers
        ' keep the default look.
        If e.Column.AppearanceHeader.BackColor <> Color.Empty Then
            e.Info.AllowColoring = True
        End If
    End Sub

#Region "Drag Drop button "

#End Region
End Class
