' Handles rows dragged onto the event grid grcSuKien and pushes the form's edited lists back to
' mbllThoiKhoaBieu when the form closes. A dropped DataRow from another table is routed by its
' columns: ID_phong sets a room, ID_cb sets a staff member, and Tuan_thu moves the start or end
' week depending on the column under the cursor. Every branch first passes the form-level Locked
' flag, the target row's Locked cell, mQuyen.Sua and CheckNhatKyTheoDoiLop. Room and staff changes
' append an entry built from dr.Copy to mListSuKienThayDoi after the user accepts any conflict
' prompts.
Imports API
Imports API.Utilities
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports ESS.Bussines
Imports ESS.Objects
Imports TorvoLor

Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoLopPhamVi
    Inherits System.Windows.Forms.Form

#Region "Declare Variables"
#End Region

#Region "Private functions"

    ''' <summary>
    ''' Scans view rows 0 to RowCount-1 and returns the first index whose DataRow "ID" matches
    ''' uniqueID. The match uses Equals on the boxed cell value, so the stored value must be an
    ''' Integer to compare equal.
    ''' </summary>
    Private Function FindRowByUniqueID(uniqueID As Integer) As Integer
        With grvSuKien
            For i = 0 To .RowCount - 1
                Dim row As DataRow = .GetDataRow(i)
                ' Indexes whose GetDataRow returns Nothing are skipped rather than dereferenced.
                If row IsNot Nothing AndAlso row("ID").Equals(uniqueID) Then Return i
            Next
        End With

        ' Integer.MinValue is the not-found result; the loop never returns it as an index.
        Return Integer.MinValue
    End Function

#End Region

#Region "event"

    ''' <summary>
    ''' Only a DataRow payload is handled; any other drag data is ignored silently.
    ''' </summary>
    Private Sub grcSuKien_DragDrop(sender As Object, e As DragEventArgs) Handles grcSuKien.DragDrop
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            ' The form-wide Locked flag is checked before the grid, hit test or row values are
            ' touched.
            If Locked Then
                MessageBox.Show("Lịch học này đã bị khóa. Vui lòng mở khóa để có thể thay đổi lịch học.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            Dim targetGrid = TryCast(sender, GridControl)
            Dim targetDt = TryCast(targetGrid.DataSource, DataTable)
            Dim dataOfDrag = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
            ' The name is lowercased, so the grcsukien comparison below ignores case.
            Dim nameGrid = targetGrid.Name.ToLower

            If nameGrid = "grcsukien" Then
                ' A drop is rejected when the row comes from the grid's own DataTable, so rows
                ' dragged within grcSuKien change nothing.
                If dataOfDrag IsNot Nothing AndAlso targetDt IsNot Nothing AndAlso dataOfDrag.Table IsNot targetDt Then
                    ' e.X and e.Y are screen coordinates and are converted to grid client
                    ' coordinates for the hit test. rowIndex is the row handle under the cursor.
                    ' If its ID cell comes back Nothing, CInt gives 0, and the later
                    ' IdSuKienSelect > 0 tests skip the change.
                    Dim hitInfo As GridHitInfo = grvSuKien.CalcHitInfo(targetGrid.PointToClient(New Point(e.X, e.Y)))
                    Dim rowIndex = hitInfo.RowHandle
                    Dim IdSuKienSelect = CInt(grvSuKien.GetRowCellValue(rowIndex, "ID"))
                    ' A per-row lock blocks the drop even when the form itself is unlocked.
                    Dim isLocked = CBool(grvSuKien.GetRowCellValue(rowIndex, "Locked"))
                    If isLocked Then
                        MessageBox.Show("Sự kiện đang khóa, bạn không thể thay đổi", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return
                    End If
                    If Not mQuyen.Sua Then
                        MessageBox.Show("Bạn chưa được phân quyền để thực hiện thao tác này", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return
                    End If
                    ' A False result from CheckNhatKyTheoDoiLop blocks editing this event.
                    If CheckNhatKyTheoDoiLop(IdSuKienSelect) = False Then
                        MessageBox.Show("Sự kiện này đã checkin trên cổng, bạn không thể chỉnh sửa nó nữa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return
                    End If
                    ' The payload type is decided by column presence in this order: ID_phong, then
                    ' ID_cb, then Tuan_thu. A table with several of these columns always takes the
                    ' first matching branch.
                    If dataOfDrag.Table.Columns.Contains("ID_phong") Then
                        ' The target row's week and date range is stored in form fields. Only
                        ' mTu_ngay and mDen_ngay are passed to the conflict check below.
                        mTu_tuan = grvSuKien.GetRowCellValue(rowIndex, "Tu_tuan")
                        mDen_tuan = grvSuKien.GetRowCellValue(rowIndex, "Den_tuan")
                        mTu_ngay = grvSuKien.GetRowCellValue(rowIndex, "Tu_ngay")
                        mDen_ngay = grvSuKien.GetRowCellValue(rowIndex, "Den_ngay")
                        If IdSuKienSelect > 0 Then
                            ' The event object is looked up in mListSuKien by ID. FirstOrDefault
                            ' yields Nothing when it is absent, and the drop then does nothing.
                            Dim dr = mListSuKien.Where(Function(p) p.ID = IdSuKienSelect).FirstOrDefault()
                            If Not IsNothing(dr) Then
                                ' dr_orig is taken before Set_phong_hoc runs, and it is the object
                                ' later tagged and logged to mListSuKienThayDoi.
                                Dim dr_orig = dr.Copy
                                ' An empty string means no room conflict. Any other text is shown
                                ' with a Yes/No prompt, where No abandons the drop and Yes assigns
                                ' the room anyway.
                                Dim mess As String = isTrungLichPhongHocMessage(dr, CInt(dataOfDrag("ID_phong")), dr.Thu, dr.Tiet, mTu_ngay, mDen_ngay)
                                If mess <> "" Then
                                    If MessageBox.Show(mess & ". Nhấn Yes nếu bạn vẫn muốn xếp phòng này!", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                        Return
                                    End If
                                End If
                                ' The room id and So_phong text from the dropped row are applied
                                ' to dr and to the grid row at rowIndex.
                                Set_phong_hoc(dr, CInt(dataOfDrag("ID_phong")), CStr(dataOfDrag("So_phong").ToString()), rowIndex)
                                dr_orig.Mo_ta_thay_doi = "Thay đổi phòng"
                                mListSuKienThayDoi.Add(dr_orig)
                                ' The room column is resized to fit the new text and focused so
                                ' the change is visible.
                                colPhongHoc.BestFit()
                                grvSuKien.FocusedColumn = colPhongHoc
                            End If
                        End If
                    ElseIf dataOfDrag.Table.Columns.Contains("ID_cb") Then
                        mTu_tuan = grvSuKien.GetRowCellValue(rowIndex, "Tu_tuan")
                        mDen_tuan = grvSuKien.GetRowCellValue(rowIndex, "Den_tuan")
                        mTu_ngay = grvSuKien.GetRowCellValue(rowIndex, "Tu_ngay")
                        mDen_ngay = grvSuKien.GetRowCellValue(rowIndex, "Den_ngay")
                        'Convert Tuan from ComboBox 26-50 --> 1-25 
                        mTu_tuan = mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(mTu_tuan)
                        mDen_tuan = mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(mDen_tuan)
                        If IdSuKienSelect > 0 Then
                            Dim dr = mListSuKien.Where(Function(p) p.ID = IdSuKienSelect).FirstOrDefault()
                            If Not IsNothing(dr) Then
                                Dim dr_orig = dr.Copy
                                ' Two prompts run in sequence: a schedule conflict from
                                ' isTrungLichGiaoVienMessage, then isKiemTraCoSoGiaoVienMessage.
                                ' Answering No to either leaves dr unchanged and logs nothing.
                                Dim mess As String = isTrungLichGiaoVienMessage(dr, dataOfDrag("ID_cb"), dr.Thu, dr.Tiet, mTu_ngay, mDen_ngay)
                                If mess <> "" Then
                                    If MessageBox.Show(mess & ". Nhấn Yes nếu bạn vẫn muốn xếp giáo viên này!", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                        Return
                                    End If
                                End If
                                mess = isKiemTraCoSoGiaoVienMessage(dr, dataOfDrag("ID_cb"), dr.Thu, dr.Tiet, mTu_ngay, mDen_ngay)
                                If mess <> "" Then
                                    If MessageBox.Show(mess, "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                        Return
                                    End If
                                End If
                                Dim drLTC As LopTinChiModel = mListLopTinChi.Where(Function(p) p.ID = dr.ID_lop_tin_chi).FirstOrDefault
                                ' In this branch the change entry is logged before Set_giao_vien
                                ' runs, whereas the room branch logs after Set_phong_hoc.
                                dr_orig.Mo_ta_thay_doi = "Thay đổi giáo viên"
                                mListSuKienThayDoi.Add(dr_orig)
                                Set_giao_vien(dr, dataOfDrag("ID_cb"), dataOfDrag("Ho_ten").ToString(), dataOfDrag("Ma_cb").ToString(), rowIndex)
                            End If
                        End If
                    ElseIf dataOfDrag.Table.Columns.Contains("Tuan_thu") Then
                        ' loader stays False for the whole week-change branch. No Return occurs
                        ' before it is set back to True below.
                        loader = False
                        Dim mReturn As String
                        ' The target column picks which end of the range moves. A Tu_nam, Tu_tuan
                        ' or Tu_ngay cell changes the start, a Den_* cell changes the end, and any
                        ' other column is refused.
                        Dim setDoiTuan As String = "Tu_nam,Tu_tuan,Tu_ngay"
                        If hitInfo.Column IsNot Nothing AndAlso setDoiTuan.Split(",").Contains(hitInfo.Column.FieldName) Then
                            ' Từ tuần
                            If IdSuKienSelect > 0 Then
                                Dim drSk = mListSuKien.Where(Function(p) p.ID = IdSuKienSelect).FirstOrDefault()
                                If Not IsNothing(drSk) Then
                                    Dim drSk_F8 = drSk.Copy
                                    ' DoiTuan receives the dropped Nam and Tuan_thu as the new
                                    ' start, while drSk keeps its end year and week. An empty
                                    ' return means success; otherwise the return is the message to
                                    ' show.
                                    mReturn = DoiTuan(IdSuKienSelect, dataOfDrag("Nam"), drSk.Den_nam, dataOfDrag("Tuan_thu"), drSk.Den_tuan, drSk.So_tiet)
                                    ' On failure the Tu_* cells are restored from the pre-call
                                    ' snapshot drSk_F8. On success they are written from drSk's
                                    ' current values.
                                    If IdSuKienSelect <= 0 Or mReturn <> String.Empty Then
                                        MessageBox.Show(mReturn)
                                        ' The CellValueChanged handler is detached around these
                                        ' SetRowCellValue calls, so writing the cells does not
                                        ' re-run crdSuKien_CellValueChanged, and is attached again
                                        ' afterward.
                                        RemoveHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                                        grvSuKien.SetRowCellValue(rowIndex, "Tu_nam", drSk_F8.Tu_nam)
                                        grvSuKien.SetRowCellValue(rowIndex, "Tu_tuan", drSk_F8.Tu_tuan)
                                        grvSuKien.SetRowCellValue(rowIndex, "Tu_ngay", drSk_F8.Tu_ngay)
                                        AddHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                                    Else
                                        RemoveHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                                        grvSuKien.SetRowCellValue(rowIndex, "Tu_nam", drSk.Tu_nam)
                                        grvSuKien.SetRowCellValue(rowIndex, "Tu_tuan", drSk.Tu_tuan)
                                        grvSuKien.SetRowCellValue(rowIndex, "Tu_ngay", drSk.Tu_ngay)
                                        AddHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                                    End If
                                End If
                            End If
                        ElseIf hitInfo.Column IsNot Nothing AndAlso "Den_nam,Den_tuan,Den_ngay".Split(",").Contains(hitInfo.Column.FieldName) Then
                            ' Đến tuần
                            If IdSuKienSelect > 0 Then
                                Dim drSk = mListSuKien.Where(Function(p) p.ID = IdSuKienSelect).FirstOrDefault()
                                If Not IsNothing(drSk) Then
                                    Dim drSk_F8 = drSk.Copy
                                    ' This mirrors the start-week case: the dropped Nam and
                                    ' Tuan_thu become the end, while the start is kept from drSk.
                                    mReturn = DoiTuan(IdSuKienSelect, drSk.Tu_nam, dataOfDrag("Nam"), drSk.Tu_tuan, dataOfDrag("Tuan_thu"), drSk.So_tiet)
                                    If IdSuKienSelect <= 0 Or mReturn <> String.Empty Then
                                        MessageBox.Show(mReturn)
                                        RemoveHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                                        grvSuKien.SetRowCellValue(rowIndex, "Den_nam", drSk_F8.Den_nam)
                                        grvSuKien.SetRowCellValue(rowIndex, "Den_tuan", drSk_F8.Den_tuan)
                                        grvSuKien.SetRowCellValue(rowIndex, "Den_ngay", drSk_F8.Den_ngay)
                                        AddHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                                    Else
                                        RemoveHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                                        grvSuKien.SetRowCellValue(rowIndex, "Den_nam", drSk.Den_nam)
                                        grvSuKien.SetRowCellValue(rowIndex, "Den_tuan", drSk.Den_tuan)
                                        grvSuKien.SetRowCellValue(rowIndex, "Den_ngay", drSk.Den_ngay)
                                        AddHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                                    End If
                                End If
                            End If
                        Else
                            ' The drop landed on a column outside both week sets, so nothing is
                            ' changed.
                            MessageBox.Show("Bạn kéo sai cột", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                        loader = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' On every close, mListSuKien and mListLopTinChi are handed back to mbllThoiKhoaBieu and form
    ''' settings are saved. e.Cancel is never set, so this handler does not block closing.
    ''' </summary>
    Private Sub frmXepLichThuCong_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        mbllThoiKhoaBieu.listSuKien = mListSuKien
        mbllThoiKhoaBieu.bllLopTinChi.GetSetListLopTinChi = Me.mListLopTinChi
        SaveSettingForm()
    End Sub

#End Region


End Class
