' Windows form that runs course-registration statistics and shows them in one DevExpress grid. The
' user picks a term and year in the combos, an optional registration period in luDot, and
' optionally a node in the trvLop tree. Each statistic menu handler then reads these values and
' the filter fields last cached from the tree, calls a ThongkeDangky_Bussines query, binds the
' resulting DataTable to grcDanhSach, and rebuilds the grid columns to suit it. Each handler also
' records which statistic ran in mflg and shows only the matching report button. Those buttons
' copy the bound table, add heading data and open a report viewer, and the export button writes
' the grid to a file.
Imports ESS.Bussines
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports TorvoLor
Public Class lorlaVia_ThongKeDangKy
    ''' <summary>
    ''' Stays False until Load has filled the combos and the tree, so selection events raised during
    ''' that filling are ignored by trvLop_Select and cmbHoc_ky_SelectedIndexChanged.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' This field and the three after it, plus mID_lops, cache the tree's filter as of its last
    ''' selection. A value of 0, or "0" for mID_lops, means no filter was picked, and that value is
    ''' passed unchanged to every query.
    ''' </summary>
    Dim mID_he As Integer = 0
    Dim mID_khoa As Integer = 0
    Dim mKhoa_hoc As Integer = 0
    Dim mID_chuyen_nganh As Integer = 0
    Dim mID_lops As String = "0"
    ''' <summary>
    ''' Code of the last statistic run: 0 by class, 1 by course, 2 not registered, 3 registered, 4
    ''' the BLTH variant. EnableReprort uses it to show the matching report button.
    ''' </summary>
    Dim mflg As Integer = 0
    Private Sub lorlaVia_ThongKeDangKy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        FillComboNamhoc(cmbNam_hoc)
        FillComboHocky(cmbHoc_ky)
        trvLop.HienThi_ESSTreeView()
        ' Report buttons stay hidden until a statistic has filled the grid.
        Call VisableReprort(False)
        Loader = True
    End Sub

    Private Sub lorlaVia_ThongKeDangKy_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub
    ''' <summary>
    ''' Hides or shows all five report buttons together. Each statistic hides them all first, then
    ''' EnableReprort shows one.
    ''' </summary>
    Private Sub VisableReprort(ByVal status As Boolean)
        cmddsLopHanhChinh.Visible = status
        cmddsHocPhan.Visible = status
        cmddsChuaDangKy.Visible = status
        cmddsDaDangKy.Visible = status
        cmddsDaDangKyBLTH.Visible = status
    End Sub
    ''' <summary>
    ''' Shows only the button whose code matches flag and never hides any, so it relies on
    ''' VisableReprort(False) having run first. A flag outside 0 to 4 shows nothing.
    ''' </summary>
    Private Sub EnableReprort(ByVal flag As Integer)
        If flag = 0 Then
            cmddsLopHanhChinh.Visible = True
        End If
        If flag = 1 Then
            cmddsHocPhan.Visible = True
        End If
        If flag = 2 Then
            cmddsChuaDangKy.Visible = True
        End If
        If flag = 3 Then
            cmddsDaDangKy.Visible = True
        End If
        If flag = 4 Then
            cmddsDaDangKyBLTH.Visible = True
        End If
    End Sub
    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        Try
            ' Every filter value is reset before reading the tree. A selection that has no
            ' ID_lop_list leaves all filters at 0 instead of keeping the values from an earlier
            ' node.
            If Loader = True Then
                mID_he = 0
                mID_khoa = 0
                mKhoa_hoc = 0
                mID_chuyen_nganh = 0
                mID_lops = "0"
                If Not trvLop.ID_lop_list Is Nothing Then
                    mID_he = trvLop.ID_he
                    mID_khoa = trvLop.ID_khoa
                    mKhoa_hoc = trvLop.Khoa_hoc
                    mID_chuyen_nganh = trvLop.ID_chuyen_nganh
                    mID_lops = trvLop.ID_lop_list
                End If

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub mnuDangky_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDangky.Click
        Try

            ' Both the term and the year must have text. The term text is trimmed before the check
            ' and before it is passed to the query.
            If Me.cmbHoc_ky.Text.Trim <> "" And Me.cmbNam_hoc.Text <> "" Then
                Call VisableReprort(False)
                Dim objReportsBus As New ThongkeDangky_Bussines
                Dim grdData As DataTable
                Dim Ky_dang_ky As Integer
                ' Ky_dang_ky stays 0 when no numeric period is chosen. For a numeric value such as
                ' "3", the implicit conversion stores 3.
                If IsNumeric(Me.luDot.EditValue) Then Ky_dang_ky = luDot.EditValue
                grdData = objReportsBus.ThongkeSinhvienDangkyTheoLop(Me.cmbHoc_ky.Text.Trim, Me.cmbNam_hoc.Text, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, mID_lops, Ky_dang_ky)
                grcDanhSach.DataSource = grdData
                FormatFlexgridDangkyTheoLop()
                mflg = 0
                Call EnableReprort(mflg)
            Else
                Thongbao("Bạn phải chọn học kỳ và năm học để thống kê", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Me.cmbHoc_ky.Focus()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub mnuDangkyHocphan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDangkyHocphan.Click
        Try
            ' Unlike the other statistics, this one refuses to run until a tree selection has set
            ' mID_he. Its query also takes no class list.
            If mID_he = 0 Then
                Thongbao("Bạn phải chọn hệ!", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If Me.cmbHoc_ky.Text.Trim <> "" And Me.cmbNam_hoc.Text <> "" Then
                Call VisableReprort(False)
                Dim objReportsBus As New ThongkeDangky_Bussines
                Dim grdData As DataTable
                Dim Ky_dang_ky As Integer = 0
                If IsNumeric(Me.luDot.EditValue) Then Ky_dang_ky = luDot.EditValue
                grdData = objReportsBus.ThongkeSinhvienDangkyTheoHocPhan(Me.cmbHoc_ky.Text.Trim, Me.cmbNam_hoc.Text, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, Ky_dang_ky)
                grcDanhSach.DataSource = grdData
                FormatFlexgridDangkyTheoHocPhan()
                mflg = 1
                Call EnableReprort(mflg)
            Else
                Thongbao("Bạn phải chọn học kỳ và năm học để thống kê", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Me.cmbHoc_ky.Focus()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub mnuSinhvienChuaDangky_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSinhvienChuaDangky.Click
        Try

            If Me.cmbHoc_ky.Text.Trim <> "" And Me.cmbNam_hoc.Text <> "" Then
                Call VisableReprort(False)
                Dim objReportsBus As New ThongkeDangky_Bussines
                Dim grdData As DataTable
                Dim Ky_dang_ky As Integer = 0
                If IsNumeric(Me.luDot.EditValue) Then Ky_dang_ky = luDot.EditValue
                ' Returns one row per student, hence the student-level column layout below.
                grdData = objReportsBus.ThongkeSinhvienChuaDangky(Me.cmbHoc_ky.Text.Trim, Me.cmbNam_hoc.Text, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, mID_lops, Ky_dang_ky)
                grcDanhSach.DataSource = grdData
                FormatFlexgridSinhvienChuaDangky()
                mflg = 2
                Call EnableReprort(mflg)
            Else
                Thongbao("Bạn phải chọn học kỳ và năm học để thống kê", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Me.cmbHoc_ky.Focus()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub FormatFlexgridDangkyTheoLop()
        ' All statistics share one grid view, so the old columns are cleared first. Without this,
        ' the columns from an earlier layout would pile up next to the new ones.
        grvDanhSach.Columns.Clear()
        Dim Ten_he As GridColumn = CreateGridColumn("Tên hệ", "Ten_he", grvDanhSach, DevExpress.Utils.HorzAlignment.Near, False, True, False)
        Dim Ten_Khoa As GridColumn = CreateGridColumn("Tên khoa", "Ten_khoa", grvDanhSach, DevExpress.Utils.HorzAlignment.Near, False, True, False)
        Dim Khoa_hoc As GridColumn = CreateGridColumn("Khóa học", "Khoa_hoc", grvDanhSach, DevExpress.Utils.HorzAlignment.Near, False, True, False)
        Dim Chuyen_nganh As GridColumn = CreateGridColumn("Chuyên ngành", "Chuyen_nganh", grvDanhSach, DevExpress.Utils.HorzAlignment.Near, False, True, False)
        Dim Ten_lop As GridColumn = CreateGridColumn("Tên lớp", "Ten_lop", grvDanhSach, DevExpress.Utils.HorzAlignment.Near, False, True, False)
        Dim Ten_mon As GridColumn = CreateGridColumn("Tên học phần", "Ten_mon", grvDanhSach, DevExpress.Utils.HorzAlignment.Near, False, True, False)
        Dim Tong_so_sv As GridColumn = CreateGridColumn("Tổng số sinh viên", "Tong_so_sv", grvDanhSach, DevExpress.Utils.HorzAlignment.Center, False, True, False)
        Dim Tong_so_sv_dk As GridColumn = CreateGridColumn("Tổng số sinh viên đã đăng ký", "Tong_so_sv_dk", grvDanhSach, DevExpress.Utils.HorzAlignment.Center, False, True, False)
        Dim So_sv_chua_dk As GridColumn = CreateGridColumn("Tổng số sinh viên chưa đăng ký", "So_sv_chua_dk", grvDanhSach, DevExpress.Utils.HorzAlignment.Center, False, True, False)
        grvDanhSach.BestFitColumns()
    End Sub
    Private Sub FormatFlexgridDangkyTheoHocPhan()
        grvDanhSach.Columns.Clear()
        Dim Ky_hieu As GridColumn = CreateGridColumn("Ký hiệu", "ky_hieu", grvDanhSach, DevExpress.Utils.HorzAlignment.Near, False, True, False)
        Dim Ten_mon As GridColumn = CreateGridColumn("Tên học phần", "ten_mon", grvDanhSach, DevExpress.Utils.HorzAlignment.Near, False, True, False)
        ' This is the only column here created with creatSum True, so it gets a sum in group
        ' footers and in the total footer.
        Dim so_tin_chi As GridColumn = CreateGridColumn("Số tín chỉ", "So_tin_chi", grvDanhSach, DevExpress.Utils.HorzAlignment.Center, True, True, False)

        Dim So_sv_duoc_dk_max As GridColumn = CreateGridColumn("Tổng số sinh viên tối đa được đăng ký", "So_sv_duoc_dk_max", grvDanhSach, DevExpress.Utils.HorzAlignment.Center, False, True, False)
        Dim So_sv_da_dk As GridColumn = CreateGridColumn("Tổng số sinh viên đã đăng ký", "So_sv_da_dk", grvDanhSach, DevExpress.Utils.HorzAlignment.Center, False, True, False)

        grvDanhSach.BestFitColumns()
    End Sub
    Private Sub FormatFlexgridSinhvienChuaDangky()
        grvDanhSach.Columns.Clear()
        ' STT, like every field name given here, must match a column in the returned DataTable, or
        ' the grid column stays empty.
        Dim STT As GridColumn = CreateGridColumn("TT", "STT", grvDanhSach, DevExpress.Utils.HorzAlignment.Center, False, True, False)
        Dim Ma_sv As GridColumn = CreateGridColumn("Mã sinh viên", "Ma_sv", grvDanhSach, DevExpress.Utils.HorzAlignment.Near, False, True, False)
        Dim Ho_ten As GridColumn = CreateGridColumn("Họ và tên", "Ho_ten", grvDanhSach, DevExpress.Utils.HorzAlignment.Near, False, True, False)
        Dim Ngay_sinh As GridColumn = CreateGridColumn("Ngày sinh", "Ngay_sinh", grvDanhSach, DevExpress.Utils.HorzAlignment.Center, False, True, False)
        Dim Ten_lop As GridColumn = CreateGridColumn("Tên lớp", "Ten_lop", grvDanhSach, DevExpress.Utils.HorzAlignment.Near, False, True, False)
        Dim Ten_khoa As GridColumn = CreateGridColumn("Tên khoa", "Ten_khoa", grvDanhSach, DevExpress.Utils.HorzAlignment.Near, False, True, False)

        grvDanhSach.BestFitColumns()
    End Sub
    ''' <summary>
    ''' Used by both the registered statistic and its BLTH variant.
    ''' </summary>
    Private Sub FormatFlexgridSinhvienDaDangky()
        grvDanhSach.Columns.Clear()
        Dim STT As GridColumn = CreateGridColumn("TT", "STT", grvDanhSach, DevExpress.Utils.HorzAlignment.Center, False, True, False)
        Dim Ma_sv As GridColumn = CreateGridColumn("Mã sinh viên", "Ma_sv", grvDanhSach, DevExpress.Utils.HorzAlignment.Near, False, True, False)
        Dim Ho_ten As GridColumn = CreateGridColumn("Họ và tên", "Ho_ten", grvDanhSach, DevExpress.Utils.HorzAlignment.Near, False, True, False)
        Dim Ngay_sinh As GridColumn = CreateGridColumn("Ngày sinh", "Ngay_sinh", grvDanhSach, DevExpress.Utils.HorzAlignment.Center, False, True, False)
        Dim Ten_lop As GridColumn = CreateGridColumn("Tên lớp", "Ten_lop", grvDanhSach, DevExpress.Utils.HorzAlignment.Near, False, True, False)
        Dim Ten_khoa As GridColumn = CreateGridColumn("Tên khoa", "Ten_khoa", grvDanhSach, DevExpress.Utils.HorzAlignment.Near, False, True, False)
        Dim So_tin_chi As GridColumn = CreateGridColumn("Số tín chỉ", "So_tin_chi", grvDanhSach, DevExpress.Utils.HorzAlignment.Center, True, True, False)
        ' The two credit breakdown columns are added only when the bound table has them, so one
        ' layout works for both data sources that use it.
        If CType(grcDanhSach.DataSource, DataTable).Columns.Contains("So_tin_chi_hoc_di") Then Dim So_tin_chi_hoc_di As GridColumn = CreateGridColumn("Số tín chỉ học đi", "So_tin_chi_hoc_di", grvDanhSach, DevExpress.Utils.HorzAlignment.Center, True, True, False)
        If CType(grcDanhSach.DataSource, DataTable).Columns.Contains("So_tin_chi_hoc_lai") Then Dim So_tin_chi_hoc_lai As GridColumn = CreateGridColumn("Số tín chỉ học lại", "So_tin_chi_hoc_lai", grvDanhSach, DevExpress.Utils.HorzAlignment.Center, True, True, False)

        grvDanhSach.BestFitColumns()
    End Sub
    ''' <summary>
    ''' Builds a column with centred, wrapping header text and cell text aligned by hAligment, adds
    ''' it to grdView, and returns it. Callers pass Visible True and isRead False, so every column
    ''' they create is visible and editable.
    ''' </summary>
    Private Function CreateGridColumn(ByVal Caption As String, ByVal FieldName As String, ByVal grdView As GridView, _
                            Optional ByVal hAligment As DevExpress.Utils.HorzAlignment = DevExpress.Utils.HorzAlignment.Center, Optional ByVal creatSum As Boolean = True _
                           , Optional ByVal Visible As Boolean = True, Optional ByVal isRead As Boolean = False) As GridColumn
        Dim grdColumn As GridColumn = New GridColumn()
        grdColumn.Caption = Caption
        grdColumn.FieldName = FieldName
        grdColumn.AppearanceHeader.Options.UseTextOptions = True
        grdColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        grdColumn.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        grdColumn.AppearanceCell.Options.UseTextOptions = True
        grdColumn.AppearanceCell.TextOptions.HAlignment = hAligment
        grdColumn.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        grdColumn.Visible = Visible
        grdColumn.OptionsColumn.ReadOnly = isRead
        ' AllowEdit is always the inverse of isRead. For example, isRead False gives ReadOnly
        ' False and AllowEdit True.
        grdColumn.OptionsColumn.AllowEdit = IIf(isRead = True, False, True)
        If creatSum = True Then
            ' With creatSum True, a Sum item keyed by FieldName goes into the view's group
            ' summaries, placed under this column in each group footer.
            Dim sumI As New DevExpress.XtraGrid.GridGroupSummaryItem()
            sumI.FieldName = FieldName
            sumI.Tag = FieldName
            sumI.SummaryType = DevExpress.Data.SummaryItemType.Sum
            sumI.ShowInGroupColumnFooter = grdColumn
            grdView.GroupSummary.Add(sumI)
            ' A second Sum is added to the column's own total summary, separate from the group
            ' summary above.
            Dim key2 = grdColumn.Summary.Add()
            key2.SummaryType = DevExpress.Data.SummaryItemType.Sum
        End If
        grdView.Columns.Add(grdColumn)
        Return grdColumn
    End Function

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        ' The cursor is reset after the Try block. Errors are caught inside it, so the default
        ' cursor comes back even when the export fails.
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not grcDanhSach.DataSource Is Nothing Then
                ExportGirdControlToFile(grcDanhSach)
            Else
                Thongbao("Bạn phải thống kê số liệu trước khi xuất ra Excel", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub mnuSinhvienDangKy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSinhvienDangKy.Click
        Try

            If Me.cmbHoc_ky.Text.Trim <> "" And Me.cmbNam_hoc.Text <> "" Then
                Call VisableReprort(False)

                Dim objReportsBus As New ThongkeDangky_Bussines
                Dim grdData As DataTable
                Dim Ky_dang_ky As Integer = 0
                If IsNumeric(Me.luDot.EditValue) Then Ky_dang_ky = luDot.EditValue
                grdData = objReportsBus.ThongkeSinhvienDaDangky(Me.cmbHoc_ky.Text.Trim, Me.cmbNam_hoc.Text, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, mID_lops, Ky_dang_ky, Me.txtSo_hoc_trinh.Text)
                grcDanhSach.DataSource = grdData
                FormatFlexgridSinhvienDaDangky()
                mflg = 3
                Call EnableReprort(mflg)
            Else
                Thongbao("Bạn phải chọn học kỳ và năm học để thống kê", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Me.cmbHoc_ky.Focus()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdDSChuaDangKy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddsChuaDangKy.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim dtTemp As DataTable = CType(grcDanhSach.DataSource, DataTable)
            ' When no statistic has been run, DataSource is Nothing and this access throws. The
            ' exception is caught and shown, and no report opens.
            If dtTemp.Rows.Count > 0 Then
                ' The report gets a copy, so the heading columns added next do not show up in the
                ' grid's bound table.
                Dim dtReport As DataTable = dtTemp.Copy
                dtReport.Columns.Add("Tieu_de_ten_bo")
                dtReport.Columns.Add("Tieu_de_Ten_truong")
                dtReport.Columns.Add("Tieu_de1")
                dtReport.Columns.Add("Tieu_de2")

                ' The header object is built with the current user's unit and ID. Only its first
                ' entry, index 0, supplies the ministry and school headings.
                Dim objTieuDe As New BaoCaoTieuDe_Bussines(gobjUser.ID_dv, gobjUser.UserID)
                Dim Tieu_de2 As String = ""
                ' A class-level title is used in upper case when the tree provides one. Otherwise
                ' the tree's general title is used as it is.
                If trvLop.Tieu_de_Lop <> "" Then Tieu_de2 = trvLop.Tieu_de_Lop.ToUpper Else Tieu_de2 = trvLop.Tieu_de

                ' Each row gets the same four heading values, because the report reads its
                ' headings from the data rows and not from separate parameters.
                For i As Integer = 0 To dtReport.Rows.Count - 1
                    dtReport.Rows.Item(i).Item("Tieu_de_ten_bo") = objTieuDe.BaoCaoTieuDe(0).Tieu_de_ten_bo
                    dtReport.Rows.Item(i).Item("Tieu_de_Ten_truong") = objTieuDe.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    dtReport.Rows.Item(i).Item("Tieu_de1") = "Học kỳ " & cmbHoc_ky.Text.Trim & " Năm học " & cmbNam_hoc.Text.Trim
                    dtReport.Rows.Item(i).Item("Tieu_de2") = Tieu_de2
                Next
                Dim frm As New frmReportView()
                frm.ShowDialog("DSSV ChuaDangKy", dtReport, "", "", "", Nothing, "", Nothing, "", Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub cmddsDaDangKy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddsDaDangKy.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim dtTemp As DataTable = CType(grcDanhSach.DataSource, DataTable)
            If dtTemp.Rows.Count > 0 Then
                ' The term and year text are put into the title without trimming, unlike the
                ' class-list report above.
                Dim tieudeBaocao As String = "DANH SÁCH SINH VIÊN ĐĂNG KÝ TÍN CHỈ HỌC KỲ " & cmbHoc_ky.Text & ", NĂM HỌC " & cmbNam_hoc.Text
                ' Day, month and year come from Date.Now with no zero padding, so a single-digit
                ' day or month prints as one digit.
                Dim tieu_de_lop As String = trvLop.Tieu_de & " - Tính đến ngày " & Date.Now.Day.ToString & " tháng " & Date.Now.Month.ToString & " năm " & Date.Now.Year.ToString
                Dim dtReport As DataTable = dtTemp.Copy
                Dim dvTemp As DataView = dtTemp.DefaultView
                ' Rows are grouped by hệ, khoa, khóa and lớp before printing. ToTable then turns
                ' the sorted view into a new table whose view is passed to the report.
                dvTemp.Sort = "Ten_he,Ten_khoa,Khoa_hoc,Ten_lop"
                Dim frm As New TorvoLor.lorlaVia_ReportView(gobjUser, "rptPLAN_ThongKeSinhVienDangKyTinChi", dvTemp.ToTable.DefaultView, tieudeBaocao, tieu_de_lop, "", "", "", "", "")
                frm.ShowDialog()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Delete is passed to HandleCombo_Delkey with the whole form.
    ''' </summary>
    Private Sub lorlaVia___KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub txtSo_hoc_trinh_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSo_hoc_trinh.TextChanged

    End Sub

    Private Sub cmdThongKeDanhSach_BLTH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThongKeDanhSach_BLTH.Click
        Try
            ' Runs the same way as mnuSinhvienDangKy_Click but calls the _BLTH query, and it
            ' reuses that statistic's grid layout.
            If Me.cmbHoc_ky.Text.Trim <> "" And Me.cmbNam_hoc.Text <> "" Then
                Call VisableReprort(False)
                Dim objReportsBus As New ThongkeDangky_Bussines
                Dim grdData As DataTable
                Dim Ky_dang_ky As Integer = 0
                If IsNumeric(Me.luDot.EditValue) Then Ky_dang_ky = luDot.EditValue
                ' txtSo_hoc_trinh is passed as raw text, with no numeric check on this side.
                grdData = objReportsBus.ThongkeSinhvienDaDangky_BLTH(Me.cmbHoc_ky.Text.Trim, Me.cmbNam_hoc.Text, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, mID_lops, Ky_dang_ky, Me.txtSo_hoc_trinh.Text)
                grcDanhSach.DataSource = grdData
                FormatFlexgridSinhvienDaDangky()
                mflg = 4
                Call EnableReprort(mflg)
            Else
                Thongbao("Bạn phải chọn học kỳ và năm học để thống kê", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Me.cmbHoc_ky.Focus()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Produces the same report as cmddsDaDangKy_Click, on the same report template and with the
    ''' same sorting, and changes only the title text.
    ''' </summary>
    Private Sub cmddsDaDangKyBLTH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddsDaDangKyBLTH.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim dtTemp As DataTable = CType(grcDanhSach.DataSource, DataTable)
            If dtTemp.Rows.Count > 0 Then
                Dim tieudeBaocao As String = "DANH SÁCH SINH VIÊN ĐĂNG KÝ TÍN CHỈ (BẢO LƯU-THÔI HỌC)HỌC KỲ " & cmbHoc_ky.Text & ", NĂM HỌC " & cmbNam_hoc.Text
                Dim tieu_de_lop As String = trvLop.Tieu_de & " - Tính đến ngày " & Date.Now.Day.ToString & " tháng " & Date.Now.Month.ToString & " năm " & Date.Now.Year.ToString
                Dim dtReport As DataTable = dtTemp.Copy
                Dim dvTemp As DataView = dtTemp.DefaultView
                dvTemp.Sort = "Ten_he,Ten_khoa,Khoa_hoc,Ten_lop"
                Dim frm As New TorvoLor.lorlaVia_ReportView(gobjUser, "rptPLAN_ThongKeSinhVienDangKyTinChi", dvTemp.ToTable.DefaultView, tieudeBaocao, tieu_de_lop, "", "", "", "", "")
                frm.ShowDialog()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' One handler serves both combos, so changing either the term or the year reloads the period
    ''' list.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        If Loader = True And cmbHoc_ky.Text <> "" And Me.cmbNam_hoc.Text <> "" Then
            ' The period list is rebuilt only when both the term and the year have text, and only
            ' after Load has finished.
            FillLuKyDangKy(luDot, cmbHoc_ky.Text, cmbNam_hoc.Text)
            ' The selected term and year values, not their display text, are also stored in the
            ' shared getGlobalHocKy and getGlobalNamHoc.
            getGlobalHocKy = cmbHoc_ky.SelectedValue
            getGlobalNamHoc = cmbNam_hoc.SelectedValue
        End If
    End Sub
End Class
