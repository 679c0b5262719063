' Builds a forecast statistics form. At load it prepares the fg and grdViewMon grids, fills the
' filter combos from one Lop_BLL, and disables several commands when gobjUser.ID_phong is 0. The
' statistic handler checks cmbID_he and then runs one of two ThongKeSoLieuDuBao_Bussines queries,
' chosen by optCTDT. It binds the result to grdViewMon after adding Hoc_lai, Hoc_vuot and Tong
' columns. Fill_data_loai_bo_hoc_vuot merges rows of the shared mdtThongKe table into a caller's
' table, keyed by subject and credit count. Each handler catches its own exceptions and shows the
' message with Thongbao instead of letting them escape.
Imports ESS.Bussines
Imports ESS.DBManager
Imports ESSUtility
Partial Public Class lorlaVia_ThongKe_SoLieu_DuBao_DanhSach
    Inherits System.Windows.Forms.Form

#Region "Function"

    ''' <summary>
    ''' Sends fg to Excel through ExportCommon with fixed layout arguments, including the Arial font
    ''' name and size 8; any export exception is shown rather than rethrown.
    ''' </summary>
    Private Sub Excel_Export()
        Try
            ' Without a DataSource there is nothing to export, so the user gets a notice and no
            ' exporter is created.
            If fg.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim obj As New ExportCommon
            obj.ExportFromC1flexgridToExcel(fg, Nothing, 1, 1, False, "Arial", 8)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Turns DBNull into 0 so the sums in Fill_data_loai_bo_hoc_vuot can add missing counts; for
    ''' example DBNull plus 5 gives 0 + 5 = 5. Any other value goes through implicit conversion to
    ''' Integer, so a non-numeric value throws.
    ''' </summary>
    Private Function ConvertInt(ByVal value As Object) As Integer
        If IsDBNull(value) Then
            Return 0
        Else
            Return value
        End If
    End Function

    Private Sub fillComboBox()

        ' Every combo table below comes from this single Lop_BLL, built from the user's dsID_lop
        ' and the fixed arguments 0, 1, 1.
        Dim lopBS As New ESS.Bussines.Lop_BLL(gobjUser.dsID_lop, 0, 1, 1)

        Dim dtHe As DataTable
        Dim dtKhoa_hoc As DataTable
        Dim dtKhoa As DataTable
        Dim dtNganh As DataTable
        Dim dtChuyenNganh As DataTable
        Dim dtLop As DataTable

        dtHe = lopBS.He_dao_tao()

        ' Fill combo hệ đào tạo
        FillCombo(cmbID_he, dtHe)

        dtKhoa_hoc = lopBS.Khoa_hoc()

        ' Fill combo khóa học
        FillCombo(cmbTu_khoa_hoc, dtKhoa_hoc)

        ' Fill combo khoa
        dtKhoa = lopBS.Khoa()
        FillCombo(cmbID_khoa, dtKhoa)

        ' Fill combo chuyen nganh
        dtChuyenNganh = lopBS.Chuyen_nganh_dao_tao
        FillCombo(cmbID_chuyen_nganh, dtChuyenNganh)

        ' Fill combo lop
        dtLop = lopBS.Lop1()
        FillCombo(cmbID_lop, dtLop)

        ' Fill combo học kỳ
        Add_Hocky(cmbHoc_ky)

        ' Fill combo năm học
        Add_Namhoc(cmbNam_hoc)

    End Sub

    ''' <summary>
    ''' Rebuilds grdViewMon's columns: four fixed text columns, then one per course row, then one
    ''' per specialization row. Example: a Khoa_hoc value of 15 adds a column named and bound to
    ''' K_15 with header "Khóa 15". dtKhoa_hoc needs a Khoa_hoc column, and dtChuyenNganh needs
    ''' Ma_chuyen_nganh and Chuyen_nganh columns.
    ''' </summary>
    Private Sub formatDataGridView(ByVal dtKhoa_hoc As DataTable, ByVal dtChuyenNganh As DataTable)
        Try

            ' Clearing first means a repeated call replaces the columns instead of appending a
            ' second set.
            grdViewMon.Columns.Clear()
            grdViewMon.AllowUserToOrderColumns = False
            Dim Ma_chuyen_nganh As New DataGridViewTextBoxColumn()
            With Ma_chuyen_nganh
                .Name = "Ky_hieu"
                .DataPropertyName = "Ky_hieu"
                .HeaderText = "Ký hiệu"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' Only the first two columns are left editable; all the later ones are read-only.
                .ReadOnly = False
            End With
            grdViewMon.Columns.Add(Ma_chuyen_nganh)

            Dim Chuyen_nganh As New DataGridViewTextBoxColumn()
            With Chuyen_nganh
                .Name = "Ky_hieu"
                .DataPropertyName = "Ky_hieu"
                .HeaderText = "Ký hiệu"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
            End With
            grdViewMon.Columns.Add(Chuyen_nganh)

            Dim Ngay_dang_ky As New DataGridViewTextBoxColumn()
            With Ngay_dang_ky
                .Name = "So_hoc_trinh"
                .DataPropertyName = "So_hoc_trinh"
                .HeaderText = "Số học trình"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewMon.Columns.Add(Ngay_dang_ky)

            Dim Locked As New DataGridViewTextBoxColumn()
            With Locked
                .Name = "so_tiet"
                .DataPropertyName = "so_tiet"
                .HeaderText = "Số tiết"
                .Width = 250
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewMon.Columns.Add(Locked)

            ' Adds one read-only column per course row, so the column count follows the number of
            ' rows returned.
            For i As Integer = 0 To dtKhoa_hoc.Rows.Count - 1
                Dim NameControl As New DataGridViewTextBoxColumn()
                NameControl.Name = "K_" & dtKhoa_hoc.Rows(i)("Khoa_hoc")
                NameControl.DataPropertyName = "K_" & dtKhoa_hoc.Rows(i)("Khoa_hoc")
                NameControl.HeaderText = "Khóa " & dtKhoa_hoc.Rows(i)("Khoa_hoc")
                NameControl.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                NameControl.DefaultCellStyle.NullValue = ""
                NameControl.ReadOnly = True
                grdViewMon.Columns.Add(NameControl)
            Next
            ' For each specialization, the code is both the column name and its binding, and the
            ' display name is the header.
            For i As Integer = 0 To dtChuyenNganh.Rows.Count - 1

                Dim NameControl As New DataGridViewTextBoxColumn()
                NameControl.Name = dtChuyenNganh.Rows(i)("Ma_chuyen_nganh")
                NameControl.DataPropertyName = dtChuyenNganh.Rows(i)("Ma_chuyen_nganh")
                NameControl.HeaderText = dtChuyenNganh.Rows(i)("Chuyen_nganh")
                NameControl.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                NameControl.DefaultCellStyle.NullValue = ""
                NameControl.ReadOnly = True
                grdViewMon.Columns.Add(NameControl)
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Only the training-system combo is checked. A SelectedValue of 0 counts as no choice, so
    ''' focus moves back to that combo and the caller stops.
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
    ''' Walks mdtThongKe's default view, so any filter or sort already set on it limits the rows.
    ''' Each row is folded into dtTK by the pair (ID_mon, So_tin_chi): the first row for a pair
    ''' creates a dtTK row, and later ones add into it. dtTK must already have the count columns for
    ''' every Khoa_hoc that appears in the source.
    ''' </summary>
    Private Sub Fill_data_loai_bo_hoc_vuot(ByRef dtTK As DataTable, ByVal dvKhoaHoc As DataView)
        Try
            Dim dv As DataView = mdtThongKe.DefaultView

            For i As Integer = 0 To dv.Count - 1
                Dim id_mon As Integer = dv(i)("ID_mon")
                Dim so_tin_chi As Integer = dv(i)("So_tin_chi")
                Dim Khoa_hoc As Integer = dv(i)("Khoa_hoc")
                ' This is dtTK's shared default view, so the filter set here affects every reader
                ' of that view until it is cleared at the end of the loop.
                Dim dv_kiem_tra_lop_da_ton_tai_chua As DataView = dtTK.DefaultView
                ' Example: ID_mon 12 and So_tin_chi 3 give the filter "Id_mon=12 AND
                ' So_tin_chi=3".
                dv_kiem_tra_lop_da_ton_tai_chua.RowFilter = "Id_mon=" & id_mon & " AND So_tin_chi=" & so_tin_chi

                ' No match means this is the first source row for the pair, so a new row is built
                ' from it.
                If dv_kiem_tra_lop_da_ton_tai_chua.Count = 0 Then
                    Dim dr As DataRow
                    dr = dtTK.NewRow
                    dr("Ky_dang_ky") = dv(i)("Ky_dang_ky")
                    dr("ID_mon") = dv(i)("ID_mon")
                    dr("So_tin_chi") = dv(i)("So_tin_chi")
                    dr("Ky_hieu") = dv(i)("Ky_hieu")
                    dr("Ten_mon") = dv(i)("Ten_mon")
                    dr("Ly_thuyet") = dv(i)("Ly_thuyet")
                    dr("Thuc_hanh") = dv(i)("Thuc_hanh")
                    ' Lock is cast straight to Boolean, so a DBNull here throws, and the outer
                    ' Catch then stops processing the remaining rows.
                    If CType(dv(i)("Lock"), Boolean) = True Then
                        dr("Khoa_DuLieu") = "V"
                    Else
                        dr("Khoa_DuLieu") = ""
                    End If

                    dr("So_lop_sinh_hoat") = dv(i)("So_lop_sinh_hoat")
                    dr("Ten_lop_sinh_hoat") = dv(i)("Ten_lop_sinh_hoat")
                    dr("So_giang_vien") = dv(i)("So_giang_vien")
                    dr("So_giang_vien_dang_ky") = dv(i)("So_giang_vien_dang_ky")
                    dr("So_lop_dukien_mo") = dv(i)("So_lop_dukien_mo")

                    ' Counts go into columns prefixed with the row's course. Khoa_hoc 15 writes
                    ' 15_so_sv_ctdt and the related columns. A first row copies the raw values, so
                    ' DBNull stays DBNull until a later row adds to it.
                    dr(Khoa_hoc.ToString & "_so_sv_ctdt") = dv(i)("so_sv_ctdt")
                    dr(Khoa_hoc.ToString & "_so_sv_chua_dk") = dv(i)("so_sv_chua_dk")
                    dr(Khoa_hoc.ToString & "_so_sv_hoc_lai") = dv(i)("so_sv_hoc_lai")
                    dr(Khoa_hoc.ToString & "_so_sv_cai_thien") = dv(i)("so_sv_cai_thien")

                    dr(Khoa_hoc.ToString & "_so_sv_n2_ctdt") = dv(i)("so_sv_ctdt2")
                    dr(Khoa_hoc.ToString & "_so_sv_n2_chua_dk") = dv(i)("so_sv_chua_dk2")
                    dr(Khoa_hoc.ToString & "_so_sv_n2_hoc_lai") = dv(i)("so_sv_hoc_lai2")
                    dr(Khoa_hoc.ToString & "so_sv_n2_cai_thien") = dv(i)("so_sv_cai_thien2")

                    ' Tong_so counts only the not-registered and retake figures of both groups;
                    ' the ctdt and cai_thien counts are left out. Example: 10 + 2 + 5 + 0 = 17.
                    dr("Tong_so") = ConvertInt(dv(i)("so_sv_chua_dk")) + ConvertInt(dv(i)("so_sv_hoc_lai")) + ConvertInt(dv(i)("so_sv_chua_dk2")) + ConvertInt(dv(i)("so_sv_hoc_lai2"))
                    dtTK.Rows.Add(dr)
                    dtTK.AcceptChanges()

                Else
                    ' Scans dtTK for the row the filter matched and stops at the first hit with
                    ' Exit For. Both parts of the And test are always evaluated.
                    For j As Integer = 0 To dtTK.Rows.Count - 1
                        If dtTK.Rows(j)("Id_mon") = id_mon And dtTK.Rows(j)("So_tin_chi") = so_tin_chi Then

                            ' Each count is added to the value already stored, with DBNull read as
                            ' 0; for example 20 plus 8 stores 28. Rows with the same pair but a
                            ' different Khoa_hoc fill a different group of columns.
                            dtTK.Rows(j)(Khoa_hoc.ToString & "_so_sv_ctdt") = ConvertInt(dtTK.Rows(j)(Khoa_hoc.ToString & "_so_sv_ctdt")) + ConvertInt(dv(i)("so_sv_ctdt"))
                            dtTK.Rows(j)(Khoa_hoc.ToString & "_so_sv_chua_dk") = ConvertInt(dtTK.Rows(j)(Khoa_hoc.ToString & "_so_sv_chua_dk")) + ConvertInt(dv(i)("so_sv_chua_dk"))
                            dtTK.Rows(j)(Khoa_hoc.ToString & "_so_sv_hoc_lai") = ConvertInt(dtTK.Rows(j)(Khoa_hoc.ToString & "_so_sv_hoc_lai")) + ConvertInt(dv(i)("so_sv_hoc_lai"))
                            dtTK.Rows(j)(Khoa_hoc.ToString & "_so_sv_cai_thien") = ConvertInt(dtTK.Rows(j)(Khoa_hoc.ToString & "_so_sv_cai_thien")) + ConvertInt(dv(i)("so_sv_cai_thien"))


                            dtTK.Rows(j)(Khoa_hoc.ToString & "_so_sv_n2_ctdt") = ConvertInt(dtTK.Rows(j)(Khoa_hoc.ToString & "_so_sv_n2_ctdt")) + ConvertInt(dv(i)("so_sv_ctdt2"))
                            dtTK.Rows(j)(Khoa_hoc.ToString & "_so_sv_n2_chua_dk") = ConvertInt(dtTK.Rows(j)(Khoa_hoc.ToString & "_so_sv_n2_chua_dk")) + ConvertInt(dv(i)("so_sv_chua_dk2"))
                            dtTK.Rows(j)(Khoa_hoc.ToString & "_so_sv_n2_hoc_lai") = ConvertInt(dtTK.Rows(j)(Khoa_hoc.ToString & "_so_sv_n2_hoc_lai")) + ConvertInt(dv(i)("so_sv_hoc_lai2"))
                            dtTK.Rows(j)(Khoa_hoc.ToString & "so_sv_n2_cai_thien") = ConvertInt(dtTK.Rows(j)(Khoa_hoc.ToString & "so_sv_n2_cai_thien")) + ConvertInt(dv(i)("so_sv_cai_thien2"))


                            ' Tong_so keeps accumulating the same four counts on top of its
                            ' previous total.
                            dtTK.Rows(j)("Tong_so") = ConvertInt(dv(i)("so_sv_chua_dk")) + ConvertInt(dv(i)("so_sv_hoc_lai")) + ConvertInt(dv(i)("so_sv_chua_dk2")) + ConvertInt(dv(i)("so_sv_hoc_lai2")) + ConvertInt(dtTK.Rows(j)("Tong_so"))

                            ' Class counts are summed and class names are joined with commas, so
                            ' "A" then "B" gives "A,B". Descriptive fields such as Ky_hieu keep
                            ' the values of the first row for the pair.
                            dtTK.Rows(j)("So_lop_sinh_hoat") = ConvertInt(dtTK.Rows(j)("So_lop_sinh_hoat")) + ConvertInt(dv(i)("So_lop_sinh_hoat"))
                            dtTK.Rows(j)("Ten_lop_sinh_hoat") = dtTK.Rows(j)("Ten_lop_sinh_hoat").ToString & "," & dv(i)("Ten_lop_sinh_hoat").ToString

                            Exit For
                        End If
                    Next
                End If
                ' Clears the filter so the next check and any later reader of dtTK's view see
                ' every row.
                dv_kiem_tra_lop_da_ton_tai_chua.RowFilter = ""

            Next

            ' grdChiTiet is bound to the mdtThongKe view walked above, while the merged totals
            ' stay in dtTK for the caller.
            grdChiTiet.DataSource = dv

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' The Delete key is handed to mdlCommon.HandleCombo_Delkey together with the whole form.
    ''' </summary>
    Private Sub frmThongKeSoLieuDuBao_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            mdlCommon.HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' Load order: the fg grid is set up first, then the combos are filled and access is applied to
    ''' cmdVIEW. Loader is set only after the combos hold data, and grdViewMon is prepared last.
    ''' </summary>
    Private Sub frmThongKeSoLieuDuBao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Flexgrid_setup(fg)
            Format_fix_region(fg)

            fillComboBox()
            SetQuyenTruyCap(cmdVIEW, Nothing, Nothing, Nothing)

            Loader = True

            SetUpDataGridView(grdViewMon)

            ' The detail form is created once, hidden, and kept in _frmChiTiet for later use.
            _frmChiTiet = New frmDSLop
            _frmChiTiet.Hide()

            ' When ID_phong is 0, the commands that create terms, set class sizes, auto-create
            ' classes and open locks are disabled. The faculty combo is fixed to the user's own
            ' ID_khoa.
            If gobjUser.ID_phong = 0 Then
                cmdTaoKy.Enabled = False
                cmdSySoLop.Enabled = False
                cmdTaoLopTuDong.Enabled = False
                cmbID_khoa.Enabled = False
                cmbID_khoa.SelectedValue = gobjUser.ID_khoa
                cmdMoChot.Enabled = False

            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmThongKeSoLieuDuBao_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub

    ''' <summary>
    ''' After validation, one of two business queries fills grdViewMon. The wait cursor is restored
    ''' on both the success path and the error path.
    ''' </summary>
    Private Sub mnuThongKeNganh1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If CheckValidate() = False Then Exit Sub
            Dim _BLL As New ESS.Bussines.ThongKeSoLieuDuBao_Bussines
            Cursor = Cursors.WaitCursor
            If optCTDT.Checked Then
                Dim lopBS As New ESS.Bussines.Lop_BLL(gobjUser.dsID_lop, 0, 1, 1)
                ' The term number is computed from the term and year texts plus the selected
                ' system and course, and is then passed to the curriculum query.
                Dim ky As Integer = mdlCommon.Ky_thu(cmbHoc_ky.Text, cmbNam_hoc.Text, cmbID_he.SelectedValue, cmbTu_khoa_hoc.SelectedValue)
                Dim dt As DataTable = _BLL.ThongkeTheoCTDT_Nganh1(ky, cmbID_he.SelectedValue, cmbID_khoa.SelectedValue, cmbTu_khoa_hoc.SelectedValue, cmbID_nganh.SelectedValue, cmbID_chuyen_nganh.SelectedValue)
                ' The three columns are added after the query and filled per row: Hoc_lai and
                ' Hoc_vuot are 0, and Tong copies so_sv, so so_sv 45 gives Tong 45.
                dt.Columns.Add("Hoc_lai", GetType(Integer))
                dt.Columns.Add("Hoc_vuot", GetType(Integer))
                dt.Columns.Add("Tong", GetType(Integer))
                For i As Integer = 0 To dt.Rows.Count - 1
                    dt.Rows(i)("Hoc_lai") = 0
                    dt.Rows(i)("Hoc_vuot") = 0
                    dt.Rows(i)("Tong") = dt.Rows(i)("so_sv")
                Next
                grdViewMon.DataSource = dt.DefaultView
            Else
                ' The early-registration query takes the term as SelectedIndex + 1, so the first
                ' item is term 1. It also takes an empty string and the year combo's
                ' SelectedValue.
                Dim dt As DataTable = _BLL.ThongkeTheoDangKySom_Nganh1(cmbHoc_ky.SelectedIndex + 1, "", cmbID_he.SelectedValue, cmbID_khoa.SelectedValue, cmbNam_hoc.SelectedValue, cmbID_nganh.SelectedValue, cmbID_chuyen_nganh.SelectedValue)
                dt.Columns.Add("Hoc_lai", GetType(Integer))
                dt.Columns.Add("Hoc_vuot", GetType(Integer))
                dt.Columns.Add("Tong", GetType(Integer))
                For i As Integer = 0 To dt.Rows.Count - 1
                    dt.Rows(i)("Hoc_lai") = 0
                    dt.Rows(i)("Hoc_vuot") = 0
                    dt.Rows(i)("Tong") = dt.Rows(i)("so_sv")
                Next
                grdViewMon.DataSource = dt.DefaultView
            End If

            Cursor = Cursors.Default
            Thongbao("Đã thống kê xong số liệu", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

End Class
