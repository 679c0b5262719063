' Fills the filter combo boxes from the data layer, lays out the subject grid and checks that a
' training system is chosen. It also folds per-cohort source rows into one row per subject for a
' forecast of student numbers. Fill_data_loai_bo_hoc_vuot reads the form-level table mdtThongKe
' through its DefaultView and writes aggregated rows into the caller's table. It marks each source
' row it used with Hoc_ky_Nam_hoc = "X" and leaves that view filtered to the marked rows for
' grdChiTiet. Counts land in columns named after each cohort, so the caller's table must already
' hold every "<Khoa_hoc>_so_sv_..." column the cohorts need. The optCaiThien option decides the
' totals: when it is checked the cai_thien counts are left out.
Imports System.Drawing
Imports ESS.Bussines
Partial Public Class lorlaVia_ThongKe_SoLieu_DuBao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 0 for DBNull and otherwise relies on implicit conversion of the value to Integer, so
    ''' the many count sums below can treat an empty cell as zero.
    ''' </summary>
    Private Function ConvertInt(ByVal value) As Integer
        If IsDBNull(value) Then
            Return 0
        Else
            Return value
        End If
    End Function

    ''' <summary>
    ''' One Lop_BLL built from gobjUser.dsID_lop supplies the training system, cohort,
    ''' specialization and class lists; the semester and year combos are filled by Add_Hocky and
    ''' Add_Namhoc instead.
    ''' </summary>
    Private Sub fillComboBox()
        Dim lobjLop As New ESS.Bussines.Lop_BLL(gobjUser.dsID_lop, 0, 1, 1)
        Dim dt As DataTable = lobjLop.He_dao_tao()
        FillCombo(cmbID_he, dt)
        Dim dtKhoa As DataTable = lobjLop.Khoa_hoc()
        Dim dtKhoaHoc As DataTable = lobjLop.Khoa()
        FillCombo(cmbID_khoa, dtKhoaHoc)
        Dim dtChuyenNganh As DataTable = lobjLop.Chuyen_nganh_dao_tao()
        FillCombo(cmbID_chuyen_nganh, dtChuyenNganh)
        Dim _dtlop As DataTable = lobjLop.Lop1()
        FillCombo(cmbID_lop, _dtlop)

        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
    End Sub

    ''' <summary>
    ''' Rebuilds the columns of grdViewMon on each call so the cohort and specialization columns
    ''' match the tables passed in; DataPropertyName equals Name on every column, so a bound table
    ''' must use the same column names for values to appear.
    ''' </summary>
    Private Sub formatDataGridView(ByVal dtKhoa_hoc As DataTable, ByVal dtChuyenNganh As DataTable)
        Try
            ' Clearing first stops columns from an earlier call piling up when the cohort or
            ' specialization lists change.
            Me.grdViewMon.Columns.Clear()
            Me.grdViewMon.AllowUserToOrderColumns = False

            Dim colKyHieu As New DataGridViewTextBoxColumn
            Dim colTen_mon As New DataGridViewTextBoxColumn
            Dim col_So_tiet As New DataGridViewTextBoxColumn
            Dim col_So_hoc_trinh As New DataGridViewTextBoxColumn

            With colKyHieu
                .Name = "Ky_hieu"
                .DataPropertyName = "Ky_hieu"
                .HeaderText = "Ký hiệu"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
            End With

            Me.grdViewMon.Columns.Add(colKyHieu)

            With colTen_mon
                .Name = "Ten_mon"
                .DataPropertyName = "Ten_mon"
                .HeaderText = "Tên môn"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
            End With

            Me.grdViewMon.Columns.Add(colTen_mon)

            With col_So_hoc_trinh
                .Name = "So_hoc_trinh"
                .DataPropertyName = "So_hoc_trinh"
                .HeaderText = "Số học trình"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdViewMon.Columns.Add(col_So_hoc_trinh)


            With col_So_tiet
                .Name = "so_tiet"
                .DataPropertyName = "so_tiet"
                .HeaderText = "Số tiết"
                .Width = 250
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdViewMon.Columns.Add(col_So_tiet)

            Dim coln As DataGridViewTextBoxColumn
            ' One read-only column per cohort row: a Khoa_hoc of 12 gives Name and
            ' DataPropertyName "K_12" and the header "Khóa 12".
            For i As Integer = 0 To dtKhoa_hoc.Rows.Count - 1
                coln = New DataGridViewTextBoxColumn
                coln.Name = "K_" & dtKhoa_hoc.Rows(i)("Khoa_hoc")
                coln.DataPropertyName = "K_" & dtKhoa_hoc.Rows(i)("Khoa_hoc")
                coln.HeaderText = "Khóa " & dtKhoa_hoc.Rows(i)("Khoa_hoc")
                coln.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                coln.DefaultCellStyle.NullValue = ""
                coln.ReadOnly = True
                Me.grdViewMon.Columns.Add(coln)
            Next

            ' One read-only column per specialization, keyed by Ma_chuyen_nganh and titled with
            ' Chuyen_nganh.
            For i As Integer = 0 To dtChuyenNganh.Rows.Count - 1
                coln = New DataGridViewTextBoxColumn
                coln.Name = dtChuyenNganh.Rows(i)("Ma_chuyen_nganh")
                coln.DataPropertyName = dtChuyenNganh.Rows(i)("Ma_chuyen_nganh")
                coln.HeaderText = dtChuyenNganh.Rows(i)("Chuyen_nganh")
                coln.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                coln.DefaultCellStyle.NullValue = ""
                coln.ReadOnly = True
                Me.grdViewMon.Columns.Add(coln)
            Next
        Catch ex As Exception
            ' Any failure is shown as a message and leaves whatever columns were already added in
            ' place.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub


    ''' <summary>
    ''' Only the training-system combo is checked; a SelectedValue of 0 counts as nothing chosen,
    ''' and focus returns to that combo so the user can pick one.
    ''' </summary>
    Private Function CheckValidate() As Boolean
        If cmbID_he.SelectedValue = 0 Then
            Thongbao("Bạn phải chọn Hệ đào tạo", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbID_he.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Works in three passes over mdtThongKe: current-semester rows merged by subject key (Id_mon,
    ''' So_hoc_trinh, Mon_nganh), then retake rows from other semesters, then totals and numbering.
    ''' Rows are added to dtTK itself; a cohort column missing from dtTK throws and is reported
    ''' through Thongbao.
    ''' </summary>
    Private Sub Fill_data_loai_bo_hoc_vuot(ByRef dtTK As DataTable, ByVal dvKhoaHoc As DataView)
        Try
            Dim dvtk As DataView = mdtThongKe.DefaultView
            ' The view is shared form state and ends the previous call filtered on the X mark, so
            ' the filter is cleared before building the new one.
            dvtk.RowFilter = ""

            Dim _filter = ""  'String lọc khóa - kỳ
            'Lọc giữ lại những môn học thuộc khóa - kỳ chéo
            Dim dtKhoaKyChuan As DataView
            ' Each cohort's semester number comes from Ky_thu with the chosen semester, year and
            ' training system; cohorts 10 and 11 at semesters 5 and 3 give "(Khoa_hoc=10 AND
            ' Ky_thu=5) OR (Khoa_hoc=11 AND Ky_thu=3)". With no cohorts the filter stays empty and
            ' every row passes.
            For i As Integer = 0 To dvKhoaHoc.Count - 1
                Dim _k As Integer = dvKhoaHoc.Item(i).Item("Khoa_hoc")
                Dim _ky As Integer
                _ky = Ky_thu(cmbHoc_ky.Text, cmbNam_hoc.Text, cmbID_he.SelectedValue, _k)
                If i = 0 Then
                    _filter &= "(Khoa_hoc=" & _k & " AND Ky_thu=" & _ky & ")"
                Else
                    _filter &= " OR (Khoa_hoc=" & _k & " AND Ky_thu=" & _ky & ")"
                End If
            Next
            'Gán đúng khóa kỳ
            dvtk.RowFilter = _filter

            For r As Integer = 0 To dvtk.Count - 1
                ' The X mark is what the final grid filter keys on; it is not a filter column
                ' here, so the view keeps the same rows while they are written.
                dvtk(r).Item("Hoc_ky_Nam_hoc") = "X"
            Next

            Dim _id_mon As Integer
            Dim _hoc_trinh As Integer
            Dim _khoa_hoc As Integer
            Dim _mon_nganh As String
            For dong As Integer = 0 To dvtk.Count - 1
                _id_mon = dvtk(dong).Item("ID_mon")
                _hoc_trinh = dvtk(dong).Item("So_hoc_trinh")
                _khoa_hoc = dvtk(dong).Item("Khoa_hoc")
                _mon_nganh = dvtk(dong).Item("Mon_nganh")
                'Lọc dt mon
                dtKhoaKyChuan = dtTK.DefaultView
                ' dtTK.DefaultView serves as a lookup by subject key; Mon_nganh is compared as a
                ' quoted string literal.
                dtKhoaKyChuan.RowFilter = "Id_mon=" & _id_mon & " AND So_hoc_trinh=" & _hoc_trinh & " AND Mon_nganh='" & _mon_nganh & "'"
                ' The first source row for a subject key creates the row, and its counts go only
                ' into its own cohort's columns, e.g. cohort 10 fills "10_so_sv_ctdt",
                ' "10_so_sv_chua_dk" and so on while other cohorts' columns stay DBNull.
                If dtKhoaKyChuan.Count = 0 Then
                    Dim dr As DataRow  'thêm dòng
                    dr = dtTK.NewRow()
                    dr("ID_dt") = dvtk(dong).Item("ID_dt")
                    dr("ID_mon") = dvtk(dong).Item("ID_mon")
                    dr("Ky_hieu") = dvtk(dong).Item("Ky_hieu")
                    dr("Ten_mon") = dvtk(dong).Item("Ten_mon")
                    dr("Ly_thuyet") = dvtk(dong).Item("Ly_thuyet")
                    dr("Thuc_hanh") = dvtk(dong).Item("Thuc_hanh")
                    dr("So_lop_tc_da_mo") = dvtk(dong).Item("So_lop_tc_da_mo")
                    dr("So_lop_sinh_hoat") = dvtk(dong).Item("So_lop_sinh_hoat")
                    dr("Ten_lop_sinh_hoat") = dvtk(dong).Item("Ten_lop_sinh_hoat")
                    dr("So_giang_vien") = dvtk(dong).Item("So_giang_vien")
                    dr("So_hoc_trinh") = dvtk(dong).Item("So_hoc_trinh")
                    dr("Mon_nganh") = dvtk(dong).Item("Mon_nganh")
                    dr(_khoa_hoc.ToString & "_so_sv_ctdt") = dvtk(dong).Item("so_sv_ctdt")
                    dr(_khoa_hoc.ToString & "_so_sv_chua_dk") = dvtk(dong).Item("so_sv_chua_dk")
                    dr(_khoa_hoc.ToString & "_so_sv_hoc_lai") = dvtk(dong).Item("so_sv_hoc_lai")
                    dr(_khoa_hoc.ToString & "_so_sv_cai_thien") = dvtk(dong).Item("so_sv_cai_thien")
                    dr(_khoa_hoc.ToString & "_so_sv_n2_ctdt") = dvtk(dong).Item("so_sv_n2_ctdt")
                    dr(_khoa_hoc.ToString & "_so_sv_n2_chua_dk") = dvtk(dong).Item("so_sv_n2_chua_dk")
                    dr(_khoa_hoc.ToString & "_so_sv_n2_hoc_lai") = dvtk(dong).Item("so_sv_n2_hoc_lai")
                    dr(_khoa_hoc.ToString & "so_sv_n2_cai_thien") = dvtk(dong).Item("so_sv_n2_cai_thien")
                    ' Starting total adds the not-registered and retake counts of both groups with
                    ' DBNull as 0, e.g. 20, 5, 3 and 0 give 28; improvement counts are not in it.
                    dr("Tong_so") = ConvertInt(dvtk(dong).Item("so_sv_chua_dk")) + ConvertInt(dvtk(dong).Item("so_sv_hoc_lai")) + ConvertInt(dvtk(dong).Item("so_sv_n2_chua_dk")) + ConvertInt(dvtk(dong).Item("so_sv_n2_hoc_lai"))
                    dr("Hoc_ky_Nam_hoc") = "X"
                    dtTK.Rows.Add(dr)
                    ' Commits the added row at once, so dtTK carries no pending Added state
                    ' afterwards.
                    dtTK.AcceptChanges()
                Else  'Ton tai dong do 
                    'Tìm dòng cộng dồn
                    For row As Integer = 0 To dtTK.Rows.Count - 1
                        ' Later source rows with the same key, often from another cohort, are
                        ' added onto the first matching row found by scanning dtTK.Rows directly;
                        ' the loop stops at that match.
                        If dtTK.Rows(row)("Id_mon") = _id_mon And dtTK.Rows(row)("So_hoc_trinh") = _hoc_trinh And dtTK.Rows(row)("Mon_nganh") = _mon_nganh Then
                            dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_ctdt") = ConvertInt(dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_ctdt")) + ConvertInt(dvtk(dong)("so_sv_ctdt"))
                            dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_chua_dk") = ConvertInt(dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_chua_dk")) + ConvertInt(dvtk(dong)("so_sv_chua_dk"))
                            dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_hoc_lai") = ConvertInt(dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_hoc_lai")) + ConvertInt(dvtk(dong)("so_sv_hoc_lai"))
                            dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_cai_thien") = ConvertInt(dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_cai_thien")) + ConvertInt(dvtk(dong)("so_sv_cai_thien"))
                            dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_n2_ctdt") = ConvertInt(dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_n2_ctdt")) + ConvertInt(dvtk(dong)("so_sv_n2_ctdt"))
                            dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_n2_chua_dk") = ConvertInt(dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_n2_chua_dk")) + ConvertInt(dvtk(dong)("so_sv_n2_chua_dk"))
                            dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_n2_hoc_lai") = ConvertInt(dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_n2_hoc_lai")) + ConvertInt(dvtk(dong)("so_sv_n2_hoc_lai"))
                            dtTK.Rows(row)(_khoa_hoc.ToString & "so_sv_n2_cai_thien") = ConvertInt(dtTK.Rows(row)(_khoa_hoc.ToString & "so_sv_n2_cai_thien")) + ConvertInt(dvtk(dong)("so_sv_n2_cai_thien"))
                            ' Tong_so grows by this cohort's running column sums on top of its old
                            ' value, with cai_thien added when optCaiThien is unchecked; the
                            ' numbering pass below recomputes Tong_so for every row, so this value
                            ' is interim.
                            If optCaiThien.Checked = True Then
                                dtTK.Rows(row)("Tong_so") = CInt(dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_chua_dk")) + CInt(dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_hoc_lai")) + CInt(dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_n2_chua_dk")) + CInt(dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_n2_hoc_lai")) + ConvertInt(dtTK.Rows(row)("Tong_so"))
                            Else
                                dtTK.Rows(row)("Tong_so") = CInt(dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_cai_thien")) + CInt(dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_chua_dk")) + CInt(dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_hoc_lai")) + CInt(dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_n2_chua_dk")) + CInt(dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_n2_hoc_lai")) + ConvertInt(dtTK.Rows(row)("Tong_so"))
                            End If
                            dtTK.Rows(row)("So_lop_sinh_hoat") = ConvertInt(dtTK.Rows(row)("So_lop_sinh_hoat")) + ConvertInt(dvtk(dong)("So_lop_sinh_hoat"))
                            ' Class names are joined with commas, so "A1" followed by "A2" gives
                            ' "A1,A2".
                            dtTK.Rows(row)("Ten_lop_sinh_hoat") = dtTK.Rows(row)("Ten_lop_sinh_hoat").ToString() & "," & dvtk(dong)("Ten_lop_sinh_hoat").ToString()
                            Exit For
                        End If
                    Next
                End If  'End ton tai dong do
                ' The same view is the lookup on the next row and later the sorted view for
                ' numbering, so a leftover filter would hide rows there.
                dtKhoaKyChuan.RowFilter = ""
            Next
            'Sắp gỡ môn SV việc lại và chưa đup điều kiện đi mở lớp
            dvtk.RowFilter = "(so_sv_hoc_lai>0 OR so_sv_n2_hoc_lai>0)" & If(_filter = "", " AND FALSE", " AND NOT (" & _filter & ")")
            For dong As Integer = 0 To dvtk.Count - 1
                ' Retake rows are marked too, so they also appear in grdChiTiet.
                dvtk(dong).Item("Hoc_ky_Nam_hoc") = "X"

                _id_mon = dvtk(dong).Item("ID_mon")
                _hoc_trinh = dvtk(dong).Item("So_hoc_trinh")
                _khoa_hoc = dvtk(dong).Item("Khoa_hoc")
                _mon_nganh = dvtk(dong).Item("Mon_nganh")
                Dim dv As DataView
                dv = dtTK.DefaultView
                dv.RowFilter = "Id_mon=" & _id_mon & " AND So_hoc_trinh=" & _hoc_trinh & " AND Mon_nganh='" & _mon_nganh & "'"
                ' A new row takes only the retake counts into the cohort columns, with the
                ' cohort's ctdt and not-registered columns set to 0, though its Tong_so still adds
                ' the source's not-registered counts.
                If dv.Count = 0 Then  'Chua ton tai
                    Dim dr As DataRow
                    dr = dtTK.NewRow()
                    dr("ID_mon") = dvtk(dong).Item("ID_mon")
                    dr("ID_dt") = dvtk(dong).Item("ID_dt")
                    dr("Ky_hieu") = dvtk(dong).Item("Ky_hieu")
                    dr("Ten_mon") = dvtk(dong).Item("Ten_mon")
                    dr("Mon_nganh") = dvtk(dong).Item("Mon_nganh")
                    dr("Ly_thuyet") = dvtk(dong).Item("Ly_thuyet")
                    dr("Thuc_hanh") = dvtk(dong).Item("Thuc_hanh")
                    dr("So_lop_tc_da_mo") = dvtk(dong).Item("So_lop_tc_da_mo")
                    dr("So_hoc_trinh") = dvtk(dong).Item("So_hoc_trinh")
                    dr(_khoa_hoc.ToString & "_so_sv_ctdt") = 0
                    dr(_khoa_hoc.ToString & "_so_sv_chua_dk") = 0
                    dr(_khoa_hoc.ToString & "_so_sv_hoc_lai") = dvtk(dong).Item("so_sv_hoc_lai")
                    dr(_khoa_hoc.ToString & "_so_sv_n2_ctdt") = 0
                    dr(_khoa_hoc.ToString & "_so_sv_n2_chua_dk") = 0
                    dr(_khoa_hoc.ToString & "_so_sv_n2_hoc_lai") = dvtk(dong).Item("so_sv_n2_hoc_lai")
                    dr("Tong_so") = ConvertInt(dvtk(dong).Item("so_sv_chua_dk")) + ConvertInt(dvtk(dong).Item("so_sv_hoc_lai")) + ConvertInt(dvtk(dong).Item("so_sv_n2_chua_dk")) + ConvertInt(dvtk(dong).Item("so_sv_n2_hoc_lai"))

                    dtTK.Rows.Add(dr)
                    dtTK.AcceptChanges()
                    'Cat so sinh  vien chua DK,Tong_sO, cot n2_chua_DK
                    dvtk(dong).Item("so_sv_chua_dk") = 0
                    dvtk(dong).Item("so_sv_n2_chua_dk") = 0
                    dvtk(dong).Item("Tong_so") = ConvertInt(dvtk(dong).Item("so_sv_hoc_lai")) + ConvertInt(dvtk(dong).Item("so_sv_n2_hoc_lai"))
                Else 'da ton tai
                    'Cong vao cot chua dang ky vào cot học lại 
                    For row As Integer = 0 To dtTK.Rows.Count - 1
                        ' The first row with the same Id_mon, So_hoc_trinh and Mon_nganh takes
                        ' the retake counts.
                        If dtTK.Rows(row)("Id_mon") = _id_mon And dtTK.Rows(row)("So_hoc_trinh") = _hoc_trinh And dtTK.Rows(row)("Mon_nganh") = _mon_nganh Then
                            ' Only this cohort's retake columns are added to the existing row; the
                            ' source row's Tong_so becomes its own retakes plus that row's current
                            ' Tong_so.
                            dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_hoc_lai") = ConvertInt(dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_hoc_lai")) + ConvertInt(dvtk(dong)("so_sv_hoc_lai"))
                            dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_n2_hoc_lai") = ConvertInt(dtTK.Rows(row)(_khoa_hoc.ToString & "_so_sv_n2_hoc_lai")) + ConvertInt(dvtk(dong)("so_sv_n2_hoc_lai"))
                            dvtk(dong).Item("so_sv_chua_dk") = 0
                            dvtk(dong).Item("so_sv_n2_chua_dk") = 0
                            dvtk(dong).Item("Tong_so") = ConvertInt(dvtk(dong).Item("so_sv_hoc_lai")) + ConvertInt(dvtk(dong).Item("so_sv_n2_hoc_lai")) + ConvertInt(dtTK.Rows(row)("Tong_so"))
                            Exit For
                        End If
                    Next row
                End If
                ' Reset for the same reason as in the first pass, so the numbering pass sees every
                ' row of dtTK.
                dv.RowFilter = ""
            Next dong

            Dim dvtk1 As DataView
            dvtk1 = dtTK.DefaultView
            ' Sorting by Ten_mon makes STT follow subject names; none of the columns written in
            ' this loop is the sort key, so row positions stay fixed while iterating.
            dvtk1.Sort = "Ten_mon"
            For dong As Integer = 0 To dvtk1.Count - 1
                dvtk1(dong)("STT") = dong + 1
                Dim tongsvth As Integer = 0
                ' Tong_so is rebuilt from each listed cohort's columns, e.g. 10_chua_dk 20,
                ' 10_hoc_lai 5 and 11_n2_hoc_lai 3 give 28, plus the cai_thien columns when
                ' optCaiThien is unchecked.
                For i As Integer = 0 To dvKhoaHoc.Count - 1
                    '20170328 - bỏ dấu +
                    If (optCaiThien.Checked = True) Then
                        tongsvth = tongsvth + (ConvertInt(dvtk1(dong).Item(dvKhoaHoc(i).Item("Khoa_hoc").ToString & "_so_sv_chua_dk")) + ConvertInt(dvtk1(dong).Item(dvKhoaHoc(i).Item("Khoa_hoc").ToString & "_so_sv_hoc_lai")) + ConvertInt(dvtk1(dong).Item(dvKhoaHoc(i).Item("Khoa_hoc").ToString & "_so_sv_n2_chua_dk")) + ConvertInt(dvtk1(dong).Item(dvKhoaHoc(i).Item("Khoa_hoc").ToString & "_so_sv_n2_hoc_lai")))
                    Else
                        tongsvth = tongsvth + (ConvertInt(dvtk1(dong).Item(dvKhoaHoc(i).Item("Khoa_hoc").ToString & "_so_sv_cai_thien")) + (ConvertInt(dvtk1(dong).Item(dvKhoaHoc(i).Item("Khoa_hoc").ToString & "_so_sv_chua_dk")) + ConvertInt(dvtk1(dong).Item(dvKhoaHoc(i).Item("Khoa_hoc").ToString & "_so_sv_hoc_lai")) + ConvertInt(dvtk1(dong).Item(dvKhoaHoc(i).Item("Khoa_hoc").ToString & "_so_sv_n2_chua_dk")) + ConvertInt(dvtk1(dong).Item(dvKhoaHoc(i).Item("Khoa_hoc").ToString & "_so_sv_n2_hoc_lai"))))
                    End If
                Next
                dvtk1(dong)("Tong_so") = tongsvth
                'So sinh vien hoc vuot
                Dim lopHocVuot As Double
                ' Rounds the share up to a whole student: mPhanTram_HocVuot 10 with tongsvth 45
                ' gives 4.5, stored as 5, while an exact 4.0 stays 4.
                lopHocVuot = mPhanTram_HocVuot * tongsvth / 100
                If lopHocVuot - Fix(lopHocVuot) > 0 Then lopHocVuot = Fix(lopHocVuot) + 1
                ' The planned class count is then tongsvth divided by mSoSinhVienMin_Lop with no
                ' rounding of its own, e.g. 45 / 30 = 1.5 before the column takes it.
                dvtk1(dong)("So_sv_hoc_vuot") = CInt(lopHocVuot.ToString)
                'So lop dự kien mo
                dvtk1(dong)("So_lop_dukien_mo") = tongsvth / mSoSinhVienMin_Lop
            Next
            'danh dau k hoc vuot
            dvtk.RowFilter = "Hoc_ky_Nam_hoc='X'"
            ' grdChiTiet shows the mdtThongKe rows marked X, both current-semester and retake
            ' rows; this method never clears the mark, so rows marked by an earlier call stay
            ' visible.
            grdChiTiet.DataSource = dvtk
        Catch ex As Exception
            ' A failure part way leaves dtTK and mdtThongKe with the changes made so far.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
