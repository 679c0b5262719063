' Handles drag-and-drop onto the room timetable grid grcTKB, where each room is a set of grvTKB
' columns named Phong_<room>_show, _checktiet, _checkphamvi and _ids, and each grid row carries a
' ThuID and a TietID. A dropped dtSuKien or dtTKB row puts a session in a new day, period and
' room. A dropped dtGiaoVien row gives the focused grvSuKien session a teacher. Sessions are read
' from and changed in the shared list mListSuKien. Before each accepted change, a copy of the
' session's old state goes into mListSuKienThayDoi with a description of the change.
' FindRowByUniqueID turns a session ID into a grvSuKien row handle.
Imports API.AppConstants
Imports C1.Win.C1FlexGrid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports ESS.Bussines
Imports ESS.Objects
Imports ESS.Utils
Imports ESSConnect
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports System.Linq
Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles three drops onto the timetable grid. A session row from dtSuKien places that
    ''' session. A slot row from dtTKB moves an existing slot. A teacher row from dtGiaoVien assigns
    ''' that teacher to the focused session. The lock check runs first and lets only teacher
    ''' drops through.
    ''' </summary>
    Private Sub grcDanhSach_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles grcTKB.DragDrop
        'Setup Kéo Và Thả đối tượng quản lý đào tạo'
        If Me.Locked AndAlso Not (TypeOf e.Data.GetData(GetType(DataRow)) Is DataRow AndAlso CType(e.Data.GetData(GetType(DataRow)), DataRow).Table.TableName.ToLower = "dtgiaovien") Then
            ' The lock test reads the dragged DataRow by its table name, so any drag whose data is
            ' not a dtGiaoVien row is refused with this notice while the form is locked.
            Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        ' All three drop kinds carry a DataRow. Other drag data falls through the whole handler
        ' and nothing happens.
        If (e.Data.GetDataPresent(GetType(DataRow))) Then
            Dim grdDestination As DevExpress.XtraGrid.GridControl = TryCast(sender, DevExpress.XtraGrid.GridControl)
            ' dtSource is the table bound to the drop grid. The teacher branch further down
            ' compares it with the dragged row's table.
            Dim dtSource As DataTable = TryCast(grdDestination.DataSource, DataTable)
            Dim rowSource As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
            Dim nameCtrl = grdDestination.Name.ToLower
            ' Only session rows and timetable rows reach the placing and moving logic. Teacher
            ' rows are handled by the separate block after it.
            Dim dsCtrl = "dtsukien,dttkb".Split(",")
            ' The grid-name test keeps placing and moving to grcTKB. The teacher block further
            ' down does not check the grid name.
            If nameCtrl = "grctkb" And dsCtrl.Contains(rowSource.Table.TableName.ToLower) Then
                If rowSource IsNot Nothing AndAlso dtSource IsNot Nothing Then
                    ' Placing or moving a session needs the edit right Sua. Without it the user
                    ' gets a warning before any hit test.
                    If mQuyen.Sua = False Then
                        MessageBox.Show("Bạn chưa được phân quyền để thực hiện thao tác này", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    ' DragEventArgs gives screen coordinates, so they are turned into grid client
                    ' coordinates before the hit test.
                    Dim hitInfoDestination As GridHitInfo = grvTKB.CalcHitInfo(grdDestination.PointToClient(New System.Drawing.Point(e.X, e.Y)))
                    If hitInfoDestination.Column Is Nothing Then Exit Sub
                    Dim strCol As String = hitInfoDestination.Column.FieldName.ToString
                    ' The room ID comes from the column name. For example, Phong_12_show or
                    ' Phong_12 both give "12".
                    strCol = strCol.Replace("Phong_", "").Replace("_show", "")
                    If rowSource.Table.TableName.ToLower = "dtsukien" Then
                        ' The Locked flag is only read when the source table has that column. A
                        ' table without it is treated as unlocked.
                        If rowSource.Table.Columns.Contains("Locked") AndAlso CBool(rowSource("Locked")) = True Then
                            MessageBox.Show("Sự kiện đang khóa, bạn không thể thay đổi", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                        ' A column name that does not reduce to a number, such as TietID, is not a
                        ' room column, and the drop is ignored.
                        If IsNumeric(strCol) Then
                            Dim rowHandleDestination = hitInfoDestination.RowHandle
                            ' IIf evaluates both branches, so the cell is read twice. A
                            ' non-numeric TietID or ThuID becomes 0.
                            Dim TietDestination As Integer = Iif(IsNumeric(grvTKB.GetRowCellValue(rowHandleDestination, "TietID")), grvTKB.GetRowCellValue(rowHandleDestination, "TietID"), 0)
                            Dim ThuDestination As Integer = Iif(IsNumeric(grvTKB.GetRowCellValue(rowHandleDestination, "ThuID")), grvTKB.GetRowCellValue(rowHandleDestination, "ThuID"), 0)
                            Dim soTietDrag As Integer = Iif(IsNumeric(rowSource("So_tiet")), rowSource("So_tiet"), 0)
                            Dim checkConflict = False
                            Dim checkRuleTiet = False
                            Dim checkPhamVi = False
                            ' The check walks one grid row per period of the session, starting at
                            ' the drop row. For example, a drop on row handle 3 with So_tiet 3
                            ' checks rows 3, 4 and 5. With So_tiet 0 the loop does not run and
                            ' nothing is flagged.
                            For i = 0 To soTietDrag - 1
                                If i = 0 Then
                                    ' The period-rule flag is read only on the first row, because
                                    ' it describes whether a session may start there.
                                    If Not String.IsNullOrEmpty(grvTKB.GetRowCellValue(rowHandleDestination + i, "Phong_" & strCol & "_checktiet").ToString) Then
                                        checkRuleTiet = CBool(grvTKB.GetRowCellValue(rowHandleDestination + i, "Phong_" & strCol & "_checktiet").ToString)
                                        If checkRuleTiet = True Then Exit For
                                    End If
                                End If
                                ' Rows past mTiet_ket_thuc are not checked for occupancy. Any
                                ' non-empty _show text inside that range counts as a clash.
                                If (rowHandleDestination + i) <= mTiet_ket_thuc Then
                                    If Not String.IsNullOrEmpty(grvTKB.GetRowCellValue(rowHandleDestination + i, "Phong_" & strCol & "_show").ToString) Then
                                        checkConflict = True
                                        If checkConflict = True Then Exit For
                                    End If
                                End If
                                ' The scope flag _checkphamvi is only honoured while the
                                ' chkCheckDieuKienPhamVi box is ticked.
                                If (chkCheckDieuKienPhamVi.Checked) Then
                                    If (rowHandleDestination + i) <= mTiet_ket_thuc Then
                                        If Not String.IsNullOrEmpty(grvTKB.GetRowCellValue(rowHandleDestination + i, "Phong_" & strCol & "_checkphamvi").ToString) Then
                                            checkPhamVi = CBool(grvTKB.GetRowCellValue(rowHandleDestination + i, "Phong_" & strCol & "_checkphamvi").ToString)
                                            If checkPhamVi = True Then Exit For
                                        End If
                                    End If
                                End If
                            Next
                            ' Any one of the three flags blocks the drop outright. There is no
                            ' option to override here, unlike the prompts further down.
                            If checkConflict Or checkRuleTiet Or checkPhamVi Then
                                MessageBox.Show("Bạn không thể xếp được vào thời điểm này." & vbCrLf & "Những ô bôi màu đang thể hiện những thời điểm trùng lịch giáo viên, trùng lịch phòng, trùng lịch của chương trình đào tạo hoặc không thỏa mãn tiết học", "Lưu ý", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Exit Sub
                            End If
                            'Update su kien'
                            Dim idSK = CInt(rowSource("ID"))
                            ' The grid row only supplies the ID. The session that is actually
                            ' changed is the matching object in mListSuKien.
                            Dim objSK = (From p In mListSuKien Where p.ID = idSK).FirstOrDefault
                            ' The copy is taken before Thu, Tiet and ID_phong are overwritten, so
                            ' the entry logged in mListSuKienThayDoi holds the values from before
                            ' the drop.
                            Dim objSKOrign = objSK.Copy
                            If Not IsNothing(objSK) Then
                                Dim oldThu As Integer = objSK.Thu
                                Dim oldTiet As Integer = objSK.Tiet
                                Dim oldPhong = objSK.ID_phong
                                'Set thứ tiết thực hành'
                                objSK.Thu = ThuDestination
                                objSK.Tiet = TietDestination
                                ' The session is moved first so that the follow-up checks see the
                                ' new slot. If the user refuses a prompt, the three fields are
                                ' restored.
                                objSK.ID_phong = strCol
                                ' A non-empty message is a soft scope conflict. The user may still
                                ' accept it. Answering No puts back the old day, period and room
                                ' and stops.
                                Dim messageConflict = Me.isTrungLichPhamViMessage(objSK, ThuDestination, TietDestination)
                                If messageConflict <> String.Empty Then
                                    Dim answerConflict = MessageBox.Show(messageConflict & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                                    If answerConflict = DialogResult.No Then
                                        objSK.Thu = oldThu
                                        objSK.Tiet = oldTiet
                                        objSK.ID_phong = oldPhong
                                        Exit Sub
                                    End If
                                End If
                                ' The teacher-site check runs only when ID_cb is exactly 36
                                ' characters long and both Tu_tuan and Den_tuan are positive.
                                ' Otherwise it is skipped.
                                If objSK.ID_cb.Length = 36 And objSK.Tu_tuan > 0 And objSK.Den_tuan > 0 Then
                                    Dim mess = Me.isKiemTraCoSoGiaoVienMessage(objSK, objSK.ID_cb, objSK.Thu, objSK.Tiet, objSK.Tu_ngay, objSK.Den_ngay)
                                    If mess <> String.Empty Then
                                        Dim check = MessageBox.Show(mess & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                                        If check = DialogResult.No Then
                                            objSK.Thu = oldThu
                                            objSK.Tiet = oldTiet
                                            objSK.ID_phong = oldPhong
                                            Exit Sub
                                        End If
                                    End If
                                End If
                                'Update lại lưới'
                                Set_Buoi_hoc(objSK, ThuDestination, TietDestination)
                                ' The description is set on the copy, not on the live session, so
                                ' the logged entry records both the old slot and the kind of
                                ' change.
                                objSKOrign.Mo_ta_thay_doi = "Thay đổi thứ tiết phòng"
                                mListSuKienThayDoi.Add(objSKOrign)
                                ' The placed-period count is updated only when the old Thu or Tiet
                                ' was negative, and only when the focused dtSuKien row has a
                                ' numeric So_tiet_da_xep.
                                If oldTiet < 0 Or oldThu < 0 Then
                                    If IsNumeric(grvSuKien.GetFocusedDataRow("So_tiet_da_xep")) Then
                                        Me.UpdateTietDaXep(objSK)
                                    End If
                                End If
                            End If
                        End If
                    ElseIf rowSource.Table.TableName.ToLower = "dttkb" Then
                        If IsNumeric(strCol) Then
                            ' The session ID is read from the _ids companion of the grid's focused
                            ' column in the dragged row, not from the hit column. For example, a
                            ' focus on Phong_12_show reads Phong_12_ids.
                            Dim nguoidy = rowSource(grvTKB.FocusedColumn.FieldName.Replace("_show", "_ids"))
                            If Not String.IsNullOrEmpty(nguoidy) AndAlso IsNumeric(nguoidy) Then
                                Dim idGiaoVien = CInt(nguoidy)
                                Dim objSK = (From p In mListSuKien Where p.ID = idGiaoVien).FirstOrDefault
                                ' A slot whose session is locked cannot be moved. A slot with no
                                ' matching session goes on to the checks below.
                                If objSK IsNot Nothing AndAlso objSK.Locked Then
                                    MessageBox.Show("Sự kiện đang khóa, bạn không thể thay đổi", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If
                                Dim rowHandleDestination = hitInfoDestination.RowHandle
                                Dim TietDestination As Integer = Iif(IsNumeric(grvTKB.GetRowCellValue(rowHandleDestination, "TietID")), grvTKB.GetRowCellValue(rowHandleDestination, "TietID"), 0)
                                Dim ThuDestination As Integer = Iif(IsNumeric(grvTKB.GetRowCellValue(rowHandleDestination, "ThuID")), grvTKB.GetRowCellValue(rowHandleDestination, "ThuID"), 0)
                                ' The span checked for a move is the session's own So_tiet from
                                ' mListSuKien rather than a cell of the dragged row.
                                Dim soTietDrag As Integer = objSK.So_tiet
                                Dim checkConflict = False
                                Dim checkRuleTiet = False
                                Dim checkPhamVi = False
                                ' This runs the same per-period checks as for a new placement. For
                                ' example, moving a 2-period slot onto row handle 5 tests rows 5
                                ' and 6.
                                For i = 0 To soTietDrag - 1
                                    If i = 0 Then
                                        If Not String.IsNullOrEmpty(grvTKB.GetRowCellValue(rowHandleDestination + i, "Phong_" & strCol & "_checktiet").ToString) Then
                                            checkRuleTiet = CBool(grvTKB.GetRowCellValue(rowHandleDestination + i, "Phong_" & strCol & "_checktiet").ToString)
                                            If checkRuleTiet = True Then Exit For
                                        End If
                                    End If
                                    If (rowHandleDestination + i) <= mTiet_ket_thuc Then
                                        If Not String.IsNullOrEmpty(grvTKB.GetRowCellValue(rowHandleDestination + i, "Phong_" & strCol & "_show").ToString) Then
                                            checkConflict = True
                                            If checkConflict = True Then Exit For
                                        End If
                                    End If
                                    If (chkCheckDieuKienPhamVi.Checked) Then
                                        If (rowHandleDestination + i) <= mTiet_ket_thuc Then
                                            If Not String.IsNullOrEmpty(grvTKB.GetRowCellValue(rowHandleDestination + i, "Phong_" & strCol & "_checkphamvi").ToString) Then
                                                checkPhamVi = CBool(grvTKB.GetRowCellValue(rowHandleDestination + i, "Phong_" & strCol & "_checkphamvi").ToString)
                                                If checkPhamVi = True Then Exit For
                                            End If
                                        End If
                                    End If
                                Next
                                If checkConflict Or checkRuleTiet Or checkPhamVi Then
                                    MessageBox.Show("Bạn không thể xếp được vào thời điểm này." & vbCrLf & "Những ô bôi màu đang thể hiện những thời điểm trùng lịch giáo viên, trùng lịch phòng, trùng lịch của chương trình đào tạo hoặc không thỏa mãn tiết học", "Lưu ý", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Exit Sub
                                End If
                                ' This is the snapshot of the slot before the move, kept for the
                                ' change log.
                                Dim objOrigin = objSK.Copy
                                If Not IsNothing(objSK) Then
                                    Dim oldThu As Integer = objSK.Thu
                                    Dim oldTiet As Integer = objSK.Tiet
                                    Dim oldPhong = objSK.ID_phong
                                    'Set thứ tiết thực hành'
                                    objSK.Thu = ThuDestination
                                    objSK.Tiet = TietDestination
                                    objSK.ID_phong = strCol
                                    ' These are the same scope and teacher-site prompts as for a
                                    ' new placement, with the same rollback when the user answers
                                    ' No.
                                    Dim messageConflict = Me.isTrungLichPhamViMessage(objSK, ThuDestination, TietDestination)
                                    If messageConflict <> String.Empty Then
                                        Dim answerConflict = MessageBox.Show(messageConflict & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                                        If answerConflict = DialogResult.No Then
                                            objSK.Thu = oldThu
                                            objSK.Tiet = oldTiet
                                            objSK.ID_phong = oldPhong
                                            Exit Sub
                                        End If
                                    End If
                                    If objSK.ID_cb.Length = 36 And objSK.Tu_tuan > 0 And objSK.Den_tuan > 0 Then
                                        Dim mess = Me.isKiemTraCoSoGiaoVienMessage(objSK, objSK.ID_cb, objSK.Thu, objSK.Tiet, objSK.Tu_ngay, objSK.Den_ngay)
                                        If mess <> String.Empty Then
                                            Dim check = MessageBox.Show(mess & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                                            If check = DialogResult.No Then
                                                objSK.Thu = oldThu
                                                objSK.Tiet = oldTiet
                                                objSK.ID_phong = oldPhong
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                    'Update lại lưới'
                                    Set_Buoi_hoc(objSK, ThuDestination, TietDestination)
                                    ' Each accepted move adds one entry to mListSuKienThayDoi, so
                                    ' moving the same session twice logs two copies.
                                    objOrigin.Mo_ta_thay_doi = "Thay đổi thứ tiết phòng"
                                    mListSuKienThayDoi.Add(objOrigin)
                                    If oldTiet < 0 Or oldThu < 0 Then
                                        If IsNumeric(grvSuKien.GetFocusedDataRow("So_tiet_da_xep")) Then
                                            'Cập nhật tiết đã xếp'
                                            Me.UpdateTietDaXep(objSK)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' The teacher block runs after the one above and applies only when the dragged row
            ' comes from a table other than the grid's own.
            If rowSource IsNot Nothing AndAlso dtSource IsNot Nothing AndAlso rowSource.Table IsNot dtSource Then
                If rowSource.Table.TableName.ToLower = "dtgiaovien" Then
                    Dim info2 As GridHitInfo = grvTKB.CalcHitInfo(grdDestination.PointToClient(New System.Drawing.Point(e.X, e.Y)))
                    ' Dropping outside any column does nothing.
                    If info2.Column Is Nothing Then Exit Sub
                    'Thả phát phát 1 lần là đã xếp được'
                    Dim rowHandle = info2.RowHandle
                    Dim TietDrop As Integer = Iif(IsNumeric(grvTKB.GetRowCellValue(rowHandle, "TietID")), grvTKB.GetRowCellValue(rowHandle, "TietID"), 0)
                    Dim ThuDrop As Integer = Iif(IsNumeric(grvTKB.GetRowCellValue(rowHandle, "ThuID")), grvTKB.GetRowCellValue(rowHandle, "ThuID"), 0)
                    ' The target cell must hold a session marker such as "#1". An empty cell stops
                    ' the drop with a hint.
                    Dim buoi_hoc As String = grvTKB.GetRowCellValue(rowHandle, info2.Column.FieldName).ToString
                    If buoi_hoc = String.Empty Then MessageBox.Show("Vui lòng thả vào các buổi học (số #1, #2 ,..).") : Exit Sub
                    ' The session comes from the focused ID of grvSuKien. It is -1 when
                    ' that value is not numeric.
                    Dim id_sk As Integer = IIf(IsNumeric(grvSuKien.GetFocusedDataRow("ID")), grvSuKien.GetFocusedDataRow("ID"), -1)
                    ' Removing "#" from "#2" leaves "2", which is converted implicitly to 2. The
                    ' cell text is assumed to be "#" followed by digits.
                    Dim Buoi As Integer = buoi_hoc.Replace("#", String.Empty)
                    'Update su kien'
                    Dim objSK = (From p In mListSuKien Where p.ID = id_sk).FirstOrDefault
                    ' No session matches when the focused ID is -1 or missing from mListSuKien. In
                    ' that case nothing changes.
                    If Not IsNothing(objSK) Then
                        Dim objSKOrigin = objSK.Copy
                        ' A teacher drop on a locked session is ignored without any message.
                        If Not objSK.Locked Then
                            Dim oldId_cb As String = objSK.ID_cb
                            ' The teacher clash check uses the form-wide mTu_ngay and mDen_ngay
                            ' rather than the session's own dates.
                            Dim messcheck = Me.isTrungLichGiaoVienMessage(objSK, rowSource("ID_cb"), ThuDrop, TietDrop, Me.mTu_ngay, Me.mDen_ngay)
                            If messcheck <> String.Empty Then
                                Dim answerConflict = MessageBox.Show(Me.isTrungLichGiaoVienMessage(objSK, rowSource("ID_cb"), ThuDrop, TietDrop, Me.mTu_ngay, Me.mDen_ngay) & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                                If answerConflict = Windows.Forms.DialogResult.No Then
                                    objSK.ID_cb = oldId_cb
                                    Exit Sub
                                End If
                            End If
                            ' The teacher is set only if the drop row falls inside the session's
                            ' span on the same day. For example, with Tiet 4 and So_tiet 3,
                            ' periods 4 to 6 accept the drop. Period 7 or another day is ignored.
                            If objSK.Thu = ThuDrop And TietDrop >= objSK.Tiet And TietDrop <= (objSK.Tiet + objSK.So_tiet - 1) Then
                                ' Set_giao_vien receives the drop row handle along with the
                                ' teacher's ID_cb, Ho_ten and Ma_cb, and the copy from before the
                                ' change is logged afterwards.
                                Me.Set_giao_vien(objSK, rowSource("ID_cb"), rowSource("Ho_ten").ToString, rowSource("Ma_cb"), rowHandle)
                                objSKOrigin.Mo_ta_thay_doi = "Thay đổi giáo viên"
                                mListSuKienThayDoi.Add(objSKOrigin)
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Scans the visible rows of grvSuKien in order and returns the handle of the first row whose
    ''' ID cell equals uniqueID. A match needs the cell to hold a boxed Integer, because
    ''' Object.Equals also compares the type.
    ''' </summary>
    Private Function FindRowByUniqueID(ByVal uniqueID As Integer) As Integer
        With Me.grvSuKien
            ' Only data rows from 0 to RowCount - 1 are visited. Rows with no DataRow are skipped
            ' by the Nothing test.
            For iRowHandle As Integer = 0 To .RowCount - 1
                Dim dr As DataRow = .GetDataRow(iRowHandle)
                If (Not dr Is Nothing) AndAlso dr("ID").Equals(uniqueID) Then
                    Return iRowHandle
                End If
            Next
        End With
        ' Integer.MinValue means no match. Callers must test for it before using the result as a
        ' row handle.
        Return Integer.MinValue
    End Function
End Class
