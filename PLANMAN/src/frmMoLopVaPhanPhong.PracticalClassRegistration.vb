' Three ribbon and button handlers on the class-opening form read the school-year combo and the
' rows ticked in the bgrvDanhSach grid. The first builds a report of students holding a role title
' in credit classes with Loai_lop 2 for the chosen year, numbered by training site. The second
' enrolls students into ticked practical credit classes in two passes over the same grouped rows.
' The first pass validates every group and stops with an Excel error list if any group fails. The
' second pass, under a wait form, inserts students group by group and collects per-student
' failures into that same error table. The third handler passes the ticked rows to a checking
' dialog.
Imports System.Drawing
Imports System.IO

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraSplashScreen
Imports ESS.Objects.STU
Imports ESSConnect

Partial Public Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns silently when no school year is chosen. The splash form is closed both before
    ''' printing and again in Finally, so it is closed on the success path and on the error path.
    ''' </summary>
    Private Sub btnDanhSachSinhVienThucTapTaiCoSo_TruongDoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDanhSachSinhVienThucTapTaiCoSo_TruongDoan.Click
        Try
            If cmbNamHoc.Text = "" Then Return
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            ' The inner query gathers, for credit classes with Loai_lop 2 in the chosen year, each
            ' registered student with site, administrative class, major, system and role. DISTINCT
            ' folds repeats that come from several schedule events. DENSE_RANK numbers sites
            ' without gaps, and ROW_NUMBER restarts within each site. For example, two students at
            ' site A and one at site B give TTCS 1,1,2 and TTSV 1,2,1. The year text has its
            ' quotes doubled before it is placed in the literal.
            Dim sqlCoSo As String = String.Format("SELECT 
DENSE_RANK() OVER (ORDER BY Ten_co_so) TTCS, 
ROW_NUMBER() OVER (PARTITION BY Ten_co_so ORDER BY Ten_co_so, Ten_lop, Ma_sv) AS TTSV, * FROM 
(
  SELECT DISTINCT 
  c.isNgoai_tinh, d.ID_co_so, d.Ten_co_so, l.Ma_sv, l.Ho_ten, l.Dienthoai_canhan, 
  m.ID_lop, m.Ten_lop, m.Nien_khoa, m.Khoa_hoc, cn.ID_chuyen_nganh, cn.Chuyen_nganh, he.ID_he, he.Ten_he, cdsv.ID_chuc_danh, cdsv.Chuc_danh
  FROM PLAN_LopTinChi_TC a JOIN  
  PLAN_SukiensTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc LEFT JOIN  
  PLAN_MonTinChi_TC e ON a.ID_mon_tc = e.ID_mon_tc LEFT JOIN  
  dmPhongHoc c ON b.ID_phong = c.ID_phong LEFT JOIN  
  dmCoSoDaoTao d ON c.ID_co_so = d.ID_co_so LEFT JOIN  
  dmMonHoc f ON e.ID_mon = f.ID_mon LEFT JOIN  
  dmGioHoc g ON b.Tiet = g.Tiet LEFT JOIN  
  dmCaHoc h ON g.Ca = h.Ca LEFT JOIN  
  STU_DanhSachLopTinChi i ON a.ID_lop_tc = i.ID_lop_tc JOIN  
  STU_DanhSach k ON i.ID_sv = k.ID_sv JOIN  
  STU_HoSoSinhVien l ON i.ID_sv = l.ID_sv JOIN  
  STU_Lop m ON k.ID_lop = m.ID_lop JOIN  
  dmHe he ON m.ID_he = he.ID_he JOIN  
  dmChuyenNganh cn ON m.ID_chuyen_nganh = cn.ID_chuyen_nganh JOIN  
  PLAN_HocKyDangKy_TC n ON e.Ky_dang_ky = n.Ky_dang_ky JOIN 
  dmChucDanhSinhVien cdsv ON i.ID_chuc_danh = cdsv.ID_chuc_danh 
  WHERE a.Loai_lop = 2 And n.Nam_hoc = '{0}' 
) temp", cmbNamHoc.Text.Replace("'", "''"))
            Dim dtCoSo As DataTable = Connect.SelectTable(sqlCoSo, CacheExpiryTime:=CacheConnect.CacheExpiryTime.CacheTemporary)
            ' The heading texts are attached to the result table itself through AddTieuDe, so the
            ' report gets data and titles from the one table passed to its constructor.
            AddTieuDe(dtCoSo, "")
            AddTieuDe(dtCoSo, "Tieu_de1", "DANH SÁCH SINH VIÊN TRƯỞNG ĐOÀN, NHÓM TRƯỞNG CÁC NGÀNH ĐI TTTN")
            AddTieuDe(dtCoSo, "Tieu_de2", "TẠI CÁC CƠ SỞ Y TẾ")
            AddTieuDe(dtCoSo, "Tieu_de3", "NĂM HỌC " & cmbNamHoc.Text)
            ' Closing here, before PrintXtraReport, keeps the wait form from covering the report
            ' preview.
            SplashScreenManager.CloseForm(False)
            Dim report As New rptIXLAVIO_DanhSachTruongNhomTruongDoan(dtCoSo)
            PrintXtraReport(report)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Nothing is enrolled unless every group passes the first loop. An empty selection, or any
    ''' ticked row whose isThuc_hanh is False, ends the handler before either loop runs.
    ''' </summary>
    Private Sub btnDangKyTuDongChoSinhVienLopThucHanh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDangKyTuDongChoSinhVienLopThucHanh.ItemClick
        Try
            ' 2. Lấy thông tin của dòng được check
            Dim dtChon As DataTable = GetChonGirdView(bgrvDanhSach)
            If dtChon.Rows.Count = 0 Then
                MessageBox.Show("Bạn chưa chọn lớp nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            ElseIf dtChon.Select("isThuc_hanh = False").Count > 0 Then 'Hiện tại nếu có 1 lớp là lý thuyết hoặc thực hành độc lập, kết thúc chương trình
                MessageBox.Show("Danh sách lớp bạn chọn có chứa lớp lý thuyết", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            ' The two passes share dtError. Validation errors fill only Ten_lop_tc, with the
            ' joined list of class names, and Trang_thai. Enrollment errors also fill the student
            ' columns.
            Dim dtError As New DataTable
            dtError.Columns.Add("Ten_lop_tc")
            dtError.Columns.Add("Ma_sv")
            dtError.Columns.Add("Ho_ten")
            dtError.Columns.Add("Ten_lop")
            dtError.Columns.Add("Trang_thai")
            ' ToTable with True keeps distinct combinations of ID_lop_lt, ID_mon and ID_lops, so
            ' each theory class is handled once. For example, three ticked practical classes
            ' sharing ID_lop_lt 15 give one group row, and its classes are later fetched back from
            ' dtChon by that ID.
            Dim dtGroup As DataTable = dtChon.DefaultView.ToTable(True, "ID_lop_lt", "ID_mon", "ID_lops")

            For Each r As DataRow In dtGroup.Rows
                'Bắt lỗi cho lớp thực hành độc lập
                If r("ID_lop_lt") = 0 Then
                    Dim rError As DataRow = dtError.NewRow
                    ' GetTableList joins the Ten_lop_tc values of every ticked class in this
                    ' group, so one error row names them all.
                    rError("Ten_lop_tc") = dtChon.SelectToTable("ID_lop_lt = " & r("ID_lop_lt")).GetTableList("Ten_lop_tc")
                    rError("Trang_thai") = "Các lớp này là lớp thực hành độc lập, hãy kiểm tra lại"
                    dtError.Rows.Add(rError)
                Else
                    'Kiểm trả lại phạm vi, tránh trường hợp đã ẩn đi rồi
                    If String.IsNullOrEmpty(r("ID_lops").ToString) Then
                        Dim rError As DataRow = dtError.NewRow
                        rError("Ten_lop_tc") = dtChon.SelectToTable("ID_lop_lt = " & r("ID_lop_lt")).GetTableList("Ten_lop_tc")
                        rError("Trang_thai") = "Các lớp này chưa gán phạm vi, hãy kiểm tra lại"
                        dtError.Rows.Add(rError)
                    Else
                        'Kiểm tra bằng cách xem số sinh viên chuyên ngành và không chuyên ngành/phân tổ hiện tại có lớn hơn 0 và bằng
                        'Số tổ của lớp tín chỉ được chọn thì thôi
                        '1. Kiểm tra xem môn tín chỉ có nằm trong phạm vi của lớp phạm vi khổng
                        '2. Nếu nằm trong phạm vi, chuyên ngành hay không chuyên ngành (Kien_thuc)
                        '3. Kiểm tra số tổ đã phân trong lớp phạm vi đã được bằng với số tổ của lớp được chọn tín chỉ

                        Dim dt As DataTable = ESSConnect.Connect.SelectTable($"SELECT ISNULL(a.ToChuyenNganh,0) ToChuyenNganh, ISNULL(a.ToKhongChuyenNganh,0) ToKhongChuyenNganh FROM STU_DanhSach a JOIN 
STU_HoSoSinhVien b ON a.ID_sv = b.ID_sv 
WHERE a.ID_lop IN ({r("ID_lops")})", CacheExpiryTime:=CacheConnect.CacheExpiryTime.CacheTemporary)

                        ' Finds curriculum lines of the scope classes' programs that contain this
                        ' subject. No row means the subject lies outside the scope's program. When
                        ' there are several rows, only the first row's Kien_thuc is used.
                        Dim dtMapping As DataTable = Connect.SelectTable($"SELECT a.Kien_thuc, a.ID_mon FROM PLAN_ChuongTrinhDaoTaoChiTiet a JOIN 
PLAN_ChuongTrinhDaoTaoKienThuc b ON a.Kien_thuc = b.ID_kien_thuc JOIN 
STU_Lop c ON a.ID_dt = c.ID_dt 
WHERE c.ID_lop IN ({r("ID_lops")}) AND a.ID_mon = {r("ID_mon")}", CacheExpiryTime:=CacheConnect.CacheExpiryTime.CacheTemporary)

                        'Kiểm tra thứ tự
                        If dtMapping.Rows.Count = 0 Then
                            Dim rError As DataRow = dtError.NewRow
                            rError("Ten_lop_tc") = dtChon.SelectToTable("ID_lop_lt = " & r("ID_lop_lt")).GetTableList("Ten_lop_tc")
                            rError("Trang_thai") = "Môn tín chỉ nằm ngoài phạm vi chương trình của lớp phạm vi, không kiểm tra được"
                            dtError.Rows.Add(rError)
                        Else
                            Dim rMapping As DataRow = dtMapping.Rows(0)
                            Dim dtTo As DataTable
                            'Phạm vi chuyên ngành
                            Dim arrDelete() As DataRow
                            ' A Kien_thuc of 4 chooses the ToChuyenNganh group column; any other
                            ' value chooses ToKhongChuyenNganh. Students whose group is 0,
                            ' including nulls turned into 0 by ISNULL, are excluded. Only distinct
                            ' group numbers are counted.
                            If rMapping("Kien_thuc") = 4 Then
                                dtTo = dt.SelectToTable("ToChuyenNganh > 0").DefaultView.ToTable(True, "ToChuyenNganh")
                                arrDelete = dtChon.Select("ID_lop_lt = " & r("ID_lop_lt"))
                            Else
                                dtTo = dt.SelectToTable("ToKhongChuyenNganh > 0").DefaultView.ToTable(True, "ToKhongChuyenNganh")
                                arrDelete = dtChon.Select("ID_lop_lt = " & r("ID_lop_lt"))
                            End If

                            ' The second pass pairs the i-th ticked class with the i-th group, so
                            ' the counts must match. Groups 1,2,3 with three ticked classes pass.
                            ' Groups 1,2 with three classes fail.
                            If dtTo.Rows.Count <> arrDelete.Count Then
                                Dim rError As DataRow = dtError.NewRow
                                rError("Ten_lop_tc") = dtChon.SelectToTable("ID_lop_lt = " & r("ID_lop_lt")).GetTableList("Ten_lop_tc")
                                rError("Trang_thai") = "Số lượng tổ đã chia không khớp số lượng lớp tín chỉ đã chọn, hãy kiểm tra lại"
                                dtError.Rows.Add(rError)
                            Else

                            End If
                        End If
                    End If
                End If
            Next

            ' Any validation error exports the list and returns before the wait form opens, so no
            ' insert happens.
            If dtError.Rows.Count > 0 Then
                MessageBox.Show("Trong các lớp tích chọn, có lớp không thỏa mãn, nhấn Ok để xem file excel lỗi", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ExportDataTableToExcel(dtError)
                Return
            End If

            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)

            'Bắt đầu chay tổ
            For Each r As DataRow In dtGroup.Rows
                'Kiểm tra bằng cách xem số sinh viên chuyên ngành và không chuyên ngành/phân tổ hiện tại có lớn hơn 0 và bằng
                'Số tổ của lớp tín chỉ được chọn thì thôi
                '1. Kiểm tra xem môn tín chỉ có nằm trong phạm vi của lớp phạm vi khổng
                '2. Nếu nằm trong phạm vi, chuyên ngành hay không chuyên ngành (Kien_thuc)
                '3. Kiểm tra số tổ đã phân trong lớp phạm vi đã được bằng với số tổ của lớp được chọn tín chỉ

                Dim dt As DataTable = ESSConnect.Connect.SelectTable($"SELECT a.ID_sv, b.Ma_sv, b.Ho_ten, c.ID_tt, c.Trang_thai, ISNULL(a.ToChuyenNganh,0) ToChuyenNganh, ISNULL(a.ToKhongChuyenNganh,0) ToKhongChuyenNganh, d.Ten_lop FROM STU_DanhSach a JOIN 
STU_HoSoSinhVien b ON a.ID_sv = b.ID_sv JOIN 
dmTrangThaiHoc c ON a.Trang_thai = c.ID_tt JOIN 
STU_Lop d ON a.ID_lop = d.ID_lop 
WHERE a.ID_lop IN ({r("ID_lops")})", CacheExpiryTime:=CacheConnect.CacheExpiryTime.CacheTemporary)

                ' Rows(0) below depends on this query returning a row, which the first pass
                ' required for every group that reached this point.
                Dim dtMapping As DataTable = Connect.SelectTable($"SELECT a.Kien_thuc, a.ID_mon FROM PLAN_ChuongTrinhDaoTaoChiTiet a JOIN 
PLAN_ChuongTrinhDaoTaoKienThuc b ON a.Kien_thuc = b.ID_kien_thuc JOIN 
STU_Lop c ON a.ID_dt = c.ID_dt 
WHERE c.ID_lop IN ({r("ID_lops")}) AND a.ID_mon = {r("ID_mon")}", CacheExpiryTime:=CacheConnect.CacheExpiryTime.CacheTemporary)

                Dim rMapping As DataRow = dtMapping.Rows(0)
                Dim dtTo As DataTable
                ' Holds the ticked practical classes of this theory class, in the order they
                ' appear in dtChon. Index i of this table is matched to index i of dtTo.
                Dim dtLopTinChi As DataTable = dtChon.SelectToTable("ID_lop_lt = " & r("ID_lop_lt"))
                If rMapping("Kien_thuc") = 4 Then
                    dtTo = dt.SelectToTable("ToChuyenNganh > 0").DefaultView.ToTable(True, "ToChuyenNganh")
                Else
                    dtTo = dt.SelectToTable("ToKhongChuyenNganh > 0").DefaultView.ToTable(True, "ToKhongChuyenNganh")
                End If

                'Đã đảm bãoo được số tổ và Số lượng sinh viên, giờ bắt đầu tiến hành chia tổ
                For indexToInChuyenNganh As Integer = 0 To dtLopTinChi.Rows.Count - 1
                    Dim rdUse As DataRow = dtLopTinChi.Rows(indexToInChuyenNganh)
                    Dim dtUse As DataTable
                    If rMapping("Kien_thuc") = 4 Then
                        ' Students are taken by exact group number. With groups 1 and 2 in dt, and
                        ' classes X then Y in dtLopTinChi, X receives group 1's students and Y
                        ' receives group 2's students.
                        dtUse = dt.SelectToTable("ToChuyenNganh = " & dtTo.Rows(indexToInChuyenNganh)("ToChuyenNganh"))
                    Else
                        dtUse = dt.SelectToTable("ToKhongChuyenNganh = " & dtTo.Rows(indexToInChuyenNganh)("ToKhongChuyenNganh"))
                    End If
                    'Đăng ký sinh viên

                    For index As Integer = 0 To dtUse.Rows.Count - 1
                        Dim rowUse As DataRow = dtUse.Rows(index)
                        ' The per-student Try turns any failure into an error row, so the loop
                        ' moves on to the remaining students.
                        Try
                            'Kiểm tra công nợ xem thế nào
                            If rowUse("ID_tt") = 0 Then
                                'Kiểm tra công nợ phải nhỏ hơn ngưỡng, or sinh viên trong phạm vi không giới hạn công nợ
                                If mdlCommon.CheckCongNoTaiChinhSinhVien(rowUse("ID_sv").ToString, 0, "") Then
                                    Try
                                        ' The SELECT from STU_DANHSACH adds a row only if the
                                        ' student still has Trang_thai 0. NOT EXISTS skips a
                                        ' student already in this credit class, so a second run
                                        ' does not create duplicates. Inserted rows get Duyet 1.
                                        Connect.Execute(" INSERT INTO STU_DanhSachLopTinChi(ID_lop_tc, ID_sv, Duyet) 
 SELECT " & rdUse("ID_lop_tc") & " AS ID_lop_tc, ds.ID_sv, 1 AS Duyet FROM STU_DANHSACH ds WHERE ds.ID_sv = '" & rowUse("ID_sv").ToString.Replace("'", "''") & "' AND Trang_thai = 0 AND " & vbNewLine & " NOT EXISTS " & vbNewLine & " (SELECT a.ID_sv FROM STU_DanhSachLopTinChi a JOIN STU_DanhSach b ON b.ID_sv = a.ID_sv WHERE b.ID_sv = ds.ID_sv AND a.ID_lop_tc = " & rdUse("ID_lop_tc") & " AND b.ID_lop IN (" & rdUse("ID_lops") & "))")
                                        ' This runs only after the insert statement returns
                                        ' without error. If the insert throws, the Catch below
                                        ' records the exception text for that student and skips
                                        ' this call.
                                        SaveLogDangKyAndUpdateDonGia(CStr(rowUse("ID_sv")), CInt(rdUse("ID_lop_tc")), True)
                                    Catch ex As Exception
                                        Dim rError As DataRow = dtError.NewRow
                                        rError("Ten_lop_tc") = rdUse("Ten_lop_tc")
                                        rError("Ma_sv") = rowUse("Ma_sv")
                                        rError("Ho_ten") = rowUse("Ho_ten")
                                        rError("Ten_lop") = rowUse("Ten_lop")
                                        rError("Trang_thai") = ex.ToString
                                        dtError.Rows.Add(rError)
                                    End Try
                                Else
                                    Dim rError As DataRow = dtError.NewRow
                                    rError("Ten_lop_tc") = rdUse("Ten_lop_tc")
                                    rError("Ma_sv") = rowUse("Ma_sv")
                                    rError("Ho_ten") = rowUse("Ho_ten")
                                    rError("Ten_lop") = rowUse("Ten_lop")
                                    rError("Trang_thai") = "Công nợ vượt ngưỡng được đăng ký"
                                    dtError.Rows.Add(rError)
                                End If
                            Else
                                Dim rError As DataRow = dtError.NewRow
                                rError("Ten_lop_tc") = rdUse("Ten_lop_tc")
                                rError("Ma_sv") = rowUse("Ma_sv")
                                rError("Ho_ten") = rowUse("Ho_ten")
                                ' Error rows for a status failure leave Ten_lop empty, unlike the
                                ' other per-student errors.
                                rError("Trang_thai") = $"Sinh viên trạng thái {rowUse("Trang_thai")}"
                                dtError.Rows.Add(rError)
                            End If
                        Catch ex As Exception
                            Dim rError As DataRow = dtError.NewRow
                            rError("Ten_lop_tc") = rdUse("Ten_lop_tc")
                            rError("Ma_sv") = rowUse("Ma_sv")
                            rError("Ho_ten") = rowUse("Ho_ten")
                            rError("Trang_thai") = ex.ToString
                            dtError.Rows.Add(rError)
                        End Try
                    Next
                    ' One log entry is written per practical class after all its students are
                    ' processed, whether or not some of them failed.
                    mdlCommon.SaveLog(70103, LoaiSuKien.Sua, gobjUser.UserName & " chạy tự động đăng ký sinh viên  vào lớp " & rdUse("Ten_lop_tc") & " ID_lop_tc: " & rdUse("ID_lop_tc"))
                Next
            Next
            ' Closed before the result message, so the wait form does not cover the message box or
            ' the Excel export.
            SplashScreenManager.CloseForm(False)

            ' Success is reported only when no student produced an error row. Otherwise the full
            ' list of failures is exported.
            If dtError.Rows.Count = 0 Then
                MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Có đăng ký thất bại, nhấn Ok để lưu kết quả ./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ExportDataTableToExcel(dtError)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Requires at least one ticked row, then opens the checking dialog modally and centred,
    ''' passing it the ticked rows.
    ''' </summary>
    Private Sub btnXacDinhLopLyThuyetThucHanh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXacDinhLopLyThuyetThucHanh.ItemClick
        Try
            Dim dtChon As DataTable = GetChonGirdView(bgrvDanhSach)
            If dtChon.Rows.Count = 0 Then
                Thongbao("Chưa tích chọn lớp nào! Kiểm tra lại", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If


            With New lorlaVia_KiemTraLopLyThuyetThucHanh(dtChon)
                .StartPosition = FormStartPosition.CenterScreen
                .ShowDialog()
            End With
        Catch ex As Exception

        End Try
    End Sub
End Class
