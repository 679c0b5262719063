' Builds a print preview of the detailed subject plan and handles keyboard editing in the plan
' grid grvDanhSach. For printing, weekly plan rows and detail rows are loaded, a Tong_tiet total
' is derived per row, rows are filtered by the lookup selections, rows lacking ID_kh_mon are
' dropped, and the result is passed to rptKeHoachMonChiTiet. In the grid, digit keys set values,
' and Delete clears teacher or room assignments (also on rows sharing the same ID_lop_ghep) or
' removes week plans for the selected cells. Both key handlers detach grvDanhSach_CellValueChanged
' while they write cells and reattach it afterwards, in the Catch block too. Group rows are kept
' expanded at all times.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports ESS.Bussines
Imports ESS.Data.Pattern
Imports ESSUtility
Imports ESSConnect
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

#Region "Khai bao bien"
#End Region

    ''' <summary>
    ''' Gathers report data for the weeks mTu_tuan to mDen_tuan of plan mID_kh: the week list goes
    ''' to the report as is, while the detail table is totalled, filtered and pruned first.
    ''' </summary>
    Private Sub btnIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim khTuan_BLL As New KeHoachTuan_BLL()
        Dim ds As DataTable = khTuan_BLL.Load_KeHoachTuan_List(mID_kh, mTu_tuan, mDen_tuan)
        Dim dsDetail As DataTable = mkhMonCT.Baocao_KehoachMon_Chitiet(mID_kh, mHoc_ky, mNam_hoc, mdsID_lops, mTu_tuan, mDen_tuan, False, mID_he, mKhoa_hoc, True)
        ' The column is created when the detail query does not return it, so the loop below always
        ' has a Tong_tiet cell to write into.
        If Not dsDetail.Columns.Contains("Tong_tiet") Then
            dsDetail.Columns.Add("Tong_tiet", GetType(Integer))
        End If
        ' Tong_tiet becomes Ly_thuyet plus Thuc_hanh, with an empty part skipped: Ly_thuyet 30 and
        ' Thuc_hanh 15 give 45, and an empty Ly_thuyet with Thuc_hanh 15 gives 15. If both are
        ' empty, the cell keeps its prior value, which is DBNull when the column was just added.
        For i = 0 To dsDetail.Rows.Count - 1
            If (dsDetail.Rows(i)("Ly_thuyet").ToString <> "") Then
                dsDetail.Rows(i)("Tong_tiet") = dsDetail.Rows(i)("Ly_thuyet")
            End If
            If (dsDetail.Rows(i)("Thuc_hanh").ToString <> "") Then
                ' Adding to DBNull would fail, so a row that had no Ly_thuyet value is seeded with
                ' 0 before Thuc_hanh is added.
                If IsDBNull(dsDetail.Rows(i)("Tong_tiet")) Then dsDetail.Rows(i)("Tong_tiet") = 0
                dsDetail.Rows(i)("Tong_tiet") += dsDetail.Rows(i)("Thuc_hanh")
            End If
        Next
        ' Starting from the always-true "1=1" lets each condition be appended with " And". For
        ' example, ID_he 2 and Khoa_hoc 15 give "1=1 And ID_he=2 And Khoa_hoc=15". The IsNumeric
        ' checks keep empty or non-numeric lookup values out of the expression.
        Dim query = "1=1"
        If IsNumeric(luID_he.EditValue) Then query += " And ID_he=" & luID_he.EditValue
        If IsNumeric(luKhoaHoc.EditValue) Then query += " And Khoa_hoc=" & luKhoaHoc.EditValue
        If IsNumeric(luID_bm.EditValue) Then query += " And ID_bo_mon=" & luID_bm.EditValue
        Dim myView As DataView = dsDetail.DefaultView
        If IsNothing(myView) Then Return
        myView.RowFilter = query
        ' ToTable copies only the rows that pass the filter into a new table, and the rest of the
        ' method works on that copy.
        dsDetail = myView.ToTable()
        ' This table gets its three column definitions and no rows before it is handed to the
        ' report.
        Dim dt As New DataTable
        dt.Columns.Add("ID_lop")
        dt.Columns.Add("ID_kh_tuan")
        dt.Columns.Add("Sum", GetType(Integer))
        ' The loop runs backwards, so RemoveAt never shifts a row that has not been visited yet.
        For i = dsDetail.Rows.Count - 1 To 0 Step -1
            If dsDetail.Rows(i)("ID_kh_mon").ToString = "" Then
                dsDetail.Rows.RemoveAt(i)
            End If
        Next

        ' The department line stays empty unless a numeric department is chosen in luID_bm. In
        ' that case it shows the lookup's display text, not its ID.
        Dim sTitle As String = "HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
        Dim sTitleBM As String = ""
        If IsNumeric(luID_bm.EditValue) Then
            sTitleBM = "ĐƠN VỊ : " & luID_bm.Text
        End If
        Dim rpt = New PLANMAN.rptKeHoachMonChiTiet(ds, dsDetail, sTitle, sTitleBM, dt)
        Dim ptPrint As New DevExpress.XtraReports.UI.ReportPrintTool(rpt, False)
        ptPrint.ShowPreview()
    End Sub
    ''' <summary>
    ''' Cancelling every collapse request keeps group rows open. EndGrouping below re-expands them
    ''' after each regrouping.
    ''' </summary>
    Private Sub grvDanhSach_GroupRowCollapsing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvDanhSach.GroupRowCollapsing
        Try
            e.Allow = False
        Catch ex As Exception

        End Try
    End Sub
    Private Sub grvDanhSach_EndGrouping(ByVal sender As Object, ByVal e As EventArgs) Handles grvDanhSach.EndGrouping
        Try
            Dim view As GridView = CType(sender, GridView)
            view.ExpandAllGroups()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Accepts only a single digit keystroke, so any value written here is between 0 and 9. Week
    ''' columns, whose field names contain "T.", are handed to XepKeHoachThuCong. So_top and
    ''' So_lop_LT are written straight to PLAN_KehoachMon after confirmation.
    ''' </summary>
    Private Sub grvDanhSach_KeyPress(sender As Object, e As KeyPressEventArgs) Handles grvDanhSach.KeyPress
        Try
            If IsNumeric(e.KeyChar.ToString) Then
                Dim mField As String = grvDanhSach.FocusedColumn.FieldName
                Dim mRow As Integer = grvDanhSach.FocusedRowHandle
                ' The plan row ID is read before any branch runs, so a focused row without a
                ' usable ID_kh_mon raises an error and goes to the Catch block.
                Dim mID As Integer = grvDanhSach.GetFocusedDataRow("ID_kh_mon")
                ' Detached so that the SetRowCellValue calls below do not run
                ' grvDanhSach_CellValueChanged for edits this handler already saves itself.
                RemoveHandler grvDanhSach.CellValueChanged, AddressOf grvDanhSach_CellValueChanged
                If mField.Contains("T.") Then
                    XepKeHoachThuCong(e.KeyChar.ToString())
                ElseIf mField = "So_top" Then
                    If MessageBox.Show("Xác nhận cập nhật số lớp thực hành", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' The database row is updated first, and the grid cell is set only after
                        ' Connect.Execute returns. A failing update therefore leaves the grid
                        ' unchanged.
                        Connect.Execute("UPDATE PLAN_KehoachMon SET So_top = " & CByte(e.KeyChar.ToString) & " WHERE ID_kh_mon = " & mID)
                        grvDanhSach.SetRowCellValue(mRow, mField, CByte(e.KeyChar.ToString()))
                    End If
                ElseIf mField = "So_lop_LT" Then
                    If MessageBox.Show("Xác nhận cập nhật số lớp thực hành", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Connect.Execute("UPDATE PLAN_KehoachMon SET So_lop_LT = " & CByte(e.KeyChar.ToString) & " WHERE ID_kh_mon = " & mID)
                        grvDanhSach.SetRowCellValue(mRow, mField, CByte(e.KeyChar.ToString()))
                    End If
                End If
                AddHandler grvDanhSach.CellValueChanged, AddressOf grvDanhSach_CellValueChanged

            End If
        Catch ex As Exception
            ' Removing before adding leaves exactly one subscription whether the exception came
            ' before or after the detach, because removing a handler that is not attached does
            ' nothing.
            RemoveHandler grvDanhSach.CellValueChanged, AddressOf grvDanhSach_CellValueChanged
            AddHandler grvDanhSach.CellValueChanged, AddressOf grvDanhSach_CellValueChanged
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' On Delete, the focused column decides the action: teacher 1, 2 or 3 columns, the room
    ''' column, or week columns. Field names differ between these checks, so at most one branch
    ''' matches for a given column.
    ''' </summary>
    Private Sub grvDanhSach_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grvDanhSach.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                RemoveHandler grvDanhSach.CellValueChanged, AddressOf grvDanhSach_CellValueChanged
                Dim mRow As Integer = grvDanhSach.FocusedRowHandle
                If grvDanhSach.FocusedColumn.FieldName = "Ho_ten" Or grvDanhSach.FocusedColumn.FieldName = "Ma_cb" Then
                    If MessageBox.Show("Xác nhận xoá giáo viên này khỏi kế hoạch?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Dim ID_kh As Integer = grvDanhSach.GetFocusedDataRow("ID_kh_mon")
                        ' ID_lop_ghep is converted through its string form, so an empty value
                        ' throws here. That happens before any cell is cleared, and the Catch
                        ' block only shows the message.
                        Dim ID_lop_ghep As Integer = grvDanhSach.GetFocusedDataRow("ID_lop_ghep").ToString()
                        ' The focused row is marked Changed, its teacher cells are cleared in the
                        ' grid, the change is saved with SetGiaoVien, and a log entry is written.
                        ' The log text uses whatever previousCellValue holds at that moment.
                        grvDanhSach.SetRowCellValue(mRow, "Changed", True)
                        grvDanhSach.SetRowCellValue(mRow, "ID_cb", String.Empty)
                        grvDanhSach.SetRowCellValue(mRow, "Ma_cb", String.Empty)
                        grvDanhSach.SetRowCellValue(mRow, "Ho_ten", String.Empty)
                        mkhMonCT.SetGiaoVien(ID_kh, String.Empty, String.Empty)
                        SaveLog(733, LoaiSuKien.Xoa, gobjUser.UserName & " xoá giáo viên " & previousCellValue & " cho lớp " & grvDanhSach.GetRowCellValue(mRow, "Ten_lop") & " môn " & grvDanhSach.GetRowCellValue(mRow, "Ten_mon") & " - ID " & ID_kh)
                        misDataChanged = True
                        ' A positive ID_lop_ghep links rows that share one assignment. Every other
                        ' row in the bound DataView with the same ID_lop_ghep is cleared and saved
                        ' too, but without its own log entry or Changed flag.
                        If ID_lop_ghep > 0 Then
                            With CType(grvDanhSach.DataSource, DataView)
                                For i = 0 To .Count - 1
                                    ' Writing through the DataView items changes the underlying
                                    ' rows directly, so the grid shows the cleared values without
                                    ' SetRowCellValue.
                                    If .Item(i)("ID_lop_ghep") = ID_lop_ghep Then
                                        If .Item(i)("ID_kh_mon") <> ID_kh Then
                                            .Item(i)("ID_cb") = String.Empty
                                            .Item(i)("Ma_cb") = String.Empty
                                            .Item(i)("Ho_ten") = String.Empty
                                            mkhMonCT.SetGiaoVien(.Item(i)("ID_kh_mon"), String.Empty, String.Empty)
                                        End If
                                    End If
                                Next
                            End With
                        End If
                    End If
                End If
                ' Same flow as teacher 1, applied to the second-teacher columns and saved through
                ' SetGiaoVien2.
                If grvDanhSach.FocusedColumn.FieldName = "Ho_ten2" Or grvDanhSach.FocusedColumn.FieldName = "Ma_cb2" Then
                    If MessageBox.Show("Xác nhận xoá giáo viên 2 này khỏi kế hoạch?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Dim ID_kh As Integer = grvDanhSach.GetFocusedDataRow("ID_kh_mon")
                        Dim ID_lop_ghep As Integer = grvDanhSach.GetFocusedDataRow("ID_lop_ghep").ToString()
                        grvDanhSach.SetRowCellValue(mRow, "Changed", True)
                        grvDanhSach.SetRowCellValue(mRow, "ID_cb2", String.Empty)
                        grvDanhSach.SetRowCellValue(mRow, "Ma_cb2", String.Empty)
                        grvDanhSach.SetRowCellValue(mRow, "Ho_ten2", String.Empty)
                        mkhMonCT.SetGiaoVien2(ID_kh, String.Empty, String.Empty)
                        SaveLog(733, LoaiSuKien.Xoa, gobjUser.UserName & " xoá giáo viên 2 " & previousCellValue & " cho lớp " & grvDanhSach.GetRowCellValue(mRow, "Ten_lop") & " môn " & grvDanhSach.GetRowCellValue(mRow, "Ten_mon") & " - ID " & ID_kh)
                        misDataChanged = True
                        If ID_lop_ghep > 0 Then
                            With CType(grvDanhSach.DataSource, DataView)
                                For i = 0 To .Count - 1
                                    If .Item(i)("ID_lop_ghep") = ID_lop_ghep Then
                                        If .Item(i)("ID_kh_mon") <> ID_kh Then
                                            .Item(i)("ID_cb2") = String.Empty
                                            .Item(i)("Ma_cb2") = String.Empty
                                            .Item(i)("Ho_ten2") = String.Empty
                                            mkhMonCT.SetGiaoVien2(.Item(i)("ID_kh_mon"), String.Empty, String.Empty)
                                        End If
                                    End If
                                Next
                            End With
                        End If
                    End If
                End If
                ' Same flow again for the third-teacher columns, saved through SetGiaoVien3.
                If grvDanhSach.FocusedColumn.FieldName = "Ho_ten3" Or grvDanhSach.FocusedColumn.FieldName = "Ma_cb3" Then
                    If MessageBox.Show("Xác nhận xoá giáo viên 3 này khỏi kế hoạch?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Dim ID_kh As Integer = grvDanhSach.GetFocusedDataRow("ID_kh_mon")
                        Dim ID_lop_ghep As Integer = grvDanhSach.GetFocusedDataRow("ID_lop_ghep").ToString()
                        grvDanhSach.SetRowCellValue(mRow, "Changed", True)
                        grvDanhSach.SetRowCellValue(mRow, "ID_cb3", String.Empty)
                        grvDanhSach.SetRowCellValue(mRow, "Ma_cb3", String.Empty)
                        grvDanhSach.SetRowCellValue(mRow, "Ho_ten3", String.Empty)
                        mkhMonCT.SetGiaoVien3(ID_kh, String.Empty, String.Empty)
                        SaveLog(733, LoaiSuKien.Xoa, gobjUser.UserName & " xoá giáo viên 3 " & previousCellValue & " cho lớp " & grvDanhSach.GetRowCellValue(mRow, "Ten_lop") & " môn " & grvDanhSach.GetRowCellValue(mRow, "Ten_mon") & " - ID " & ID_kh)
                        misDataChanged = True
                        If ID_lop_ghep > 0 Then
                            With CType(grvDanhSach.DataSource, DataView)
                                For i = 0 To .Count - 1
                                    If .Item(i)("ID_lop_ghep") = ID_lop_ghep Then
                                        If .Item(i)("ID_kh_mon") <> ID_kh Then
                                            .Item(i)("ID_cb3") = String.Empty
                                            .Item(i)("Ma_cb3") = String.Empty
                                            .Item(i)("Ho_ten3") = String.Empty
                                            mkhMonCT.SetGiaoVien3(.Item(i)("ID_kh_mon"), String.Empty, String.Empty)
                                        End If
                                    End If
                                Next
                            End With
                        End If
                    End If
                End If
                ' Clearing a room sets ID_phong_hoc to 0 and So_phong to empty in the grid. The
                ' same pair is passed to SetPhongHoc and copied to rows in the same ID_lop_ghep
                ' group.
                If grvDanhSach.FocusedColumn.FieldName = "So_phong" Then
                    If MessageBox.Show("Xác nhận xoá phòng này khỏi kế hoạch", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Dim ID_kh As Integer = grvDanhSach.GetFocusedDataRow("ID_kh_mon")
                        Dim ID_lop_ghep As Integer = grvDanhSach.GetFocusedDataRow("ID_lop_ghep").ToString()
                        grvDanhSach.SetRowCellValue(mRow, "Changed", True)
                        grvDanhSach.SetRowCellValue(mRow, "ID_phong_hoc", 0)
                        grvDanhSach.SetRowCellValue(mRow, "So_phong", String.Empty)
                        mkhMonCT.SetPhongHoc(ID_kh, 0, String.Empty)
                        SaveLog(733, LoaiSuKien.Xoa, gobjUser.UserName & " xoá phòng " & previousCellValue & " cho lớp " & grvDanhSach.GetRowCellValue(mRow, "Ten_lop") & " môn " & grvDanhSach.GetRowCellValue(mRow, "Ten_mon") & " - ID " & ID_kh)
                        misDataChanged = True
                        If ID_lop_ghep > 0 Then
                            With CType(grvDanhSach.DataSource, DataView)
                                For i = 0 To .Count - 1
                                    If .Item(i)("ID_lop_ghep") = ID_lop_ghep Then
                                        If .Item(i)("ID_kh_mon") <> ID_kh Then
                                            .Item(i)("ID_phong_hoc") = 0
                                            .Item(i)("So_phong") = String.Empty
                                            mkhMonCT.SetPhongHoc(.Item(i)("ID_kh_mon"), 0, String.Empty)
                                        End If
                                    End If
                                Next
                            End With
                        End If
                    End If
                End If
                ' Removes plans for every selected week cell, not just the focused one. A field
                ' such as "T.12" splits on the dot to give week ID 12, and selected columns
                ' without a dot are skipped.
                If grvDanhSach.FocusedColumn.FieldName.Contains("T.") Then
                    If MessageBox.Show("Chắc chắn bạn muốn xóa những kế hoạch được chọn không?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Dim myData As DataTable = grcDanhSach.DataSource
                        ' XoaDongKeHoachLop receives a copy of the current table, while
                        ' XoaKeHoach_New below works on myData itself.
                        XoaDongKeHoachLop(myData.Copy())
                        Dim mSelectedRows As Integer() = grvDanhSach.GetSelectedRows
                        For i = 0 To mSelectedRows.Length - 1
                            Dim mcolumn As DevExpress.XtraGrid.Columns.GridColumn() = grvDanhSach.GetSelectedCells(mSelectedRows(i))
                            Dim ID_kh As Integer = grvDanhSach.GetRowCellValue(mSelectedRows(i), "ID_kh_mon").ToString
                            For j = 0 To mcolumn.Length - 1
                                Dim mField As String = mcolumn(j).FieldName
                                If mField.Split(".").Length > 1 Then
                                    Dim ID_Tuan As Integer = mField.Split(".")(1)
                                    mkhMonCT.XoaKeHoach_New(myData, ID_kh, ID_Tuan)
                                End If
                            Next
                        Next
                        ' After the deletions the grid is rebuilt from myData. Next, the
                        ' total-periods toggle handler is rerun with no sender, and then the
                        ' column setup is reapplied, in that order.
                        FormatGridView(myData)
                        If Not IsNothing(grvDanhSach) Then
                            tsTuyChinhTongTiet_Toggled(Nothing, Nothing)
                        End If
                        SetColInGridView()
                    End If
                End If
                ' Reattached only inside the Delete branch, matching the detach at its start.
                ' Other keys never detach the handler.
                AddHandler grvDanhSach.CellValueChanged, AddressOf grvDanhSach_CellValueChanged
            End If
        Catch ex1 As Exception
            ' The message is shown first and the handler is reattached afterwards, so the handler
            ' stays attached once whether or not the error came before the detach.
            Thongbao(ex1.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            RemoveHandler grvDanhSach.CellValueChanged, AddressOf grvDanhSach_CellValueChanged
            AddHandler grvDanhSach.CellValueChanged, AddressOf grvDanhSach_CellValueChanged
        Finally

        End Try
    End Sub
#Region "Phu"

#End Region


End Class
