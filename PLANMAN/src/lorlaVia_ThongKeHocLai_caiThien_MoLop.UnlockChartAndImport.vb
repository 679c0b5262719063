' Handlers on the retake and grade-improvement statistics form let a user unlock one approved
' subject row, open a room-overlap chart for the focused subject, and import per-campus student
' totals from Excel. The unlock and import handlers both read the period from luDot. Both write to
' PLAN_ThongKe_HocLaiCaiThien_TheoCoSo through Connect.Execute. Unlocking re-runs cmdView_Click to
' refresh the grid. The import marks each spreadsheet row with a status and then exports the
' annotated table.
Imports ESSConnect
Partial Public Class lorlaVia_ThongKeHocLai_caiThien_MoLop
    Inherits System.Windows.Forms.Form

    Private Sub btnMoKhoaDuLieu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMoKhoaDuLieu.ItemClick
        Try
            ' `Or` evaluates all four tests. The period must be numeric and the program type and
            ' both cohort combos non-blank, even though the UPDATE below filters only by period,
            ' campus and subject.
            If Not IsNumeric(luDot.EditValue) Or cmbDen_khoa.Text.Trim = "" Or cmbID_he.Text.Trim = "" Or cmbTu_khoa.Text.Trim = "" Then
                Thongbao("Chọn Đợt học, Hệ, Từ Khóa, Đến Khóa để Khóa dữ liệu!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            Dim dr As DataRow = grvDanhSachHocPhan.GetFocusedDataRow()
            ' Duyet set means the row is locked. An already unlocked row stops here, so the
            ' confirmation is asked only for locked rows.
            If Not CBool(dr("Duyet")) Then
                Thongbao("Môn này đã mở khóa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            ' Ky_dang_ky is a class-level field, so this handler overwrites it for any other code
            ' that reads it later.
            Ky_dang_ky = CInt(luDot.EditValue)
            Dim id_mon = dr("ID_mon")
            Dim id_co_so = dr("ID_co_so")
            If MessageBox.Show("Bạn có chắc muốn mở khóa??", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Duyet is cleared for every row of this subject at this campus in the chosen
                ' period, whatever its So_tin_chi. The period comes from luDot, not from the
                ' focused row.
                Connect.Execute("UPDATE PLAN_ThongKe_HocLaiCaiThien_TheoCoSo SET Duyet = 0 WHERE ID_ky_dang_ky = " & Ky_dang_ky & " AND ID_co_so = " & id_co_so & " AND ID_mon = " & id_mon)
                Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ' Re-runs the view handler so the grid shows the new Duyet value.
                cmdView_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub

    Private Sub btnXemBieuDoLich_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXemBieuDoLich.ItemClick
        Try
            ' The subject ID, period ID and subject name all come from the focused grid row.
            Dim dlg As New lorlaVia_MucDoTrungPhong(CInt(grvDanhSachHocPhan.GetFocusedDataRow()("ID_mon")), CInt(grvDanhSachHocPhan.GetFocusedDataRow()("ID_ky_dang_ky")), CStr(grvDanhSachHocPhan.GetFocusedDataRow()("Ten_mon")))
            dlg.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub

    Private Sub btnImportExcel_Click(sender As Object, e As EventArgs) Handles btnImportExcel.Click
        Try
            If Not IsNumeric(luDot.EditValue) Then
                Thongbao("Bạn cần xác định đợt cần Import môn", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            ' Only the combo text is checked here, but the loop uses SelectedValue as the campus
            ' ID.
            If cmbID_co_so.Text = "" Then
                Thongbao("Bạn cần xác định cơ sở cần Import môn", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            Dim frm As New frmImport()
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' The import dialog must set Tag to True and fill dt. Otherwise nothing is written.
            If CBool(frm.Tag) Then
                If IsNothing(frm.dt) Then Return
                Dim mdt As DataTable = frm.dt
                If Not mdt.Columns.Contains("Ky_hieu") Or Not mdt.Columns.Contains("So_tin_chi") Or Not mdt.Columns.Contains("Tong_so") Then
                    Thongbao("File excel cần chứa những cột tối thiểu: Ky_hieu, So_tin_chi,Tong_so", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Return
                End If
                ' Trang_thai holds each row's outcome. Rows that import without error leave it
                ' untouched, so it stays empty in the exported file.
                If Not mdt.Columns.Contains("Trang_thai") Then mdt.Columns.Add("Trang_thai")
                ' The subject catalogue is cached for five minutes and excludes entries with a
                ' blank code or name. A subject added very recently may therefore not be found
                ' yet.
                Dim dtMon As DataTable = Connect.SelectTable("SELECT ID_mon,Ky_hieu,Ten_mon FROM dmMonHoc WHERE Ky_hieu <> '' AND Ten_mon <> ''", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim ID_ky_dang_ky_check As Integer = CInt(luDot.EditValue)
                Dim ID_co_so_check As Integer = CInt(cmbID_co_so.SelectedValue)
                For i As Integer = 0 To mdt.Rows.Count - 1
                    Dim dr As DataRow = mdt.Rows(i)
                    If String.IsNullOrEmpty(dr.Item("Ky_hieu").ToString) Then
                        dr.Item("Trang_thai") = "Ký hiệu môn không được để trống"
                    Else
                        ' Single quotes are doubled for the DataTable filter syntax. For example,
                        ' a code of O'K becomes the filter Ky_hieu = 'O''K'.
                        Dim drMon As DataRow() = dtMon.Select("Ky_hieu = '" & dr.Item("Ky_hieu").ToString.Replace("'", "''") & "'")
                        ' Both no match and more than one match fall through to the not-found
                        ' status.
                        If drMon.Length = 1 Then
                            Dim ID_mon_check As Integer = CInt(drMon(0).Item("ID_mon"))
                            If IsNumeric(dr.Item("So_tin_chi")) Then
                                ' CInt rounds to the nearest even integer. A cell of 2.5 becomes 2
                                ' and 3.5 becomes 4, so a fractional credit count is stored
                                ' rounded.
                                Dim So_tin_chi_check As Integer = CInt(dr.Item("So_tin_chi"))
                                If IsNumeric(dr.Item("Tong_so")) Then
                                    Dim Tong_so_check As Integer = CInt(dr.Item("Tong_so"))
                                    Try
                                        ' Upsert keyed on period, campus, subject and credit
                                        ' count. An existing row only gets its student total
                                        ' replaced. A new row starts with the four retake and
                                        ' improvement counts and So_lop_mo at zero. The per-row
                                        ' Try lets later rows continue after a database error.
                                        Connect.Execute("IF EXISTS(SELECT * FROM PLAN_ThongKe_HocLaiCaiThien_TheoCoSo WHERE ID_ky_dang_ky = " & ID_ky_dang_ky_check & " AND ID_co_so = " & ID_co_so_check & " AND ID_mon = " & ID_mon_check & " AND So_tin_chi = '" & So_tin_chi_check & "') " &
                                                    "    BEGIN " &
                                                    "        UPDATE PLAN_ThongKe_HocLaiCaiThien_TheoCoSo SET Tong_so_sinhvien = " & Tong_so_check & " WHERE ID_ky_dang_ky = " & ID_ky_dang_ky_check & " AND ID_co_so = " & ID_co_so_check & " AND ID_mon = " & ID_mon_check & " AND So_tin_chi = '" & So_tin_chi_check & "'  " &
                                                    "  END ELSE " &
                                                    "    BEGIN " &
                                                    "        INSERT INTO PLAN_ThongKe_HocLaiCaiThien_TheoCoSo(ID_ky_dang_ky,ID_co_so,ID_mon,So_tin_chi,so_sv_n1_HocLai,so_sv_n2_HocLai,so_sv_n1_caithiendiem,so_sv_n2_caithiendiem,Tong_so_sinhvien,So_lop_mo) VALUES (" & ID_ky_dang_ky_check & "," & ID_co_so_check & "," & ID_mon_check & ",'" & So_tin_chi_check & "',0,0,0,0," & Tong_so_check & ",0) " &
                                                    "    END")
                                    Catch ex As Exception
                                        dr.Item("Trang_thai") = "Lỗi: " & ex.Message
                                    End Try
                                Else
                                    dr.Item("Trang_thai") = "Tổng số không phải kiểu số"
                                End If
                            Else
                                dr.Item("Trang_thai") = "Số tín chỉ không phải kiểu số"
                            End If
                        Else
                            dr.Item("Trang_thai") = "Không tìm được môn trong danh mục"
                        End If
                    End If
                Next
                ' Every spreadsheet row has been attempted by this point. Failures are recorded
                ' only in Trang_thai, not reported one by one.
                Thongbao("Hoàn thành! Nhấn Ok để lưu lại file kết quả", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ' The original sheet is exported with its Trang_thai column, so the user can see
                ' which rows failed and why.
                ExportDataTableToExcel(mdt)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub

End Class
