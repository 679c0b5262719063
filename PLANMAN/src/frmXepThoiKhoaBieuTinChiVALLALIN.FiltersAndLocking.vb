' Handles the timetable form's printing and exporting, its cascading filter combos, the per-period
' lock toggle, the week-progress report, the weekly timetable, the import dialog and the bulk
' enrollment of students into credit classes. The filter handlers share the fields mID_he,
' mID_khoa, mKhoa_hoc, mID_chuyen_nganh and mID_lops, with mLoader acting as a re-entrancy guard.
' Each filter handler refills every combo below its own level, resets the matching fields and then
' calls ReloadSource once. Reports and the lock toggle work on the registration period in
' mKy_dang_ky, and the lock menu's caption follows the lock_ds_lop flag stored for that period.
Imports System.Data.SqlClient
Imports DevExpress.XtraSplashScreen
Partial Public Class frmXepThoiKhoaBieuTinChiVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the whole-school timetable for the current registration period only, with the
    ''' semester and year from the combos as the title; any error is shown as a message.
    ''' </summary>
    Private Sub printToanTruong_Click(sender As Object, e As EventArgs) Handles printToanTruong.Click
        Try
            Dim bll As New ESS.Bussines.ThoiKhoaBieu_OISP
            Dim dt = bll.LoadThoiKhoaBieu_ToanTruong(mKy_dang_ky)



            AddTieuDe(dt, "")
            AddTieuDe(dt, "Tieu_de1", "THỜI KHÓA BIỂU TOÀN TRƯỜNG HỌC KỲ " & cmbHocKy.Text & " NĂM HỌC " & cmbNamHoc.Text)
            AddTieuDe(dt, "Tieu_de3", "")
            ' When a he is chosen, rows are narrowed by its ID and the second title shows the he
            ' name plus the batch text; otherwise the title holds only the batch text.
            If cmbHe.Text <> "" Then
                dt = mdlCommon.SelectToTable(dt, "ID_he = " & cmbHe.SelectedValue)
                AddTieuDe(dt, "Tieu_de2", String.Format("Hệ: {0} {1}", cmbHe.Text, luDot.Text))
            Else
                AddTieuDe(dt, "Tieu_de2", luDot.Text)
            End If


            Dim rpt As New rptThoiKhoaBieuKT(dt)
            PrintXtraReport(rpt)


        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Unlike printToanTruong, this loads by semester number and school year across all periods and
    ''' opens the result as an Excel file. CInt fails on a non-numeric semester text, and that error
    ''' is caught by the inner handler.
    ''' </summary>
    Private Sub btnPrintAllKy_Click(sender As Object, e As EventArgs) Handles btnPrintAllKy.Click
        Try

            ' The outer Try exists only so that Finally closes the wait form on every path,
            ' including errors.
            Try
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

                Dim bll As New ESS.Bussines.ThoiKhoaBieu_OISP
                Dim dt = bll.LoadThoiKhoaBieu_ToanTruong(CInt(Me.cmbHocKy.Text), Me.cmbNamHoc.Text)
                AddTieuDe(dt, "")
                AddTieuDe(dt, "Tieu_de1", "THỜI KHÓA BIỂU TOÀN TRƯỜNG HỌC KỲ " & cmbHocKy.Text & " NĂM HỌC " & cmbNamHoc.Text)
                If cmbHe.Text <> "" Then
                    dt = mdlCommon.SelectToTable(dt, "ID_he = " & cmbHe.SelectedValue)
                    AddTieuDe(dt, "Tieu_de2", String.Format("Hệ: {0} {1}", cmbHe.Text, luDot.Text))
                Else
                    AddTieuDe(dt, "Tieu_de2", luDot.Text)
                End If


                Dim rpt As New rptThoiKhoaBieuHP(dt)
                Dim tmp_link As String = ""
                ' Tries temp0.xls through temp20.xls in turn; if exporting or opening one fails,
                ' for example because a copy is still open, the error is swallowed and the next
                ' name is tried. If all 21 fail, nothing opens and no message appears.
                For i = 0 To 20
                    tmp_link = Application.StartupPath & "\temp" & i.ToString & ".xls"
                    Try
                        rpt.ExportToXls(tmp_link)
                        Process.Start(tmp_link)
                        Exit For
                    Catch ex As Exception
                    End Try
                Next
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try


        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing mLoader stops the SelectedIndexChanged handlers of the combos refilled below from
    ''' running their own cascades. Khoa, khoa hoc, major and classes are reset to 0 or "-1", and
    ''' the source is reloaded once after the guard is restored.
    ''' </summary>
    Private Sub cmbHe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHe.SelectedIndexChanged
        Try
            If mLoader Then
                mLoader = False
                ' A non-numeric SelectedValue, such as when nothing is selected, maps to 0.
                mID_he = IIf(IsNumeric(cmbHe.SelectedValue), cmbHe.SelectedValue, 0)
                FillKhoa(Me.cmbKhoa, mID_he, 0)
                mID_khoa = 0
                mdlCommon.FillKhoahoc(cmbKhoaHoc, mID_he, 0)
                mKhoa_hoc = 0
                mdlCommon.FillChuyenNganh(cmbChuyenNganh, mID_he, 0, 0)
                mID_chuyen_nganh = 0
                FillTokenEditLopTKB(cmbLop, mID_he, 0, 0, 0, 0, 0, "")
                mID_lops = "-1"
                mLoader = True
                ReloadSource()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Besides cascading like cmbHe, this rebinds cmbBoMon to the departments of the chosen khoa,
    ''' showing Bo_mon and using ID_bm as the value. The he selection is kept.
    ''' </summary>
    Private Sub cmbKhoa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKhoa.SelectedIndexChanged
        Try
            If mLoader Then
                mLoader = False
                mID_khoa = IIf(IsNumeric(cmbKhoa.SelectedValue), cmbKhoa.SelectedValue, 0)
                Dim dtBoMon As DataTable = ESSConnect.Connect.SelectTable("Select ID_bm,Bo_mon FROM dmBoMon WHERE ID_khoa=" & mID_khoa)
                cmbBoMon.Properties.DataSource = dtBoMon
                cmbBoMon.Properties.DisplayMember = "Bo_mon"
                cmbBoMon.Properties.ValueMember = "ID_bm"
                mdlCommon.FillKhoahoc(cmbKhoaHoc, mID_he, mID_khoa)
                mKhoa_hoc = 0
                mdlCommon.FillChuyenNganh(cmbChuyenNganh, mID_he, mID_khoa, 0)
                mID_chuyen_nganh = 0
                FillTokenEditLopTKB(cmbLop, mID_he, mID_khoa, 0, 0, 0, 0, "")
                mID_lops = "-1"
                mLoader = True
                ReloadSource()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' A major change keeps he and khoa and refills khoa hoc and the class list, which is filtered
    ''' by the new major.
    ''' </summary>
    Private Sub cmbChuyenNganh_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbChuyenNganh.SelectedIndexChanged
        Try
            If mLoader Then
                mLoader = False
                mID_chuyen_nganh = IIf(IsNumeric(cmbChuyenNganh.SelectedValue), cmbChuyenNganh.SelectedValue, 0)
                mdlCommon.FillKhoahoc(cmbKhoaHoc, mID_he, mID_khoa)
                mKhoa_hoc = 0
                FillTokenEditLopTKB(cmbLop, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, 0, 0, "")
                mID_lops = "-1"
                mLoader = True
                ReloadSource()

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The lowest combo in the cascade, so only the class list is refilled before the reload.
    ''' </summary>
    Private Sub cmbKhoaHoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKhoaHoc.SelectedIndexChanged
        Try
            If mLoader Then
                mLoader = False
                mKhoa_hoc = IIf(IsNumeric(cmbKhoaHoc.SelectedValue), cmbKhoaHoc.SelectedValue, 0)
                FillTokenEditLopTKB(cmbLop, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, 0, 0, "")
                mID_lops = "-1"
                mLoader = True
                ReloadSource()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the token editor's value as the selected class list and reloads. Errors here are
    ''' ignored silently.
    ''' </summary>
    Private Sub cmbLop_EditValueChanged(sender As Object, e As EventArgs) Handles cmbLop.EditValueChanged
        Try
            mID_lops = CType(sender, DevExpress.XtraEditors.BaseEdit).EditValue
            ReloadSource()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub frmXepThoiKhoaBieuTinChi_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' Pressing Delete passes the whole form to HandleCombo_Delkey.
            If e.KeyCode = Keys.Delete Then
                HandleCombo_Delkey(Me)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ckHienThiTatCa_CheckedChanged(sender As Object, e As EventArgs) Handles ckHienThiTatCa.CheckedChanged
        Try
            LoadData()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Merging uses the current period, the week range and the selected week number. Success is
    ''' reported only when ChuanHoaMonTinChi returns without throwing.
    ''' </summary>
    Private Sub mnChuanHoaBuoiHoc_Click(sender As Object, e As EventArgs) Handles mnChuanHoaBuoiHoc.Click
        Try
            ' Sessions from week x to y and from y to z are merged into one session from x to z;
            ' errors here are shown as a message.
            If DialogResult.Yes = MessageBox.Show("Hệ thống sẽ xử lý những buổi học từ tuần x-> y với buổi học từ tuần y->z thành 1 buổi học từ x->z", "Bạn có muốn tiếp tục?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                Dim b As New ESS.Bussines.ThoiKhoaBieu_OISP(mKy_dang_ky, mTu_tuan, mDen_tuan, GetTuanThu(CInt(cmbTuanThu.SelectedValue)), True)
                b.ChuanHoaMonTinChi()
                Thongbao("Chuẩn hóa thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the lock menu caption for the given period to "Khóa lịch", or to "Mở khóa" when the
    ''' flag reads true. A period with no row is treated as unlocked.
    ''' </summary>
    Private Sub CheckLock(ByVal tKy_dang_ky As Integer)
        Dim strSQL As String
        strSQL = "Select lock_ds_lop " _
                & "from plan_hockydangky_tc " _
                & "WHERE Ky_dang_ky =" & tKy_dang_ky

        Dim dtTmp As DataTable = ESSConnect.Connect.SelectTable(strSQL)
        mnKhoa.Text = "Khóa lịch"
        If dtTmp.Rows.Count > 0 Then
            ' The value is compared as lower-case text, so a boolean column whose ToString gives
            ' "True" still matches.
            If dtTmp.Rows(0)("lock_ds_lop").ToString.ToLower = "true" Then
                mnKhoa.Text = "Mở khóa"
            End If

        End If
    End Sub
    ''' <summary>
    ''' Runs the same query as CheckLock, but for mKy_dang_ky, and returns the flag. A missing row
    ''' gives False.
    ''' </summary>
    Private Function GetLock() As Boolean
        Dim result As Boolean = False
        Dim strSQL As String
        strSQL = "Select lock_ds_lop " _
                & "from plan_hockydangky_tc " _
                & "WHERE Ky_dang_ky =" & mKy_dang_ky

        Dim dtTmp As DataTable = ESSConnect.Connect.SelectTable(strSQL)
        If dtTmp.Rows.Count > 0 Then
            If dtTmp.Rows(0)("lock_ds_lop").ToString.ToLower = "true" Then
                result = True
            End If

        End If
        Return result
    End Function
    ''' <summary>
    ''' Reads the current flag, inverts it and writes it back as the text 'True' or 'False'. If the
    ''' period has no row, the UPDATE changes nothing. The form is then reloaded through
    ''' btnReload_Click.
    ''' </summary>
    Private Sub mnKhoa_Click(sender As Object, e As EventArgs) Handles mnKhoa.Click
        Try
            Dim mLock As Boolean
            mLock = GetLock()
            mLock = Not mLock
            Dim strSQL As String
            strSQL = "Update plan_hockydangky_tc " _
                    & "SET lock_ds_lop ='" & mLock.ToString & "' WHERE Ky_dang_ky = " & mKy_dang_ky
            ESSConnect.Connect.Execute(strSQL)
            btnReload_Click(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnInTienDo_Click(sender As Object, e As EventArgs) Handles btnInTienDo.Click
        Try
            Dim dttmp = New DataTable

            ' A period value of 0 means no credit batch is selected, so the report is not built.
            If mKy_dang_ky = 0 Then
                Thongbao("Vui lòng chọn đợt học tín chỉ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' para(2) declares three elements, indices 0 to 2.
            Dim para(2) As SqlParameter
            para(0) = New SqlParameter("@Hoc_ky", cmbHocKy.Text)
            para(1) = New SqlParameter("@Nam_hoc", cmbNamHoc.Text)
            para(2) = New SqlParameter("@Ky_dang_ky", mKy_dang_ky)

            dttmp = ESSConnect.Connect.SelectTableSP("PLan_KeHoachTuan_loadByHocKyNamHoc", para)

            Dim b As New ESS.Bussines.ThoiKhoaBieu_OISP
            Dim dt = b.LoadThoiKhoaBieu_ToanTruong_ChiTiet(mKy_dang_ky)
            ' Adds one column per planned week, named T_ followed by the week number, for example
            ' T_7.
            For i = 0 To dttmp.Rows.Count - 1
                dt.Columns.Add("T_" & dttmp.Rows(i)("Tuan_thu").ToString)
            Next

            ' Marks "H" in every week column from Tu_tuan to Den_tuan inclusive, skipping weeks
            ' that have no column. For example, 3 to 5 fills T_3, T_4 and T_5. Non-numeric bounds
            ' become 0, so only a T_0 column, if present, would be marked.
            For r = 0 To dt.Rows.Count - 1
                Dim Tu_tuan As Integer = IIf(IsNumeric(dt.Rows(r)("Tu_tuan")), dt.Rows(r)("Tu_tuan"), 0)
                Dim Den_tuan As Integer = IIf(IsNumeric(dt.Rows(r)("Den_tuan")), dt.Rows(r)("Den_tuan"), 0)

                For i = Tu_tuan To Den_tuan
                    If dt.Columns.Contains("T_" & i) Then
                        dt.Rows(r).Item("T_" & i) = "H"
                    End If
                Next

            Next

            Dim rpt As New rptThoiKhoaBieu_KhaoThi(dt, dttmp)
            ExportToExcel(rpt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)


        End Try
    End Sub

    ''' <summary>
    ''' GetTuanThu turns the selected week entry into a week number. Any value of 0 or below shows a
    ''' message instead of the report.
    ''' </summary>
    Private Sub btnTKBTuan_Click(sender As Object, e As EventArgs) Handles btnTKBTuan.Click
        Try
            mTuan_thu = GetTuanThu(CInt(cmbTuanThu.SelectedValue))
            If mTuan_thu > 0 Then

                Dim dt = bllTKB.LoadThoiKhoaBieu_Tuan(mTuan_thu, mKy_dang_ky)

                Dim rpt As New rptThoiKhoaBieuTuan(dt, "THỜI KHÓA BIỂU HỌC KỲ " & cmbHocKy.Text & " NĂM HỌC " & cmbNamHoc.Text, luDot.Text, cmbTuanThu.Text)
                PrintXtraReport(rpt)
            Else
                MessageBox.Show("Vui lòng chọn 1 bộ môn.")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmbImport_TKB_Click(sender As Object, e As EventArgs) Handles cmbImport_TKB.Click
        Try
            Dim frm As New frmImportTKB
            ' The import form opens modally, and this form is not reloaded afterwards.
            frm.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Enrolls students into theory credit classes for one or more registration periods, using the
    ''' administrative classes linked to each class.
    ''' </summary>
    Private Sub btnDangKyTuDong_Click(sender As Object, e As EventArgs) Handles btnDangKyTuDong.Click

        Try
            ' Splits the input on commas and keeps only integer parts, so "12, x,15" becomes
            ' "12,15". Cancelling or entering no valid ID leaves an empty list, the query then
            ' fails, and the outer handler shows the error.
            Dim str = InputBox("Nhập ID kỳ đăng ký", "Nhập", "")
            Dim ids As New List(Of String)
            For Each part As String In str.Split(","c)
                Dim id As Integer
                If Integer.TryParse(part.Trim, id) Then ids.Add(id.ToString)
            Next
            str = String.Join(",", ids)
            ' Only classes with isThuc_hanh = 0 whose subject belongs to one of the entered
            ' periods are selected.
            Dim resultErr = ESSConnect.Connect.SelectTable("SELECT ID_lop_tc,ID_Lops FROM PLAN_LOPTINCHI_TC WHERE isThuc_hanh = 0 AND ID_mon_tc in (SELECT ID_mon_tc FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky in(" & str & "))")
            ' Clone copies only the schema, so this table collects just the rows whose insert
            ' failed.
            Dim resultErrBakup = resultErr.Clone
            For r = 0 To resultErr.Rows.Count - 1
                If resultErr.Rows(r)("ID_lops").ToString <> "" Then
                    ' Inserts every student of the linked administrative classes who has
                    ' Trang_thai 0, marked Duyet = 1. ID_lops is placed into the IN list as a
                    ' comma-separated string.
                    Dim strSql = "insert into STU_DanhSachLopTinChi(ID_lop_tc, ID_sv, Duyet) select " & resultErr.Rows(r)("ID_lop_tc") & ", ID_sv, 1 from STU_DANHSACH where ID_lop in (" & resultErr.Rows(r)("ID_lops") & ") and Trang_thai =0 "
                    Try
                        ESSConnect.Connect.Execute(strSql)
                    Catch ex As Exception
                        ' A failed insert is recorded here and the loop moves on to the next
                        ' class.
                        resultErrBakup.ImportRow(resultErr.Rows(r))
                    End Try
                End If
            Next
            ' The success message appears even when some inserts failed. Those failed rows are
            ' then exported to Excel on A3 paper.
            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            If resultErrBakup.Rows.Count > 0 Then
                ExportToExcel(resultErrBakup, Nothing, System.Drawing.Printing.PaperKind.A3, True)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
