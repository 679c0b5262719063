' Handles drag-and-drop onto the event grid grcSuKien and hands the form's working lists back to
' the business object when the form closes. A dragged DataRow is routed by the columns of its
' source table: an ID_phong column assigns a room, an ID_cb column assigns a teacher, and a
' Tuan_thu column moves the start or end week of the event under the cursor. Each branch looks up
' the event in mListSuKien by the grid row's ID, copies it, and asks the user to confirm any
' non-empty message before changing it. Room and teacher changes add a copy to mListSuKienThayDoi
' tagged with a change description.
Imports ESS.Bussines
Imports ESS.Objects
Imports ESS.SessionData
Imports ESS.Utility
Imports DevExpress.XtraReports.UI
Imports System.Windows.Forms
Imports TorvoLor.UserControls

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.Utils.MVVM.Services
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoPhong
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Only DataRow payloads are accepted. Rows dragged within the grid's own table are ignored by
    ''' the Table identity check further down.
    ''' </summary>
    Private Sub grcSuKien_DragDrop(sender As Object, e As DragEventArgs) Handles grcSuKien.DragDrop
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            Dim mGridControl As DevExpress.XtraGrid.GridControl = TryCast(sender, DevExpress.XtraGrid.GridControl)
            Dim mDtDes As DataTable = TryCast(mGridControl.DataSource, DataTable)
            Dim mDrSour As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
            ' The control name is compared in lower case, so only the grid named grcSuKien reaches
            ' any branch.
            Select Case mGridControl.Name.ToLower()
                Case "grcsukien"
                    If Not mDrSour Is Nothing AndAlso mDtDes IsNot Nothing AndAlso Not mDrSour.Table Is mDtDes Then
                        ' Load dữ liệu vào dòng đang click
                        Dim mhi As GridHitInfo = Me.grvSuKien.CalcHitInfo(mGridControl.PointToClient(New Point(e.X, e.Y)))
                        ' The target row is the one under the drop point, not the focused row. The
                        ' point is converted from screen to client coordinates before hit testing.
                        Dim mRowIndex As Integer = mhi.RowHandle
                        Dim IDSuKien As Integer = CType(grvSuKien.GetRowCellValue(mRowIndex, "ID"), Integer)
                        ' The three guards run in this order: Locked, then edit permission
                        ' (mQuyen.Sua), then CheckNhatKyTheoDoiLop. A True Locked flag, a missing
                        ' permission or a False check result ends the drop without changing
                        ' anything.
                        Dim mLocked As Boolean = CType(grvSuKien.GetRowCellValue(mRowIndex, "Locked"), Boolean)
                        If mLocked Then
                            MessageBox.Show("Sự kiện đang khóa, bạn không thể thay đổi", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                        If Not mQuyen.Sua Then
                            MessageBox.Show("Bạn chưa được phân quyền để thực hiện thao tác này", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                        If Not CheckNhatKyTheoDoiLop(IDSuKien) Then
                            MessageBox.Show("Sự kiện này đã checkin trên cổng, bạn không thể chỉnh sửa nó nữa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If

                        ' The source table's columns decide the branch and are tested in order. A
                        ' table holding both ID_phong and ID_cb is treated as a room drop.
                        If mDrSour.Table.Columns.Contains("ID_phong") Then
                            ' Tường hợp kéo thả phòng mới
                            mTu_tuan = CType(grvSuKien.GetRowCellValue(mRowIndex, "Tu_tuan"), Integer)
                            mDen_tuan = CType(grvSuKien.GetRowCellValue(mRowIndex, "Den_tuan"), Integer)
                            mTu_ngay = CType(grvSuKien.GetRowCellValue(mRowIndex, "Tu_ngay"), Date)
                            mDen_ngay = CType(grvSuKien.GetRowCellValue(mRowIndex, "Den_ngay"), Date)

                            ' IDSuKien > 0 keeps the list lookup from running when the ID cell
                            ' yields 0.
                            If IDSuKien > 0 Then
                                Dim su_kien = mListSuKien.Where(Function(x) x.ID = IDSuKien).FirstOrDefault()
                                If Not IsNothing(su_kien) Then
                                    ' The copy is taken before Set_phong_hoc runs, so
                                    ' mListSuKienThayDoi receives the event's state from before
                                    ' the room change.
                                    Dim su_kienOld = su_kien.Copy()
                                    ' The check passes the event's existing Thu and Tiet with the
                                    ' new room and the row's date range. An empty string means
                                    ' proceed silently; anything else becomes a Yes/No prompt
                                    ' where No cancels the drop.
                                    Dim sData As String = isTrungLichPhongHocMessage(su_kien, CType(mDrSour("ID_phong"), Integer), su_kien.Thu, su_kien.Tiet, mTu_ngay, mDen_ngay)
                                    If sData <> "" Then
                                        If MessageBox.Show(sData & ". Nhấn Yes nếu bạn vẫn muốn xếp phòng này!", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                                            Exit Sub
                                        End If
                                    End If

                                    Call Set_phong_hoc(su_kien, CType(mDrSour("ID_phong"), Integer), mDrSour("So_phong").ToString(), mRowIndex)
                                    su_kienOld.Mo_ta_thay_doi = "Thay đổi phòng"
                                    mListSuKienThayDoi.Add(su_kienOld)
                                    ' Resizes the room column to fit the new value and moves focus
                                    ' to it.
                                    colPhongHoc.BestFit()
                                    grvSuKien.FocusedColumn = colPhongHoc


                                End If
                            End If
                        ElseIf mDrSour.Table.Columns.Contains("ID_cb") Then
                            mTu_tuan = CType(grvSuKien.GetRowCellValue(mRowIndex, "Tu_tuan"), Integer)
                            mDen_tuan = CType(grvSuKien.GetRowCellValue(mRowIndex, "Den_tuan"), Integer)
                            mTu_ngay = CType(grvSuKien.GetRowCellValue(mRowIndex, "Tu_ngay"), Date)
                            mDen_ngay = CType(grvSuKien.GetRowCellValue(mRowIndex, "Den_ngay"), Date)

                            ' Both week numbers pass through ConvertToTuanInDB before the teacher
                            ' checks use them.
                            mTu_tuan = mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(mTu_tuan)
                            mDen_tuan = mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(mDen_tuan)

                            If IDSuKien > 0 Then
                                Dim suKienCheck As Su_kienModel = mListSuKien.Where(Function(x) x.ID = IDSuKien).FirstOrDefault()
                                If Not IsNothing(suKienCheck) Then
                                    ' Here the copy is what gets logged, while Set_giao_vien works
                                    ' on the event held in mListSuKien. The log entry is added
                                    ' before the teacher is set.
                                    Dim su_kien As Su_kienModel = suKienCheck.Copy()
                                    Dim sData As String = isTrungLichGiaoVienMessage(suKienCheck, CType(mDrSour("ID_cb"), String), suKienCheck.Thu, suKienCheck.Tiet, mTu_ngay, mDen_ngay)
                                    If sData <> "" Then
                                        If MessageBox.Show(sData & ". Nhấn Yes nếu bạn vẫn muốn xếp giáo viên này!", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                                            Exit Sub
                                        End If
                                    End If
                                    ' The second check, isKiemTraCoSoGiaoVienMessage, follows the
                                    ' same rule as the first: a non-empty message asks Yes/No, and
                                    ' No stops before anything is logged or set.
                                    sData = isKiemTraCoSoGiaoVienMessage(suKienCheck, CType(mDrSour("ID_cb"), String), suKienCheck.Thu, suKienCheck.Tiet, mTu_ngay, mDen_ngay)
                                    If sData <> "" Then
                                        If MessageBox.Show(sData, "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                                            Exit Sub
                                        End If
                                    End If
                                    ' This lookup matches on Ma_hoc_phan as a string and on
                                    ' STT_lop. Its result is not used later in this handler.
                                    Dim tinchi As LopTinChiModel = mListLopTinChi.Where(Function(x) x.Ma_hoc_phan = suKienCheck.Ma_hoc_phan.ToString() And x.STT_lop = suKienCheck.STT_lop).FirstOrDefault()
                                    su_kien.Mo_ta_thay_doi = "Thay đổi giáo viên"
                                    mListSuKienThayDoi.Add(su_kien)

                                    Set_giao_vien(suKienCheck, CType(mDrSour("ID_cb"), String), mDrSour("Ho_ten").ToString(), mDrSour("Ma_cb").ToString(), mRowIndex)

                                End If
                            End If
                        ElseIf mDrSour.Table.Columns.Contains("Tuan_thu") Then
                            ' loader is False while the week cells are rewritten and is set back
                            ' to True after the branch finishes. Any handler reading it sees False
                            ' during these SetRowCellValue calls.
                            loader = False
                            'Đoạn này xử lý chuyển một tuần rồng sang tuần học với trường hợp tuần, ngày bắt đầu học và kết thúc
                            If mhi.Column IsNot Nothing AndAlso "Tu_nam,Tu_tuan,Tu_ngay".Split(","c).Contains(mhi.Column.FieldName) Then
                                If IDSuKien > 0 Then
                                    Dim bin_ As Su_kienModel = mListSuKien.Where(Function(x) x.ID = IDSuKien).FirstOrDefault()
                                    If Not IsNothing(bin_) Then
                                        ' The copy keeps the pre-change values so the grid cells
                                        ' can be restored if DoiTuan reports an error.
                                        Dim bin_new As Su_kienModel = bin_.Copy()
                                        ' Đã kiểm tra khớp thì tiến hành update dữ liệu
                                        Dim Thong_bao_loi As String = DoiTuan(IDSuKien, CType(mDrSour("Nam"), Integer), bin_.Den_nam, CType(mDrSour("Tuan_thu"), Integer), bin_.Den_tuan, bin_.So_tiet)
                                        ' An empty string from DoiTuan counts as success. Any
                                        ' other text is shown and the three start cells are reset
                                        ' from the copy.
                                        If IDSuKien <= 0 Or Thong_bao_loi <> String.Empty Then
                                            MessageBox.Show(Thong_bao_loi)
                                            grvSuKien.SetRowCellValue(mRowIndex, "Tu_nam", bin_new.Tu_nam)
                                            grvSuKien.SetRowCellValue(mRowIndex, "Tu_tuan", bin_new.Tu_tuan)
                                            grvSuKien.SetRowCellValue(mRowIndex, "Tu_ngay", bin_new.Tu_ngay)
                                        Else
                                            ' On success the start cells are refreshed from the
                                            ' event object in mListSuKien.
                                            grvSuKien.SetRowCellValue(mRowIndex, "Tu_nam", bin_.Tu_nam)
                                            grvSuKien.SetRowCellValue(mRowIndex, "Tu_tuan", bin_.Tu_tuan)
                                            grvSuKien.SetRowCellValue(mRowIndex, "Tu_ngay", bin_.Tu_ngay)
                                        End If
                                    End If
                                End If
                                'Đoạn này xử lý chuyển một tuần rồng sang tuần học với trường hợp tuần, ngày bắt đầu học và kết thúc
                            ElseIf mhi.Column IsNot Nothing AndAlso "Den_nam,Den_tuan,Den_ngay".Split(","c).Contains(mhi.Column.FieldName) Then
                                If IDSuKien > 0 Then
                                    Dim bin_ As Su_kienModel = mListSuKien.Where(Function(x) x.ID = IDSuKien).FirstOrDefault()
                                    If Not IsNothing(bin_) Then
                                        Dim bin_new As Su_kienModel = bin_.Copy()
                                        ' Đã kiểm tra khớp thì tiến hành update dữ liệu
                                        Dim Thong_bao_loi As String = DoiTuan(IDSuKien, bin_.Tu_nam, CType(mDrSour("Nam"), Integer), bin_.Tu_tuan, CType(mDrSour("Tuan_thu"), Integer), bin_.So_tiet)
                                        If IDSuKien <= 0 Or Thong_bao_loi <> String.Empty Then
                                            MessageBox.Show(Thong_bao_loi)
                                            grvSuKien.SetRowCellValue(mRowIndex, "Den_nam", bin_new.Den_nam)
                                            grvSuKien.SetRowCellValue(mRowIndex, "Den_tuan", bin_new.Den_tuan)
                                            grvSuKien.SetRowCellValue(mRowIndex, "Den_ngay", bin_new.Den_ngay)
                                        Else
                                            grvSuKien.SetRowCellValue(mRowIndex, "Den_nam", bin_.Den_nam)
                                            grvSuKien.SetRowCellValue(mRowIndex, "Den_tuan", bin_.Den_tuan)
                                            grvSuKien.SetRowCellValue(mRowIndex, "Den_ngay", bin_.Den_ngay)
                                        End If
                                    End If
                                End If
                            Else
                                ' A drop on any other column, or outside the columns, only shows a
                                ' message. loader is still restored below.
                                MessageBox.Show("Bạn kéo sai cột", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                            loader = True
                        End If
                    End If
            End Select
        End If

    End Sub

    ''' <summary>
    ''' On closing, the working event and credit-class lists are assigned back to mbllThoiKhoaBieu
    ''' before the form settings are saved. This makes edits made on this form visible to code that
    ''' reads those properties afterward.
    ''' </summary>
    Private Sub frmXepLichThuCong_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        mbllThoiKhoaBieu.listSuKien = mListSuKien
        mbllThoiKhoaBieu.bllLopTinChi.GetSetListLopTinChi = mListLopTinChi
        SaveSettingForm()
    End Sub

End Class
