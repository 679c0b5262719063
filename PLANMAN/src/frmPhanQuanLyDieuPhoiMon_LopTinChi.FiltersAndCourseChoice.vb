' Partial form code that drives the credit-section screen's filters and the assignment of
' administrative classes to credit sections. Changing the semester or year combo reloads, with a
' five-minute cache, the course tables for that term. It also reloads the registration rounds into
' cmbDot, whose change sets mKy_dang_ky and isKyPhu for later queries. The cascading filter combos
' clear mLoader while they refill downstream combos, reset the dependent ids, and then call
' RefreshData once. The Chon/BoChon buttons rebuild the comma-separated class list of a section,
' derive its ID_dts from dtMon_LopHanhChinh_DaoTao, write both to PLAN_LopTinChi_TC, and mirror
' them into dtSouce and the focused grid row.
Imports ESSConnect
Imports ESSConnect.Connect
Imports ESS.Objects
Imports ESSConnect.CacheConnect
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports ESS.Bussines
Imports DevExpress.Data

Partial Public Class frmPhanQuanLyDieuPhoiMon_LopTinChi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expands groups and refits columns each time the grid is rebound; any failure is swallowed so
    ''' rebinding never raises.
    ''' </summary>
    Private Sub grvDaoTao_DataSourceChanged(sender As Object, e As EventArgs) Handles grvDaoTao.DataSourceChanged
        Try
            grvDaoTao.ExpandAllGroups()
            grvDaoTao.BestFitColumns()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs only while mLoader is set, so programmatic combo changes made while mLoader is cleared
    ''' do not trigger a reload.
    ''' </summary>
    Private Sub cmbHocKy_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHocKy.SelectedIndexChanged
        If mLoader Then
            FillTuanThu()
        End If
    End Sub
    ''' <summary>
    ''' Reloads every table that depends on the semester and year: courses for the term,
    ''' course-to-class rows, the year's ID_kh, and the registration rounds shown in cmbDot.
    ''' </summary>
    Private Sub FillTuanThu()
        Dim mParam(1) As SqlParameter
        mParam(0) = New SqlClient.SqlParameter("@Hoc_ky", cmbHocKy.Text)
        mParam(1) = New SqlClient.SqlParameter("@Nam_hoc", cmbNamHoc.Text)
        dtMonChuongTrinhDaoTao = Connect.SelectTableSP("Plan_chuongtrinhdaotao_loadmonbyhocky", mParam, False, CacheExpiryTime.FiveMinutes)
        Dim mParam1(1) As SqlParameter
        mParam1(0) = New SqlClient.SqlParameter("@Hoc_ky", cmbHocKy.Text)
        mParam1(1) = New SqlClient.SqlParameter("@Nam_hoc", cmbNamHoc.Text)
        ' The table loaded here is the one the Chon/BoChon handlers filter by ID_lop to collect
        ' the distinct ID_dt values of the chosen classes.
        dtMon_LopHanhChinh_DaoTao = Connect.SelectTableSP("Plan_chuongtrinhdaotao_loadmon_lop_byhocky", mParam1, False, CacheExpiryTime.FiveMinutes)

        Dim strSql As String
        ' Single quotes are doubled so the combo text stays inside the SQL string literal.
        strSql = "Select ID_kh,Nam_hoc FROM PLAN_keHoachnam where Nam_hoc='" & cmbNamHoc.Text.Replace("'", "''") & "'"
        Dim dt As DataTable = Connect.SelectTable(strSql, False, CacheExpiryTime.FiveMinutes)
        ' When the year has no plan row, mID_kh keeps whatever value it held before.
        If dt.Rows.Count > 0 Then mID_kh = dt.Rows(0)("ID_kh")
        ' Builds the round label on the server; style 103 formats dates as dd/mm/yyyy, giving text
        ' such as "Đợt 1, từ ngày 01/09/2023 đến ngày 15/09/2023".
        strSql = "Select Ky_dang_ky, N'Đợt ' + CONVERT(nvarchar(1),Dot) + N', từ ngày ' + CONVERT(nvarchar(15),Tu_ngay,103)  +N' đến ngày ' +  CONVERT(nvarchar(15),Den_ngay,103) AS Dot_show ,Hoc_ky,Nam_hoc,Tu_tuan,Den_tuan,Dot FROM PLAN_HocKyDangKy_TC where Hoc_ky = '" & cmbHocKy.Text.Replace("'", "''") & "' AND Nam_hoc = '" & cmbNamHoc.Text.Replace("'", "''") & "'"
        mdtDot = Connect.SelectTable(strSql, False, CacheExpiryTime.FiveMinutes)
        mdlCommon.FillCombo(cmbDot, mdtDot)
    End Sub

    Private Sub cmbNamHoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNamHoc.SelectedIndexChanged
        If mLoader Then
            FillTuanThu()
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handles cmbDot: it stores the selected round in mKy_dang_ky and marks
    ''' it as a supplementary round when Ky_phu is true.
    ''' </summary>
    Private Sub cmbTuanThu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDot.SelectedIndexChanged
        Try
            mKy_dang_ky = cmbDot.SelectedValue
            ' Reset first, so a missing row, a DBNull Ky_phu or a failed query, caught below, all
            ' leave isKyPhu False.
            isKyPhu = False
            Dim dt As DataTable = Connect.SelectTable("Select Ky_phu FROM plan_hockydangky_tc WHERE Ky_dang_ky=" & mKy_dang_ky, False, CacheExpiryTime.FiveMinutes)
            If dt.Rows.Count > 0 Then
                If dt.Rows(0)("Ky_phu") = True Then
                    isKyPhu = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Saves the grcDanhSach layout under the form's Name; errors are ignored so closing is never
    ''' blocked.
    ''' </summary>
    Private Sub frmMoLopVaPhanPhong_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            mdlCommon.SaveLayOut(grcDanhSach, Me.Name)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub grvDaoTaoChuaChon_DataSourceChanged(sender As Object, e As EventArgs) Handles grvDaoTaoChuaChon.DataSourceChanged
        Try
            grvDaoTaoChuaChon.ExpandAllGroups()
            grvDaoTaoChuaChon.BestFitColumns()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Custom merge rule: two adjacent cells merge only when both their own text and the text of
    ''' the column named in the column's Tag are equal.
    ''' </summary>
    Private Sub grvDaoTao_CellMerge(ByVal sender As Object, ByVal e As CellMergeEventArgs) Handles grvDaoTao.CellMerge
        Try
            Dim view As GridView = CType(sender, GridView)
            If view Is Nothing Then
                Return
            End If
            ' Columns whose AllowMerge is True, or hidden columns, return unhandled and keep the
            ' grid's default merge behaviour.
            If e.Column.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.True Or Not e.Column.Visible Then
                Return
            End If
            Dim value1 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle1, e.Column))
            ' A column with no Tag throws here; the empty Catch then leaves the merge decision to
            ' the grid.
            Dim Nhom1 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle1, e.Column.Tag.ToString))

            Dim value2 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle2, e.Column))
            Dim Nhom2 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle2, e.Column.Tag.ToString))
            ' Example: rows with value "A" in groups "1" and "2" are not merged, while two "A"
            ' rows in group "1" are.
            If Nhom1 = Nhom2 And value1 = value2 Then
                e.Merge = True
                e.Handled = True
            Else
                e.Merge = False
                e.Handled = True
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Same merge rule as grvDaoTao_CellMerge, applied to the grid of courses not yet chosen.
    ''' </summary>
    Private Sub grvDaoTaoChuaChon_CellMerge(ByVal sender As Object, ByVal e As CellMergeEventArgs) Handles grvDaoTaoChuaChon.CellMerge
        Try
            Dim view As GridView = CType(sender, GridView)
            If view Is Nothing Then
                Return
            End If
            If e.Column.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.True Or Not e.Column.Visible Then
                Return
            End If
            Dim value1 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle1, e.Column))
            Dim Nhom1 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle1, e.Column.Tag.ToString))

            Dim value2 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle2, e.Column))
            Dim Nhom2 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle2, e.Column.Tag.ToString))
            If Nhom1 = Nhom2 And value1 = value2 Then
                e.Merge = True
                e.Handled = True
            Else
                e.Merge = False
                e.Handled = True
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Removes the focused class (from grvDaoTao) from the focused section's ID_lops and saves the
    ''' new lists to that section and to every ticked section.
    ''' </summary>
    Private Sub RepositoryItemButtonEdit_BoChon_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RepositoryItemButtonEdit_BoChon.ButtonClick
        Try
            Dim ID_lop As Integer = grvDaoTao.GetFocusedDataRow()("ID_lop")
            Dim ID_dts As String = "_", ID_lops As String
            ID_lops = bgrvDanhSach.GetFocusedDataRow()("ID_lops").ToString
            Dim ID_lop_tc As String = bgrvDanhSach.GetFocusedDataRow()("ID_lop_tc").ToString
            ' Builds the IN list of sections to update, e.g. focused 12 plus ticked 15 and 18
            ' gives "12,15,18".
            For i = 0 To dtSouce.Rows.Count - 1
                If dtSouce.Rows(i)("Chon").ToString.ToLower = "true" Then
                    ID_lop_tc = ID_lop_tc & "," & dtSouce.Rows(i)("ID_lop_tc").ToString
                End If
            Next
            ' Rebuilds the list without ID_lop, e.g. "5,7,9" with ID_lop 7 becomes "5,9".
            Dim arrID_lops() As String = ID_lops.Split(",")
            Dim strSql As String
            ID_lops = String.Empty
            For i = 0 To arrID_lops.Length - 1
                If arrID_lops(i) <> ID_lop.ToString Then
                    If ID_lops = String.Empty Then
                        ID_lops = arrID_lops(i).ToString
                    Else
                        ID_lops = ID_lops & "," & arrID_lops(i).ToString
                    End If
                End If
            Next
            Dim dv As DataView = dtMon_LopHanhChinh_DaoTao.Copy.DefaultView
            ' With no classes left, "0" keeps the IN filter valid, and "0" is also what gets
            ' stored.
            If ID_lops = "" Then ID_lops = "0"
            dv.RowFilter = "ID_lop IN(" & ID_lops & ")"
            ' ToTable(True, …) returns distinct ID_dt values, so each ID_dt appears once even if
            ' several classes share it.
            Dim dt As DataTable = dv.ToTable(True, "ID_dt")
            For Each dr As DataRow In dt.Rows
                ID_dts = ID_dts & "," & dr("ID_dt")
            Next
            ' The "_" sentinel avoids a leading comma: "_,3,4" becomes "3,4", and a bare "_" (no
            ' rows) becomes an empty string.
            ID_dts = ID_dts.Replace("_,", "").Replace("_", "")
            strSql = "Update PLAN_LopTinChi_TC set ID_dts='" & ID_dts & "', ID_lops='" & ID_lops & "' where ID_lop_tc IN(" & ID_lop_tc & ")"
            Connect.Execute(strSql)
            ' Every locally ticked row gets the same lists. The UPDATE above writes the focused
            ' section and every ticked section.
            For i = 0 To dtSouce.Rows.Count - 1
                If dtSouce.Rows(i)("Chon").ToString.ToLower = "true" Then
                    dtSouce.Rows(i)("ID_dts") = ID_dts
                    dtSouce.Rows(i)("ID_lops") = ID_lops
                End If
            Next
            bgrvDanhSach.SetFocusedRowCellValue("ID_dts", ID_dts)
            bgrvDanhSach.SetFocusedRowCellValue("ID_lops", ID_lops)
            ' Re-runs the focused-row handler so the views tied to the focused section use the
            ' updated lists.
            bgrvDanhSach_FocusedRowChanged(Nothing, Nothing)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds the focused class from grvDaoTaoChuaChon to the focused section's ID_lops, dropping
    ''' blanks and duplicates, and recomputes ID_dts.
    ''' </summary>
    Private Sub RepositoryItemButtonEdit_Chon_Click(sender As Object, e As EventArgs) Handles RepositoryItemButtonEdit_Chon.ButtonClick
        Try
            Dim ID_lop As Integer = grvDaoTaoChuaChon.GetFocusedDataRow()("ID_lop")
            Dim ID_dts As String = "_", ID_lops As String
            ' Only the focused section's id is used, so the UPDATE below changes that one section,
            ' while the loop after it still copies the lists into every ticked row of dtSouce.
            Dim ID_lop_tc As Integer = bgrvDanhSach.GetFocusedDataRow()("ID_lop_tc").ToString
            ID_lops = bgrvDanhSach.GetFocusedDataRow()("ID_lops").ToString
            Dim arrID_lops() As String = ID_lops.Split(",")
            Dim strSql As String
            ID_lops = "_"
            ' Dedupes by wrapping in commas: with ID_lops "_,5,9", the check text "_,5,9,"
            ' contains ",9," so a repeated 9 is skipped.
            For i = 0 To arrID_lops.Length - 1
                Dim strLopCheck = ID_lops & ","
                If arrID_lops(i) <> "" AndAlso Not strLopCheck.Contains("," & arrID_lops(i) & ",") Then
                    ID_lops = ID_lops & "," & arrID_lops(i)
                End If
            Next
            ' Example: existing "5,9,5" plus class 7 becomes "_,5,9,7", then "5,9,7" after the
            ' sentinel is removed.
            If Not (ID_lops & ",").Contains("," & ID_lop & ",") Then ID_lops = ID_lops & "," & ID_lop
            ID_lops = ID_lops.Replace("_,", "").Replace("_", "")
            Dim dv As DataView = dtMon_LopHanhChinh_DaoTao.Copy.DefaultView
            If ID_lops = "" Then ID_lops = "0"
            dv.RowFilter = "ID_lop IN(" & ID_lops & ")"
            Dim dt As DataTable = dv.ToTable(True, "ID_dt")
            For Each dr As DataRow In dt.Rows
                ID_dts = ID_dts & "," & dr("ID_dt")
            Next
            ID_dts = ID_dts.Replace("_,", "").Replace("_", "")
            strSql = "Update PLAN_LopTinChi_TC set ID_dts='" & ID_dts & "',ID_lops='" & ID_lops & "' where ID_lop_tc IN(" & ID_lop_tc & ")"
            Connect.Execute(strSql)
            For i = 0 To dtSouce.Rows.Count - 1
                If dtSouce.Rows(i)("Chon").ToString.ToLower = "true" Then
                    dtSouce.Rows(i)("ID_dts") = ID_dts
                    dtSouce.Rows(i)("ID_lops") = ID_lops
                End If
            Next
            bgrvDanhSach.SetFocusedRowCellValue("ID_dts", ID_dts)
            bgrvDanhSach.SetFocusedRowCellValue("ID_lops", ID_lops)
            bgrvDanhSach_FocusedRowChanged(Nothing, Nothing)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the group-split dialog for a theory section and, if confirmed, saves the new group
    ''' count and copy options, then reloads.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs)
        Try
            Dim ID_lop_tc As Integer = bgrvDanhSach.GetFocusedDataRow()("ID_lop_tc")
            Dim ID_lop_lt As Integer = bgrvDanhSach.GetFocusedDataRow()("ID_lop_lt")
            Dim Ten_lop As String = bgrvDanhSach.GetFocusedDataRow()("Ten_lop_tc")
            Dim Ten_mon As String = bgrvDanhSach.GetFocusedDataRow()("Ten_mon")
            Dim So_nhom As Integer = bgrvDanhSach.GetFocusedDataRow()("So_nhom")
            ' A row with a nonzero ID_lop_lt is a practice group, so the user is told to pick its
            ' theory section instead.
            If ID_lop_lt > 0 Then
                MessageBox.Show("Vui lòng chọn lớp lý thuyết để chia nhóm thực hành", "Bạn đang chọn nhóm thực hành", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim frm As New frmChiNhomTH(Ten_mon, Ten_lop, So_nhom)
            frm.ShowDialog()
            ' The dialog reports confirmation through Tag; a Tag of Nothing converts to False and
            ' nothing is saved.
            If frm.Tag Then
                plan.Edit_Nhom(ID_lop_tc, frm.mSo_nhom, frm.ChoPhepSaoChepSuKien, frm.ChoPhepSaoChepDangKy, frm.RuleOrderBy)
                btnReload_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the dmMonHoc column named by fileName for the given course as text, or "" when the
    ''' course is not found.
    ''' </summary>
    Private Function GetValueFromMon(ID_mon As Integer, fileName As String) As String
        If IsNothing(dtMon) Then
            dtMon = Connect.SelectTable("Select ID_mon,Ky_hieu,So_hoc_trinh,Ly_thuyet,Thuc_hanh FROM dmMonHoc", False, CacheExpiryTime.FiveMinutes)
        End If
        ' Reloads when dtMon was filled without So_hoc_trinh, so the lookup always has the full
        ' column set.
        If Not dtMon.Columns.Contains("So_hoc_trinh") Then
            dtMon = Connect.SelectTable("Select ID_mon,Ky_hieu,So_hoc_trinh,Ly_thuyet,Thuc_hanh FROM dmMonHoc", False, CacheExpiryTime.FiveMinutes)
        End If
        Dim rows() As DataRow = dtMon.Select("ID_mon='" & ID_mon & "'")
        If rows.Length > 0 Then
            Return rows(0)(fileName).ToString
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Changing the training system resets faculty, intake, major and class combos to the new
    ''' system, and clears their ids to 0 and the class list to "-1".
    ''' </summary>
    Private Sub cmbHe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHe.SelectedIndexChanged
        Try
            If mLoader Then
                ' Clearing mLoader stops the refills below from firing their own handlers, so
                ' RefreshData runs once at the end.
                mLoader = False
                ' A non-numeric selection, such as an empty combo, is treated as 0.
                mID_he = IIf(IsNumeric(cmbHe.SelectedValue), cmbHe.SelectedValue, 0)
                mdlCommon.FillKhoa(cmbKhoa, mID_he, 0)
                mID_khoa = 0
                mdlCommon.FillKhoahoc(cmbKhoaHoc, mID_he, 0)
                mKhoa_hoc = 0
                mdlCommon.FillChuyenNganh(cmbChuyenNganh, mID_he, 0, 0)
                mID_chuyen_nganh = 0
                mdlCommon.FillLop(cmbLop, mID_he, 0, 0, 0, 0)
                mID_lops = "-1"
                mLoader = True
                RefreshData()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Changing the faculty refills intake, major and class combos for the chosen system and
    ''' faculty, and resets their ids.
    ''' </summary>
    Private Sub cmbKhoa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKhoa.SelectedIndexChanged
        Try
            If mLoader Then
                mLoader = False
                mID_khoa = IIf(IsNumeric(cmbKhoa.SelectedValue), cmbKhoa.SelectedValue, 0)
                mdlCommon.FillKhoahoc(cmbKhoaHoc, mID_he, mID_khoa)
                mKhoa_hoc = 0
                mdlCommon.FillChuyenNganh(cmbChuyenNganh, mID_he, mID_khoa, 0)
                mID_chuyen_nganh = 0
                mdlCommon.FillLop(cmbLop, mID_he, mID_khoa, 0, 0, 0)
                mID_lops = "-1"
                mLoader = True
                RefreshData()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Changing the major refills the intake combo by system and faculty only, then refills classes
    ''' filtered by the major.
    ''' </summary>
    Private Sub cmbChuyenNganh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChuyenNganh.SelectedIndexChanged
        Try
            If mLoader Then
                mLoader = False
                mID_chuyen_nganh = IIf(IsNumeric(cmbChuyenNganh.SelectedValue), cmbChuyenNganh.SelectedValue, 0)
                mdlCommon.FillKhoahoc(cmbKhoaHoc, mID_he, mID_khoa)
                mKhoa_hoc = 0
                mdlCommon.FillLop(cmbLop, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, 0)
                mID_lops = "-1"
                mLoader = True
                RefreshData()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Changing the intake only refills the class combo, since it is the last level of the cascade.
    ''' </summary>
    Private Sub cmbKhoaHoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKhoaHoc.SelectedIndexChanged
        Try
            If mLoader Then
                mLoader = False
                mKhoa_hoc = IIf(IsNumeric(cmbKhoaHoc.SelectedValue), cmbKhoaHoc.SelectedValue, 0)

                mdlCommon.FillLop(cmbLop, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, 0)
                mID_lops = "-1"
                mLoader = True
                RefreshData()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Not gated by mLoader: any edit of the class selection stores the chosen ids and refreshes
    ''' immediately.
    ''' </summary>
    Private Sub cmbLop_EditValueChanged(sender As Object, e As EventArgs) Handles cmbLop.EditValueChanged
        Try
            mID_lops = mdlCommon.GetSelectedValue(cmbLop)
            RefreshData()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tabGiaoVien_TabIndexChanged(sender As Object, e As EventArgs) Handles tabGiaoVien.TabIndexChanged

    End Sub
    ''' <summary>
    ''' Switching tabs re-runs the focused-row handler so the newly shown page reflects the current
    ''' section.
    ''' </summary>
    Private Sub tabGiaoVien_SelectedPageChanged(sender As Object, e As DevExpress.XtraBars.Navigation.SelectedPageChangedEventArgs) Handles tabGiaoVien.SelectedPageChanged
        Try
            bgrvDanhSach_FocusedRowChanged(Nothing, Nothing)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The Delete key is passed to a shared helper together with the form.
    ''' </summary>
    Private Sub frmMoLopVaPhanPhong_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            mdlCommon.HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' Toggling the scope checkbox always refreshes, whatever mLoader holds.
    ''' </summary>
    Private Sub ckPhamVi_CheckedChanged(sender As Object, e As EventArgs) Handles ckPhamVi.CheckedChanged
        RefreshData()
    End Sub
    ''' <summary>
    ''' True when the current round (mKy_dang_ky) has lock_ds_lop set to 1.
    ''' </summary>
    Private Function GetLock() As Boolean
        Dim isLock As Boolean = False
        Dim strSql As String = "Select lock_ds_lop from plan_hockydangky_tc WHERE lock_ds_lop =1 AND Ky_dang_ky =" & mKy_dang_ky
        Dim dt As DataTable = Connect.SelectTable(strSql, False, CacheExpiryTime.FiveMinutes)
        If dt.Rows.Count > 0 Then
            isLock = True
        End If
        Return isLock
    End Function
    ''' <summary>
    ''' Toggles the class-list lock of the current round; only the listed user names may act, and
    ''' only "vendor" may unlock.
    ''' </summary>
    Private Sub btnKhoa_Click(sender As Object, e As EventArgs)
        Try
            Dim lstUser = "vendor,admin,adminschool".Split(",")
            ' The name is lowercased before the check, so the check ignores case.
            If lstUser.Contains(mdlCommon.gobjUser.UserName.ToLower) = False Then
                mdlMsg.Thongbao("Vui lòng liên hệ với tài khoản admin hoặc đơn vị phần mềm", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim isLock As Boolean = GetLock()
            If isLock = False Then
                If DialogResult.No = MessageBox.Show("Khi khóa dữ liệu này, bạn sẽ không thể mở khóa. Trong trường hợp muốn mở khóa, vui lòng liên hệ đơn vị phần mềm. Vui lòng kiểm tra kỹ dữ liệu trước khi khóa số liệu. Bạn có muốn khóa ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then Exit Sub
            Else
                ' This comparison is case-sensitive, unlike the list check above.
                If mdlCommon.gobjUser.UserName <> "vendor" Then
                    mdlMsg.Thongbao("Vui lòng liên hệ với đơn vị phần mềm để mở khóa dữ liệu này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                If DialogResult.No = MessageBox.Show("Bạn có muốn mở khóa dữ liệu này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then Exit Sub
            End If
            isLock = Not isLock
            ' SQL Server converts the strings 'True' and 'False' to a bit value.
            Dim strSql As String = "Update plan_hockydangky_tc SET lock_ds_lop='" & isLock.ToString & "' WHERE Ky_dang_ky=" & mKy_dang_ky
            Connect.Execute(strSql)
            mdlCommon.SaveLog(mdlEnumNConst.LoaiSuKien.Sua, mdlCommon.gobjUser.UserName & IIf(isLock, " khóa", " mở khóa") & " dữ liệu lớp tín chỉ.")
            ' Re-runs the round handler to refresh mKy_dang_ky and isKyPhu after the change.
            cmbTuanThu_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
