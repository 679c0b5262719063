' Handles deleting a class and editing cells in the class and event grid. Each edit first checks
' the focused row's Lock_dot, Lock_lop_tc and Lock_sk flags and a check-in test, all skipped when
' CheckDangKyMoKhoa returns True for _Ky_dang_ky. SuKienBiKhoa bundles those checks for the week
' lookups, while the delete button and CellValueChanged repeat them inline. Edits are copied to
' every row that is ticked in Chon or shares the focused row's key, then saved through UpdateSk
' for events or UpdateLopTc for classes. Once the start-week handler detaches CellValueChanged,
' every later exit path must attach it again.
Imports ESS.Bussines
Imports DevExpress.XtraEditors
Partial Public Class lorlaVia_XemNhanhThoiKhoaBieu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the focused row's class through MonTinChi_Bussines, then removes every grid row of
    ''' that class. Nothing is deleted when ID_lop_tc is 0 or less, or when the user declines a
    ''' confirmation. A class whose fee is already fixed needs two Yes answers.
    ''' </summary>
    Private Sub btnXoaLop_Click(sender As Object, e As EventArgs) Handles btnXoaLop.Click
        Try
            ' dtSource is a copy of the rows the view shows, so removing rows from it leaves the
            ' grid untouched until it is rebound below.
            Dim dtSource As DataTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable()
            ' With no focused row drLop is Nothing, so the first column access throws and the
            ' Catch shows that message.
            Dim drLop As DataRow = grvDanhSachLopSuKien.GetFocusedDataRow
            ' When CheckDangKyMoKhoa returns True for _Ky_dang_ky, all four tests are skipped and
            ' the code goes straight to the confirmations. Otherwise the first failing test shows
            ' its message and stops. An empty or null flag counts as unlocked.
            If CheckDangKyMoKhoa(_Ky_dang_ky) = False Then
                If Not String.IsNullOrEmpty(drLop("Lock_dot").ToString) Then
                    If drLop("Lock_dot").ToString Then
                        MessageBox.Show("Đợt học này đã khóa, bạn không thể chỉnh sửa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If

                If Not String.IsNullOrEmpty(drLop("Lock_lop_tc").ToString) Then
                    If drLop("Lock_lop_tc").ToString Then
                        MessageBox.Show("Lớp tín chỉ này đã khóa, bạn không thể chỉnh sửa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If

                If Not String.IsNullOrEmpty(drLop("Lock_sk").ToString) Then
                    If drLop("Lock_sk").ToString Then
                        MessageBox.Show("Sự kiện này đã khóa, bạn không thể chỉnh sửa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If

                ' CheckNhatKyTheoDoiLop returning False marks the event as checked in, and the
                ' delete is refused.
                If Not CheckNhatKyTheoDoiLop(drLop("ID")) Then
                    MessageBox.Show("Sự kiện này đã checkin trên cổng, bạn không thể chỉnh sửa nó nữa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If


            Dim ID_lop_tc As Integer = drLop("ID_lop_tc")
            If ID_lop_tc > 0 Then
                If CheckChotDonGiaLopTinChi(ID_lop_tc) Then
                    If MessageBox.Show("Lớp này đã xác định học phí, bạn vẫn muốn tiếp tục?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
                End If
                If MessageBox.Show("Bạn muốn xóa lớp tín chỉ này khỏi hệ thống?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Dim objTCBus As New MonTinChi_Bussines
                    objTCBus.Xoa_ESSLopTinChi(ID_lop_tc)

                    ' The log entry is written only after the delete call returns. If
                    ' Xoa_ESSLopTinChi throws, no log is written and the grid is unchanged.
                    SaveLog(70103, LoaiSuKien.Xoa, gobjUser.UserName & " xóa lớp tín chỉ " & drLop("Ten_lop_hp") & " ID_lop_tc: " & ID_lop_tc)
                    ' Walks backwards so RemoveAt skips no rows. If indices 3 and 4 both belong to
                    ' the class, a forward loop would remove 3, shift the old row 4 into slot 3,
                    ' then move on to index 4 and miss it.
                    For dr As Integer = dtSource.Rows.Count - 1 To 0 Step -1
                        If dtSource.Rows(dr).Item("ID_lop_tc") = ID_lop_tc Then
                            dtSource.Rows.RemoveAt(dr)
                        End If
                    Next
                    ' The grid is rebound to a new table sorted by ID_lop_tc then ID, so each
                    ' class's rows stay together.
                    dtSource.DefaultView.Sort = "ID_lop_tc,ID"
                    grcDanhSachLopSuKien.DataSource = dtSource.DefaultView.ToTable()
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, vbInformation + vbOKOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the chosen start week to the focused event and to every ticked row, then saves the
    ''' focused event with UpdateSk.
    ''' </summary>
    Private Sub luTuTuan_EditValueChanged(sender As Object, e As EventArgs) Handles luTuTuan.EditValueChanged
        Try
            Dim luTuTuan As LookUpEdit = sender
            ' A cleared or non-numeric value returns before the handler is detached, so nothing
            ' needs reattaching.
            If Not IsNumeric(luTuTuan.EditValue) Then Exit Sub
            If SuKienBiKhoa(grvDanhSachLopSuKien.GetFocusedDataRow()) Then Exit Sub
            ' The handler is detached so the SetFocusedRowCellValue calls below do not re-enter
            ' CellValueChanged. It is attached again after UpdateSk, or in the catch block on error.
            RemoveHandler grvDanhSachLopSuKien.CellValueChanged, AddressOf grvDanhSachLopSuKien_CellValueChanged
            ' crTuan is the lookup's source row for the chosen week. Its Nam and Tu_ngay give the
            ' start year and start date.
            Dim crTuan = luTuTuan.Properties.GetDataSourceRowByKeyValue(luTuTuan.EditValue)
            grvDanhSachLopSuKien.SetFocusedRowCellValue("Tu_nam", crTuan("Nam"))
            grvDanhSachLopSuKien.SetFocusedRowCellValue("Tu_ngay", crTuan("Tu_ngay"))

            Dim dr As DataRow = grvDanhSachLopSuKien.GetFocusedDataRow()
            ' The message only warns: the loop and UpdateSk still run for a row whose ID is 0.
            If dr.Item("ID") = 0 Then Thongbao("Lớp này chưa có sự kiện, hãy thêm sự kiện cho nó trước", vbInformation + vbOKOnly)
            Dim arrDr As DataView = CType(grvDanhSachLopSuKien.DataSource, DataView)
            For idx As Integer = 0 To arrDr.Count - 1
                ' A row matches when it is ticked in Chon or shares the focused row's event ID.
                ' Example: with focused ID 42, every row with ID 42 and every ticked row get the
                ' same Tu_tuan, Tu_nam and Tu_ngay.
                If arrDr.Item(idx).Item("Chon") Or arrDr.Item(idx).Item("ID") = dr.Item("ID") Then
                    arrDr.Item(idx).Item("Tu_tuan") = luTuTuan.EditValue
                    arrDr.Item(idx).Item("Tu_nam") = crTuan("Nam")
                    arrDr.Item(idx).Item("Tu_ngay") = crTuan("Tu_ngay")
                End If
            Next
            ' Only the focused row goes to UpdateSk. The other matching rows are changed only in
            ' the bound view.
            UpdateSk(dr)
            AddHandler grvDanhSachLopSuKien.CellValueChanged, AddressOf grvDanhSachLopSuKien_CellValueChanged
        Catch ex As Exception
            ' Removing before adding leaves exactly one subscription, whether the error came
            ' before or after the detach, because RemoveHandler on an unattached delegate does
            ' nothing. No message is shown for this error.
            RemoveHandler grvDanhSachLopSuKien.CellValueChanged, AddressOf grvDanhSachLopSuKien_CellValueChanged
            AddHandler grvDanhSachLopSuKien.CellValueChanged, AddressOf grvDanhSachLopSuKien_CellValueChanged
        End Try
    End Sub

    ''' <summary>
    ''' A locked or checked-in event is refused before any cell changes. Unlike the start-week
    ''' handler, CellValueChanged stays attached here, so the two SetFocusedRowCellValue calls
    ''' also run that handler.
    ''' </summary>
    Private Sub luDenTuan_EditValueChanged(sender As Object, e As EventArgs) Handles luDenTuan.EditValueChanged
        Try
            Dim luDenTuan As LookUpEdit = sender
            If SuKienBiKhoa(grvDanhSachLopSuKien.GetFocusedDataRow()) Then Exit Sub
            ' crTuan supplies Nam and Den_ngay for the end year and end date. There is no
            ' IsNumeric guard here as in the start-week handler, so any failure reading it falls
            ' to the Catch, which shows the message.
            Dim crTuan = luDenTuan.Properties.GetDataSourceRowByKeyValue(luDenTuan.EditValue)
            grvDanhSachLopSuKien.SetFocusedRowCellValue("Den_nam", crTuan("Nam"))
            grvDanhSachLopSuKien.SetFocusedRowCellValue("Den_ngay", crTuan("Den_ngay"))
            Dim dr As DataRow = grvDanhSachLopSuKien.GetFocusedDataRow()
            If dr.Item("ID") = 0 Then Thongbao("Lớp này chưa có sự kiện, hãy thêm sự kiện cho nó trước", vbInformation + vbOKOnly)
            Dim arrDr As DataView = CType(grvDanhSachLopSuKien.DataSource, DataView)
            For idx As Integer = 0 To arrDr.Count - 1
                ' Uses the same matching as the start-week handler: ticked rows plus rows with the
                ' focused event's ID get the end week, year and date.
                If arrDr.Item(idx).Item("Chon") Or arrDr.Item(idx).Item("ID") = dr.Item("ID") Then
                    arrDr.Item(idx).Item("Den_tuan") = luDenTuan.EditValue
                    arrDr.Item(idx).Item("Den_nam") = crTuan("Nam")
                    arrDr.Item(idx).Item("Den_ngay") = crTuan("Den_ngay")
                End If
            Next
            UpdateSk(dr)
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation + vbOKOnly)
        End Try
    End Sub

    ' A ticked row is checked without a message (baoLoi False), so a lock only skips it.
    Private Function SuKienBiKhoa(dr As DataRow, Optional baoLoi As Boolean = True) As Boolean
        ' Returns True when the row may not be edited. A Nothing row, or CheckDangKyMoKhoa
        ' returning True for _Ky_dang_ky, counts as not locked.
        If IsNothing(dr) OrElse CheckDangKyMoKhoa(_Ky_dang_ky) Then Return False
        Dim sThongBao As String = ""
        ' A null or empty flag is treated as unlocked; otherwise CBool converts text such as
        ' "True". The ElseIf chain keeps only the first hit, in the order Lock_dot, Lock_lop_tc,
        ' Lock_sk, then check-in. CheckNhatKyTheoDoiLop is called only when no flag is set.
        If Not String.IsNullOrEmpty(dr("Lock_dot").ToString) AndAlso CBool(dr("Lock_dot").ToString) Then
            sThongBao = "Đợt học này đã khóa, bạn không thể chỉnh sửa./."
        ElseIf Not String.IsNullOrEmpty(dr("Lock_lop_tc").ToString) AndAlso CBool(dr("Lock_lop_tc").ToString) Then
            sThongBao = "Lớp tín chỉ này đã khóa, bạn không thể chỉnh sửa./."
        ElseIf Not String.IsNullOrEmpty(dr("Lock_sk").ToString) AndAlso CBool(dr("Lock_sk").ToString) Then
            sThongBao = "Sự kiện này đã khóa, bạn không thể chỉnh sửa./."
        ElseIf Not CheckNhatKyTheoDoiLop(dr("ID")) Then
            sThongBao = "Sự kiện này đã checkin trên cổng, bạn không thể chỉnh sửa nó nữa./."
        End If
        ' An empty message means every test passed.
        If sThongBao = "" Then Return False
        If baoLoi Then MessageBox.Show(sThongBao, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return True
    End Function
    ''' <summary>
    ''' Reacts to grid edits. After the same lock tests as the delete button, each branch guarded by
    ''' mLoad handles one group of columns: it copies the new value to related rows and saves
    ''' through UpdateLopTc or UpdateSk.
    ''' </summary>
    Private Sub grvDanhSachLopSuKien_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvDanhSachLopSuKien.CellValueChanged
        Try
            Dim dr As DataRow = grvDanhSachLopSuKien.GetFocusedDataRow()
            If IsNothing(dr) Then Exit Sub
            If CheckDangKyMoKhoa(_Ky_dang_ky) = False Then
                If Not String.IsNullOrEmpty(dr("Lock_dot").ToString) Then
                    If dr("Lock_dot").ToString Then
                        MessageBox.Show("Đợt học này đã khóa, bạn không thể chỉnh sửa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
                If Not String.IsNullOrEmpty(dr("Lock_lop_tc").ToString) Then
                    If dr("Lock_lop_tc").ToString Then
                        MessageBox.Show("Lớp tín chỉ này đã khóa, bạn không thể chỉnh sửa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
                If Not String.IsNullOrEmpty(dr("Lock_sk").ToString) Then
                    If dr("Lock_sk").ToString Then
                        MessageBox.Show("Sự kiện này đã khóa, bạn không thể chỉnh sửa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
                If Not CheckNhatKyTheoDoiLop(dr("ID")) Then
                    MessageBox.Show("Sự kiện này đã checkin trên cổng, bạn không thể chỉnh sửa nó nữa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            ' A rename copies the new name to every row with the same ID_lop_tc in a fresh table,
            ' then saves the focused class.
            If mLoad And e.Column.FieldName = "Ten_lop_hp" Then
                If MessageBox.Show("Xác nhận bạn đổi tên lớp tín chỉ", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim Ten_lop_hp As String = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Ten_lop_hp")
                    Dim dtSource As DataTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable()
                    ' Holds the distinct (ID_lop_tc, ID_mon) pairs, so each class counts once even
                    ' if it has several event rows.
                    Dim dtTcTheoMon = dtSource.DefaultView.ToTable(True, "ID_lop_tc", "ID_mon")
                    Dim drLopTc = grvDanhSachLopSuKien.GetFocusedDataRow
                    Dim ID_lop_tc As Integer = drLopTc("ID_lop_tc")
                    Dim ID_mon As Integer = drLopTc("ID_mon")
                    For idx As Integer = 0 To dtSource.Rows.Count - 1
                        If dtSource.Rows(idx).Item("ID_lop_tc") = ID_lop_tc Then
                            dtSource.Rows(idx).Item("Ten_lop_hp") = Ten_lop_hp
                        End If
                    Next
                    UpdateLopTc(drLopTc)
                    Dim rowDetails() As DataRow
                    rowDetails = dtTcTheoMon.Select("ID_mon = " & ID_mon)
                    ' When the subject has more than one class, all of them, the edited one
                    ' included, can be renamed with a 1-based suffix in the order of the distinct
                    ' table. Example: the name K with three classes gives K 1, K 2 and K 3.
                    If rowDetails.Length > 1 Then
                        If MessageBox.Show("Bạn đang đổi tên lớp hp. Gợi ý bạn, có " & CStr(rowDetails.Length) & " lớp môn học này trong đợt, bạn có muốn đổi tên luôn không ?", "Giợi ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            For index As Integer = 0 To rowDetails.Length - 1
                                ID_lop_tc = rowDetails(index)("ID_lop_tc")
                                For idx As Integer = 0 To dtSource.Rows.Count - 1
                                    If dtSource.Rows(idx).Item("ID_lop_tc") = ID_lop_tc Then
                                        dtSource.Rows(idx).Item("Ten_lop_hp") = Ten_lop_hp & " " & index + 1
                                        ' UpdateLopTc runs once per matching row, so a class with
                                        ' two event rows is saved twice with the same name.
                                        UpdateLopTc(dtSource.Rows(idx))
                                    End If
                                Next
                            Next
                        End If
                    End If
                    ' The grid is rebound to the DataTable copy, which replaces the previous
                    ' DataView source.
                    grcDanhSachLopSuKien.DataSource = dtSource
                End If
            End If
            ' Credit, theory and practice values are copied across a whole linked group. If the
            ' row has ID_lop_lt above 0, that value becomes the key, so every row whose ID_lop_tc
            ' or ID_lop_lt equals it changes. Example: editing a row with ID_lop_tc 15 and
            ' ID_lop_lt 10 updates class 10 and every row linked to 10, including 15.
            If mLoad And (e.Column.FieldName = "So_tin_chi" Or e.Column.FieldName = "Ly_thuyet" Or e.Column.FieldName = "Thuc_hanh") Then
                Dim So_tin_chi As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "So_tin_chi")
                Dim Ly_thuyet As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Ly_thuyet")
                Dim Thuc_hanh As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Thuc_hanh")
                Dim ID_lop_tc1 As Integer = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "ID_lop_tc")
                Dim ID_lop_lt As Integer = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "ID_lop_lt")
                If ID_lop_lt > 0 Then
                    ID_lop_tc1 = ID_lop_lt
                End If
                Dim dtSource As DataTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable()
                For Each dr1 As DataRow In dtSource.Rows
                    If dr1.Item("ID_lop_tc") = ID_lop_tc1 Or dr1.Item("ID_lop_lt") = ID_lop_tc1 Then
                        dr1.Item("So_tin_chi") = So_tin_chi
                        dr1.Item("Ly_thuyet") = Ly_thuyet
                        dr1.Item("Thuc_hanh") = Thuc_hanh
                    End If
                Next
                grcDanhSachLopSuKien.DataSource = dtSource
            End If
            ' The minimum and maximum student counts go to every row of the class and to every
            ' ticked row. Only the focused row's class is saved.
            If mLoad And (e.Column.FieldName = "So_sv_min" Or e.Column.FieldName = "So_sv_max") Then
                Dim So_sv_min As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "So_sv_min")
                Dim So_sv_max As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "So_sv_max")
                Dim ID_lop_tc1 As Integer = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "ID_lop_tc")
                Dim dtSource As DataTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable()
                For Each dr1 As DataRow In dtSource.Rows
                    If dr1.Item("ID_lop_tc") = ID_lop_tc1 Or dr1.Item("Chon") = True Then
                        dr1.Item("So_sv_min") = So_sv_min
                        dr1.Item("So_sv_max") = So_sv_max
                    End If
                Next
                grcDanhSachLopSuKien.DataSource = dtSource
                ' dr is the focused row read before rebinding, and it already holds the edited
                ' counts.
                UpdateLopTc(dr)
            End If
            ' A new period count keeps the start period and moves the end: Tu_tiet = Tiet + 1 and
            ' Den_tiet = Tiet + So_tiet. Example: Tiet 3 and So_tiet 4 give Tu_tiet 4 and Den_tiet
            ' 7. Rows without an event (ID 0) are ignored.
            If mLoad And e.Column.FieldName = "So_tiet" Then
                If dr.Item("ID") > 0 Then
                    Dim So_tiet As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "So_tiet")
                    Dim Tiet As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Tiet")
                    ' Writing through the bound DataView changes the grid's own rows, so no rebind
                    ' follows, unlike the class branches that edit a ToTable copy.
                    Dim arrDr As DataView = CType(grvDanhSachLopSuKien.DataSource, DataView)
                    For idx As Integer = 0 To arrDr.Count - 1
                        If arrDr.Item(idx).Item("Chon") Or arrDr.Item(idx).Item("ID") = dr.Item("ID") Then
                            arrDr.Item(idx).Item("So_tiet") = So_tiet
                            arrDr.Item(idx).Item("Tu_tiet") = Tiet + 1
                            arrDr.Item(idx).Item("Den_tiet") = Tiet + So_tiet
                        End If
                    Next
                    UpdateSk(dr)
                End If
            End If
            ' A new start period keeps the length: Tiet = Tu_tiet - 1 and Den_tiet = Tu_tiet - 1 +
            ' So_tiet. Example: Tu_tiet 2 and So_tiet 3 give Tiet 1 and Den_tiet 4. The change
            ' reaches ticked rows and rows of the same event.
            If mLoad And e.Column.FieldName = "Tu_tiet" Then
                If dr.Item("ID") > 0 Then
                    Dim So_tiet As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "So_tiet")
                    Dim Tu_tiet As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Tu_tiet")
                    Dim arrDr As DataView = CType(grvDanhSachLopSuKien.DataSource, DataView)
                    For idx As Integer = 0 To arrDr.Count - 1
                        If arrDr.Item(idx).Item("Chon") Or arrDr.Item(idx).Item("ID") = dr.Item("ID") Then
                            arrDr.Item(idx).Item("Tiet") = Tu_tiet - 1
                            arrDr.Item(idx).Item("Den_tiet") = Tu_tiet - 1 + So_tiet
                        End If
                    Next
                End If
            End If
            ' These two columns are not copied to other rows. An existing event is saved with its
            ' current values.
            If mLoad And (e.Column.FieldName = "Loai_tiet" Or e.Column.FieldName = "ID_loai_doi_tuong") Then
                If dr.Item("ID") > 0 Then UpdateSk(dr)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation + vbOKOnly)
        End Try
    End Sub

End Class
