' Handles the filter lookups and the class list grid of a form that adds credit classes. Changing
' the cohort reloads the major lookup, then the subject and class lists. Delete clears a filter
' box, and the week pickers and grid cell edits copy values across related rows. The shared flag
' mLoad gates the refills and the cell-edit propagation. The cohort handler clears mLoad while it
' rebuilds the lists, so value changes raised during the refill do not start further refills. Grid
' edits change a copy of the view's rows (ToTable), and that copy is then bound back as the grid's
' whole data source.
Imports ESSConnect

Partial Public Class lorlaVia_ThemLopTinChiVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when the cohort holds a number and mLoad is True; Nothing or text, as left after
    ''' Delete clears the box, leaves the lists as they are.
    ''' </summary>
    Private Sub luKhoa_hoc_EditValueChanged(sender As Object, e As EventArgs) Handles luKhoa_hoc.EditValueChanged
        If mLoad = True And IsNumeric(luKhoa_hoc.EditValue) Then
            ' Cleared while rebuilding so the major and class lookups, whose values may change
            ' during the refill, skip their own EditValueChanged refills; set back at the end.
            mLoad = False
            ' Lists only majors that have at least one class. WHERE 1=1 lets each filter below be
            ' appended with " And" whether or not earlier filters applied. Example: system 2 and
            ' cohort 15 with no faculty gives "... WHERE 1=1 And b.ID_he = 2 And b.Khoa_hoc = 15".
            Dim sSQL As String = "Select DISTINCT a.ID_chuyen_nganh, a.Ma_chuyen_nganh, a.Chuyen_nganh " &
                                "FROM dmChuyenNganh a " &
                                "JOIN STU_Lop b On b.ID_chuyen_nganh = a.ID_chuyen_nganh " &
                                "WHERE 1=1 "
            If IsNumeric(luID_he.EditValue) Then sSQL += " And b.ID_he = " + CStr(luID_he.EditValue)
            If IsNumeric(luID_khoa.EditValue) Then sSQL += " And b.ID_khoa = " + CStr(luID_khoa.EditValue)
            If IsNumeric(luKhoa_hoc.EditValue) Then sSQL += " And b.Khoa_hoc = " + CStr(luKhoa_hoc.EditValue)
            Dim dt As DataTable = Connect.SelectTable(sSQL, False, 300)
            Dim cols As New List(Of LookUpColumn_Info) From {
                        New LookUpColumn_Info("Ma_chuyen_nganh", "Mã chuyên ngành", 50),
                        New LookUpColumn_Info("Chuyen_nganh", "Chuyên ngành", 200)
            }
            ' Binds the major lookup to the query result, keyed by ID_chuyen_nganh and showing the
            ' name, with code and name columns and auto-filter search.
            FillLookupEdit(luID_chuyen_nganh, dt, "ID_chuyen_nganh", "Chuyen_nganh", cols, 500, DevExpress.XtraEditors.Controls.SearchMode.AutoFilter)

            ' Subjects and then classes are reloaded after the major lookup is rebound.
            FillMon()

            FillLop()

            mLoad = True
        End If
    End Sub

    Private Sub luID_chuyen_nganh_EditValueChanged(sender As Object, e As EventArgs) Handles luID_chuyen_nganh.EditValueChanged
        ' A new major reloads subjects and classes, but only outside a cohort refill (mLoad True)
        ' and only for a numeric key.
        If mLoad = True And IsNumeric(luID_chuyen_nganh.EditValue) Then

            FillMon()

            FillLop()
        End If
    End Sub

    Private Sub luID_lop_EditValueChanged(sender As Object, e As EventArgs) Handles luID_lop.EditValueChanged
        ' A new class reloads subjects and classes under the same mLoad and numeric-key conditions
        ' as the major handler.
        If mLoad = True And IsNumeric(luID_lop.EditValue) Then

            FillMon()

            FillLop()
        End If
    End Sub

    ''' <summary>
    ''' Delete clears the class box; luID_chuyen_nganh_KeyDown also handles this event, so the major
    ''' box is cleared too.
    ''' </summary>
    Private Sub luID_lop_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_lop.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                ' A cleared value is not numeric, so the EditValueChanged handler does no refill.
                luID_lop.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub luID_khoa_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_khoa.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                luID_khoa.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub luKhoa_hoc_KeyDown(sender As Object, e As KeyEventArgs) Handles luKhoa_hoc.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                luKhoa_hoc.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handles Delete from both the major box and the class box, and in either case clears the
    ''' major.
    ''' </summary>
    Private Sub luID_chuyen_nganh_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_chuyen_nganh.KeyDown, luID_lop.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                luID_chuyen_nganh.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub luID_he_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_he.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                luID_he.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub luID_co_so_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_co_so.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                luID_co_so.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub luTuTuanDefault_KeyDown(sender As Object, e As KeyEventArgs) Handles luTuTuanDefault.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                luTuTuanDefault.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The chosen key is looked up in the lookup's own data source to get the week number, year and
    ''' start date.
    ''' </summary>
    Private Sub luTuTuan_EditValueChanged(sender As Object, e As EventArgs) Handles luTuTuan.EditValueChanged
        Try
            Dim lookUp As DevExpress.XtraEditors.LookUpEdit = sender
            ' An unknown key gives no row, and reading from it throws; the empty catch swallows
            ' that and nothing is changed.
            Dim dr = lookUp.Properties.GetDataSourceRowByKeyValue(lookUp.EditValue)
            grvDanhSachLopSuKien.SetFocusedRowCellValue("Tu_tuan", dr("Tuan_thu"))
            grvDanhSachLopSuKien.SetFocusedRowCellValue("Tu_nam", dr("Nam"))
            grvDanhSachLopSuKien.SetFocusedRowCellValue("Tu_ngay", dr("Tu_ngay"))

            ' Rows ticked in Chon get the same start week. The focused row gets Tuan_thu from the
            ' week row, while ticked rows get the lookup key itself.
            Dim dv As DataView = grvDanhSachLopSuKien.DataSource
            For i = 0 To dv.Count - 1
                If dv(i)("Chon") Then
                    dv(i)("Tu_tuan") = lookUp.EditValue
                    dv(i)("Tu_nam") = dr("Nam")
                    dv(i)("Tu_ngay") = dr("Tu_ngay")
                End If
            Next

            ' Totals are recomputed only for the focused row's section, not for each ticked row.
            TinhTongTiet(grvDanhSachLopSuKien.GetFocusedDataRow()("ID_lop_tc"))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the start-week handler for the end week, copying Den_ngay instead of Tu_ngay.
    ''' </summary>
    Private Sub luDenTuan_EditValueChanged(sender As Object, e As EventArgs) Handles luDenTuan.EditValueChanged
        Try
            Dim lookUp As DevExpress.XtraEditors.LookUpEdit = sender
            Dim dr = lookUp.Properties.GetDataSourceRowByKeyValue(lookUp.EditValue)
            grvDanhSachLopSuKien.SetFocusedRowCellValue("Den_tuan", dr("Tuan_thu"))
            grvDanhSachLopSuKien.SetFocusedRowCellValue("Den_nam", dr("Nam"))
            grvDanhSachLopSuKien.SetFocusedRowCellValue("Den_ngay", dr("Den_ngay"))

            Dim dv As DataView = grvDanhSachLopSuKien.DataSource
            For i = 0 To dv.Count - 1
                If dv(i)("Chon") Then
                    dv(i)("Den_tuan") = lookUp.EditValue
                    dv(i)("Den_nam") = dr("Nam")
                    dv(i)("Den_ngay") = dr("Den_ngay")
                End If
            Next

            TinhTongTiet(grvDanhSachLopSuKien.GetFocusedDataRow()("ID_lop_tc"))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each branch runs only while mLoad is True and works on a copy of the grid's rows, changing
    ''' the copy and binding it back. Any error is shown to the user.
    ''' </summary>
    Private Sub grvDanhSachLopSuKien_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvDanhSachLopSuKien.CellValueChanged
        Try
            If mLoad = True And e.Column.FieldName = "Ten_lop_hp" Then
                Dim ten As String = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Ten_lop_hp")
                Dim dtData_Temp As DataTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable
                ' Distinct (ID_lop_tc, ID_mon, ID_lop_lt) rows, so a section spread over several rows
                ' counts once per subject. Practice groups are left out below.
                Dim GroupMon As DataTable = dtData_Temp.DefaultView.ToTable(True, "ID_lop_tc", "ID_mon", "ID_lop_lt")

                ' The section whose rows are renamed comes from the focused row, not from
                ' e.RowHandle.
                Dim idLopTC = CInt(grvDanhSachLopSuKien.GetFocusedDataRow()("ID_lop_tc"))
                Dim idMonHoc = CInt(grvDanhSachLopSuKien.GetFocusedDataRow()("ID_mon"))

                'Xử lý cho lớp hiện tại
                For i = 0 To dtData_Temp.Rows.Count - 1
                    If dtData_Temp.Rows(i)("ID_lop_tc") = idLopTC Then
                        dtData_Temp.Rows(i)("Ten_lop_hp") = ten
                    End If
                Next

                'Xử lý cho lớp còn lại (Nhưng thằng lớp còn lại có thể có nhiều, vẽ thì chỉ có 1 dòng)
                Dim arrMon = GroupMon.Select("ID_mon = " & idMonHoc & " AND ISNULL(ID_lop_lt, 0) = 0")
                If arrMon.Length > 1 Then
                    If MessageBox.Show("Bạn đang đổi tên lớp hp. Gợi ý bạn, có " & arrMon.Length & " lớp môn học này trong đợt, bạn có muốn đổi tên luôn không ?", "Giợi ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        For k = 0 To arrMon.Length - 1
                            idLopTC = arrMon(k)("ID_lop_tc")

                            For i = 0 To dtData_Temp.Rows.Count - 1
                                If dtData_Temp.Rows(i)("ID_lop_tc") = idLopTC Then
                                    ' & binds looser than +, so k + 1 is added before joining: k =
                                    ' 0 gives ten & " 1".
                                    dtData_Temp.Rows(i)("Ten_lop_hp") = ten & " " & k + 1
                                End If
                            Next
                        Next
                    End If
                End If

                ' Only this binding makes the renames visible in the grid.
                grcDanhSachLopSuKien.DataSource = dtData_Temp
            End If

            ' Fires for credits or for any column whose name appears as a Loai_tiet in
            ' mdtThanhPhanMon.
            If mLoad = True And (e.Column.FieldName = "So_tin_chi" Or mdtThanhPhanMon.Select(String.Format("Loai_tiet = '{0}'", e.Column.FieldName)).Length > 0) Then
                ' An empty (DBNull) cell fails the Double conversion, and the catch reports it
                ' and skips the whole propagation.
                Dim tin_chi As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "So_tin_chi")
                Dim ly_thuyet As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Ly_thuyet")
                Dim thuc_hanh As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Thuc_hanh")
                Dim bai_tap As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Bai_tap")
                Dim bai_tap_lon As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Bai_tap_lon")
                Dim thuc_tap As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Thuc_tap")
                Dim tu_chon As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Tu_chon")
                Dim tu_hoc As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Tu_hoc")
                Dim thao_luan As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Thao_luan")
                Dim thi_nghiem As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Thi_nghiem")
                Dim tich_hop As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Tich_hop")
                Dim kiem_tra As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Kiem_tra")
                Dim currentID_lop_tc As Integer = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "ID_lop_tc")
                Dim currentID_lop_lt As Integer = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "ID_lop_lt")

                ' A practice group points to its parent through ID_lop_lt, so the parent id
                ' becomes the target and the whole family is updated. Example: editing a row with
                ' ID_lop_tc 12 and ID_lop_lt 10 updates rows with ID_lop_tc 10 and rows with
                ' ID_lop_lt 10.
                If currentID_lop_lt > 0 Then
                    currentID_lop_tc = currentID_lop_lt
                End If

                Dim dtData_Temp As DataTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable
                For Each dr As DataRow In dtData_Temp.Rows
                    If dr("ID_lop_tc") = currentID_lop_tc Or dr("ID_lop_lt") = currentID_lop_tc Then
                        dr("So_tin_chi") = tin_chi
                        dr("Ly_thuyet") = ly_thuyet
                        dr("Thuc_hanh") = thuc_hanh
                        dr("Bai_tap") = bai_tap
                        dr("Bai_tap_lon") = bai_tap_lon
                        dr("Thuc_tap") = thuc_tap
                        dr("Tu_chon") = tu_chon
                        dr("Tu_hoc") = tu_hoc
                        dr("Thao_luan") = thao_luan
                        dr("Thi_nghiem") = thi_nghiem
                        dr("Tich_hop") = tich_hop
                        dr("Kiem_tra") = kiem_tra
                        ' The total is computed from the edited grid row, which already holds the
                        ' new values, and stored on each matched row.
                        dr("Tong_tiet") = GetTongTietTheoThanhPhan(grvDanhSachLopSuKien.GetDataRow(e.RowHandle), mdtThietLapTongTiet)
                    End If
                Next

                grcDanhSachLopSuKien.DataSource = dtData_Temp
            End If

            ' The limits are copied to every row of the same section and to every ticked row, even
            ' in other sections.
            If mLoad = True And (e.Column.FieldName = "So_sv_min" Or e.Column.FieldName = "So_sv_max") Then
                Dim so_sv_min As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "So_sv_min")
                Dim so_sv_max As Double = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "So_sv_max")
                Dim id_lop_tc As Integer = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "ID_lop_tc")

                Dim dtData_Temp As DataTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable
                For Each dr As DataRow In dtData_Temp.Rows
                    If dr("ID_lop_tc") = id_lop_tc Or dr("Chon") = True Then
                        dr("So_sv_min") = so_sv_min
                        dr("So_sv_max") = so_sv_max
                    End If
                Next

                grcDanhSachLopSuKien.DataSource = dtData_Temp
            End If

            ' Changing So_tiet only recomputes the totals for the row's section through
            ' TinhTongTiet.
            If mLoad = True And e.Column.FieldName = "So_tiet" Then
                Dim id_lop_tc As Integer = grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "ID_lop_tc")
                TinhTongTiet(id_lop_tc)
            End If
        Catch ex As Exception
            ' Errors are shown as an information message instead of being thrown.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally

        End Try

    End Sub

End Class
