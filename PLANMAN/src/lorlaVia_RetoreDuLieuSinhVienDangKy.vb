' This form lists the backups recorded for one registration period and one source table, and lets
' the user drop a backup or restore it over the live data. Load fills the grid from the backup
' list, joined with staff and period details. When no backup exists, a placeholder row with ID 0
' is shown instead, and both buttons check for that ID before doing anything. Restore first checks
' that the backup table still exists, then picks a restore routine by the source table name passed
' to the constructor. Each routine runs one transactional SQL batch that deletes the period's live
' rows and copies the backup rows back.
Imports ESSConnect

Public Class lorlaVia_RetoreDuLieuSinhVienDangKy

    ''' <summary>
    ''' The registration period whose backups are listed. It is used only by the Load query; restore
    ''' takes the period from the selected row instead.
    ''' </summary>
    Private mKy_dang_ky As Integer
    ''' <summary>
    ''' The live table whose backups are listed. It also decides which restore routine
    ''' btnRetore_Click calls; values other than the two handled there match no Case, so no restore
    ''' call is made.
    ''' </summary>
    Private mTen_bang As String

    Public Sub New(ByVal Ky_dang_ky As Integer, ByVal Ten_bang As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mKy_dang_ky = Ky_dang_ky
        mTen_bang = Ten_bang
    End Sub

    Private Sub lorlaVia_RetoreDuLieuSinhVienDangKy_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim dt As DataTable
            ' TT numbers rows within each ID, and Ten_dot builds a label such as "Đợt 1 HK 2/…"
            ' from the period's fields. The table name is embedded in an N'' literal, so its
            ' apostrophes are doubled.
            dt = Connect.SelectTable(" SELECT ROW_NUMBER() OVER (PARTITION BY ID ORDER BY ID) AS TT, a.*, b.Ma_cb, b.Ho_ten, CONCAT(N'Đợt ',c.Dot, ' HK ', c.Hoc_ky, '/', c.Nam_hoc) AS Ten_dot " &
                                    " FROM PLAN_DanhSachKyDangKyBackup a JOIN " &
                                    " PLAN_GiaoVien b ON a.ID_cb = b.ID_cb JOIN  " &
                                    " PLAN_HocKyDangKy_TC c ON a.Ky_dang_ky = c.Ky_dang_ky  " &
                                    " WHERE a.Ky_dang_ky = " & mKy_dang_ky & " AND a.Ten_bang = N'" & Replace(mTen_bang, "'", "''") & "'", False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' With no backups, one placeholder row is added: ID 0 marks it, the message sits in
            ' the Ma_cb column and the other columns stay null.
            If dt.Rows.Count = 0 Then
                Dim newrow As DataRow = dt.NewRow
                newrow("ID") = 0
                newrow("Ma_cb") = "Chưa có bản ghi nào cho đợt này"
                dt.Rows.Add(newrow)
            End If

            grcDanhSach.DataSource = dt
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnXoa_Click(sender As Object, e As EventArgs) Handles btnXoa.Click
        Try
            Dim dr As DataRow = grvDanhSach.GetFocusedDataRow()
            ' ID 0 marks the placeholder row, which has no backup table behind it.
            If dr("ID") = 0 Then
                Thongbao("Đây là dòng hướng dẫn!!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            If MessageBox.Show("Xác nhận xóa điểm backup này khỏi hệ thống??", "Xác nhận",
                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                ' The name is quoted two ways. In the SYS.tables lookup it sits inside a string
                ' literal, so apostrophes are doubled. In DROP TABLE it sits inside brackets, so
                ' "]" is doubled. The table is dropped before the list entry is deleted, so a
                ' failed drop leaves the entry in place.
                Connect.Execute(" IF EXISTS(SELECT * FROM SYS.tables WHERE NAME = N'" & dr("Ten_bang_backup").ToString().Replace("'", "''") & "') " &
                                " BEGIN " &
                                "     DROP TABLE [" & dr("Ten_bang_backup").ToString().Replace("]", "]]") & "] END")

                Connect.Execute("DELETE PLAN_DanhSachKyDangKyBackup WHERE ID = " & dr("ID"))
                ' The grid row is removed only after both statements succeed. If either throws,
                ' the catch shows the message and the row stays.
                grvDanhSach.DeleteRow(grvDanhSach.FocusedRowHandle)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnRetore_Click(sender As Object, e As EventArgs) Handles btnRetore.Click
        Try
            Dim dr As DataRow = grvDanhSach.GetFocusedDataRow()
            If dr("ID") = 0 Then
                Thongbao("Đây là dòng hướng dẫn!!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' The batch returns a single row holding 1 if the backup table exists and 0 if it does
            ' not.
            Dim dt As DataTable = Connect.SelectTable(" IF EXISTS(SELECT * FROM SYS.tables WHERE NAME = N'" & dr("Ten_bang_backup").ToString().Replace("'", "''") & "') " &
                                                      "      BEGIN " &
                                                      "          SELECT 1 " &
                                                      "      END " &
                                                      "  ELSE " &
                                                      "      BEGIN " &
                                                      "          SELECT 0 " &
                                                      "      END", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' If the backup table is gone, its list entry is removed from the database and the
            ' grid, and the restore stops.
            If dt.Rows(0)(0) = 0 Then
                Thongbao("Không còn tìm thấy dữ liệu này trên hệ thống!! Tiến trình retore dừng lại", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Connect.Execute("DELETE PLAN_DanhSachKyDangKyBackup WHERE ID = " & dr("ID"))
                grvDanhSach.DeleteRow(grvDanhSach.FocusedRowHandle)
                Exit Sub
            End If

            If MessageBox.Show("Xác nhận khôi phục dữ liệu này. Khi tiến trình hoàn tất, dữ liệu sẽ đè lên dữ liệu hiện tại. Đây là thao tác cần cân nhắc, bạn xác nhận retore không, nhấn Yes để tiến trình bắt đầu??", "Xác nhận",
                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                ' The routine is chosen by the form's table name, while the period and backup
                ' table name come from the focused row.
                Select Case mTen_bang
                    Case "STU_DanhSachLopTinChi"
                        RetoreDangKy(dr("Ky_dang_ky"), dr("Ten_bang_backup"))
                    Case "PLAN_SukiensTinChi_TC"
                        RetoreTKB(dr("Ky_dang_ky"), dr("Ten_bang_backup"))
                End Select


                Thongbao("Hoàn thành, hãy tải lại dữ liệu để kiểm tra!!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the period's registrations with the backup rows. First it deletes registrations
    ''' whose credit class belongs to a subject in the period, following the join chain from
    ''' registration to class to subject. Then it inserts the backup rows with IDENTITY_INSERT on,
    ''' so they keep their original IDs. The INSERT runs through EXEC, so the backup name has "]"
    ''' doubled for its brackets and then apostrophes doubled for the N'' literal around it. The
    ''' backup table must have every listed column. On error, the CATCH rolls back, turns
    ''' IDENTITY_INSERT off and rethrows.
    ''' </summary>
    Private Sub RetoreDangKy(ByVal Ky_dang_ky As Integer, ByVal Ten_bang_backup As String)
        Try
            Connect.Execute(" BEGIN TRY BEGIN TRAN; " &
                            " DELETE STU_DanhSachLopTinChi  " &
                            " FROM  STU_DanhSachLopTinChi a JOIN " &
                            " PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN  " &
                            "  Plan_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc  " &
                            " WHERE c.Ky_dang_ky = " & Ky_dang_ky & "; " &
                            " SET IDENTITY_INSERT STU_DanhSachLopTinChi ON; " &
                            " EXEC(N' INSERT INTO STU_DanhSachLopTinChi([ID],[ID_lop_tc],[ID_sv],[So_tin_chi_LT],[So_tin_chi_TH],[Hoc_lai],[Duyet],[Huy_dang_ky],[Ly_do],[Rut_bot_hoc_phan],[Chuyen_nganh2],[Ngoai_ngan_sach],[Cu_tuyen],[Dia_chi],[Id_lop],[Hoc_phi_theo_hoc_phan],[Hoc_phi_theo_hoc_phan_Thu_Them],[Tinh_chat],[Don_gia],[Cai_thien],[Mien_giam_hp],[CLC],[Ngay_dang_ky],[Ky_phu],[Lop_chat_luong_cao],[Ghi_chu_insert],[is_MienHoc],[Chot_hp],[Thong_tin_lich_hoc])  " &
                            " SELECT [ID],[ID_lop_tc],[ID_sv],[So_tin_chi_LT],[So_tin_chi_TH],[Hoc_lai],[Duyet],[Huy_dang_ky],[Ly_do],[Rut_bot_hoc_phan],[Chuyen_nganh2],[Ngoai_ngan_sach],[Cu_tuyen],[Dia_chi],[Id_lop],[Hoc_phi_theo_hoc_phan],[Hoc_phi_theo_hoc_phan_Thu_Them],[Tinh_chat],[Don_gia],[Cai_thien],[Mien_giam_hp],[CLC],[Ngay_dang_ky],[Ky_phu],[Lop_chat_luong_cao],[Ghi_chu_insert],[is_MienHoc],[Chot_hp],[Thong_tin_lich_hoc] FROM [" & Ten_bang_backup.Replace("]", "]]").Replace("'", "''") & "]'); " &
                            " SET IDENTITY_INSERT STU_DanhSachLopTinChi OFF; COMMIT TRAN; END TRY " &
                            " BEGIN CATCH IF @@TRANCOUNT > 0 ROLLBACK TRAN; SET IDENTITY_INSERT STU_DanhSachLopTinChi OFF; THROW; END CATCH")
        Catch ex As Exception
            ' Rethrows to btnRetore_Click, which shows the message and skips its completion
            ' notice.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Does the same delete-then-insert restore as RetoreDangKy, but for the period's timetable
    ''' events, with that table's own column list. The same quoting, identity and rollback rules
    ''' apply.
    ''' </summary>
    Private Sub RetoreTKB(ByVal Ky_dang_ky As Integer, ByVal Ten_bang_backup As String)
        Try
            Connect.Execute(" BEGIN TRY BEGIN TRAN; " &
                            " DELETE PLAN_SukiensTinChi_TC " &
                            " FROM  PLAN_SukiensTinChi_TC a JOIN " &
                            " PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " &
                            " Plan_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc  " &
                            " WHERE c.Ky_dang_ky = " & Ky_dang_ky & "; " &
                            " SET IDENTITY_INSERT PLAN_SukiensTinChi_TC ON; " &
                            " EXEC(N' INSERT INTO PLAN_SukiensTinChi_TC([ID],[ID_lop_tc],[ID_phong],[ID_cb],[Thu],[Tiet],[So_tiet],[Loai_tiet],[Da_xep_lich],[Ghi_chu],[Tu_ngay],[Den_ngay],[Tu_tuan],[Den_tuan],[Ca_hoc],[Tu_ngay_dk],[Den_ngay_dk],[PLAN_ChuongTrinhDaoTaoChiTiet_KhauBai_ID],[ID_cb_2],[ID_phuong_phap_day1],[So_tiet_pp1],[ID_phuong_phap_day2],[So_tiet_pp2],[ID_hinh_thuc_giang],[ID_ngon_ngu_giang],[Locked],[So_tiet_da_giang]) " &
                            " SELECT [ID],[ID_lop_tc],[ID_phong],[ID_cb],[Thu],[Tiet],[So_tiet],[Loai_tiet],[Da_xep_lich],[Ghi_chu],[Tu_ngay],[Den_ngay],[Tu_tuan],[Den_tuan],[Ca_hoc],[Tu_ngay_dk],[Den_ngay_dk],[PLAN_ChuongTrinhDaoTaoChiTiet_KhauBai_ID],[ID_cb_2],[ID_phuong_phap_day1],[So_tiet_pp1],[ID_phuong_phap_day2],[So_tiet_pp2],[ID_hinh_thuc_giang],[ID_ngon_ngu_giang],[Locked],[So_tiet_da_giang] FROM [" & Ten_bang_backup.Replace("]", "]]").Replace("'", "''") & "]'); " &
                            " SET IDENTITY_INSERT PLAN_SukiensTinChi_TC OFF; COMMIT TRAN; END TRY " &
                            " BEGIN CATCH IF @@TRANCOUNT > 0 ROLLBACK TRAN; SET IDENTITY_INSERT PLAN_SukiensTinChi_TC OFF; THROW; END CATCH")
        Catch ex As Exception
            ' Rethrows so the caller reports the error instead of the completion notice.
            Throw
        End Try
    End Sub

End Class
