' Turns a grid of per-campus retake and improvement course statistics into credit courses and
' numbered classes in the database. The grid's DataView is the shared state between the handlers.
' The check-all handler sets its Chon flags, the class-count handler fills So_lop_mo from
' Tong_so_sinhvien, and the lock handler sets Duyet on checked rows and reloads through
' cmdView_Click. Auto-creation reads Da_mo and So_lop_mo from the view, finds or adds the credit
' course, writes its registration scope and replaces its classes. The new classes carry the class
' and programme ID lists that GetList builds.
Partial Public Class lorlaVia_ThongKeHocLai_caiThien_MoLop
    Inherits System.Windows.Forms.Form

    Private Sub cmdTaoLopTuDong_Click(sender As Object, e As EventArgs) Handles cmdTaoLopTuDong.Click
        Try
            ' All four selectors must be filled. The period value is concatenated straight into
            ' the SQL text below, so it must be numeric.
            If Not IsNumeric(luDot.EditValue) Or cmbDen_khoa.Text.Trim = "" Or cmbID_he.Text.Trim = "" Or cmbTu_khoa.Text.Trim = "" Then
                Thongbao("Chọn Đợt học, Hệ, Từ Khóa, Đến Khóa để Khóa dữ liệu!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The splash is shown before the DataSource check, so an early exit on the next line
            ' still closes it through Finally.
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            If grvDanhSachHocPhan.DataSource Is Nothing Then Exit Sub
            Dim dv As DataView = grvDanhSachHocPhan.DataSource
            ' Distinct ID_mon values, so the outer loop runs once per course even when the course
            ' appears on several campuses or with several credit counts.
            Dim dt_MonHoc As DataTable = dv.ToTable(True, "ID_mon")

            Ky_dang_ky = luDot.EditValue
            ' The dates and weeks of every new class come from the first row here. If the period
            ' has no row, building the insert fails outside the inner Try and ends the whole run
            ' through the outer Catch.
            Dim dt_Info As DataTable = ESSConnect.Connect.SelectTable("Select * FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & Ky_dang_ky, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim ID_co_so As Integer = 0
            Dim So_sv As Integer = 0

            ' Zero for campus or student count means no filter is added below.
            If cmbID_co_so.Text.Trim <> "" Then ID_co_so = cmbID_co_so.SelectedValue
            If txtSo_sv.Text.Trim <> "" Then
                If IsNumeric(txtSo_sv.Text.Trim) Then
                    So_sv = txtSo_sv.Text.Trim
                End If
            End If
            ' Each statistic row joins to its sub rows, giving one row per course and student
            ' class, together with that class's ID_dt, for building the ID lists later.
            SQL = "SELECT a.*,sub.ID_lop,l.ID_dt,Ten_co_so,Ten_mon FROM PLAN_ThongKe_HocLaiCaiThien_TheoCoSo a INNER JOIN dmMonHoc b ON a.ID_mon=b.ID_mon" &
                " INNER JOIN dmBoMon c ON b.ID_bm=c.ID_bm" &
                " INNER JOIN dmCoSoDaoTao d ON d.ID_co_so=a.ID_co_so" &
                " INNER JOIN PLAN_ThongKe_HocLaiCaiThien_TheoCoSo_Sub sub ON sub.ID_ky_dang_ky = a.ID_ky_dang_ky AND sub.ID_mon = a.ID_mon" &
                " INNER JOIN STU_Lop l ON sub.ID_lop = l.ID_lop"
            Dim SQLC As String = " WHERE a.ID_ky_dang_ky= " & luDot.EditValue
            If ID_co_so > 0 Then SQLC &= " AND a.ID_co_so=" & ID_co_so
            If So_sv > 0 Then SQLC &= " AND Tong_so_sinhvien>=" & So_sv
            If cmbID_khoa.Text.Trim <> "" Then SQLC &= " AND c.ID_khoa=" & cmbID_khoa.SelectedValue
            SQL &= SQLC
            Dim dt As DataTable = ESSConnect.Connect.SelectTable(SQL, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            For i As Integer = 0 To dt_MonHoc.Rows.Count - 1
                ' Selects from the underlying table, so any RowFilter on dv is not applied to
                ' these rows.
                Dim arrRW As DataRow() = dv.Table.Select("ID_mon = '" & CInt(dt_MonHoc.Rows(i)("ID_mon").ToString) & "'")

                For j As Integer = 0 To arrRW.Length - 1
                    ' chi tao nhung lop Da_mo = 0

                    If arrRW(j)("Da_mo") = False Then
                        ' The progress count is per distinct course, not per row.
                        DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Tiến độ :" & i + 1 & " / " & dt_MonHoc.Rows.Count)
                        DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption("Đang khởi tạo dữ liệu ...")
                        Dim Ky_hieu_goc As String = ""
                        SQL = "Select Ky_hieu FROM dmMonHoc WHERE ID_mon=" & arrRW(j)("ID_mon")
                        Dim dtKyHieugoc As DataTable = clsDM.LoadDanhMuc(SQL)
                        If dtKyHieugoc.Rows.Count > 0 Then Ky_hieu_goc = dtKyHieugoc.Rows(0)("Ky_hieu").ToString.Trim
                        ' Tạo lớp thực hiện theo số lớp mở của học phần
                        Dim Sl_lop_mo As Integer = arrRW(j)("So_lop_mo")
                        ' Continue For moves to the next row of the same course.
                        If Sl_lop_mo = 0 Then Continue For

                        Dim ID_mon_tc As Integer = 0
                        ' A credit course is matched on period, course, credit count and campus,
                        ' so each such combination gets its own record.
                        SQL = "Select ID_mon_tc,ID_mon,So_tin_chi FROM PLAN_MonTinChi_TC a" &
                        " WHERE Ky_dang_ky=" & Ky_dang_ky & " And ID_mon=" & arrRW(j)("ID_mon") & " And So_tin_chi=" & arrRW(j)("So_tin_chi") & " And ID_co_so_dao_tao = " & arrRW(j)("ID_co_so")
                        Dim dtCheck_monTC As DataTable = clsDM.LoadDanhMuc(SQL)
                        ' A new credit course is inserted only when the course's Ky_hieu was
                        ' found, using the symbol plus "-HL". Otherwise ID_mon_tc stays 0 and the
                        ' row is skipped.
                        If dtCheck_monTC.Rows.Count = 0 Then
                            If dtKyHieugoc.Rows.Count > 0 Then
                                SQL = "INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky,Ky_hieu_lop_tc,ID_mon,So_tin_chi,He_so,ID_co_so_dao_tao) VALUES (" & luDot.EditValue & ",N'" & dtKyHieugoc.Rows(0)("Ky_hieu").ToString.Trim.Replace("'", "''") & "-HL" & "'," & arrRW(j)("ID_mon") & "," & arrRW(j)("So_tin_chi") & ",1," & arrRW(j)("ID_co_so") & ")"
                                'Insert vào dữ liệu vào PLAN_MonTinChi_TC
                                clsDM.Execute(SQL)
                                'lấy môn tín chỉ vừa thêm vào
                                SQL = "SELECT Max(ID_mon_tc) ID_mon_tc FROM PLAN_MonTinChi_TC"
                                ' The new record's ID is read as the largest ID_mon_tc in the
                                ' whole table.
                                Dim dt_ID_mon_tc As DataTable = clsDM.LoadDanhMuc(SQL)
                                If dt_ID_mon_tc.Rows.Count > 0 Then
                                    ID_mon_tc = dt_ID_mon_tc.Rows(0)("ID_mon_tc")
                                End If
                            End If

                        Else
                            ID_mon_tc = dtCheck_monTC.Rows(0)("ID_mon_tc")
                        End If

                        If ID_mon_tc > 0 Then
                            ' Thêm phạm vi hệ và khoa
                            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Cập nhật phạm vi")
                            ' A single batch updates the credit course's scope rows if any exist,
                            ' or else inserts one. ID_khoa is taken from the course's department,
                            ' or 0 when none is found. Khoa_hoc, ID_nganh and ID_chuyen_nganh are
                            ' set to 0.
                            SQL = " DECLARE @Count INT " &
                            " Select @Count = (Select COUNT(*) FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = " & ID_mon_tc & ") " &
                            " IF @Count > 0 " &
                            "     BEGIN " &
                            "     UPDATE PLAN_PhamViDangKy_TC SET ID_he = " & cmbID_he.SelectedValue & ", ID_khoa = ISNULL((SELECT ID_khoa FROM dmBoMon a JOIN dmMonHoc b ON b.ID_bm = a.ID_bm AND b.ID_mon = " & arrRW(j)("ID_mon") & " ),0) WHERE ID_mon_tc = " & ID_mon_tc &
                            "     END " &
                            " Else " &
                            "     BEGIN " &
                            "     INSERT INTO PLAN_PhamViDangKy_TC(ID_mon_tc,ID_he,ID_khoa, Khoa_hoc,ID_nganh, ID_chuyen_nganh) " &
                            "     VALUES(" & ID_mon_tc & "," & cmbID_he.SelectedValue & ",ISNULL((SELECT ID_khoa FROM dmBoMon a JOIN dmMonHoc b ON b.ID_bm = a.ID_bm And b.ID_mon = " & arrRW(j)("ID_mon") & " ),0), 0,0, 0) " &
                            "     END"

                            clsDM.Execute(SQL)

                            ' phần xóa, khi tạo lớp thì xóa bên bảng lớp trước
                            ' Existing classes of this row's credit course (its campus's own)
                            ' are cleared, so the new classes are numbered from 1.
                            SQL = "DELETE PLAN_LopTinChi_TC WHERE ID_mon_tc=" & ID_mon_tc
                            clsDM.Execute(SQL)

                            Dim ss As String = ""
                            Dim us As String = ""
                            ' These are the joined rows for this row's campus and course. us
                            ' receives their distinct ID_dt values and ss their distinct ID_lop
                            ' values.
                            Dim arrCv() As Object = dt.Select("ID_co_so = " & arrRW(j)("ID_co_so") & " AND ID_mon = " & arrRW(j)("ID_mon"))
                            us = GetList(arrCv, "ID_dt")
                            ss = GetList(arrCv, "ID_lop")

                            ' With So_lop_mo = 3 and Ky_hieu ABC, this creates ABC-HL 1, ABC-HL 2
                            ' and ABC-HL 3 with STT_LOP 1 to 3. The progress text counts k from 0.
                            For k As Integer = 0 To Sl_lop_mo - 1
                                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Tạo lớp: " & arrRW(j)("Ten_mon") & ": " & k & "/" & Sl_lop_mo)
                                Dim Ky_hieu_lop_tc As String = Ky_hieu_goc & "-HL " & k + 1

                                ' So_sv_min is fixed at 6, and So_sv_max comes from the
                                ' expected-size box. Text in that box that is not numeric makes
                                ' CInt raise, which ends the run through the outer Catch.
                                SQL = "INSERT INTO PLAN_LopTinChi_TC(ID_mon_tc,STT_LOP,So_sv_min,So_sv_max,Ten_lop_hp, Tu_ngay, Den_ngay, Tu_tuan, Den_tuan, ID_dts, ID_lops ) VALUES (" & ID_mon_tc & "," & k + 1 & ",6," & CInt(txtSo_sv_lop_DuKien.Text) & ",N'" & Ky_hieu_lop_tc.Replace("'", "''") & "','" & CDate(dt_Info.Rows(0)("Tu_ngay")).ToString("yyyy-MM-dd") & "', '" & CDate(dt_Info.Rows(0)("Den_ngay")).ToString("yyyy-MM-dd") & "', " &
                                        dt_Info.Rows(0)("Tu_tuan") & ", " & dt_Info.Rows(0)("Den_tuan") & ", '" & us & "', '" & ss & "')"
                                ' A failure on one class shows its message and moves on to the
                                ' next class.
                                Try
                                    ESSConnect.Connect.Execute(SQL)
                                    ' Runs after every class insert, marking the row opened and
                                    ' recounting So_lop_mo with dbo.getSoLopDaMo.
                                    SQL = "UPDATE PLAN_ThongKe_HocLaiCaiThien_TheoCoSo SET" &
                                        " Da_mo=1,So_lop_mo = dbo.getSoLopDaMo(ID_co_so,ID_ky_dang_ky,ID_mon)" &
                                        " WHERE ID_ky_dang_ky=" & Ky_dang_ky & " AND ID_co_so=" & arrRW(j)("ID_co_so") &
                                        " AND ID_mon=" & CInt(arrRW(j)("ID_mon").ToString.Trim) & " AND So_tin_chi=" & arrRW(j)("So_tin_chi")
                                    clsDM.Execute(SQL)
                                Catch ex As Exception
                                    Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                End Try
                            Next
                        End If
                    End If

                Next

            Next


            ' The splash is closed before the message box appears. Finally calls CloseForm again.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            Thongbao("Tạo xong!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a comma list that starts with "0" and adds each value not yet present. Any exception
    ''' returns "0", and an empty array also gives "0".
    ''' </summary>
    Function GetList(ar As DataRow(), ColumeName As String) As String
        Try
            Dim X As String = "0"
            For i As Integer = 0 To ar.Length - 1
                ' Before the first append X has no comma, so the first value is always added.
                ' Values 0, 5, 5 give "0,0,5", while 5, 7, 5 give "0,5,7".
                If X.Contains(",") Then
                    ' Duplicates are found by comparing the split parts with the value's string
                    ' form.
                    If Not X.Split(",").Contains(CStr(ar(i)(ColumeName))) Then
                        X &= "," & ar(i)(ColumeName)
                    End If
                Else
                    X &= "," & ar(i)(ColumeName)
                End If

            Next
            Return X
        Catch ex As Exception
            Return "0"
        End Try

    End Function

    ''' <summary>
    ''' Sets Duyet = 1 on the statistic row behind each checked grid row, keyed on period, campus,
    ''' course and credit count. It then reloads the grid. Errors are ignored without a message.
    ''' </summary>
    Private Sub cmdKhoa_Click(sender As Object, e As EventArgs) Handles cmdKhoa.Click
        Try
            If grvDanhSachHocPhan.DataSource Is Nothing Then Exit Sub
            Dim dv As DataView = grvDanhSachHocPhan.DataSource
            For j As Integer = 0 To dv.Count - 1
                If dv(j)("Chon") Then
                    SQL = " UPDATE PLAN_ThongKe_HocLaiCaiThien_TheoCoSo SET Duyet= 1 " &
                        " WHERE ID_ky_dang_ky= " & luDot.EditValue & " AND ID_co_so=" & dv(j)("ID_co_so") &
                        " AND ID_mon=" & dv(j)("ID_mon") & " AND So_tin_chi=" & dv(j)("So_tin_chi")
                    clsDM.Execute(SQL)
                End If

            Next
            cmdView_Click(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        Cursor = Cursors.WaitCursor
        Try

            ' Exports only when the grid has data bound. The cursor is reset after the Try, so it
            ' is restored even when the export fails.
            If Not grvDanhSachHocPhan.DataSource Is Nothing Then
                ExportToExcel(grcDanhSachHocPhan)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub optCheckAll_CheckedChanged(sender As Object, e As EventArgs) Handles optCheckAll.CheckedChanged
        Try
            If grvDanhSachHocPhan.DataSource Is Nothing Then Exit Sub
            ' dt holds only the rows passing the grid's current filter. A view row changes Chon
            ' only if its campus and course appear there.
            Dim dt As DataTable = GetFilteredGirdView(grvDanhSachHocPhan).ToTable()
            Dim dv As DataView = grvDanhSachHocPhan.DataSource

            For j As Integer = 0 To dv.Count - 1
                Dim Row() As DataRow = dt.Select("ID_co_so = " & dv(j)("ID_co_so") & " AND ID_mon = " & dv(j)("ID_mon"))
                If Row.Length > 0 Then
                    dv(j)("Chon") = optCheckAll.Checked
                End If
            Next
            ' Rebinding the same view refreshes the grid with the changed flags.
            grcDanhSachHocPhan.DataSource = dv
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdSinhVien_TrenLop_Click(sender As Object, e As EventArgs) Handles cmdSinhVien_TrenLop.Click
        Try
            If grvDanhSachHocPhan.DataSource Is Nothing Then Exit Sub
            Dim dv As DataView = grvDanhSachHocPhan.DataSource
            ' The default 30 is always replaced by the typed value or the handler exits, and a
            ' value that is not numeric exits without a message.
            Dim So_sv_lop As Integer = 30
            If txtSo_sv_lop_DuKien.Text.Trim = "" Then
                Thongbao("Phải nhập số sinh viên dự kiến mở của 1 lớp!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            Else
                If IsNumeric(txtSo_sv_lop_DuKien.Text.Trim) Then
                    So_sv_lop = txtSo_sv_lop_DuKien.Text.Trim
                Else
                    Exit Sub
                End If
            End If
            For j As Integer = 0 To dv.Count - 1
                Dim So_lop_mo As Integer = 0
                If dv(j)("Tong_so_sinhvien").ToString.Trim <> "" Then
                    ' This is ceiling division. With 65 students and 30 per class, 65 / 30 = 2.17
                    ' is greater than 65 \ 30 = 2, so 3 classes. With 60 students the result is 2.
                    ' A size of 0 makes the integer division raise, and the handler stops
                    ' silently.
                    If CInt(dv(j)("Tong_so_sinhvien").ToString.Trim) / So_sv_lop > CInt(dv(j)("Tong_so_sinhvien").ToString.Trim) \ So_sv_lop Then
                        So_lop_mo = CInt(dv(j)("Tong_so_sinhvien").ToString.Trim) \ So_sv_lop + 1
                    Else
                        So_lop_mo = CInt(dv(j)("Tong_so_sinhvien").ToString.Trim) \ So_sv_lop
                    End If
                End If
                ' A blank or zero student count still gets one class.
                If So_lop_mo = 0 Then So_lop_mo = 1
                dv(j)("So_lop_mo") = So_lop_mo
            Next

            grcDanhSachHocPhan.DataSource = dv
        Catch ex As Exception

        End Try
    End Sub

    Private Sub grvDanhSachHocPhan_MouseUp(sender As Object, e As MouseEventArgs) Handles grvDanhSachHocPhan.MouseUp
        Try
            ' Only a right click opens the menu.
            If e.Button <> MouseButtons.Right Then Exit Sub
            Dim hInfo As Object = grvDanhSachHocPhan.FocusedRowHandle
            Dim drv As Object = DirectCast(grvDanhSachHocPhan.GetFocusedRow(), DataRowView)
            ' New rows and an empty focus do not get the menu.
            If drv Is Nothing OrElse drv.IsNew Then Exit Sub
            ' A negative handle hides the menu. Otherwise the menu opens at the mouse position on
            ' screen.
            If hInfo >= 0 Then
                PopupMenu1.ShowPopup(BarManager1, New Point(Control.MousePosition.X, Control.MousePosition.Y))
            Else
                PopupMenu1.HidePopup()
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
