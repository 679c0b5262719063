' Saves the retake and grade-improvement figures shown in the course grid for the selected period,
' first into a per-campus summary table and then into a per-class detail table. For each grid row
' it reads six count columns, checks whether a summary row already exists for that period, campus,
' course and credit count, and then updates or inserts it. It then fetches per-class retake counts
' and per-class improvement counts for the same row from ThongKeSoLieuDuBao_Bussines, and upserts
' each class's figure into the detail table. A wait form reports progress, and the Finally block
' closes it on every exit path.
Imports ESS
Imports ESS.Bussines
Imports ESSConnect
Imports DevExpress.XtraSplashScreen

Partial Public Class lorlaVia_ThongKeHocLai_caiThien_MoLop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each grid row is handled in a fixed order: the summary upsert, then the retake details, then
    ''' the improvement details.
    ''' </summary>
    Private Sub cmdLuu_Duyet_Click(sender As Object, e As EventArgs) Handles cmdLuu_Duyet.Click
        Try
            If grvDanhSachHocPhan.DataSource Is Nothing Then Exit Sub
            ' The cast expects the grid to be bound to a DataView, so rows are read in the view's
            ' current sort and filter.
            Dim dtDulieu As DataView = grvDanhSachHocPhan.DataSource
            Dim clsTK As New ThongKeSoLieuDuBao_Bussines
            ' The detail-table statements use Ky_dang_ky, while the summary statements read
            ' luDot.EditValue directly; both hold the same value for the whole loop.
            Ky_dang_ky = luDot.EditValue
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            For i As Integer = 0 To dtDulieu.Count - 1
                SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                ' For example, the third of 40 rows shows "3 / 40".
                SplashScreenManager.Default.SetWaitFormDescription("Đang cập nhật dữ liệu: " & i + 1 & " / " & dtDulieu.Count)
                ' Summary rows are keyed by period, campus, course and credit count, and this
                ' lookup decides between UPDATE and INSERT below.
                SQL = "SELECT * FROM PLAN_ThongKe_HocLaiCaiThien_TheoCoSo WHERE ID_ky_dang_ky= " & luDot.EditValue & " AND ID_co_so=" & dtDulieu.Item(i).Item("ID_co_so") & " AND ID_mon=" & dtDulieu.Item(i).Item("ID_mon") & " AND So_tin_chi = " & dtDulieu.Item(i).Item("So_tin_chi")
                Dim dt As DataTable = clsDM.LoadDanhMuc(SQL)
                ' Each count defaults to 0, so a blank cell is stored as zero instead of failing
                ' conversion.
                Dim so_sv_n1_HocLai As Integer = 0
                Dim so_sv_n2_HocLai As Integer = 0
                Dim so_sv_n1_caithiendiem As Integer = 0
                Dim so_sv_n2_caithiendiem As Integer = 0
                Dim Tong_so_sinhvien As Integer = 0
                Dim So_lop_mo As Integer = 0

                ' A DBNull or whitespace cell trims to an empty string and keeps the default; any
                ' other value is converted implicitly to Integer, so "  " gives 0 and 12 gives 12.
                If dtDulieu.Item(i).Item("so_sv_n1_HocLai").ToString.Trim <> "" Then
                    so_sv_n1_HocLai = dtDulieu.Item(i).Item("so_sv_n1_HocLai")
                End If

                If dtDulieu.Item(i).Item("so_sv_n2_HocLai").ToString.Trim <> "" Then
                    so_sv_n2_HocLai = dtDulieu.Item(i).Item("so_sv_n2_HocLai")
                End If

                If dtDulieu.Item(i).Item("so_sv_n1_caithiendiem").ToString.Trim <> "" Then
                    so_sv_n1_caithiendiem = dtDulieu.Item(i).Item("so_sv_n1_caithiendiem")
                End If

                If dtDulieu.Item(i).Item("so_sv_n2_caithiendiem").ToString.Trim <> "" Then
                    so_sv_n2_caithiendiem = dtDulieu.Item(i).Item("so_sv_n2_caithiendiem")
                End If

                If dtDulieu.Item(i).Item("Tong_so_sinhvien").ToString.Trim <> "" Then
                    Tong_so_sinhvien = dtDulieu.Item(i).Item("Tong_so_sinhvien")
                End If

                If dtDulieu.Item(i).Item("So_lop_mo").ToString.Trim <> "" Then
                    So_lop_mo = dtDulieu.Item(i).Item("So_lop_mo")
                End If

                ' One or more matching rows means all six counts are overwritten, using the same
                ' four-part key as the lookup.
                If dt.Rows.Count > 0 Then
                    SQL = "UPDATE PLAN_ThongKe_HocLaiCaiThien_TheoCoSo SET " &
                        "so_sv_n1_HocLai=" & so_sv_n1_HocLai & "," &
                        "so_sv_n2_HocLai=" & so_sv_n2_HocLai & "," &
                        "so_sv_n1_caithiendiem=" & so_sv_n1_caithiendiem & "," &
                        "so_sv_n2_caithiendiem=" & so_sv_n2_caithiendiem & "," &
                        "Tong_so_sinhvien=" & Tong_so_sinhvien & "," &
                        "So_lop_mo=" & So_lop_mo &
                        " WHERE ID_ky_dang_ky= " & luDot.EditValue & " AND ID_co_so=" & dtDulieu.Item(i).Item("ID_co_so") & " AND ID_mon=" & dtDulieu.Item(i).Item("ID_mon") & " AND So_tin_chi" & "=" & dtDulieu.Item(i).Item("So_tin_chi")
                Else
                    SQL = "INSERT INTO PLAN_ThongKe_HocLaiCaiThien_TheoCoSo " &
                        "(ID_ky_dang_ky,so_sv_n1_HocLai,so_sv_n2_HocLai,so_sv_n1_caithiendiem,so_sv_n2_caithiendiem,Tong_so_sinhvien,So_lop_mo,ID_co_so,ID_mon,So_tin_chi) " &
                        "VALUES  (" & luDot.EditValue & "," & so_sv_n1_HocLai & "," & so_sv_n2_HocLai & "," & so_sv_n1_caithiendiem & "," & so_sv_n2_caithiendiem & "," & Tong_so_sinhvien & "," & So_lop_mo & "," & dtDulieu.Item(i).Item("ID_co_so") & "," & dtDulieu.Item(i).Item("ID_mon") & "," & dtDulieu.Item(i).Item("So_tin_chi") & ")"

                End If
                ' A failure of the summary statement is only reported, so the loop still goes on
                ' to this row's details and to later rows.
                Try
                    Connect.Execute(SQL)
                Catch ex As Exception
                    Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
                End Try

                ' Per-class retake counts for this row's credit count, campus and course, filtered
                ' by the program and the cohort range chosen on the form.
                Dim dtHL As DataTable = clsTK.ThongKeSoLieuDuBao_MoLopTinChi_HL1(cmbID_he.SelectedValue, cmbTu_khoa.Text, cmbDen_khoa.Text, dtDulieu.Item(i).Item("So_tin_chi"), dtDulieu.Item(i).Item("ID_co_so"), dtDulieu.Item(i).Item("ID_mon").ToString.Trim)
                For j As Integer = 0 To dtHL.Rows.Count - 1
                    ' Detail rows are keyed only by period, course and class, with no campus or
                    ' credit count; the course ID is trimmed and converted to Integer.
                    SQL = "SELECT * FROM PLAN_ThongKe_HocLaiCaiThien_TheoCoSo_SUB WHERE ID_ky_dang_ky=" & Ky_dang_ky & " AND ID_mon=" & CInt(dtDulieu.Item(i).Item("ID_mon").ToString.Trim) & " AND ID_lop=" & dtHL.Rows(j).Item("ID_lop")
                    Dim dtIn As DataTable = clsDM.LoadDanhMuc(SQL)
                    ' A new row gets only the retake column, and an existing row has only that
                    ' column overwritten, so the improvement column is left as it was.
                    If dtIn.Rows.Count = 0 Then
                        SQL = "INSERT INTO PLAN_ThongKe_HocLaiCaiThien_TheoCoSo_SUB (ID_ky_dang_ky,ID_mon,ID_lop,So_sinh_vien_HL_N1) VALUES (" & Ky_dang_ky & "," & CInt(dtDulieu.Item(i).Item("ID_mon").ToString.Trim) & "," & dtHL.Rows(j).Item("ID_lop") & "," & dtHL.Rows(j).Item("so_sv_n1_HocLai") & ")"
                    Else
                        SQL = "UPDATE PLAN_ThongKe_HocLaiCaiThien_TheoCoSo_SUB SET So_sinh_vien_HL_N1=" & dtHL.Rows(j).Item("so_sv_n1_HocLai") & " WHERE " & " ID_ky_dang_ky=" & Ky_dang_ky & " And ID_mon=" & CInt(dtDulieu.Item(i).Item("ID_mon").ToString.Trim) & " And ID_lop=" & dtHL.Rows(j).Item("ID_lop")
                    End If
                    ' Unlike the summary statement, an error here goes to the outer handler and
                    ' stops the remaining rows.
                    clsDM.Execute(SQL)
                Next

                ' Same pattern for improvement counts, filling the other count column; a class
                ' found in both results shares one detail row.
                Dim dt_CaiThien1 As DataTable = clsTK.ThongKeSoLieuDuBao_MoLopTinChi_CaiThien1(cmbID_he.SelectedValue, cmbTu_khoa.Text, cmbDen_khoa.Text, dtDulieu.Item(i).Item("So_tin_chi"), dtDulieu.Item(i).Item("ID_co_so"), dtDulieu.Item(i).Item("ID_mon").ToString.Trim)
                For k As Integer = 0 To dt_CaiThien1.Rows.Count - 1
                    SQL = "SELECT * FROM PLAN_ThongKe_HocLaiCaiThien_TheoCoSo_SUB WHERE ID_ky_dang_ky=" & Ky_dang_ky & " AND ID_mon=" & CInt(dtDulieu.Item(i).Item("ID_mon").ToString.Trim) & " AND ID_lop=" & dt_CaiThien1.Rows(k).Item("ID_lop")
                    Dim dt2_caithien As DataTable = clsDM.LoadDanhMuc(SQL)
                    ' When the retake pass has already created the row for this class, this lookup
                    ' finds it and the branch below only updates it.
                    If dt2_caithien.Rows.Count = 0 Then
                        SQL = "INSERT INTO PLAN_ThongKe_HocLaiCaiThien_TheoCoSo_SUB (ID_ky_dang_ky,ID_mon,ID_lop,So_sinh_vien_CaiThien1) VALUES (" & Ky_dang_ky & "," & CInt(dtDulieu.Item(i).Item("ID_mon").ToString.Trim) & "," & dt_CaiThien1.Rows(k).Item("ID_lop") & "," & dt_CaiThien1.Rows(k).Item("so_sv_n1_caithiendiem") & ")"
                    Else
                        SQL = "UPDATE PLAN_ThongKe_HocLaiCaiThien_TheoCoSo_SUB SET So_sinh_vien_CaiThien1=" & dt_CaiThien1.Rows(k).Item("so_sv_n1_caithiendiem") & " WHERE " & " ID_ky_dang_ky=" & Ky_dang_ky & " And ID_mon=" & CInt(dtDulieu.Item(i).Item("ID_mon").ToString.Trim) & " And ID_lop=" & dt_CaiThien1.Rows(k).Item("ID_lop")
                    End If
                    clsDM.Execute(SQL)
                Next

            Next
            ' The wait form is closed before the success message, and the Finally block closes it
            ' again.
            SplashScreenManager.CloseForm(False)
            Thongbao("Cập nhật thành công!", MsgBoxStyle.Information, "Thông báo")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        Finally
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub

End Class
