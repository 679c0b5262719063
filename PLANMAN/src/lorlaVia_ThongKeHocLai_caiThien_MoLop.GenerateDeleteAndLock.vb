' Three toolbar handlers act on the subject focused in grvDanhSachHocPhan. One adds more credit
' classes, one deletes every class opened for the subject, and one locks the subject. Each handler
' first runs the same filter check and then refuses a row whose Duyet flag is set, so once a
' subject is locked the other two handlers do nothing for it. Each handler copies luDot into the
' shared Ky_dang_ky field before building its SQL. The statistics rows in
' PLAN_ThongKe_HocLaiCaiThien_TheoCoSo hold Da_mo, So_lop_mo and Duyet, which these handlers
' rewrite after each change; delete and lock then reload the grid through cmdView_Click.
Imports DevExpress.XtraEditors

Partial Public Class lorlaVia_ThongKeHocLai_caiThien_MoLop
    Inherits System.Windows.Forms.Form

#Region " Private & Constant "

    'Đối tượng

#End Region

#Region " Event "

    ''' <summary>
    ''' Adds classes only after the first generation has run. It finds or creates the
    ''' PLAN_MonTinChi_TC row for the semester, subject, credit count and campus, and refreshes that
    ''' row's registration scope. It then inserts numbered classes after the existing ones, each
    ''' with a placeholder schedule event, and finally recounts the statistics row.
    ''' </summary>
    Private Sub btnGenThemLopTinChi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGenThemLopTinChi.ItemClick
        Try
            ' Or does not short-circuit, so every control is read; an empty filter or a
            ' non-numeric period stops the handler before the wait form opens.
            If Not IsNumeric(luDot.EditValue) Or cmbDen_khoa.Text.Trim = "" _
                Or cmbID_he.Text.Trim = "" Or cmbTu_khoa.Text.Trim = "" Then
                mdlMsg.Thongbao("Chọn Đợt học, Hệ, Từ Khóa, Đến Khóa để Khóa dữ liệu!", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim dr_daChon As DataRow = grvDanhSachHocPhan.GetFocusedDataRow
            ' A row locked through btnKhoaDuLieu (Duyet = 1) blocks every change here.
            If CBool(dr_daChon("Duyet")) = True Then
                mdlMsg.Thongbao("Môn này đã khóa, bạn không thể thao tác bất cứ thao tác gì", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' Da_mo records that the first generation has run; extra classes are only allowed on
            ' top of it.
            If CBool(dr_daChon("Da_mo")) = False Then
                mdlMsg.Thongbao("Môn chưa gen lớp lần đầu, bạn chưa thể gen lớp bổ sung lúc này ", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' From here on, every Exit Sub and every exception still reaches Finally, which closes
            ' this wait form.
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            ' The InputBox text is converted to Integer implicitly, so a non-numeric entry or
            ' Cancel throws and the outer Catch shows the message; zero is only rejected later,
            ' after the prefix prompt.
            Dim so_lop_mo_them As Integer = InputBox("Nhập số lượng lớp cần mở thêm", "Nhập", "1")
            Dim ID_co_so As Integer = 0
            Dim ID_mon As Integer = 0

            ID_co_so = CInt(dr_daChon("ID_co_so"))
            ID_mon = dr_daChon("ID_mon")
            ' Both ids must be positive; otherwise the handler ends without any message.
            If ID_co_so > 0 And ID_mon > 0 Then
                If MessageBox.Show("Xác nhận tạo thêm " & so_lop_mo_them & " cho môn: " & grvDanhSachHocPhan.GetFocusedRow()("Ten_mon") & " ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    If grvDanhSachHocPhan.DataSource Is Nothing Then
                        Exit Sub
                    End If
                    Dim prefix As String
                    ' The prefix may be empty; it is put in front of every new class name.
                    prefix = InputBox("Nhập tiền tố tên lớp tín chỉ muốn đặt", "Nhập", "")

                    Ky_dang_ky = luDot.EditValue
                    Dim dt_cuaky As DataTable
                    ' The first row supplies the dates and weeks used for every class and event;
                    ' if the semester has no row, Rows(0) throws while the SQL is built, outside
                    ' the inner Try.
                    dt_cuaky = ESSConnect.Connect.SelectTable("Select * FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & Ky_dang_ky)
                    Dim ID_co_so_loc As Integer = 0
                    Dim so_sv_min As Integer = 0
                    If cmbID_co_so.Text.Trim <> "" Then
                        ID_co_so_loc = cmbID_co_so.SelectedValue
                    End If
                    If txtSo_sv.Text.Trim <> "" Then
                        If IsNumeric(txtSo_sv.Text.Trim) Then
                            so_sv_min = CInt(txtSo_sv.Text.Trim)
                        End If

                    End If
                    Dim dt_linhphan As DataTable
                    ' Counts the existing classes for this semester, subject and campus across all
                    ' credit counts; only the row count is used, as the start index for numbering
                    ' the new classes.
                    dt_linhphan = ESSConnect.Connect.SelectTable(" SELECT * FROM PLAN_LopTinChi_TC a JOIN  PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc " _
                                                                 & " WHERE b.Ky_dang_ky = " & Ky_dang_ky & " And b.ID_mon = " & ID_mon & " And b.ID_co_so_dao_tao = " & ID_co_so)

                    DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                    DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu ...")

                    Dim Ky_hieu_mon As String = ""
                    ' The subject symbol is the base of the class names; if the subject is
                    ' missing, Ky_hieu_mon stays empty and no PLAN_MonTinChi_TC row can be created
                    ' below.
                    SQL = "Select Ky_hieu FROM dmMonHoc WHERE ID_mon=" & dr_daChon("ID_mon")
                    Dim dtKyHieuMon As DataTable = clsDM.LoadDanhMuc(SQL)
                    If dtKyHieuMon.Rows.Count > 0 Then
                        Ky_hieu_mon = dtKyHieuMon.Rows(0).Item("Ky_hieu").ToString.Trim
                    End If

                    If so_lop_mo_them = 0 Then
                        mdlMsg.Thongbao("Chưa xác định số lượng lớp mở", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                    Dim ID_mon_tc As Integer = 0
                    ' The match includes So_tin_chi, so the same subject with a different credit
                    ' count gets its own row.
                    SQL = "Select ID_mon_tc, ID_mon, So_tin_chi FROM PLAN_MonTinChi_TC a WHERE Ky_dang_ky=" &
                    Ky_dang_ky & " And ID_mon=" & dr_daChon("ID_mon") &
                    " And So_tin_chi=" & dr_daChon("So_tin_chi") & " And ID_co_so_dao_tao = " & dr_daChon("ID_co_so")
                    Dim dt_mon_tc_cur As DataTable = clsDM.LoadDanhMuc(SQL)
                    If dt_mon_tc_cur.Rows.Count = 0 Then ' Tạo mới môn tín chỉ
                        If dtKyHieuMon.Rows.Count > 0 Then
                            ' The new row gets the symbol plus "-HL" as Ky_hieu_lop_tc and He_so
                            ' 1; SCOPE_IDENTITY in the same batch returns the generated key as
                            ' column ID_mon_tc.
                            SQL = "INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, Ky_hieu_lop_tc, ID_mon, So_tin_chi, He_so, ID_co_so_dao_tao) VALUES (" & luDot.EditValue & _
                        ",N'" & dtKyHieuMon.Rows(0).Item("Ky_hieu").ToString.Trim.Replace("'", "''") & "-HL" & "'," & dr_daChon("ID_mon") & _
                        "," & dr_daChon("So_tin_chi") & ",1," & dr_daChon("ID_co_so") & ") SELECT SCOPE_IDENTITY() ID_mon_tc"
                            Dim dt_mon_tc_new As DataTable = ESSConnect.Connect.SelectTable(SQL)
                            If dt_mon_tc_new.Rows.Count > 0 Then
                                ID_mon_tc = dt_mon_tc_new.Rows(0).Item("ID_mon_tc")
                            End If
                        End If

                    Else
                        ID_mon_tc = dt_mon_tc_cur.Rows(0).Item("ID_mon_tc")
                    End If

                    ' ID_mon_tc is still 0 when the lookup found nothing and nothing could be
                    ' inserted; in that case no classes are created and no success message
                    ' appears.
                    If ID_mon_tc > 0 Then
                        DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Cập nhật phạm vi")
                        ' Update-or-insert of the scope. Existing rows get ID_he from cmbID_he and
                        ' ID_khoa from the subject's department via dmBoMon, or 0 if there is
                        ' none. Otherwise one row is inserted with Khoa_hoc, ID_nganh and
                        ' ID_chuyen_nganh set to 0.
                        SQL = " DECLARE @Count INT " _
                            & " Select @Count = (Select COUNT(*) FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = " & ID_mon_tc & ")" _
                            & " IF @Count > 0 " _
                            & "     BEGIN " _
                            & "     UPDATE PLAN_PhamViDangKy_TC SET ID_he = " & cmbID_he.SelectedValue _
                            & ", ID_khoa = ISNULL((SELECT ID_khoa FROM dmBoMon a JOIN dmMonHoc b ON b.ID_bm = a.ID_bm AND b.ID_mon = " & dr_daChon("ID_mon") & " ),0) WHERE ID_mon_tc = " & ID_mon_tc _
                            & "     END " _
                            & " Else " _
                            & "     BEGIN " _
                            & "     INSERT INTO PLAN_PhamViDangKy_TC(ID_mon_tc,ID_he,ID_khoa, Khoa_hoc,ID_nganh, ID_chuyen_nganh) " _
                            & "     VALUES(" & ID_mon_tc & "," & cmbID_he.SelectedValue & ",ISNULL((SELECT ID_khoa FROM dmBoMon a JOIN dmMonHoc b ON b.ID_bm = a.ID_bm And b.ID_mon = " & dr_daChon("ID_mon") & " ),0), 0,0, 0) " _
                            & "     END"
                        clsDM.Execute(SQL)

                        ' These stay empty, so ID_dts and ID_lops of every new class are stored as
                        ' empty strings.
                        Dim strLHP1 As String = ""
                        Dim strLHP2 As String = ""
                        Dim Ten_GV As String = ""

                        ' Numbering continues after the existing classes. With 2 existing and 3
                        ' requested, i runs 2 to 4, giving STT_LOP 3, 4 and 5 and names ending
                        ' "-HL 3", "-HL 4" and "-HL 5".
                        For i As Integer = dt_linhphan.Rows.Count To dt_linhphan.Rows.Count + so_lop_mo_them - 1


                            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption(dr_daChon("Ten_mon"))

                            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Tạo lớp: " & i & "/" & so_lop_mo_them)
                            Dim ma_lop_hp_moi As String = prefix & Ky_hieu_mon & "-HL " & i + 1
                            ' So_sv_min is fixed at 6 and So_sv_max comes from
                            ' txtSo_sv_lop_DuKien; a non-numeric value there throws outside the
                            ' inner Try and ends the loop. SELECT @@IDENTITY returns the new
                            ' ID_lop_tc.
                            SQL = "INSERT INTO PLAN_LopTinChi_TC(ID_mon_tc,STT_LOP,So_sv_min,So_sv_max,Ten_lop_hp, Tu_ngay, Den_ngay, Tu_tuan, Den_tuan, ID_dts, ID_lops ) VALUES (" _
                            & ID_mon_tc & "," & i + 1 & "," & 6 & "," & CInt(txtSo_sv_lop_DuKien.Text) & ",N'" & ma_lop_hp_moi.Replace("'", "''") & "','" & CDate(dt_cuaky.Rows(0).Item("Tu_ngay")).ToString("yyyy-MM-dd") & "', '" & CDate(dt_cuaky.Rows(0).Item("Den_ngay")).ToString("yyyy-MM-dd") & "', " & dt_cuaky.Rows(0).Item("Tu_tuan") & ", " & dt_cuaky.Rows(0).Item("Den_tuan") & ", '" & Ten_GV & "', '" & strLHP2 & "') SELECT @@IDENTITY "
                            ' Each class has its own Try, so a failed insert is reported and the
                            ' loop moves on to the next number.
                            Try
                                Dim ID_lop_tc_moi As Integer = ESSConnect.Connect.SelectTable(SQL).Rows(0).Item(0)
                                If ID_lop_tc_moi > 0 Then
                                    ' Placeholder event: room 0, staff 0, Thu and Tiet -1, 5
                                    ' periods, spanning the semester's dates and weeks.
                                    ESSConnect.Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC(ID_lop_tc,ID_phong,ID_cb,Thu,Tiet,So_tiet,Tu_ngay,Den_ngay,Tu_tuan,Den_tuan) VALUES (" & ID_lop_tc_moi & ",0,0,-1,-1,5,'" _
                                            & mdlCommon.ConvertDateToStringSql(dt_cuaky.Rows(0).Item("Tu_ngay")) & "','" _
                                            & mdlCommon.ConvertDateToStringSql(dt_cuaky.Rows(0).Item("Den_ngay")) & "'," & dt_cuaky.Rows(0).Item("Tu_tuan") & "," & dt_cuaky.Rows(0).Item("Den_tuan") & ")")
                                End If

                            Catch ex As Exception
                                mdlMsg.Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                            End Try
                        Next

                        ' Runs even if some class inserts failed. So_lop_mo is recounted by
                        ' dbo.getSoLopDaMo rather than incremented, and the filter includes
                        ' So_tin_chi.
                        SQL = "UPDATE PLAN_ThongKe_HocLaiCaiThien_TheoCoSo SET Da_mo=1, So_lop_mo = dbo.getSoLopDaMo(ID_co_so,ID_ky_dang_ky,ID_mon) WHERE ID_ky_dang_ky=" & Ky_dang_ky & " AND ID_co_so=" & dr_daChon("ID_co_so") & " AND ID_mon=" & CInt(dr_daChon("ID_mon").ToString.Trim) & " AND So_tin_chi=" & dr_daChon("So_tin_chi")
                        clsDM.Execute(SQL)

                        mdlMsg.Thongbao("Thành công", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)

                    End If
                End If
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Removes every class opened for the semester, subject and campus, but only when no student is
    ''' registered in any of them; it then resets Da_mo and recounts.
    ''' </summary>
    Private Sub btnXoaCacLopDaGen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXoaCacLopDaGen.ItemClick
        Try
            If Not IsNumeric(luDot.EditValue) Or cmbDen_khoa.Text.Trim = "" _
                Or cmbID_he.Text.Trim = "" Or cmbTu_khoa.Text.Trim = "" Then
                mdlMsg.Thongbao("Chọn Đợt học, Hệ, Từ Khóa, Đến Khóa để Khóa dữ liệu!", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim dr_current As DataRow = grvDanhSachHocPhan.GetFocusedDataRow
            If CBool(dr_current("Duyet")) = True Then
                mdlMsg.Thongbao("Môn này đã khóa, bạn không thể thao tác bất cứ thao tác gì", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Ky_dang_ky = luDot.EditValue
            Dim ID_mon As Object
            ID_mon = dr_current("ID_mon")
            Dim ID_co_so As Object = dr_current("ID_co_so")

            ' A single registration in any of these classes blocks the whole delete, so classes
            ' are never removed partially.
            Dim dt_kiemtra_daDangKy As DataTable = ESSConnect.Connect.SelectTable(" SELECT * FROM STU_DanhSachLopTinChi WHERE ID_lop_tc IN " _
                            & " (" _
                            & "      SELECT a.ID_lop_tc FROM PLAN_LopTinChi_TC a JOIN" _
                            & "      PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc" _
                            & "      WHERE b.Ky_dang_ky = " & Ky_dang_ky & " AND b.ID_mon = " & ID_mon & " AND b.ID_co_so_dao_tao = " & ID_co_so & " )")
            If dt_kiemtra_daDangKy.Rows.Count > 0 Then
                mdlMsg.Thongbao("Sinh viên đã đăng ký lớp học, bạn không thể xóa", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If MessageBox.Show("Bạn có chắc muốn xóa toàn bộ lớp đã mở của môn này??", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Deletes the classes under every matching PLAN_MonTinChi_TC row whatever its
                ' credit count; this statement touches only PLAN_LopTinChi_TC.
                ESSConnect.Connect.Execute("DELETE PLAN_LopTinChi_TC WHERE ID_lop_tc IN ( " _
                    & "    SELECT a.ID_lop_tc FROM PLAN_LopTinChi_TC a JOIN " _
                    & "    PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc " _
                    & "    WHERE b.Ky_dang_ky = " & Ky_dang_ky & " AND b.ID_mon = " & ID_mon & " AND b.ID_co_so_dao_tao = " & ID_co_so & ")")

                ' There is no So_tin_chi filter, so the statistics row of every credit count for
                ' this subject is reset; So_lop_mo is recounted after the delete.
                ESSConnect.Connect.Execute("UPDATE PLAN_ThongKe_HocLaiCaiThien_TheoCoSo SET Da_mo = 0, So_lop_mo = dbo.getSoLopDaMo(ID_co_so,ID_ky_dang_ky,ID_mon) WHERE ID_ky_dang_ky = " & Ky_dang_ky & " AND ID_co_so = " & ID_co_so & " AND ID_mon = " & ID_mon)
                mdlMsg.Thongbao("Thành công", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                ' Reloads the grid so the focused row shows the new Da_mo and So_lop_mo.
                cmdView_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Locks the subject by setting Duyet = 1 on its statistics rows for the semester and campus;
    ''' none of these handlers clears the flag again.
    ''' </summary>
    Private Sub btnKhoaDuLieu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKhoaDuLieu.ItemClick
        Try
            If Not IsNumeric(luDot.EditValue) Or cmbDen_khoa.Text.Trim = "" _
                Or cmbID_he.Text.Trim = "" Or cmbTu_khoa.Text.Trim = "" Then
                mdlMsg.Thongbao("Chọn Đợt học, Hệ, Từ Khóa, Đến Khóa để Khóa dữ liệu!", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim dr_current As DataRow = grvDanhSachHocPhan.GetFocusedDataRow
            If CBool(dr_current("Duyet")) = True Then
                mdlMsg.Thongbao("Môn này đã khóa", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Ky_dang_ky = luDot.EditValue
            Dim ID_mon As Object
            ID_mon = dr_current("ID_mon")
            Dim ID_co_so As Object = dr_current("ID_co_so")


            If MessageBox.Show("Bạn có chắc muốn khóa lại??", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Like the delete handler's update, this matches every credit count of the
                ' subject.
                ESSConnect.Connect.Execute("UPDATE PLAN_ThongKe_HocLaiCaiThien_TheoCoSo SET Duyet = 1 WHERE ID_ky_dang_ky = " & Ky_dang_ky & " AND ID_co_so = " & ID_co_so & " AND ID_mon = " & ID_mon)
                mdlMsg.Thongbao("Thành công", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                cmdView_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

End Class
