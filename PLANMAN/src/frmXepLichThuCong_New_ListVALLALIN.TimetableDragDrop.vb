' Handles drops onto the timetable grid grcTKB when the dragged payload is a DataRow from one of
' several source tables. A row from dtsukien places an event at the dropped day and period, after
' checking the covered cells for conflict flags and asking about scope and teacher clashes. A row
' from dtphonghoc or dtphonghocmotphong assigns a room, and a row from dtgiaovien assigns a
' teacher, to the event focused in grvSuKien. Each accepted change adds a copy of the event's
' earlier state, tagged with a change description, to mListSuKienThayDoi.
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Data.OleDb
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraEditors.Repository
Imports ESS.Bussines
Imports ESS.Objects

Partial Public Class frmXepLichThuCong_New_ListVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The three branches below test the dragged row's table name independently, so at most one of
    ''' them matches a given drop; each one works out the day and period from the grvTKB hit test at
    ''' the drop point.
    ''' </summary>
    Private Sub grcDanhSach_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles grcTKB.DragDrop
        ' While Locked, every drop except a teacher drop is refused here, room drops included.
        If (Locked) Then
            ' TryCast yields Nothing when the payload is not a DataRow, so while locked such drops
            ' also reach the refusal message.
            Dim drLocked As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
            If drLocked Is Nothing OrElse drLocked.Table.TableName.ToLower <> "dtgiaovien" Then
                Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
        End If
        ' Payloads that are not DataRows fall through and the drop does nothing.
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            Dim dg As GridControl = TryCast(sender, GridControl)
            Dim dtSource As DataTable = TryCast(dg.DataSource, DataTable)
            Dim dtDrag As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
            ' The lowercased name of the receiving control decides whether event placement is
            ' attempted; only "grctkb" qualifies.
            Dim drType = CType(dg, Control).Name.ToLower
            'xếp sự kiện vào tkb

            If drType = "grctkb" And dtDrag.Table.TableName.ToLower = "dtsukien" Then
                'Xếp sự kiện vào các thứ tiết trên grid khi sự kiện ở trên gridSukien drag , grid tkb là thả
                If (Not dtDrag Is Nothing) AndAlso (Not dtSource Is Nothing) AndAlso (dtDrag.Table IsNot dtSource) Then
                    'kiểm tra khóa sự kiện
                    If dtDrag.Item("Locked") Then
                        MessageBox.Show("Sự kiện đang khóa, bạn không thể thay đổi", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return
                    End If
                    'kiểm tra quyền sửa sự kiện
                    If Not mQuyen.Sua Then
                        Thongbao("Bạn chưa được phân quyền để thực hiện thao tác này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Return
                    End If

                    ' e.X and e.Y are screen coordinates, so they are converted to grid client
                    ' coordinates before the hit test.
                    Dim drTKB As GridHitInfo = grvTKB.CalcHitInfo(dg.PointToClient(New Point(e.X, e.Y)))
                    ' A drop outside any column, such as on empty space, is ignored.
                    If drTKB.Column Is Nothing Then Return
                    ' ngày trong tuần khi thả lên grid thời khóa biểu
                    Dim Thu = drTKB.Column.FieldName.ToString
                    ' A field name such as "Thu_3_show" reduces to "3"; a column like "Tiet" stays
                    ' non-numeric and the drop is ignored by the next test.
                    Thu = Thu.Replace("Thu_", "").Replace("_show", "")

                    'tiết bắt đầu khi thả xuống grid thời khóa biểu
                    If IsNumeric(Thu) Then

                        ' The Tiet cell holds a one-based period, so subtracting 1 makes it
                        ' zero-based: Tiet 4 becomes 3, and a non-numeric cell gives -1.
                        Dim rowindex = drTKB.RowHandle
                        'Tiết cần xếp bắt đầu
                        Dim Tiet = CInt(IIf(
                                           IsNumeric(grvTKB.GetRowCellValue(rowindex, "Tiet")),
                                           grvTKB.GetRowCellValue(rowindex, "Tiet"),
                                           0) - 1)
                        'Số tiết cần xếp cho sự kiện khi thả lên grid TKB
                        Dim So_tiet = CInt(IIf(
                                                 IsNumeric(dtDrag("So_tiet")),
                                                 dtDrag("So_tiet"),
                                                 0))
                        ' These flags are filled from grid cells whose text is converted to
                        ' Boolean, so the cells are expected to hold "True" or "False".
                        Dim isTrunglich As Boolean = False
                        Dim isKiemTraCoTietHoc As Boolean = False
                        Dim isconThoiDiemXep As Boolean = False
                        'Kiểm tra sự kiện trùng trên các ô xếp trên thời khóa biểu
                        For i = 0 To So_tiet - 1

                            'Kiem tra tiet hoc (moi sua ngay 25/02)
                            If (i = 0) Then

                                ' The period-validity flag is read only for the starting row; if
                                ' it is set, the loop stops at once and the drop is refused.
                                isKiemTraCoTietHoc = grvTKB.GetRowCellValue(rowindex + i, "Thu_" & Thu & "_checktiet").ToString
                                If (isKiemTraCoTietHoc) Then
                                    Exit For
                                End If
                            End If
                            '-------------------------
                            If rowindex + i > mTiet_ket_thuc Then Continue For
                            ' For each covered row, e.g. rows 5, 6 and 7 when rowindex is 5 and
                            ' So_tiet is 3, the day cell is checked; rows past mTiet_ket_thuc are
                            ' skipped rather than rejected.
                            isTrunglich = grvTKB.GetRowCellValue(rowindex + i, "Thu_" & Thu).ToString
                            If isTrunglich Then
                                Exit For
                            End If
                            If rowindex + i > mTiet_ket_thuc Then Continue For
                            'kiểm tra có kí hiệu buổi học
                            isTrunglich = grvTKB.GetRowCellValue(rowindex + i, "Thu_" & Thu & "_checkphong").ToString
                            If isTrunglich Then
                                Exit For
                            End If


                            'Kiểm tra xếp được thời khóa biểu
                            If chkCheckDieuKienPhamVi.Checked Then
                                If rowindex + i > mTiet_ket_thuc Then Continue For
                                ' The scope flag is consulted only while the
                                ' chkCheckDieuKienPhamVi box is ticked.
                                isconThoiDiemXep = grvTKB.GetRowCellValue(rowindex + i, "Thu_" & Thu & "_checkphamvi").ToString
                                If isconThoiDiemXep Then
                                    Exit For
                                End If
                            End If
                        Next
                        ' Any one flag set on any covered row refuses the whole placement; with
                        ' So_tiet of 0 the loop never runs and nothing is flagged.
                        If isTrunglich Or isKiemTraCoTietHoc Or isconThoiDiemXep Then
                            MessageBox.Show("Bạn không thể xếp được vào thời điểm này.Những ô bôi màu đang thể hiện những thời điểm trùng lịch giáo viên, trùng lịch phòng, trùng lịch của chương trình đào tạo hoặc không thỏa mãn tiết học", "Lưu ý", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return
                        End If
                        Dim sukienid As Integer = dtDrag("ID")
                        ' The event model is matched by the dragged row's ID; with no match the
                        ' drop ends silently after the checks.
                        Dim sukienModel = (From x In mListSuKien Where x.ID = sukienid).FirstOrDefault

                        ' The copy is taken before any field changes, so the change log receives
                        ' the event's prior day and period.
                        Dim SukienClone = sukienModel?.Copy
                        'kiểm tra trùng lịch phạm vi

                        If Not IsNothing(sukienModel) Then

                            Dim day = sukienModel.Thu
                            Dim tietcu = sukienModel.Tiet
                            ' The new day and period are written into the model before the clash
                            ' checks read it, and lines that decline restore the saved values.
                            sukienModel.Thu = Thu
                            sukienModel.Tiet = Tiet
                            Dim messagePhamVi = isTrungLichPhamViMessage(sukienModel, Thu, Tiet)

                            If messagePhamVi <> String.Empty Then
                                If DialogResult.No = MessageBox.Show(messagePhamVi + ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                                    sukienModel.Thu = day
                                    sukienModel.Tiet = tietcu
                                    Return
                                End If
                            End If
                            ' The teacher clash check runs only when ID_cb is 36 characters long
                            ' and both week bounds are positive.
                            If (sukienModel.ID_cb.Length = 36) And (sukienModel.Tu_tuan > 0) And (sukienModel.Den_tuan > 0) Then
                                Dim isTrungGiaoVien = isKiemTraCoSoGiaoVienMessage(sukienModel, sukienModel.ID_cb, sukienModel.Thu, sukienModel.Tiet, sukienModel.Tu_ngay, sukienModel.Den_ngay)
                                If isTrungGiaoVien <> String.Empty Then
                                    If DialogResult.No = MessageBox.Show(isTrungGiaoVien + ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                                        sukienModel.Thu = day
                                        sukienModel.Tiet = tietcu
                                        Return
                                    End If
                                End If
                            End If
                            ' Set_Buoi_hoc applies the placement only after every prompt has been
                            ' accepted.
                            Set_Buoi_hoc(sukienModel, Thu, Tiet)
                            SukienClone.Mo_ta_thay_doi = "Thay đổi thứ tiết"
                            mListSuKienThayDoi.Add(SukienClone)
                            ' A negative old day or period marks an event that had not been
                            ' placed, so the placed-period count is updated, provided the focused
                            ' grvSuKien row has a numeric So_tiet_da_xep.
                            If (tietcu < 0) Or (day < 0) Then
                                If (IsNumeric(grvSuKien.GetFocusedDataRow()("So_tiet_da_xep"))) Then
                                    UpdateTietDaXep(sukienModel)
                                End If
                            End If
                        End If
                    End If

                End If

                'Xếp sự kiện trên grid phòng học 
            End If
            ' This runs whatever the receiving control's name is, as long as the dragged row comes
            ' from a room table other than the grid's own source.
            If (Not dtDrag Is Nothing) AndAlso (Not dtSource Is Nothing) AndAlso (dtDrag.Table IsNot dtSource) AndAlso (dtDrag.Table.TableName.ToLower = "dtphonghoc" Or dtDrag.Table.TableName.ToLower = "dtphonghocmotphong") Then
                'kiểm tra quyền sửa sự kiện
                If Not mQuyen.Sua Then
                    Thongbao("Bạn chưa được phân quyền để thực hiện thao tác này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Return
                End If
                Dim drType1 As GridHitInfo = grvTKB.CalcHitInfo(
                                dg.PointToClient(New Point(e.X, e.Y)))
                If drType1.Column Is Nothing Then Return

                'Lấy ngày trên grid TKB
                Dim Thu1 = drType1.Column.FieldName.ToString
                Thu1 = Thu1.Replace("Thu_", "").Replace("_show", "")

                'tiết bắt đầu khi thả xuống grid thời khóa biểu
                Dim rowindex = drType1.RowHandle
                ' Same zero-based conversion as for events: a Tiet value of 1 gives 0.
                Dim Tiet1 = CInt(IIf(
                                    IsNumeric(grvTKB.GetRowCellValue(rowindex, "Tiet")),
                                    grvTKB.GetRowCellValue(rowindex, "Tiet"),
                                    0) - 1)
                'XGiá trị trong ô thả xuống TKBx
                Dim value As String = grvTKB.GetRowCellValue(rowindex, drType1.Column.FieldName).ToString
                ' Only cells already showing a session marker such as "#2" accept a room; an empty
                ' cell means no event sits there.
                If value = String.Empty Then
                    MessageBox.Show("Vui lòng thả vào các buổi học (số #1, #2 ,..).")
                    Return
                End If

                'Chọn sự kiện
                Dim sukienid As Integer = CInt(IIf(IsNumeric(grvSuKien.GetFocusedDataRow()("ID_lop_tc")), grvSuKien.GetFocusedDataRow()("ID_lop_tc"), -1))
                ' A marker like "#2" parses to 2 by removing the "#" characters.
                Dim buoi As Integer = CInt(value.Replace("#", String.Empty))
                Dim sukienModel = (From x In mListSuKien Where x.ID = sukienid).FirstOrDefault
                Dim SukienClone = sukienModel?.Copy
                If IsNothing(sukienModel) Then
                Else
                    ' A locked event gets no room and no message.
                    If Not sukienModel.Locked Then
                        'cay kiem tra trung lich phong
                        Dim message As String = isTrungLichPhongHocMessage(sukienModel, dtDrag.Item("ID_phong"), Thu1, Tiet1, mTu_tuan, mDen_tuan)
                        If message <> String.Empty Then
                            ' The clash message is built again with explicit conversions and
                            ' shown; answering No abandons the drop.
                            Dim result As DialogResult = MessageBox.Show(isTrungLichPhongHocMessage(sukienModel, CInt(dtDrag.Item("ID_phong")), CInt(Thu1), Tiet1, mTu_tuan, mDen_tuan) + ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                            If result = DialogResult.No Then
                                Return
                            End If
                        End If
                        ' The room is set only when the drop lands inside the event's own span:
                        ' with Thu equal, Tiet 2 and So_tiet 3, dropped periods 2 to 4 qualify and
                        ' others are silently ignored.
                        If sukienModel.Thu = Thu1 And Tiet1 >= sukienModel.Tiet And Tiet1 <= sukienModel.Tiet + sukienModel.So_tiet - 1 Then
                            'Nhập phòng
                            Set_phong_hoc(sukienModel, dtDrag.Item("ID_phong"), dtDrag.Item("So_phong"), rowindex)
                            SukienClone.Mo_ta_thay_doi = "Thay đổi phòng"
                            mListSuKienThayDoi.Add(SukienClone)
                            ' The room column is resized and focused so the new room value is
                            ' visible in grvSuKien.
                            colPhongHoc.BestFit()
                            grvSuKien.FocusedColumn = colPhongHoc
                        End If


                    End If
                End If
            End If
            ' The teacher branch mirrors the room branch, but checks clashes over the date range
            ' mTu_ngay to mDen_ngay instead of the week range.
            If (Not dtDrag Is Nothing) AndAlso (Not dtSource Is Nothing) AndAlso (dtDrag.Table IsNot dtSource) AndAlso (dtDrag.Table.TableName.ToLower = "dtgiaovien") Then
                'kiểm tra quyền sửa sự kiện
                If Not mQuyen.Sua Then
                    Thongbao("Bạn chưa được phân quyền để thực hiện thao tác này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Return
                End If
                Dim drType2 As GridHitInfo = grvTKB.CalcHitInfo(
                                dg.PointToClient(New Point(e.X, e.Y)))
                If drType2.Column Is Nothing Then Return

                'Lấy ngày trên grid TKB
                Dim Thu1 = drType2.Column.FieldName.ToString
                Thu1 = Thu1.Replace("Thu_", "").Replace("_show", "")

                'tiết bắt đầu khi thả xuống grid thời khóa biểu
                Dim rowindex = drType2.RowHandle
                Dim Tiet1 = CInt(IIf(
                                    IsNumeric(grvTKB.GetRowCellValue(rowindex, "Tiet")),
                                    grvTKB.GetRowCellValue(rowindex, "Tiet"),
                                    0) - 1)
                'XGiá trị trong ô thả xuống TKBx
                Dim value As String = grvTKB.GetRowCellValue(rowindex, drType2.Column.FieldName).ToString
                If value = String.Empty Then
                    MessageBox.Show("Vui lòng thả vào các buổi học (số #1, #2 ,..).")
                    Return
                End If

                'Chọn sự kiện
                Dim sukienid As Integer = CInt(IIf(IsNumeric(grvSuKien.GetFocusedDataRow()("ID_lop_tc")), grvSuKien.GetFocusedDataRow()("ID_lop_tc"), -1))
                Dim buoi As Integer = CInt(value.Replace("#", String.Empty))
                Dim sukienModel = (From x In mListSuKien Where x.ID = sukienid).FirstOrDefault
                Dim SukienClone = sukienModel?.Copy
                If IsNothing(sukienModel) Then
                Else
                    If Not sukienModel.Locked Then
                        'cay kiem tra trung lich giao vien
                        Dim id_cb_cu As String = sukienModel.ID_cb
                        Dim message As String = isTrungLichGiaoVienMessage(sukienModel, dtDrag.Item("ID_cb"), Thu1, Tiet1, mTu_ngay, mDen_ngay)
                        If message <> String.Empty Then
                            Dim result As DialogResult = MessageBox.Show(isTrungLichGiaoVienMessage(sukienModel, CStr(dtDrag.Item("ID_cb")), CInt(Thu1), Tiet1, mTu_ngay, mDen_ngay) + ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                            If result = DialogResult.No Then
                                sukienModel.Id_cb = id_cb_cu
                                Return
                            End If
                        End If
                        ' As with rooms, the teacher is set only when the drop falls within the
                        ' event's day and period span.
                        If sukienModel.Thu = Thu1 And Tiet1 >= sukienModel.Tiet And Tiet1 <= sukienModel.Tiet + sukienModel.So_tiet - 1 Then
                            'nhập giao viên 
                            Set_giao_vien(sukienModel, dtDrag.Item("ID_cb"), dtDrag.Item("Ho_ten").ToString, dtDrag.Item("Ma_cb"), rowindex)
                            ' The copy taken before the change is logged with a teacher-change
                            ' description, in the same way as room and period changes.
                            SukienClone.Mo_ta_thay_doi = "Thay đổi giáo viên"
                            mListSuKienThayDoi.Add(SukienClone)
                        End If


                    End If
                End If
            End If
        End If

    End Sub
End Class
