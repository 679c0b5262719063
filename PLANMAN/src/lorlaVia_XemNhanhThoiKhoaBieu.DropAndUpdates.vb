' Handles drag-and-drop editing and key edits on a timetable form whose central grid lists class
' events. A teacher, room or week row dragged onto that grid is written into the event under the
' cursor and into the other ticked rows, then each row is saved through UpdateSk. UpdateSk builds
' a Su_kienModel, saves it with UpdateVALLALIN and then calls TinhTongTiet. The Delete key clears
' a room or teacher straight in the database and then in the grid. Other helpers run SQL updates
' on class and event rows, save course data and reload, append rows to DataTables, and create
' per-class course plans for the form's _Hoc_ky and _Nam_hoc.
Imports PLANMAN.mdlMsg
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Windows.Forms
Imports PLANMAN.mdlCommon
Imports DevExpress.XtraLayout.Customization
Imports DevExpress.XtraEditors
Imports PLANMAN.lorlaVia_CauHinhNghiepVu
Imports DevExpress.XtraLayout
Imports DevExpress.XtraPivotGrid
Imports System.Linq
Partial Public Class lorlaVia_XemNhanhThoiKhoaBieu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves all four grids, but it only changes anything when the sender is
    ''' grcDanhSachLopSuKien. The dropped row's columns decide what is assigned: ID_cb means a
    ''' teacher, ID_phong a room, and Tuan_thu a week. These are three separate If blocks, so a row
    ''' that has more than one of these columns goes through each of them.
    ''' </summary>
    Private Sub grc_DragDrop(sender As Object, e As DragEventArgs) Handles grcGiaoVien.DragDrop, grcPhongHoc.DragDrop, grcDanhSachLopSuKien.DragDrop, grcKeHoachTuan.DragDrop

        ' A drag whose payload is not a DataRow is ignored before any grid lookup happens.
        If Not e.Data.GetDataPresent(GetType(DataRow)) Then
            Return
        End If

        Dim gridC As GridControl = TryCast(sender, GridControl)

        Dim gridTable As DataTable = TryCast(gridC.DataSource, DataTable)
        Dim drDragValue As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
        Dim nameControl = gridC.Name

        ' DragEventArgs gives screen coordinates, so they are converted to the sender's client
        ' area before the event grid's view hit-tests them.
        Dim info As GridHitInfo = grvDanhSachLopSuKien.CalcHitInfo(gridC.PointToClient(New Point(e.X, e.Y)))
        Dim index As Integer = info.RowHandle
        ' The loops below walk this DataView, not the grid rows, and they write into its
        ' DataRowView items.
        Dim dtSk As DataView = grvDanhSachLopSuKien.DataSource
        ' id_dragsk is the ID of the event under the cursor. The loops compare against it so that
        ' this row is saved even when its Chon box is not ticked.
        Dim id_dragsk As Integer = CInt(grvDanhSachLopSuKien.GetRowCellValue(info.RowHandle, "ID"))

        If (nameControl = "grcDanhSachLopSuKien") Then

            ' The dragged row must belong to a table other than the event grid's own table. A row
            ' dragged within the event grid itself is therefore ignored.
            If Not drDragValue Is Nothing AndAlso Not gridTable Is Nothing AndAlso Not drDragValue.Table Is gridTable Then

                Dim dr = grvDanhSachLopSuKien.GetDataRow(index)
                If dr Is Nothing Then Exit Sub

                ' The four block checks run only when CheckDangKyMoKhoa returns False for
                ' _Ky_dang_ky. A lock cell that is empty or DBNull (ToString gives "") counts as
                ' unlocked, and any other text goes through CBool.
                If mdlCommon.CheckDangKyMoKhoa(_Ky_dang_ky) = False Then
                    If Not String.IsNullOrEmpty(dr("Lock_dot").ToString()) Then
                        If CBool(dr("Lock_dot").ToString()) Then
                            MessageBox.Show("Đợt học này đã khóa, bạn không thể chỉnh sửa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    End If
                    If Not String.IsNullOrEmpty(dr("Lock_lop_tc").ToString()) Then
                        If CBool(dr("Lock_lop_tc").ToString()) Then
                            MessageBox.Show("Lớp tín chỉ này đã khóa, bạn không thể chỉnh sửa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    End If
                    If Not String.IsNullOrEmpty(dr("Lock_sk").ToString()) Then
                        If CBool(dr("Lock_sk").ToString()) Then
                            MessageBox.Show("Sự kiện này đã khóa, bạn không thể chỉnh sửa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    End If


                    ' A False result from CheckNhatKyTheoDoiLop for this event ID stops the drop
                    ' with the check-in message.
                    If mdlCommon.CheckNhatKyTheoDoiLop(dr("ID")) = False Then
                        MessageBox.Show("Sự kiện này đã checkin trên cổng, bạn không thể chỉnh sửa nó nữa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If

                End If

                If drDragValue.Table.Columns.Contains("ID_cb") Then
                    Dim id_gv = drDragValue("ID_cb").ToString()
                    Dim ho_ten As String = drDragValue("Ho_ten")
                    Dim ma_cb = drDragValue("Ma_cb").ToString()

                    ' The target column is matched in lower case, so "Ho_ten" and "ho_ten" both
                    ' accept a teacher. Any other column shows the wrong-column message and
                    ' nothing is saved.
                    Dim columnName = info.Column.FieldName
                    Select Case columnName.ToLower()
                        Case "ma_cb", "ho_ten"
                            ' The three display cells are set only on the row under the cursor.
                            ' The loop below assigns just ID_cb to each row it saves, because
                            ' UpdateSk reads the teacher only from ID_cb.
                            grvDanhSachLopSuKien.SetRowCellValue(index, "ID_cb", id_gv)
                            grvDanhSachLopSuKien.SetRowCellValue(index, "Ho_ten", ho_ten)
                            grvDanhSachLopSuKien.SetRowCellValue(index, "Ma_cb", ma_cb)

                            ' The change is saved for the row under the cursor and for every row
                            ' ticked in Chon that may be edited, one save per row.
                            For i As Integer = 0 To dtSk.Count - 1
                                ' VB's Or evaluates both sides, so Chon must convert to Boolean on
                                ' every row in the view. SuKienBiKhoa(row, False) excludes locked
                                ' rows from the save, even when they are ticked.
                                If (dtSk.Item(i)("Chon") Or dtSk.Item(i)("ID") = id_dragsk) AndAlso Not SuKienBiKhoa(dtSk.Item(i).Row, False) Then
                                    dtSk.Item(i)("ID_cb") = id_gv
                                    UpdateSk(dtSk.Item(i))
                                End If
                            Next
                        Case Else
                            mdlMsg.Thongbao("Bạn kéo sai cột", MsgBoxStyle.Information)
                            Exit Sub
                    End Select

                End If


                If drDragValue.Table.Columns.Contains("ID_phong") Then
                    ' The room ID goes through CInt and the room number must convert to String. A
                    ' DBNull in either one raises an error that no handler here catches.
                    Dim id_phong = CInt(drDragValue("ID_phong"))
                    Dim ma_phong As String = drDragValue("So_phong")

                    Dim columnName = info.Column.FieldName
                    Select Case columnName.ToLower()
                        Case "so_phong"
                            grvDanhSachLopSuKien.SetRowCellValue(index, "ID_phong", id_phong)
                            ' columnName keeps the field name as it appears in the grid, so the
                            ' cell that is written is the same one the cursor matched.
                            grvDanhSachLopSuKien.SetRowCellValue(index, columnName, ma_phong)

                            For i As Integer = 0 To dtSk.Count - 1
                                If (dtSk.Item(i)("Chon") Or dtSk.Item(i)("ID") = id_dragsk) AndAlso Not SuKienBiKhoa(dtSk.Item(i).Row, False) Then
                                    dtSk.Item(i)("ID_phong") = id_phong
                                    UpdateSk(dtSk.Item(i))
                                End If
                            Next
                        Case Else
                            mdlMsg.Thongbao("Bạn kéo sai cột", MsgBoxStyle.Information)
                            Exit Sub
                    End Select


                End If

                ' The week columns are matched case-sensitively. For example, a row with Tuan_thu
                ' = 5 dropped on Den_nam sets Den_tuan = 5, with Den_nam taken from the row's Nam
                ' and Den_ngay from its Den_ngay. A drop on Tu_tuan or Tu_nam fills the three
                ' start fields in the same way.
                If drDragValue.Table.Columns.Contains("Tuan_thu") Then
                    Dim tuan_thu = CInt(drDragValue("Tuan_thu"))

                    Dim columnName = info.Column.FieldName
                    Select Case columnName
                        Case "Tu_tuan", "Tu_nam"
                            grvDanhSachLopSuKien.SetRowCellValue(index, "Tu_tuan", tuan_thu)
                            grvDanhSachLopSuKien.SetRowCellValue(index, "Tu_nam", drDragValue("Nam"))
                            grvDanhSachLopSuKien.SetRowCellValue(index, "Tu_ngay", drDragValue("Tu_ngay"))
                            For i As Integer = 0 To dtSk.Count - 1
                                If (dtSk.Item(i)("Chon") Or dtSk.Item(i)("ID") = id_dragsk) AndAlso Not SuKienBiKhoa(dtSk.Item(i).Row, False) Then
                                    dtSk.Item(i)("Tu_tuan") = tuan_thu
                                    dtSk.Item(i)("Tu_nam") = drDragValue("Nam")
                                    dtSk.Item(i)("Tu_ngay") = drDragValue("Tu_ngay")
                                    UpdateSk(dtSk.Item(i))
                                End If
                            Next
                        Case "Den_tuan", "Den_nam"
                            grvDanhSachLopSuKien.SetRowCellValue(index, "Den_tuan", tuan_thu)
                            grvDanhSachLopSuKien.SetRowCellValue(index, "Den_nam", drDragValue("Nam"))
                            grvDanhSachLopSuKien.SetRowCellValue(index, "Den_ngay", drDragValue("Den_ngay"))

                            For i As Integer = 0 To dtSk.Count - 1
                                If (dtSk.Item(i)("Chon") Or dtSk.Item(i)("ID") = id_dragsk) AndAlso Not SuKienBiKhoa(dtSk.Item(i).Row, False) Then
                                    dtSk.Item(i)("Den_tuan") = tuan_thu
                                    dtSk.Item(i)("Den_nam") = drDragValue("Nam")
                                    dtSk.Item(i)("Den_ngay") = drDragValue("Den_ngay")
                                    UpdateSk(dtSk.Item(i))
                                End If
                            Next

                        Case Else
                            mdlMsg.Thongbao("Bạn kéo sai cột", MsgBoxStyle.Information)
                            Exit Sub
                    End Select

                Else


                End If

            Else


            End If

        Else

        End If

    End Sub

    ''' <summary>
    ''' Reads the event's fields into a Su_kienModel, with So_phong and So_phong_th left blank. It
    ''' saves the model for the school-year text and then recomputes the class totals. Each numeric
    ''' column it reads must hold a value CInt accepts, because a DBNull there throws and ends in
    ''' the message below.
    ''' </summary>
    Private Sub UpdateSk(drSk As DataRow)

        Try
            If IsNothing(drSk) Then Exit Sub

            Dim sk_plan As New ESS.Bussines.SuKien_TinChi_OISP()
            Dim skModel As New ESS.Bussines.Su_kienModel()
            skModel.ID_lop_tc = CInt(drSk("ID_lop_tc"))
            skModel.ID_phong = CInt(drSk("ID_phong"))
            skModel.isXep = False
            skModel.So_phong = String.Empty
            skModel.So_phong_th = String.Empty
            skModel.So_tiet = CInt(drSk("So_tiet"))
            skModel.Thu = CInt(drSk("Thu"))
            skModel.Tiet = CInt(drSk("Tiet"))
            skModel.ID_cb = drSk("ID_cb").ToString()
            skModel.Tu_nam = CInt(drSk("Tu_nam"))
            skModel.Den_nam = CInt(drSk("Den_nam"))
            skModel.Tu_tuan = CInt(drSk("Tu_tuan"))
            skModel.Den_tuan = CInt(drSk("Den_tuan"))
            ' The dates are optional. An empty or DBNull cell leaves Tu_ngay or Den_ngay as the
            ' model's default.
            If Not String.IsNullOrEmpty(drSk("Tu_ngay").ToString()) Then
                skModel.Tu_ngay = CDate(drSk("Tu_ngay"))
            End If
            If Not String.IsNullOrEmpty(drSk("Den_ngay").ToString()) Then
                skModel.Den_ngay = CDate(drSk("Den_ngay"))
            End If

            skModel.ID = CInt(drSk("ID"))
            skModel.Loai_tiet = CInt(drSk("Loai_tiet"))
            skModel.ID_loai_doi_tuong = CInt(drSk("ID_loai_doi_tuong"))
            ' isXep is set only when both Thu and Tiet are zero or more. The DataRowView overload
            ' below does the same, and that is the one the
            ' drag-drop loops call.
            If skModel.Thu >= 0 And skModel.Tiet >= 0 Then skModel.isXep = True

            ' The + binds tighter than &, so the year is incremented before it is joined into the
            ' text. For example, Tu_nam = N gives "N-(N+1)".
            sk_plan.UpdateVALLALIN(skModel, skModel.Tu_nam & "-" & skModel.Tu_nam + 1)
            ' When called from a drag-drop loop, this recount runs once for each saved row, even
            ' when several rows share one ID_lop_tc.
            TinhTongTiet(skModel.ID_lop_tc)



        Catch ex As Exception
            ' The error is shown and swallowed. A row that fails to save therefore does not stop
            ' the caller's loop from saving the next row.
            Thongbao(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Gives the same mapping for a DataRowView, which is the item type of the DataView that the
    ''' drag-drop loops walk.
    ''' </summary>
    Private Sub UpdateSk(drSk As DataRowView)

        Try
            If IsNothing(drSk) Then Exit Sub

            Dim sk_plan As New ESS.Bussines.SuKien_TinChi_OISP()
            Dim skModel As New ESS.Bussines.Su_kienModel()
            skModel.ID_lop_tc = CInt(drSk("ID_lop_tc"))
            skModel.ID_phong = CInt(drSk("ID_phong"))
            skModel.isXep = False
            skModel.So_phong = String.Empty
            skModel.So_phong_th = String.Empty
            skModel.So_tiet = CInt(drSk("So_tiet"))
            skModel.Thu = CInt(drSk("Thu"))
            skModel.Tiet = CInt(drSk("Tiet"))
            skModel.ID_cb = drSk("ID_cb").ToString()
            skModel.Tu_nam = CInt(drSk("Tu_nam"))
            skModel.Den_nam = CInt(drSk("Den_nam"))
            skModel.Tu_tuan = CInt(drSk("Tu_tuan"))
            skModel.Den_tuan = CInt(drSk("Den_tuan"))
            If Not String.IsNullOrEmpty(drSk("Tu_ngay").ToString()) Then
                skModel.Tu_ngay = CDate(drSk("Tu_ngay"))
            End If
            If Not String.IsNullOrEmpty(drSk("Den_ngay").ToString()) Then
                skModel.Den_ngay = CDate(drSk("Den_ngay"))
            End If

            skModel.ID = CInt(drSk("ID"))
            skModel.Loai_tiet = CInt(drSk("Loai_tiet"))
            skModel.ID_loai_doi_tuong = CInt(drSk("ID_loai_doi_tuong"))
            If skModel.Thu >= 0 And skModel.Tiet >= 0 Then skModel.isXep = True
            ' The school-year text is built the same way as in the DataRow overload, from Tu_nam
            ' and Tu_nam + 1.
            sk_plan.UpdateVALLALIN(skModel, skModel.Tu_nam & "-" & skModel.Tu_nam + 1)
            TinhTongTiet(skModel.ID_lop_tc)

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Runs up to four independent SQL updates, each with its own guard. Two target the credit
    ''' class by ID_lop_tc and two target the event by ID, so one update can be skipped while the
    ''' others still run.
    ''' </summary>
    Private Sub UpdateLopTc(dr As DataRow)

        Try
            If IsNothing(dr) Then Exit Sub
            'cập nhât chi tiết
            If Not String.IsNullOrEmpty(dr("Ten_lop_hp").ToString()) Then ESSConnect.Connect.Execute("UPDATE PLAN_LopTinChi_TC SET Ten_lop_hp = N'" & dr("Ten_lop_hp").ToString().Replace("'", "''") & "' WHERE ID_lop_tc = " & CInt(dr("ID_lop_tc")))
            ' Both enrolment limits must be numeric, or neither one is written.
            If (IsNumeric(dr("So_sv_min").ToString()) And IsNumeric(dr("So_sv_max").ToString())) Then ESSConnect.Connect.Execute("UPDATE PLAN_LopTinChi_TC SET So_sv_min = " & CInt(dr("So_sv_min")) & ", So_sv_max = " & CInt(dr("So_sv_max")) & " WHERE ID_lop_tc = " & CInt(dr("ID_lop_tc")))

            ' String.Format fills only Loai_tiet, and the event ID is appended after the formatted
            ' text. Rows with ID 0 or below are skipped.
            If (IsNumeric(dr("Loai_tiet").ToString()) And dr("ID") > 0) Then ESSConnect.Connect.Execute(String.Format("UPDATE PLAN_SukiensTinChi_TC SET Loai_tiet = {0} WHERE ID = ", CInt(dr("Loai_tiet"))) & CInt(dr("ID")))
            If (IsNumeric(dr("ID_loai_doi_tuong").ToString()) And dr("ID") > 0) Then ESSConnect.Connect.Execute(String.Format("UPDATE PLAN_SukiensTinChi_TC SET ID_loai_doi_tuong = {0} WHERE ID = ", CInt(dr("ID_loai_doi_tuong"))) & CInt(dr("ID")))


        Catch ex As Exception
            Thongbao(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Copies So_tin_chi into So_hoc_trinh and Ky_hieu into Ky_hieu_lop_tc, along with the theory
    ''' and practice values. It saves them and then reloads the form through btnTai_Click with
    ''' Nothing arguments, so the grids are refilled after each course save.
    ''' </summary>
    Private Sub UpdateMonTc(dr As DataRow)

        Try
            If IsNothing(dr) Then Exit Sub
            Dim oMon As New ESS.Bussines.MonTinChi_Bussines()
            Dim oESSMon As New ESS.Objects.ESSMonTinChi()
            oESSMon.So_hoc_trinh = dr("So_tin_chi")
            oESSMon.Ky_hieu_lop_tc = dr("Ky_hieu")
            oESSMon.Ly_thuyet = dr("Ly_thuyet")
            oESSMon.Thuc_hanh = dr("Thuc_hanh")
            oMon.CapNhat_ESSMonTinChi(oESSMon)

            btnTai_Click(Nothing, Nothing)

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)

        End Try


    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Works on the focused row only. It ignores the Chon ticks and the lock checks that drag-drop
    ''' applies, and it writes to the database before it updates the grid cells.
    ''' </summary>
    Private Sub grcDanhSachLopSuKien_KeyDown(sender As Object, e As KeyEventArgs) Handles grcDanhSachLopSuKien.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                'Nếu phần tử được xóa là cột Phòng
                If grvDanhSachLopSuKien.FocusedColumn.FieldName = "So_phong" Then
                    ' Answering No leaves both the database and the grid untouched.
                    If MessageBox.Show("Xác nhận xóa phòng của sự kiện này?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                    ' If there is no focused row, GetFocusedDataRow yields Nothing, and indexing
                    ' it raises the error shown by the Catch below.
                    Dim id_skien = CInt(grvDanhSachLopSuKien.GetFocusedDataRow()("ID"))
                    ' A room is cleared by setting ID_phong to 0 in the database. The grid follows
                    ' with 0 and an empty So_phong, matching the room value that UpdateSk sends
                    ' through CInt.
                    ESSConnect.Connect.Execute("UPDATE Plan_SuKiensTinChi_TC SET ID_phong = 0 WHERE ID = " & id_skien)
                    'Sau đó update lại giá trị vào gridview
                    grvDanhSachLopSuKien.SetRowCellValue(grvDanhSachLopSuKien.FocusedRowHandle, "ID_phong", 0)
                    grvDanhSachLopSuKien.SetRowCellValue(grvDanhSachLopSuKien.FocusedRowHandle, "So_phong", "")
                End If

                'Xử lý xóa phần tử và update lại sự kiện

                If grvDanhSachLopSuKien.FocusedColumn.FieldName = "Ho_ten" Or grvDanhSachLopSuKien.FocusedColumn.FieldName = "Ma_cb" Then
                    If MessageBox.Show("Xác nhận xóa giáo viên của sự kiện này?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                    Dim idSk = CInt(grvDanhSachLopSuKien.GetFocusedDataRow()("ID"))
                    ' A teacher is cleared with NULL in the database and in the grid
                    ' cell.
                    ESSConnect.Connect.Execute("UPDATE Plan_SuKiensTinChi_TC SET ID_cb = NULL WHERE ID = " & idSk)
                    'Sau đó update lại giá trị vào gridview
                    grvDanhSachLopSuKien.SetRowCellValue(grvDanhSachLopSuKien.FocusedRowHandle, "ID_cb", DBNull.Value)
                    grvDanhSachLopSuKien.SetRowCellValue(grvDanhSachLopSuKien.FocusedRowHandle, "Ma_cb", String.Empty)
                    grvDanhSachLopSuKien.SetRowCellValue(grvDanhSachLopSuKien.FocusedRowHandle, "Ho_ten", String.Empty)
                End If

            End If

            If e.KeyCode = Keys.Enter Then
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs)
    End Sub


    ''' <summary>
    ''' Appends a class row built from the object. AcceptChanges then marks every pending change in
    ''' the whole table as Unchanged, not only the new row.
    ''' </summary>
    Private Sub ImportLopTc(obj As ESS.Objects.ESSLopTinChi, dt As DataTable)
        Dim row As DataRow = dt.NewRow()
        row("ID_lop_tc") = obj.ID_lop_tc
        row("STT_lop") = obj.STT_lop
        row("Ten_lop_hp") = obj.Ten_lop_hp
        row("ID_mon_tc") = obj.ID_mon_tc
        dt.Rows.Add(row)
        dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' The object's ID_co_so goes into the table's ID_co_so_dao_tao column. AcceptChanges commits
    ''' the whole table, as in ImportLopTc.
    ''' </summary>
    Private Sub ImportMonTc(obj As ESS.Objects.ESSMonTinChi, dt As DataTable)
        Dim row As DataRow = dt.NewRow()
        row("ID_mon_tc") = obj.ID_mon_tc
        row("ID_mon") = obj.ID_mon
        row("So_tin_chi") = obj.So_tin_chi
        row("Ly_thuyet") = obj.Ly_thuyet
        row("Thuc_hanh") = obj.Thuc_hanh
        row("ID_co_so_dao_tao") = obj.ID_co_so
        dt.Rows.Add(row)
        dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' With no focused event row nothing happens. When the scope page is selected, the focused-row
    ''' handler is rerun with Nothing arguments to refill that page, and any error it raises is
    ''' ignored.
    ''' </summary>
    Private Sub tabThongTin_Click(sender As Object, e As EventArgs) Handles tabThongTin.Click
        Try
            If IsNothing(grvDanhSachLopSuKien.GetFocusedDataRow()) Then Exit Sub
            If tabThongTin.SelectedPage.Name = "tab_phamvi" Then
                grvDanhSachLopSuKien_FocusedRowChanged(Nothing, Nothing)
            Else
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' ID_lops is a comma-separated list of class IDs. For example, "12, 15" is trimmed and parsed
    ''' to 12 and 15, and each ID gets one PLAN_KeHoachMon row for _Hoc_ky and _Nam_hoc unless one
    ''' already exists.
    ''' </summary>
    Private Sub CheckKeHoachMon(objMon As ESS.Objects.ESSMonTinChi, ID_lops As String)

        Try
            Dim infoLop = ID_lops.Split(",")

            For i As Integer = 0 To infoLop.Length - 1

                ' Integer.Parse throws on an empty or non-numeric entry, for instance one left by
                ' a trailing comma. That stops the remaining IDs and goes to the Catch.
                Dim idLop As Integer = Integer.Parse(infoLop(i).Trim())
                ' The existence check and the insert run as a single SQL batch. Tong_so_tiet is
                ' computed as Ly_thuyet + Thuc_hanh before being joined into the text, and
                ' So_hoc_trinh is stored as a quoted string.
                ESSConnect.Connect.Execute("IF NOT EXISTS(SELECT * FROM PLAN_KeHoachMon WHERE ID_mon = " & objMon.ID_mon & " AND ID_lop = " & idLop _
                                    & " AND Hoc_ky = " & _Hoc_ky & " AND Nam_hoc = '" & Replace(_Nam_hoc, "'", "''") & "') BEGIN " _
                                    & "    INSERT INTO PLAN_KeHoachMon(Hoc_ky,Nam_hoc,ID_lop,ID_mon,Ly_thuyet,Tong_so_tiet,Thuc_hanh,So_hoc_trinh) VALUES (" _
                                    & _Hoc_ky & ",'" & Replace(_Nam_hoc, "'", "''") & "'," _
                                    & idLop & "," & objMon.ID_mon & "," & objMon.Ly_thuyet & "," & objMon.Ly_thuyet + objMon.Thuc_hanh _
                                    & "," & objMon.Thuc_hanh & ",'" & objMon.So_hoc_trinh & "') END")
            Next

        Catch ex As Exception
            ' Unlike the other helpers here, this method passes the error to its caller instead of
            ' showing a message.
            Throw ex
        End Try


    End Sub

End Class
