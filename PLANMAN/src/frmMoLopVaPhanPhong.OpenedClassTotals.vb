' Builds an Excel summary of the expected number of students per subject for the chosen semester
' and school year, within the He, Khoa, ChuyenNganh and KhoaHoc filters picked on the form. Three
' queries supply the data: classes with their counted students, subjects in each curriculum for
' the matching term, and students grouped by ID_dt_sv. Per-curriculum subject rows in dt first get
' one column per ID_khoa and one per Khoa_hoc plus four total columns. Those rows are then summed
' per subject into dtm, which is written to a worksheet that the user saves and opens.
Imports System.IO
Imports ESSConnect
Imports ESSConnect.OraConnect
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports C1.Win.C1FlexGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Partial Public Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in the order query, aggregate, then render, and shares the dtk and dtkh column lists
    ''' across all three stages. The K. and KH. column names added to dt and dtm must match the
    ''' names read back when writing cells.
    ''' </summary>
    Private Sub btnTongHopSoLuongMoLopTheoKy_Click(sender As System.Object, e As System.EventArgs) Handles btnTongHopSoLuongMoLopTheoKy.Click
        Try
            ' The wait form stays open during the queries and aggregation and is closed before the
            ' save dialog appears.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            ' CInt throws if the semester combo text is not numeric; the Catch below shows that
            ' message to the user.
            Dim kieu_hoc_ky As Integer = CInt(cmbHocKy.Text)
            Dim nam_hoc As String = cmbNamHoc.Text


            ' Zero means "no filter": each query's WHERE clause uses ({n} = 0 Or column = {n}), so
            ' an unselected combo matches every class.
            Dim ID_he As Integer = 0
            Dim ID_khoa As Integer = 0
            Dim ID_chuyen_nganh As Integer = 0
            Dim ID_khoa_hoc As Integer = 0
            If cmbHe.SelectedValue > 0 Then ID_he = CInt(cmbHe.SelectedValue)
            If cmbKhoa.SelectedValue > 0 Then ID_khoa = CInt(cmbKhoa.SelectedValue)
            If cmbChuyenNganh.SelectedValue > 0 Then ID_chuyen_nganh = CInt(cmbChuyenNganh.SelectedValue)
            If cmbKhoaHoc.SelectedValue > 0 Then ID_khoa_hoc = CInt(cmbKhoaHoc.SelectedValue)

            ' Returns one row per class, grouped by ID_lop, for classes whose curriculum has a
            ' detail row for the term that Get_KyThuByHocKyNamHoc works out from semester, school
            ' year and the class's Nien_khoa. So_sv_trong_lop counts distinct students in
            ' STU_DanhSach with Trang_thai 0 or 4, and is 0 when none match. Single quotes in the
            ' school year are doubled so the text stays inside its SQL literal.
            Dim cmd As String = String.Format("SELECT a.ID_lop, a.ID_dt, a.Khoa_hoc, a.So_sv, k.ID_khoa, k.Ten_khoa, isnull(count(distinct x.ID_sv),0) AS So_sv_trong_lop " & vbCrLf &
                                              "From STU_Lop a LEFT Join " & vbCrLf &
                                              "(" & vbCrLf &
                                              "Select b.ID_lop, b.ID_sv From STU_DanhSach b Join " & vbCrLf &
                                              "STU_HoSoSinhVien c ON b.ID_sv = c.ID_sv" & vbCrLf &
                                              "Where b.Trang_thai In (0, 4)" & vbCrLf &
                                              ") x ON a.ID_lop = x.ID_lop JOIN" & vbCrLf &
                                              "dmKhoa K On a.ID_khoa = k.ID_khoa JOIN " & vbCrLf &
                                              "PLAN_ChuongTrinhDaoTaoChiTiet ctdtct ON a.ID_dt = ctdtct.ID_dt" & vbCrLf &
                                              "WHERE ({0} = 0 Or a.ID_he = {0}) And ({1} = 0 Or a.ID_khoa = {1}) And ({2} = 0 Or a.ID_chuyen_nganh = {2}) And ({3} = 0 Or a.Khoa_hoc = {3})" & vbCrLf &
                                              "AND ctdtct.Ky_thu = dbo.Get_KyThuByHocKyNamHoc({4},'{5}',a.Nien_khoa)" & vbCrLf &
                                              "GROUP BY a.Khoa_hoc, k.ID_khoa, k.Ten_khoa, a.ID_lop, a.ID_dt, a.So_sv" & vbCrLf &
                                              "ORDER BY a.Khoa_hoc", ID_he, ID_khoa, ID_chuyen_nganh, ID_khoa_hoc, kieu_hoc_ky, nam_hoc.Replace("'", "''"))
            ' The last two arguments pass false and a five-minute cache expiry to SelectTable, as
            ' all three queries here do.
            Dim dtw As DataTable = Connect.SelectTable(cmd, False, CacheConnect.CacheExpiryTime.FiveMinutes)


            'Lấy danh sách môn theo chương trình phân kỳ học
            cmd = String.Format("Select DISTINCT b.ID_dt, b.ID_mon, d.Ky_hieu, d.Ten_mon, b.So_hoc_trinh FROM PLAN_ChuongTrinhDaoTao a JOIN " & vbCrLf &
                                "PLAN_ChuongTrinhDaoTaoChiTiet b On a.ID_dt = b.ID_dt JOIN " & vbCrLf &
                                "STU_lop c On a.ID_dt = c.ID_dt JOIN " & vbCrLf &
                                "dmMonHoc d On b.ID_mon = d.ID_mon " & vbCrLf &
                                "WHERE ({0} = 0 Or c.ID_he = {0}) And ({1} = 0 Or c.ID_khoa = {1}) And ({2} = 0 Or c.ID_chuyen_nganh = {2}) And ({3} = 0 Or c.Khoa_hoc = {3}) And" & vbCrLf &
                                "b.Ky_thu = dbo.Get_KyThuByHocKyNamHoc({4},'{5}',c.Nien_khoa)" & vbCrLf &
                                "ORDER BY d.Ten_mon", ID_he, ID_khoa, ID_chuyen_nganh, ID_khoa_hoc, kieu_hoc_ky, nam_hoc.Replace("'", "''"))
            ' dt holds one row per distinct curriculum and subject pair taught in the matching
            ' term. A subject shared by several curricula appears once for each of them here and
            ' is merged later in dtm.
            Dim dt As DataTable = Connect.SelectTable(cmd, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            'Lấy danh sách sinh viên chuyển CTDT
            cmd = String.Format("SELECT b.ID_khoa, b.Khoa_hoc, a.ID_dt_sv, isnull(count(distinct a.ID_sv),0) AS Si_so FROM " & vbCrLf &
                                "STU_DanhSach a JOIN " & vbCrLf &
                                "STU_Lop b ON a.ID_lop = b.ID_lop " & vbCrLf &
                                "WHERE a.ID_dt_sv > 0 And ({0} = 0 Or b.ID_he = {0}) And ({1} = 0 Or b.ID_khoa = {1}) And ({2} = 0 Or b.ID_chuyen_nganh = {2}) And ({3} = 0 Or b.Khoa_hoc = {3})" & vbCrLf &
                                "GROUP BY b.ID_khoa, b.Khoa_hoc, a.ID_dt_sv", ID_he, ID_khoa, ID_chuyen_nganh, ID_khoa_hoc)
            ' This query has no term condition. It counts students with ID_dt_sv greater than 0
            ' per class ID_khoa, Khoa_hoc and ID_dt_sv, and those counts are matched to subject
            ' rows by curriculum id.
            Dim dtsv As DataTable = Connect.SelectTable(cmd, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            'Co so dao tao
            Dim dtk As DataTable = dtw.DefaultView.ToTable(True, "ID_khoa", "Ten_khoa")
            ' dtk is taken from the class rows, so only ID_khoa values that have classes in the
            ' term get a column. Each column is named "K." plus the id, and that name is rebuilt
            ' later to read the value back.
            For Each r As DataRow In dtk.Rows
                dt.Columns.Add("K." & r.Item("ID_khoa"), GetType(Integer))
            Next

            'Khoa hoc
            Dim dtkh As DataTable = dtw.DefaultView.ToTable(True, "Khoa_hoc")
            ' dtkh lists the distinct Khoa_hoc values from the class rows, each becoming a "KH."
            ' plus value column.
            For Each r As DataRow In dtkh.Rows
                dt.Columns.Add("KH." & r.Item("Khoa_hoc"), GetType(Integer))
            Next
            ' The four total columns follow the K. and KH. columns. The sheet relies on this count
            ' of four plus three leading columns, hence the 7 in the column arithmetic below.
            dt.Columns.Add("Sl_ds_nhap_hoc", GetType(Integer))
            dt.Columns.Add("Sl_ds_chua_nhap_hoc", GetType(Integer))
            dt.Columns.Add("Sl_sv_chuyen", GetType(Integer))
            dt.Columns.Add("Tong_so", GetType(Integer))

            ' Fills the per-curriculum counts for each subject row. Every subject of the same
            ' curriculum gets the same numbers, because the filters use only ID_dt.
            For Each rmon As DataRow In dt.Rows
                If rmon.Item("ID_mon") = 33 Then
                    rmon.Item("ID_mon") = 33
                End If


                ' Each K. cell adds three parts. The first is So_sv_trong_lop from classes with
                ' counted students. The second is So_sv from classes with none counted. The third
                ' is Si_so from dtsv rows with that ID_khoa whose ID_dt_sv equals this curriculum.
                ' Example: class A with 30 counted, class B with 0 counted and So_sv 25, and 5
                ' students in dtsv gives 30 + 25 + 5 = 60. The distinct ID_lop projection keeps
                ' each class counted once.
                For Each rdtk As DataRow In dtk.Rows
                    rmon.Item("K." & rdtk.Item("ID_khoa")) = SumColumn(SelectToTable(dtw, String.Format("ID_dt = {0} AND ID_khoa = {1} AND So_sv_trong_lop > 0", rmon.Item("ID_dt"), rdtk.Item("ID_khoa"))).DefaultView.ToTable(True, "ID_lop", "So_sv_trong_lop"), "So_sv_trong_lop") _
                                                               + SumColumn(SelectToTable(dtw, String.Format("ID_dt = {0} AND ID_khoa = {1} AND So_sv_trong_lop = 0", rmon.Item("ID_dt"), rdtk.Item("ID_khoa"))).DefaultView.ToTable(True, "ID_lop", "So_sv"), "So_sv") _
                                                               + SumColumn(SelectToTable(dtsv, String.Format("ID_khoa = {0} AND ID_dt_sv = {1}", rdtk.Item("ID_khoa"), rmon.Item("ID_dt"))), "Si_so")
                Next
                ' Same three-part sum as the K. columns, filtered by Khoa_hoc instead of ID_khoa.
                For Each rdtkh As DataRow In dtkh.Rows
                    rmon.Item("KH." & rdtkh.Item("Khoa_hoc")) = SumColumn(SelectToTable(dtw, String.Format("ID_dt = {0} AND Khoa_hoc = {1} AND So_sv_trong_lop > 0", rmon.Item("ID_dt"), rdtkh.Item("Khoa_hoc"))).DefaultView.ToTable(True, "ID_lop", "So_sv_trong_lop"), "So_sv_trong_lop") _
                                                                 + SumColumn(SelectToTable(dtw, String.Format("ID_dt = {0} AND Khoa_hoc = {1} AND So_sv_trong_lop = 0", rmon.Item("ID_dt"), rdtkh.Item("Khoa_hoc"))).DefaultView.ToTable(True, "ID_lop", "So_sv"), "So_sv") _
                                                                 + SumColumn(SelectToTable(dtsv, String.Format("Khoa_hoc = {0} AND ID_dt_sv = {1}", rdtkh.Item("Khoa_hoc"), rmon.Item("ID_dt"))), "Si_so")
                Next

                'Số lượng sv nhập học
                rmon.Item("Sl_ds_nhap_hoc") = SumColumn(SelectToTable(dtw, String.Format("ID_dt = {0} AND So_sv_trong_lop > 0", rmon.Item("ID_dt"))), "So_sv_trong_lop")
                'Số lượng sv chưa nhập học
                rmon.Item("Sl_ds_chua_nhap_hoc") = SumColumn(SelectToTable(dtw, String.Format("ID_dt = {0} AND So_sv_trong_lop = 0", rmon.Item("ID_dt"))), "So_sv")
                'Số lượng sv chuyển CTDT
                rmon.Item("Sl_sv_chuyen") = SumColumn(SelectToTable(dtsv, String.Format("ID_dt_sv = {0}", rmon.Item("ID_dt"))), "Si_so")
                'Tổng số
                rmon.Item("Tong_so") = rmon.Item("Sl_ds_nhap_hoc") + rmon.Item("Sl_ds_chua_nhap_hoc") + rmon.Item("Sl_sv_chuyen")
            Next
            ' Collapses dt to one row per distinct ID_mon, Ky_hieu, Ten_mon and So_hoc_trinh, then
            ' adds the same K., KH. and total columns in the same order as dt.
            Dim dtm As DataTable = dt.DefaultView.ToTable(True, "ID_mon", "Ky_hieu", "Ten_mon", "So_hoc_trinh")
            For Each r As DataRow In dtk.Rows
                dtm.Columns.Add("K." & r.Item("ID_khoa"), GetType(Integer))
            Next

            'Khoa hoc
            For Each r As DataRow In dtkh.Rows
                dtm.Columns.Add("KH." & r.Item("Khoa_hoc"), GetType(Integer))
            Next
            dtm.Columns.Add("Sl_ds_nhap_hoc", GetType(Integer))
            dtm.Columns.Add("Sl_ds_chua_nhap_hoc", GetType(Integer))
            dtm.Columns.Add("Sl_sv_chuyen", GetType(Integer))
            dtm.Columns.Add("Tong_so", GetType(Integer))

            For Each rmon As DataRow In dtm.Rows
                ' Gathers every curriculum row of dt for this subject, so the loops below sum
                ' across all curricula that contain it.
                Dim rdtctdt = SelectToTable(dt, String.Format("ID_mon = {0}", rmon.Item("ID_mon")))

                For Each rdtk As DataRow In dtk.Rows
                    rmon.Item("K." & rdtk.Item("ID_khoa")) = SumColumn(rdtctdt, "K." & rdtk.Item("ID_khoa"))
                Next
                For Each rdtkh As DataRow In dtkh.Rows
                    rmon.Item("KH." & rdtkh.Item("Khoa_hoc")) = SumColumn(rdtctdt, "KH." & rdtkh.Item("Khoa_hoc"))
                Next
                rmon.Item("Sl_ds_nhap_hoc") = SumColumn(rdtctdt, "Sl_ds_nhap_hoc")
                rmon.Item("Sl_ds_chua_nhap_hoc") = SumColumn(rdtctdt, "Sl_ds_chua_nhap_hoc")
                rmon.Item("Sl_sv_chuyen") = SumColumn(rdtctdt, "Sl_sv_chuyen")

                ' Tong_so is recomputed from the summed parts rather than summed from dt; both
                ' give the same value because addition is linear.
                rmon.Item("Tong_so") = rmon.Item("Sl_ds_nhap_hoc") + rmon.Item("Sl_ds_chua_nhap_hoc") + rmon.Item("Sl_sv_chuyen")
            Next

            ' The Using block disposes the package whether or not the user saves.
            Using pk As ExcelPackage = New ExcelPackage
            Dim ws As ExcelWorksheet = pk.Workbook.Worksheets.Add("Tổng hợp dự kiến mở lớp")
            ws.Cells.Style.Font.Name = "Times New Roman"
            ws.Cells.Style.Font.Size = "12"
            ws.Cells.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            ws.Cells.Style.VerticalAlignment = ExcelVerticalAlignment.Center

            'Đưa tiêu đề
            Dim m_row As Integer = 1
            Dim m_col As Integer = 1
            ' The title is merged across all data columns: 3 leading columns, one per ID_khoa, one
            ' per Khoa_hoc, and 4 totals. With 2 ID_khoa and 3 Khoa_hoc values that spans columns
            ' 1 to 12.
            ws.Cells(m_row, 1, m_row, 7 + dtk.Rows.Count + dtkh.Rows.Count).Merge = True
            ws.Cells(m_row, 1, m_row, 7 + dtk.Rows.Count + dtkh.Rows.Count).Value = "Tổng hợp dự kiến số lượng mở lớp cho kỳ " & ConvertToRoman(kieu_hoc_ky) & " năm học " & nam_hoc
            ws.Cells(m_row, 1, m_row, 7 + dtk.Rows.Count + dtkh.Rows.Count).Style.Font.Size = 14
            ws.Cells(m_row, 1, m_row, 7 + dtk.Rows.Count + dtkh.Rows.Count).Style.Font.Bold = True
            ' Leaves row 2 blank; headers go on row 3 and subject rows start on row 4.
            m_row += 2
            ws.Cells(m_row, m_col, m_row, m_col).Value = "Ký hiệu"
            ws.Cells(m_row, m_col, m_row, m_col).Style.Font.Bold = True
            m_col += 1
            ws.Cells(m_row, m_col, m_row, m_col).Value = "Tên môn"
            ws.Cells(m_row, m_col, m_row, m_col).Style.Font.Bold = True
            m_col += 1
            ws.Cells(m_row, m_col, m_row, m_col).Value = "Số tín chỉ"
            ws.Cells(m_row, m_col, m_row, m_col).Style.Font.Bold = True
            m_col += 1
            'Đưa các cột sinh viên trong lớp vào
            For Each rtitle As DataRow In dtk.Rows
                ' The ID_khoa columns are headed with Ten_khoa, in the same dtk order used for the
                ' data cells below.
                ws.Cells(m_row, m_col, m_row, m_col).Value = rtitle.Item("Ten_khoa").ToString
                ws.Cells(m_row, m_col, m_row, m_col).Style.Font.Bold = True
                m_col += 1
            Next
            For Each rtitle As DataRow In dtkh.Rows
                ws.Cells(m_row, m_col, m_row, m_col).Value = rtitle.Item("Khoa_hoc").ToString
                ws.Cells(m_row, m_col, m_row, m_col).Style.Font.Bold = True
                m_col += 1
            Next
            ws.Cells(m_row, m_col, m_row, m_col).Value = "Số lượng sv nhập học"
            ws.Cells(m_row, m_col, m_row, m_col).Style.Font.Bold = True
            m_col += 1
            ws.Cells(m_row, m_col, m_row, m_col).Value = "Số lượng sv chưa nhập học"
            ws.Cells(m_row, m_col, m_row, m_col).Style.Font.Bold = True
            m_col += 1
            ws.Cells(m_row, m_col, m_row, m_col).Value = "Số lượng sv chuyển CTDT"
            ws.Cells(m_row, m_col, m_row, m_col).Style.Font.Bold = True
            m_col += 1
            ws.Cells(m_row, m_col, m_row, m_col).Value = "Tổng số"
            ws.Cells(m_row, m_col, m_row, m_col).Style.Font.Bold = True
            ' m_col is reset to 1 and m_row advanced, so each subject row starts at column 1 on
            ' the next row.
            m_col = 1
            m_row += 1

            ' Each subject row is written in the same column order as the header row. Values are
            ' written as text via ToString, so a null cell becomes an empty string.
            For Each rview As DataRow In dtm.Rows
                ws.Cells(m_row, m_col, m_row, m_col).Value = rview.Item("Ky_hieu").ToString
                ws.Cells(m_row, m_col, m_row, m_col).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                m_col += 1
                ws.Cells(m_row, m_col, m_row, m_col).Value = rview.Item("Ten_mon").ToString
                ws.Cells(m_row, m_col, m_row, m_col).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                m_col += 1
                ws.Cells(m_row, m_col, m_row, m_col).Value = rview.Item("So_hoc_trinh").ToString
                m_col += 1
                For Each rtitle As DataRow In dtk.Rows
                    ws.Cells(m_row, m_col, m_row, m_col).Value = rview.Item("K." & rtitle.Item("ID_khoa")).ToString
                    m_col += 1
                Next
                For Each rtitle As DataRow In dtkh.Rows
                    ws.Cells(m_row, m_col, m_row, m_col).Value = rview.Item("KH." & rtitle.Item("Khoa_hoc")).ToString
                    m_col += 1
                Next
                ws.Cells(m_row, m_col, m_row, m_col).Value = rview.Item("Sl_ds_nhap_hoc").ToString
                m_col += 1
                ws.Cells(m_row, m_col, m_row, m_col).Value = rview.Item("Sl_ds_chua_nhap_hoc").ToString
                m_col += 1
                ws.Cells(m_row, m_col, m_row, m_col).Value = rview.Item("Sl_sv_chuyen").ToString
                m_col += 1
                ws.Cells(m_row, m_col, m_row, m_col).Value = rview.Item("Tong_so").ToString
                m_col = 1
                m_row += 1
            Next

            ' Column widths are fitted after all cells are filled so the widths reflect the
            ' longest text.
            ws.Cells.AutoFitColumns()

            ' The thin border runs from the header on row 3 to the last written row. With no
            ' subject rows, m_row - 1 is 3, so only the header is bordered.
            Dim border = ws.Cells(3, 1, m_row - 1, 7 + dtk.Rows.Count + dtkh.Rows.Count)
            border.Style.Border.Top.Style = ExcelBorderStyle.Thin
            border.Style.Border.Left.Style = ExcelBorderStyle.Thin
            border.Style.Border.Bottom.Style = ExcelBorderStyle.Thin
            border.Style.Border.Right.Style = ExcelBorderStyle.Thin

            ' The wait form is closed before the modal save dialog so it does not stay over the
            ' dialog.
            SplashScreenManager.CloseForm(False)

            Dim save_dlg = New SaveFileDialog
            ' Only .xlsx is offered; the suggested file name has no extension.
            save_dlg.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            save_dlg.FileName = "Tổng hợp"

            ' Cancelling the dialog discards the built workbook. On OK the file is saved and then
            ' opened with the program associated with .xlsx files.
            If save_dlg.ShowDialog() = DialogResult.OK Then
                pk.SaveAs(New FileInfo(save_dlg.FileName))
                System.Diagnostics.Process.Start(save_dlg.FileName)
            End If
            End Using

        Catch ex As Exception
            ' Any failure in querying, building or saving ends up here. The wait form is closed
            ' and the exception message is shown with Thongbao.
            SplashScreenManager.CloseForm(False)
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
