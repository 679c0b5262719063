' Builds forecast statistics of student demand per subject for the selected term. Fill_data_new
' folds per-cohort rows from mdtThongKe into one dtTK row per subject, credit count and Mon_nganh,
' keeping each cohort's counts in columns prefixed by its Khoa_hoc value. It then flags rows
' offered in the current term and derives totals, over-study counts and expected class numbers.
' DocThamSo loads the percentage and minimum class size those steps read from fields, so it has to
' run before Fill_data_new for current values. The load handler prepares grids, combos and a
' hidden detail form, and the two menu handlers query a business object by curriculum or by early
' registration and bind the result to grdViewMon.
Imports System.Linq.Expressions

Partial Public Class lorlaVia_ThongKe_SoLieu_DuBao
    Inherits Form

    ''' <summary>
    ''' dtTK must already hold the per-cohort columns for every Khoa_hoc that appears in mdtThongKe.
    ''' Writing to a missing column throws, and the Catch shows the message.
    ''' </summary>
    Private Sub Fill_data_new(ByRef dtTK As DataTable, dvKhoaHoc As DataView)
        Try
            Dim dv As DataView = mdtThongKe.DefaultView
            ' Clearing the filter lets the loop see every row of mdtThongKe, whatever filter an
            ' earlier pass left on its default view.
            dv.RowFilter = ""
            For i As Integer = 0 To dv.Count - 1
                Dim MonId As Integer = dv(i)("ID_mon")
                Dim soHocTrinh As Integer = dv(i)("So_hoc_trinh")
                Dim khoaHoc As Integer = dv(i)("Khoa_hoc")
                Dim monNganh As String = dv(i)("Mon_nganh")

                Dim dvFilter As DataView = dtTK.DefaultView
                ' dvFilter is dtTK's default view, the same object later used as dv1. The key is
                ' subject, credit count and Mon_nganh, so one subject with two Mon_nganh values
                ' gets two rows.
                dvFilter.RowFilter = "Id_mon=" & MonId & " AND So_hoc_trinh=" & soHocTrinh & " AND Mon_nganh='" & monNganh & "'"
                If dvFilter.Count = 0 Then
                    Dim r As DataRow = dtTK.NewRow()
                    r("ID_mon") = dv(i)("ID_mon")
                    r("Ky_hieu") = dv(i)("Ky_hieu")
                    r("Ten_mon") = dv(i)("Ten_mon")
                    r("Mon_nganh") = dv(i)("Mon_nganh")
                    r("Ly_thuyet") = dv(i)("Ly_thuyet")
                    r("Thuc_hanh") = dv(i)("Thuc_hanh")

                    r("So_lop_tc_da_mo") = dv(i)("So_lop_tc_da_mo")
                    r("So_lop_sinh_hoat") = dv(i)("So_lop_sinh_hoat")
                    r("Ten_lop_sinh_hoat") = dv(i)("Ten_lop_sinh_hoat")
                    r("So_hoc_trinh") = dv(i)("So_hoc_trinh")

                    ' Per-cohort columns are named by prefixing the cohort, so Khoa_hoc 2020
                    ' writes 2020_so_sv_ctdt. Only this source row's cohort is filled here; the
                    ' other cohorts are filled when their source rows reach the accumulate branch.
                    r(khoaHoc.ToString + "_so_sv_ctdt") = dv(i)("so_sv_ctdt")
                    r(khoaHoc.ToString + "_so_sv_chua_dk") = dv(i)("so_sv_chua_dk")
                    r(khoaHoc.ToString + "_so_sv_hoc_lai") = dv(i)("so_sv_hoc_lai")
                    r(khoaHoc.ToString + "_so_sv_cai_thien") = dv(i)("so_sv_cai_thien")

                    r(khoaHoc.ToString + "_so_sv_n2_ctdt") = dv(i)("so_sv_n2_ctdt")
                    r(khoaHoc.ToString + "_so_sv_n2_chua_dk") = dv(i)("so_sv_n2_chua_dk")
                    r(khoaHoc.ToString + "_so_sv_n2_hoc_lai") = dv(i)("so_sv_n2_hoc_lai")
                    r(khoaHoc.ToString + "so_sv_n2_cai_thien") = dv(i)("so_sv_n2_cai_thien")

                    ' Counts students who have not yet registered plus retakes, for both groups.
                    ' The ctdt and cai_thien counts are left out, and this value is replaced later
                    ' by a sum over all cohorts.
                    r("Tong_so") = ConvertInt(dv(i)("so_sv_chua_dk")) + ConvertInt(dv(i)("so_sv_hoc_lai")) + ConvertInt(dv(i)("so_sv_n2_chua_dk")) + ConvertInt(dv(i)("so_sv_n2_hoc_lai"))

                    dtTK.Rows.Add(r)
                    dtTK.AcceptChanges()
                Else
                    ' Đã có row này trong datatable rồi
                    ' Cộng đồn thêm thôi
                    For j As Integer = 0 To dtTK.Rows.Count - 1
                        ' Linear search for the row the filter found, adding this source row's
                        ' counts into its cohort columns. Exit For stops at the first match.
                        If dtTK.Rows(j)("Id_mon") = MonId And dtTK.Rows(j)("So_hoc_trinh") = soHocTrinh And dtTK.Rows(j)("Mon_nganh") = monNganh Then
                            dtTK.Rows(j)(khoaHoc.ToString + "_so_sv_ctdt") = ConvertInt(dtTK.Rows(j)(khoaHoc.ToString + "_so_sv_ctdt")) + ConvertInt(dv(i)("so_sv_ctdt"))
                            dtTK.Rows(j)(khoaHoc.ToString + "_so_sv_chua_dk") = ConvertInt(dtTK.Rows(j)(khoaHoc.ToString + "_so_sv_chua_dk")) + ConvertInt(dv(i)("so_sv_chua_dk"))
                            dtTK.Rows(j)(khoaHoc.ToString + "_so_sv_hoc_lai") = ConvertInt(dtTK.Rows(j)(khoaHoc.ToString + "_so_sv_hoc_lai")) + ConvertInt(dv(i)("so_sv_hoc_lai"))
                            dtTK.Rows(j)(khoaHoc.ToString + "_so_sv_cai_thien") = ConvertInt(dtTK.Rows(j)(khoaHoc.ToString + "_so_sv_cai_thien")) + ConvertInt(dv(i)("so_sv_cai_thien"))
                            dtTK.Rows(j)(khoaHoc.ToString + "_so_sv_n2_ctdt") = ConvertInt(dtTK.Rows(j)(khoaHoc.ToString + "_so_sv_n2_ctdt")) + ConvertInt(dv(i)("so_sv_n2_ctdt"))
                            dtTK.Rows(j)(khoaHoc.ToString + "_so_sv_n2_chua_dk") = ConvertInt(dtTK.Rows(j)(khoaHoc.ToString + "_so_sv_n2_chua_dk")) + ConvertInt(dv(i)("so_sv_n2_chua_dk"))
                            dtTK.Rows(j)(khoaHoc.ToString + "_so_sv_n2_hoc_lai") = ConvertInt(dtTK.Rows(j)(khoaHoc.ToString + "_so_sv_n2_hoc_lai")) + ConvertInt(dv(i)("so_sv_n2_hoc_lai"))
                            dtTK.Rows(j)(khoaHoc.ToString + "so_sv_n2_cai_thien") = ConvertInt(dtTK.Rows(j)(khoaHoc.ToString + "so_sv_n2_cai_thien")) + ConvertInt(dv(i)("so_sv_n2_cai_thien"))

                            dtTK.Rows(j)("Tong_so") = dtTK.Rows(j)(khoaHoc.ToString + "_so_sv_chua_dk") + dtTK.Rows(j)(khoaHoc.ToString + "_so_sv_hoc_lai") + dtTK.Rows(j)(khoaHoc.ToString + "_so_sv_n2_chua_dk") + dtTK.Rows(j)(khoaHoc.ToString + "_so_sv_n2_hoc_lai")
                            Exit For
                        End If
                    Next
                End If
                ' Resetting the filter leaves dtTK's default view unfiltered for the next lookup
                ' and for the later passes.
                dvFilter.RowFilter = ""
            Next

            ' Kiểm tra xem có học kỳ nào mở TC được ở các năm đó
            Dim strHocKy As String = ""
            ' Builds one OR clause per cohort, because each cohort is in a different term number
            ' for the chosen term and year. For example, cohorts 2019 and 2020 with Ky_thu 5 and 3
            ' give (Khoa_hoc=2019 AND Ky_thu=5) OR (Khoa_hoc=2020 AND Ky_thu=3).
            For i As Integer = 0 To dvKhoaHoc.Count - 1
                Dim khoaHoc As Integer = dvKhoaHoc(i)("Khoa_hoc")
                Dim kyThu As Integer = mdlCommon.Ky_thu(cmbHoc_ky.Text, cmbNam_hoc.Text, cmbID_he.SelectedValue, khoaHoc)
                If i = 0 Then
                    strHocKy &= "(Khoa_hoc=" & khoaHoc & " AND Ky_thu=" & kyThu & ")"
                Else
                    strHocKy &= " OR (Khoa_hoc=" & khoaHoc & " AND Ky_thu=" & kyThu & ")"
                End If
            Next
            ' Moi khoa mo 1 hoc ky khac
            For i As Integer = 0 To dtTK.Rows.Count - 1
                Dim monId As Integer = dtTK.Rows(i)("ID_mon")
                Dim soHT As Integer = dtTK.Rows(i)("So_hoc_trinh")
                Dim monNganh As String = dtTK.Rows(i)("Mon_nganh")

                ' A subject row gets X when any source row with the same key belongs to a cohort
                ' in that cohort's current term. dv is mdtThongKe's default view, which keeps the
                ' last filter set here.
                dv.RowFilter = "(" & strHocKy & ")" & " AND Id_mon=" & monId & " AND So_hoc_trinh=" & soHT & " AND Mon_nganh='" & monNganh & "'"

                If dv.Count > 0 Then
                    dtTK.Rows(i)("Hoc_ky_Nam_hoc") = "X"
                End If
            Next

            ' Để cộng cột
            Dim dv1 As DataView = dtTK.DefaultView
            ' STT follows the Ten_mon order of the sorted view, not the order in which rows were
            ' added to dtTK.
            dv1.Sort = "Ten_mon"
            Dim max As Integer = dv1.Count - 1
            For i As Integer = 0 To max
                dv1(i)("STT") = i + 1
                ' Chỉ cần tính tổng cột
                Dim tong_so As Integer = 0
                ' Tong_so is recomputed over every cohort in dvKhoaHoc from the same four counts.
                ' Cohorts with 10+2+0+3 and 20+0+5+5 give 45.
                For j As Integer = 0 To dvKhoaHoc.Count - 1
                    tong_so += ConvertInt(dv1(i)(dvKhoaHoc(j)("Khoa_hoc").ToString + "_so_sv_chua_dk")) + ConvertInt(dv1(i)(dvKhoaHoc(j)("Khoa_hoc").ToString + "_so_sv_hoc_lai")) + ConvertInt(dv1(i)(dvKhoaHoc(j)("Khoa_hoc").ToString + "_so_sv_n2_chua_dk")) + ConvertInt(dv1(i)(dvKhoaHoc(j)("Khoa_hoc").ToString + "_so_sv_n2_hoc_lai"))
                Next

                ' Any fractional part rounds up. With mPhanTram_HocVuot 10 and tong_so 45, 4.5
                ' becomes 5, while tong_so 40 gives exactly 4 and stays 4.
                Dim tong_sv_dk_vuot As Double = mPhanTram_HocVuot * tong_so / 100
                If tong_sv_dk_vuot - Fix(tong_sv_dk_vuot) > 0 Then
                    tong_sv_dk_vuot = Fix(tong_sv_dk_vuot) + 1
                End If

                Dim So_sv_hoc_vuot As Integer
                So_sv_hoc_vuot = tong_sv_dk_vuot.ToString
                dv1(i)("So_sv_hoc_vuot") = So_sv_hoc_vuot
                ' VB's / operator divides as floating point, so 45 students with a minimum of 20
                ' gives 2.25 before the column stores it.
                dv1(i)("So_lop_dukien_mo") = tong_so / mSoSinhVienMin_Lop
                dv1(i)("Tong_so") = tong_so
            Next

            ' Kiem tra cac mon TC ko thu dc danh sach sv
            For i As Integer = 0 To mdtThongKe.Rows.Count - 1
                Dim monId As Integer = mdtThongKe.Rows(i)("ID_mon")
                Dim soHT As Integer = mdtThongKe.Rows(i)("So_hoc_trinh")

                ' Matches on subject and credit count only, without Mon_nganh, and writes the mark
                ' back to the source row in mdtThongKe.
                dv1.RowFilter = "Id_mon=" & monId & " AND So_hoc_trinh=" & soHT

                If dv1.Count > 0 Then
                    mdtThongKe.Rows(i)("Hoc_ky_Nam_hoc") = "X"
                End If
            Next

            ' Bo filter
            dv1.RowFilter = "1=1"
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub frmThongKeSoLieuDuBao_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Only the Delete key is handled, and the whole form is passed to
        ' mdlCommon.HandleCombo_Delkey.
        If e.KeyCode = Keys.Delete Then
            mdlCommon.HandleCombo_Delkey(Me)
        End If
    End Sub
    Private Sub frmThongKeSoLieuDuBao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            fonction.Flexgrid_setup(fg)
            fonction.Format_fix_region(fg)
            fillComboBox()

            mdlCommon.SetQuyenTruyCap(cmdThongKe, Nothing, Nothing, Nothing)
            ' Loader is set only after the grid and combos have been prepared.
            Loader = True
            mdlCommon.SetUpDataGridView(grdViewMon)

            ' The detail form is created once here and kept hidden.
            _frmChiTiet = New frmDSLop
            _frmChiTiet.Hide()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmThongKeSoLieuDuBao_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
    End Sub
    Private Sub mnuThongKeNganh1_Click(sender As Object, e As EventArgs)
        Try
            ' A failed CheckValidate ends the handler before the cursor changes or any query runs.
            If CheckValidate() = False Then
                Exit Sub
            End If
            Dim objTK As New ESS.Bussines.ThongKeSoLieuDuBao_Bussines

            Me.Cursor = Cursors.WaitCursor
            If optCTDT.Checked = True Then
                Dim dsLop As New ESS.Bussines.Lop_BLL(mdlCommon.gobjUser.dsID_lop, 0, 1, 1)
                ' The CTDT query takes a term number from mdlCommon.Ky_thu for the starting
                ' cohort. The early-registration branch instead passes the term combo position
                ' plus one and the school-year value.
                Dim kyThu As Integer = mdlCommon.Ky_thu(cmbHoc_ky.Text, cmbNam_hoc.Text, cmbID_he.SelectedValue, cmbTu_khoa.SelectedValue)
                Dim dtThongKe As DataTable = objTK.ThongkeTheoCTDT_Nganh1(kyThu, cmbID_he.SelectedValue, cmbID_khoa.SelectedValue, cmbTu_khoa.SelectedValue, cmbID_nganh.SelectedValue, cmbID_chuyen_nganh.SelectedValue)
                ' The added columns start with zero retakes and zero early study, so Tong equals
                ' so_sv on each row.
                dtThongKe.Columns.Add("Hoc_lai", GetType(Integer))
                dtThongKe.Columns.Add("Hoc_vuot", GetType(Integer))
                dtThongKe.Columns.Add("Tong", GetType(Integer))
                For i As Integer = 0 To dtThongKe.Rows.Count - 1
                    dtThongKe.Rows(i)("Hoc_lai") = 0
                    dtThongKe.Rows(i)("Hoc_vuot") = 0
                    dtThongKe.Rows(i)("Tong") = dtThongKe.Rows(i)("so_sv")
                Next
                grdViewMon.DataSource = dtThongKe.DefaultView
            Else
                Dim dtThongKe As DataTable = objTK.ThongkeTheoDangKySom_Nganh1(cmbHoc_ky.SelectedIndex + 1, "", cmbID_he.SelectedValue, cmbID_khoa.SelectedValue, cmbNam_hoc.SelectedValue, cmbID_nganh.SelectedValue, cmbID_chuyen_nganh.SelectedValue)
                dtThongKe.Columns.Add("Hoc_lai", GetType(Integer))
                dtThongKe.Columns.Add("Hoc_vuot", GetType(Integer))
                dtThongKe.Columns.Add("Tong", GetType(Integer))
                For i As Integer = 0 To dtThongKe.Rows.Count - 1
                    dtThongKe.Rows(i)("Hoc_lai") = 0
                    dtThongKe.Rows(i)("Hoc_vuot") = 0
                    dtThongKe.Rows(i)("Tong") = dtThongKe.Rows(i)("so_sv")
                Next
                grdViewMon.DataSource = dtThongKe.DefaultView
            End If


            Me.Cursor = Cursors.Default
            Thongbao("Đã thống kê xong số liệu", vbInformation + vbOKOnly, "Thông báo", ContentAlignment.MiddleCenter)



        Catch ex As Exception
            ' The cursor is restored here too, because an exception skips the reset on the success
            ' path.
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub mnuThongKeNganh2_Click(sender As Object, e As EventArgs)
        Try
            If CheckValidate() = False Then
                Exit Sub
            End If
            Dim objTK As New ESS.Bussines.ThongKeSoLieuDuBao_Bussines

            Me.Cursor = Cursors.WaitCursor

            If optCTDT.Checked = True Then
                ' Unlike the Nganh1 handler, these tables are bound as returned, without the
                ' Hoc_lai, Hoc_vuot and Tong columns.
                grdViewMon.DataSource = objTK.ThongkeTheoCTDT_Nganh2(cmbHoc_ky.SelectedIndex + 1, "", cmbID_he.SelectedValue, cmbID_khoa.SelectedValue, cmbNam_hoc.SelectedValue, cmbID_nganh.SelectedValue, cmbID_chuyen_nganh.SelectedValue)
            Else
                grdViewMon.DataSource = objTK.ThongkeTheoDangKySom_Nganh2(cmbHoc_ky.SelectedIndex + 1, "", cmbID_he.SelectedValue, cmbID_khoa.SelectedValue, cmbNam_hoc.SelectedValue, cmbID_nganh.SelectedValue, cmbID_chuyen_nganh.SelectedValue)
            End If

            Me.Cursor = Cursors.Default
            Thongbao("Đã thống kê xong số liệu", vbInformation + vbOKOnly, "Thông báo", ContentAlignment.MiddleCenter)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the improvement score limit, the over-study percentage and the minimum class size into
    ''' form fields. Any exception is swallowed, so the fields keep whatever values they held
    ''' before.
    ''' </summary>
    Private Sub DocThamSo()
        Try
            Dim strSQL = "SELECT ID_tham_so, Ten_tham_so, ID_ph, Gia_tri, Ghi_chu, Active  FROM SYS_ThamSoHeThong " &
                         " WHERE ID_ph = 7"
            Dim dtThamSo As DataTable = ESSConnect.Connect.SelectTable(strSQL)
            For i = 0 To dtThamSo.Rows.Count - 1
                Dim ID_tham_so As String = dtThamSo.Rows(i)("ID_tham_so")
                ' Rows with other IDs are ignored. If an ID repeats, the last row's Gia_tri wins.
                Select Case ID_tham_so
                    Case "MucDiem_ToiThieu_HocCaiThien"
                        mDiemMaxDuocCaiThien = dtThamSo.Rows(i)("Gia_tri")
                    Case "PhanTram_HocVuot"
                        mPhanTram_HocVuot = dtThamSo.Rows(i)("Gia_tri")
                    Case "So_Sv_Min_Lop_TC_Mo"
                        mSoSinhVienMin_Lop = dtThamSo.Rows(i)("Gia_tri")
                End Select
            Next
        Catch ex As Exception

        End Try
    End Sub
End Class
