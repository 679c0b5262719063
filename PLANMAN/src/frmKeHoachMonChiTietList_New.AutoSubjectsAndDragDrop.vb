' Fills in missing subjects of the term plan from each selected class's training curriculum, and
' lets the user drag teachers and rooms onto the plan grid grvDanhSach. The auto-fill handler runs
' in this order: confirm, pick classes in a dialog, derive each class's semester index from its
' course year, insert only subjects not yet planned, then rebuild mkhMonCT and redraw. Dragging is
' split across handlers that share the field downHitInfo. MouseDown records a plain left click on
' a data row, MouseMove on the teacher or room grid starts the drag with that DataRow, and
' DragDrop on grcDanhSach writes it into the hit cell. Each drop is also pushed to mkhMonCT,
' copied to rows in the same ID_lop_ghep group, and logged.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Utils

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars

Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Asks for confirmation, then lets the user pick classes. For each class it inserts a
    ''' KeHoachMon for every curriculum subject of the derived semester that Tim_mon_hoc cannot
    ''' find. Subjects already planned are left untouched. a and b hold the class ID and the
    ''' curriculum row index last reached, so they keep those values inside the Catch block.
    ''' </summary>
    Private Sub barChonMonTuDong_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barChonMonTuDong.ItemClick
        Dim a As Integer = 0
        Dim b As Integer = 0
        ' Answering No leaves before the dialog is created, so nothing is read or written.
        If DialogResult.No = MessageBox.Show("Chọn tự động môn học cho những môn chưa được chọn theo chương trình đào tạo của 1 hoặc nhiều lớp, Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then Exit Sub
        Try
            Dim type As Integer = 0
            ' The dialog is opened with type "0" and the form's current class list mdsID_lops.
            ' Afterwards its Tag is read as a Boolean to tell whether the user confirmed.
            Dim lorlaVia_ChonLop As New lorlaVia_ChonLops(type.ToString, mdsID_lops)
            Dim dsID_lop As String
            Dim vID_lops() As String
            Dim dsNien_khoa As DataTable
            Dim nam As Integer
            lorlaVia_ChonLop.ShowDialog()
            ' A Tag left as Nothing converts to False, so closing the dialog without confirming
            ' skips all work. The dialog is still disposed below.
            If lorlaVia_ChonLop.Tag Then
                dsID_lop = lorlaVia_ChonLop.ID_lops
                Dim j As Integer = 0
                ' ID_lops is a comma-separated list of class IDs, and each element is processed as
                ' its own class.
                vID_lops = dsID_lop.Split(CChar(","))
                ' Each ID goes through CInt before being joined into the IN list, so any
                ' non-integer element throws here and ends in the Catch block. The course years of
                ' all classes are read in this one query, which is cached with expiry setting 300.
                dsNien_khoa = ESSConnect.Connect.SelectTable("Select ID_lop,Nien_khoa FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", vID_lops.Select(Function(idLop) CInt(idLop).ToString())) & ")", False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
                Dim kh As New ESS.Bussines.KeHoachMon_BLL(mHoc_ky, mNam_hoc, "0")
                Dim chuongtrinhdaotao As DataTable
                For Each lop As String In vID_lops
                    a = CType(lop, Integer)
                    ' nam stays -1 when the class has no course year. The filter below then only
                    ' keeps curriculum rows whose Ky_thu is -1.
                    nam = -1
                    Dim nienkhoa As String = ""
                    ' The lookup is done only for IDs above zero. A class missing from STU_Lop
                    ' gives an empty course year.
                    If CType(lop, Double) > 0 Then nienkhoa = IIf(dsNien_khoa.Select("ID_lop='" & lop & "'").Length > 0, dsNien_khoa.Select("ID_lop='" & lop & "'")(0).Item("Nien_khoa"), "")
                    ' The semester index within the program is the current term plus two per year
                    ' elapsed, using the first four characters of both year strings. For example,
                    ' term 2 with a school year starting three years after the course year gives 2
                    ' + 2*3 = 8.
                    If nienkhoa <> "" Then nam = mHoc_ky + 2 * (Integer.Parse(mNam_hoc.Substring(0, 4)) - Integer.Parse(nienkhoa.Substring(0, 4)))
                    chuongtrinhdaotao = kh.ChuongtrinhDaotaoLop(CInt(lop))
                    Dim dv As DataView = chuongtrinhdaotao.DefaultView
                    ' The RowFilter limits the curriculum to the subjects scheduled for semester
                    ' nam, and the loop below walks only those rows.
                    dv.RowFilter = "Ky_thu=" & nam
                    For i As Integer = 0 To dv.Count - 1
                        b = i
                        ' A negative result means the subject is not yet in this class's plan for
                        ' mHoc_ky/mNam_hoc. Only then is a row inserted, so running the command
                        ' twice adds no duplicates.
                        Dim k As Integer = kh.Tim_mon_hoc(CInt(dv(i).Item("ID_mon")), CInt(lop))
                        If k < 0 Then
                            Dim objkehoachmon As New ESS.Objects.KeHoachMon
                            objkehoachmon.Hoc_ky = mHoc_ky
                            objkehoachmon.Nam_hoc = mNam_hoc
                            objkehoachmon.ID_lop = CInt(lop)
                            objkehoachmon.ID_mon = CInt(dv(i).Item("ID_mon"))
                            Dim ret As Double = 0
                            ' Each hour or credit field is copied only when numeric. DBNull and
                            ' text leave the object's default value. Ly_thuyet is tested on the
                            ' raw value; the others are tested on their string form.
                            If IsNumeric(dv(i).Item("Ly_thuyet")) Then objkehoachmon.Ly_thuyet = dv(i).Item("Ly_thuyet")
                            If IsNumeric(dv(i).Item("Thuc_hanh").ToString) Then objkehoachmon.Thuc_hanh = dv(i).Item("Thuc_hanh")
                            If IsNumeric(dv(i).Item("Bai_tap").ToString) Then objkehoachmon.Bai_tap = dv(i).Item("Bai_tap")
                            If IsNumeric(dv(i).Item("Bai_tap_lon").ToString) Then objkehoachmon.Bai_tap_lon = dv(i).Item("Bai_tap_lon")
                            If IsNumeric(dv(i).Item("Thuc_tap").ToString) Then objkehoachmon.Thuc_tap = dv(i).Item("Thuc_tap")
                            If IsNumeric(dv(i).Item("Tu_chon").ToString) Then objkehoachmon.Tu_chon = dv(i).Item("Tu_chon")
                            If IsNumeric(dv(i).Item("Tu_hoc").ToString) Then objkehoachmon.Tu_hoc = dv(i).Item("Tu_hoc")
                            If IsNumeric(dv(i).Item("Thao_luan").ToString) Then objkehoachmon.Thao_luan = dv(i).Item("Thao_luan")
                            If IsNumeric(dv(i).Item("Thi_nghiem").ToString) Then objkehoachmon.Thi_nghiem = dv(i).Item("Thi_nghiem")
                            If IsNumeric(dv(i).Item("Tich_hop").ToString) Then objkehoachmon.Tich_hop = dv(i).Item("Tich_hop")
                            If IsNumeric(dv(i).Item("Kiem_tra").ToString) Then objkehoachmon.Kiem_tra = dv(i).Item("Kiem_tra")
                            If IsNumeric(dv(i).Item("So_hoc_trinh").ToString) Then objkehoachmon.So_hoc_trinh = dv(i).Item("So_hoc_trinh")
                            If IsNumeric(dv(i).Item("So_top").ToString) Then objkehoachmon.So_top = dv(i).Item("So_top")
                            If IsNumeric(dv(i).Item("STT_mon").ToString) Then objkehoachmon.STT_mon = dv(i).Item("STT_mon")
                            kh.Insert_KeHoachMon(objkehoachmon)
                        End If
                    Next
                Next
                ' The success message is shown once after all classes, even when no subject was
                ' missing.
                mdlMsg.Thongbao("Chọn môn học tự động dựa trên chương trình đào tạo thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ' A new KehoachMonChiTiet_BLL is built for the form's own class list, not the
                ' dialog's, so HienThiKeHoach shows freshly loaded data that includes the inserted
                ' subjects.
                mkhMonCT = New ESS.Bussines.KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
                HienThiKeHoach()
            End If
            lorlaVia_ChonLop.Dispose()
        Catch ex As Exception
            a = a
            b = b
            ' Inserts made before the failure are kept. The plan is still reloaded so the grid
            ' matches the database.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ' Any error while reloading is swallowed, so this handler never lets an exception
            ' escape.
            Try
                mkhMonCT = New ESS.Bussines.KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
                HienThiKeHoach()
            Catch
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Refusing every collapse keeps all teacher groups open. EndGrouping below expands them again
    ''' after regrouping.
    ''' </summary>
    Private Sub grvGiaoVien_GroupRowCollapsing(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvGiaoVien.GroupRowCollapsing
        Try
            e.Allow = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same rule for the room grid: its group rows can never be collapsed.
    ''' </summary>
    Private Sub grvPhongHoc_GroupRowCollapsing(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvPhongHoc.GroupRowCollapsing
        Try
            e.Allow = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Regrouping creates new group rows. Expanding them all here, together with the blocked
    ''' collapse, keeps every teacher row visible as a drag source.
    ''' </summary>
    Private Sub grvGiaoVien_EndGrouping(sender As Object, e As EventArgs) Handles grvGiaoVien.EndGrouping
        Try
            Dim groupView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            groupView.ExpandAllGroups()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub grvPhongHoc_EndGrouping(sender As Object, e As EventArgs) Handles grvPhongHoc.EndGrouping
        Try
            Dim groupView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            groupView.ExpandAllGroups()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the plan, teacher and room grids. downHitInfo is cleared first, so a click that
    ''' does not qualify also cancels any earlier drag candidate.
    ''' </summary>
    Private Sub grvDanhSachHocPhan_MouseDown(sender As Object, e As MouseEventArgs) Handles grvDanhSach.MouseDown, grvGiaoVien.MouseDown, grvPhongHoc.MouseDown
        Dim view As GridView = TryCast(sender, GridView)
        Me.downHitInfo = Nothing

        Dim hitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))

        ' With Ctrl, Shift or Alt held, the click is left to normal grid selection and no drag can
        ' start.
        If Control.ModifierKeys <> Keys.None Then Exit Sub
        ' Only the left button on a data row counts. Group rows and headers have negative row
        ' handles and are ignored.
        If e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then
            Me.downHitInfo = hitInfo
        End If
    End Sub

    ''' <summary>
    ''' Only the teacher and room grids act as drag sources; the plan grid records clicks but never
    ''' starts a drag here.
    ''' </summary>
    Private Sub grvGiaoVien_MouseMove(sender As Object, e As MouseEventArgs) Handles grvGiaoVien.MouseMove, grvPhongHoc.MouseMove
        Dim view As GridView = TryCast(sender, GridView)
        If e.Button = MouseButtons.Left AndAlso Me.downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            ' The system drag rectangle is centred on the press point. For example, with a 4x4
            ' drag size and a press at (100,50), the drag starts once the pointer leaves
            ' (98,48)-(102,52).
            Dim dragRect As New Rectangle(New Point(Me.downHitInfo.HitPoint.X - dragSize.Width / 2, Me.downHitInfo.HitPoint.Y - dragSize.Height / 2), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim row As DataRow = view.GetDataRow(Me.downHitInfo.RowHandle)
                ' The payload is the whole DataRow. DragOver and DragDrop test for exactly the
                ' DataRow type.
                view.GridControl.DoDragDrop(row, DragDropEffects.Move)
                ' Clearing the field stops further moves from starting a second drag. Handled
                ' keeps the grid from treating the move as a selection drag.
                Me.downHitInfo = Nothing
                DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Allows a move for any DataRow payload over the plan or teacher grid. All other data shows
    ''' the no-drop cursor.
    ''' </summary>
    Private Sub grcDanhSachPhong_DragOver(sender As Object, e As DragEventArgs) Handles grcDanhSach.DragOver, grcGiaoVien.DragOver
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the drop target is grcDanhSach, the row comes from another table, and the
    ''' pointer is over a data cell. The row's columns decide its kind: an ID_cb column means a
    ''' teacher, an ID_phong_hoc column means a room.
    ''' </summary>
    Private Sub grcDanhSachPhong_DragDrop(sender As Object, e As DragEventArgs) Handles grcDanhSach.DragDrop, grcGiaoVien.DragDrop
        If (e.Data.GetDataPresent(GetType(DataRow))) Then
            Dim dest As GridControl = TryCast(sender, GridControl)
            Dim destDataSource As DataTable = TryCast(dest.DataSource, DataTable)
            Dim sourceRow As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)

            Dim sTenBangrcDest As String = dest.Name
            If sTenBangrcDest.ToLower = "grcdanhsach" Then

                ' Checking that the tables differ rejects rows dragged within the plan grid
                ' itself.
                If (sourceRow IsNot Nothing) AndAlso (destDataSource IsNot Nothing) AndAlso (sourceRow.Table IsNot destDataSource) Then
                    ' Drop coordinates are in screen space and must be converted to grid client
                    ' space before hit-testing.
                    Dim hitInfo = grvDanhSach.CalcHitInfo(dest.PointToClient(New Point(e.X, e.Y)))
                    If Not hitInfo.InRowCell Then Exit Sub

                    If sourceRow.Table.Columns.Contains("ID_cb") Then
                        Dim ID_cb As String = sourceRow.Item("ID_cb").ToString
                        Dim Ho_ten As String = sourceRow.Item("Ho_ten")
                        Dim Ma_cb As String = sourceRow.Item("Ma_cb")

                        Dim vRow As Integer = hitInfo.RowHandle
                        Dim ID_kh_mon As Integer = grvDanhSach.GetRowCellValue(vRow, "ID_kh_mon")
                        Dim ID_lop_ghep As Integer = grvDanhSach.GetRow(vRow)("ID_lop_ghep")

                        Const FieldNames As String = "Ma_cb,Ho_ten"
                        ' The hit column selects one of three teacher slots. A drop on any other
                        ' column writes no teacher, but still marks the data changed.
                        If FieldNames.Split(",").Contains(hitInfo.Column.FieldName) Then
                            grvDanhSach.SetRowCellValue(vRow, "ID_cb", ID_cb)
                            grvDanhSach.SetRowCellValue(vRow, "Ma_cb", Ma_cb)
                            grvDanhSach.SetRowCellValue(vRow, "Ho_ten", Ho_ten)
                            ' Each slot updates the grid cells first and then the matching
                            ' mkhMonCT setter. Each assignment is logged with event code 733.
                            mkhMonCT.SetGiaoVien(ID_kh_mon, ID_cb, Ho_ten)
                            SaveLog(733, LoaiSuKien.Sua, gobjUser.UserName & " kéo giáo viên 1" & Ma_cb & " cho lớp " & grvDanhSach.GetRowCellValue(vRow, "Ten_lop") & " môn " & grvDanhSach.GetRowCellValue(vRow, "Ten_mon") & " - ID " & ID_kh_mon)
                        ElseIf "Ma_cb2,Ho_ten2".Split(",").Contains(hitInfo.Column.FieldName) Then
                            grvDanhSach.SetRowCellValue(vRow, "ID_cb2", ID_cb)
                            grvDanhSach.SetRowCellValue(vRow, "Ma_cb2", Ma_cb)
                            grvDanhSach.SetRowCellValue(vRow, "Ho_ten2", Ho_ten)
                            mkhMonCT.SetGiaoVien2(ID_kh_mon, ID_cb, Ho_ten)
                            SaveLog(733, LoaiSuKien.Sua, gobjUser.UserName & " kéo giáo viên 2" & Ma_cb & " cho lớp " & grvDanhSach.GetRowCellValue(vRow, "Ten_lop") & " môn " & grvDanhSach.GetRowCellValue(vRow, "Ten_mon") & " - ID " & ID_kh_mon)
                        ElseIf "Ma_cb3,Ho_ten3".Split(",").Contains(hitInfo.Column.FieldName) Then
                            grvDanhSach.SetRowCellValue(vRow, "ID_cb3", ID_cb)
                            grvDanhSach.SetRowCellValue(vRow, "Ma_cb3", Ma_cb)
                            grvDanhSach.SetRowCellValue(vRow, "Ho_ten3", Ho_ten)
                            mkhMonCT.SetGiaoVien3(ID_kh_mon, ID_cb, Ho_ten)
                            SaveLog(733, LoaiSuKien.Sua, gobjUser.UserName & " kéo giáo viên 3" & Ma_cb & " cho lớp " & grvDanhSach.GetRowCellValue(vRow, "Ten_lop") & " môn " & grvDanhSach.GetRowCellValue(vRow, "Ten_mon") & " - ID " & ID_kh_mon)
                        End If

                        misDataChanged = True
                        ' Rows sharing a positive ID_lop_ghep get the same teacher in the same
                        ' slot. The dropped row is skipped by its ID_kh_mon, because it was
                        ' already set above.
                        If ID_lop_ghep > 0 Then
                            ' The writes go straight to the DataView rows and to mkhMonCT, so
                            ' every grouped row is updated without moving the focused grid row.
                            Dim dt As DataView = grvDanhSach.DataSource
                            For i = 0 To dt.Count - 1
                                If dt(i).Item("ID_lop_ghep") = ID_lop_ghep Then
                                    If dt(i).Item("ID_kh_mon") <> ID_kh_mon Then
                                        If FieldNames.Split(",").Contains(hitInfo.Column.FieldName) Then
                                            dt(i).Item("ID_cb") = ID_cb
                                            dt(i).Item("Ma_cb") = Ma_cb
                                            dt(i).Item("Ho_ten") = Ho_ten
                                            mkhMonCT.SetGiaoVien(dt(i).Item("ID_kh_mon"), ID_cb, Ho_ten)
                                        ElseIf "Ma_cb2,Ho_ten2".Split(",").Contains(hitInfo.Column.FieldName) Then
                                            dt(i).Item("ID_cb2") = ID_cb
                                            dt(i).Item("Ma_cb2") = Ma_cb
                                            dt(i).Item("Ho_ten2") = Ho_ten
                                            mkhMonCT.SetGiaoVien2(dt(i).Item("ID_kh_mon"), ID_cb, Ho_ten)
                                        ElseIf "Ma_cb3,Ho_ten3".Split(",").Contains(hitInfo.Column.FieldName) Then
                                            dt(i).Item("ID_cb3") = ID_cb
                                            dt(i).Item("Ma_cb3") = Ma_cb
                                            dt(i).Item("Ho_ten3") = Ho_ten
                                            mkhMonCT.SetGiaoVien3(dt(i).Item("ID_kh_mon"), ID_cb, Ho_ten)
                                        End If
                                    End If
                                End If
                            Next
                        End If

                        ' The schedule-update offer applies only in registration mode, that is
                        ' mKy_dang_ky > 0 or a numeric luDot value, and only for the first teacher
                        ' slot.
                        If mKy_dang_ky > 0 Or IsNumeric(luDot.EditValue) Then
                            If Not IsNothing(mdtLop_tin_chi) And "Ma_cb,Ho_ten".Split(",").Contains(hitInfo.Column.FieldName) Then
                                ' A credit class counts as matching when it has the same course
                                ' and its ID_lops list contains this class ID.
                                Dim drLopTinChis As DataRow() = mdtLop_tin_chi.Select(String.Format("ID_mon = {0} AND (',' + ID_lops + ',') Like '%,{1},%'", grvDanhSach.GetRowCellValue(vRow, "ID_mon"), grvDanhSach.GetRowCellValue(vRow, "ID_lop")))
                                ' For example, ID_lops "5,12" becomes ",5,12,", so class 12
                                ' matches and class 1 does not. The user is asked only when at
                                ' least one such credit class exists.
                                If drLopTinChis.Length > 0 Then
                                    If MessageBox.Show("Bạn vừa kéo giáo viên! Bạn có muốn cập nhật lại các lịch học của lớp này theo giáo viên vừa kéo ?" & vbCrLf & "Nhấn Yes để update, sẽ tiến hành kiểm tra, nếu đã có lịch học sẽ update theo!", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                        UpdateGiaoVienChoLopTinChiSuKien(grvDanhSach.GetDataRow(vRow))
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' A row can carry both ID_cb and ID_phong_hoc, in which case both the teacher
                    ' and the room branches run for the same drop.
                    If sourceRow.Table.Columns.Contains("ID_phong_hoc") Then
                        Dim ID_phong_hoc As Integer = sourceRow.Item("ID_phong_hoc")
                        Dim So_phong As String = sourceRow.Item("So_phong")

                        Dim vRow As Integer = hitInfo.RowHandle
                        Dim FieldNames = hitInfo.Column.FieldName
                        Dim ID_kh_mon As Integer = grvDanhSach.GetRowCellValue(vRow, "ID_kh_mon")
                        Dim ID_lop_ghep As Integer = grvDanhSach.GetRow(vRow)("ID_lop_ghep")

                        ' A room is written only when dropped on the So_phong column. The Changed
                        ' flag is set on the grid row along with the new values.
                        If FieldNames.ToLower = "so_phong" Then
                            grvDanhSach.SetRowCellValue(vRow, "Changed", True)
                            grvDanhSach.SetRowCellValue(vRow, "ID_phong_hoc", ID_phong_hoc)
                            grvDanhSach.SetRowCellValue(vRow, FieldNames, So_phong)
                            mkhMonCT.SetPhongHoc(ID_kh_mon, ID_phong_hoc, So_phong)
                        End If
                        ' Rooms propagate across a positive ID_lop_ghep group in the same way
                        ' teachers do, but only for a So_phong drop.
                        If ID_lop_ghep > 0 AndAlso FieldNames.ToLower = "so_phong" Then
                            Dim dt As DataView = grvDanhSach.DataSource
                            For i = 0 To dt.Count - 1
                                If dt(i).Item("ID_lop_ghep") = ID_lop_ghep Then
                                    If dt(i).Item("ID_kh_mon") <> ID_kh_mon Then
                                        dt(i).Item("ID_phong_hoc") = ID_phong_hoc
                                        dt(i).Item("So_phong") = So_phong
                                        mkhMonCT.SetPhongHoc(dt(i).Item("ID_kh_mon"), ID_phong_hoc, So_phong)
                                    End If
                                End If
                            Next
                        End If

                        ' The log entry and misDataChanged are set for any cell hit, even when no
                        ' room was written.
                        SaveLog(733, LoaiSuKien.Sua, gobjUser.UserName & " kéo phòng " & So_phong & " cho lớp " & grvDanhSach.GetRowCellValue(vRow, "Ten_lop") & " môn " & grvDanhSach.GetRowCellValue(vRow, "Ten_mon") & " - ID " & ID_kh_mon)
                        misDataChanged = True

                        ' Unlike the teacher case, this offer does not depend on which column
                        ' received the drop.
                        If mKy_dang_ky > 0 Or IsNumeric(luDot.EditValue) Then
                            If Not IsNothing(mdtLop_tin_chi) Then
                                Dim drLopTinChis As DataRow() = mdtLop_tin_chi.Select(String.Format("ID_mon = {0} AND (',' + ID_lops + ',') Like '%,{1},%'", grvDanhSach.GetRowCellValue(vRow, "ID_mon"), grvDanhSach.GetRowCellValue(vRow, "ID_lop")))
                                If drLopTinChis.Length > 0 Then
                                    If MessageBox.Show("Bạn vừa kéo phòng học! Bạn có muốn cập nhật lại các lịch học của lớp này theo phòng học vừa kéo ?" & vbCrLf & "Nhấn Yes để update, sẽ tiến hành kiểm tra, nếu đã có lịch học sẽ update theo!", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                        UpdatePhongHocChoLopTinChiSuKien(grvDanhSach.GetDataRow(vRow))
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Headers given an explicit BackColor are allowed to paint it. Other headers keep their
    ''' default look.
    ''' </summary>
    Private Sub grvDanhSach_CustomDrawColumnHeader(sender As Object, e As DevExpress.XtraGrid.Views.Grid.ColumnHeaderCustomDrawEventArgs) Handles grvDanhSach.CustomDrawColumnHeader
        If e.Column Is Nothing Then Return
        If e.Column.AppearanceHeader.BackColor <> System.Drawing.Color.Empty Then
            e.Info.AllowColoring = True
        End If
    End Sub

End Class
