' Creates credit classes for the courses checked in the retake and improvement statistics grid,
' and lets the user set how many classes each checked course needs. Generation checks the filters,
' reads the period's dates and weeks, and loads the statistics with their class lists. Then, for
' each checked row not yet opened, it finds or inserts the credit course, upserts its registration
' scope, deletes its old classes and inserts So_lop_mo new ones, each with a placeholder schedule
' event. Each row gets a status text, and the checked table is exported to Excel at the end. The
' count handler writes the So_lop_mo values that generation later reads.
Imports ESS.Bussines
Imports DevExpress.XtraBars
Imports DevExpress.XtraSplashScreen
Imports ESSConnect
Partial Public Class lorlaVia_ThongKeHocLai_caiThien_MoLop
    Inherits System.Windows.Forms.Form

    Private Sub btnGenLopTinChiChon_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnGenLopTinChiChon.ItemClick
        Try
            ' Or evaluates all four checks, and if any one fails the handler stops before touching
            ' the database.
            If Not IsNumeric(luDot.EditValue) Or cmbDen_khoa.Text.Trim = "" Or cmbID_he.Text.Trim = "" Or cmbTu_khoa.Text.Trim = "" Then
                ThongBao("Chọn Đợt học, Hệ, Từ Khóa, Đến Khóa để Khóa dữ liệu!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim Ky_hieu As String
            ' The entered prefix goes in front of the course symbol in every generated class name,
            ' and its content is not checked.
            Ky_hieu = InputBox("Nhập tiền tố tên lớp tín chỉ muốn đặt", "Nhập", "")
            ' This check runs after the prompt, so the prefix is asked for even when the grid has
            ' no data.
            If grvDanhSachHocPhan.DataSource Is Nothing Then Exit Sub
            ' The wait form is closed in the Finally block, so early exits such as the
            ' empty-selection one below also close it.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True)
            Dim tbMonChon As DataTable = GetChonGirdView(grvDanhSachHocPhan)
            ' Trang_thai holds each row's outcome and is part of the exported table; it starts as
            ' DBNull, and the success check after the class loop relies on that.
            tbMonChon.Columns.Add("Trang_thai")
            Dim dv As DataView = tbMonChon.DefaultView
            If dv.Count = 0 Then
                ThongBao("Chưa tích chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The distinct course IDs drive the outer loop, so the progress counter counts
            ' courses, not checked rows.
            Dim tbMon_tmp As DataTable = dv.ToTable(True, "ID_mon")
            Ky_dang_ky = luDot.EditValue
            ' Row 0 of this table supplies the dates and weeks for every class and event; if the
            ' period has no row, those reads throw inside the per-class Try and become the row
            ' status.
            Dim tbTuan As DataTable = Connect.SelectTable("Select * FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & Ky_dang_ky)
            Dim ID_co_so As Integer = 0
            Dim Tong_so_sinhvien As Integer = 0
            ' An ID_co_so of 0 means the campus filter is left out of the statistics query.
            If cmbID_co_so.Text.Trim <> "" Then ID_co_so = cmbID_co_so.SelectedValue
            ' Blank or non-numeric input leaves Tong_so_sinhvien at 0, which drops the
            ' minimum-student filter.
            If txtSo_sv.Text.Trim <> "" Then
                If IsNumeric(txtSo_sv.Text.Trim) Then
                    Tong_so_sinhvien = txtSo_sv.Text.Trim
                End If
            End If
            ' The join to the sub table gives one row per student class (ID_lop, with its ID_dt)
            ' for each campus and course, and these rows feed the class lists stored on each new
            ' class.
            SQL = "SELECT a.*,sub.ID_lop,l.ID_dt,Ten_co_so,Ten_mon " +
                "FROM PLAN_ThongKe_HocLaiCaiThien_TheoCoSo a " +
                    "INNER JOIN dmMonHoc b ON a.ID_mon=b.ID_mon " +
                    "INNER JOIN dmBoMon c ON b.ID_bm=c.ID_bm " +
                    "INNER JOIN dmCoSoDaoTao d ON d.ID_co_so=a.ID_co_so " +
                    "INNER JOIN PLAN_ThongKe_HocLaiCaiThien_TheoCoSo_Sub sub ON sub.ID_ky_dang_ky = a.ID_ky_dang_ky AND sub.ID_mon = a.ID_mon " +
                    "INNER JOIN STU_Lop l ON sub.ID_lop = l.ID_lop"
            Dim DK As String = " WHERE a.ID_ky_dang_ky= " & luDot.EditValue
            If ID_co_so > 0 Then DK = DK & " AND a.ID_co_so=" & ID_co_so
            ' For example, entering 30 keeps only statistics rows with at least 30 students.
            If Tong_so_sinhvien > 0 Then DK = DK & " AND Tong_so_sinhvien>=" & Tong_so_sinhvien
            If cmbID_khoa.Text.Trim <> "" Then DK = DK & " AND c.ID_khoa=" & cmbID_khoa.SelectedValue

            SQL = SQL & DK
            Dim tbThongKe As DataTable = Connect.SelectTable(SQL)
            For i As Integer = 0 To tbMon_tmp.Rows.Count - 1
                ' The rows in the checked table that share this course, one per campus or credit
                ' variant.
                Dim rows As DataRow() = dv.Table.Select("ID_mon = '" & CInt(tbMon_tmp.Rows(i)("ID_mon").ToString) & "'")
                For j As Integer = 0 To rows.Length - 1
                    Dim r As DataRow = rows(j)
                    ' Rows already marked Da_mo are not regenerated and only receive a status
                    ' text.
                    If r("Da_mo") = False Then
                        SplashScreenManager.Default.SetWaitFormDescription("Tiến độ :" & i + 1 & " / " & tbMon_tmp.Rows.Count)
                        SplashScreenManager.Default.SetWaitFormCaption("Đang khởi tạo dữ liệu ...")
                        Dim Ky_hieu_hoc_phan As String = ""
                        SQL = "Select Ky_hieu FROM dmMonHoc WHERE ID_mon=" & r("ID_mon")
                        Dim tbMon As DataTable = clsDM.LoadDanhMuc(SQL)
                        If tbMon.Rows.Count > 0 Then
                            Ky_hieu_hoc_phan = tbMon.Rows(0)("Ky_hieu").ToString.Trim
                        End If

                        ' So_lop_mo is the count set by the count handler; zero skips the row with
                        ' a status message.
                        Dim So_lop_can_mo As Integer = r("So_lop_mo")
                        If So_lop_can_mo = 0 Then
                            r("Trang_thai") = "Môn này chưa chỉ định số lớp cần mở"
                            Continue For
                        End If
                        Dim ID_mon_tc As Integer = 0
                        ' A credit course is matched on period, course, credits and campus, so
                        ' each credit or campus variant of one course gets its own record.
                        SQL = "Select ID_mon_tc,ID_mon,So_tin_chi FROM PLAN_MonTinChi_TC a WHERE Ky_dang_ky=" & Ky_dang_ky & " And ID_mon=" & r("ID_mon") & " And So_tin_chi=" & r("So_tin_chi") & " And ID_co_so_dao_tao = " & r("ID_co_so")
                        Dim tbKT As DataTable = clsDM.LoadDanhMuc(SQL)
                        'kiểm tra đã tạo mon hay chưa
                        If tbKT.Rows.Count = 0 Then
                            ' If the course symbol was not found, no credit course is inserted,
                            ' ID_mon_tc stays 0 and the row is skipped, leaving its status empty.
                            If tbMon.Rows.Count > 0 Then
                                ' The new record's symbol is the course symbol plus "-HL", with a
                                ' coefficient of 1.
                                SQL = "INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky,Ky_hieu_lop_tc,ID_mon,So_tin_chi,He_so,ID_co_so_dao_tao) " &
                                    "VALUES (" & luDot.EditValue & ",N'" & tbMon.Rows(0)("Ky_hieu").ToString.Trim.Replace("'", "''") & "-HL" & "'," & r("ID_mon") & "," & r("So_tin_chi") & ",1," & r("ID_co_so") & ") SELECT SCOPE_IDENTITY() ID_mon_tc"
                                ' The new credit course's ID is read back in the same batch as
                                ' its insert.
                                Dim tbTmp As DataTable = clsDM.LoadDanhMuc(SQL)
                                If tbTmp.Rows.Count > 0 Then
                                    ID_mon_tc = tbTmp.Rows(0)("ID_mon_tc")
                                End If
                            End If
                        Else
                            ID_mon_tc = tbKT.Rows(0)("ID_mon_tc")
                        End If

                        If ID_mon_tc > 0 Then 'đã tạo được môn tín chỉ

                            'phạm vi
                            SplashScreenManager.Default.SetWaitFormDescription("Cập nhật phạm vi")
                            ' Existing scope rows for the credit course are updated with the
                            ' chosen system and the course's faculty, taken from its department or
                            ' 0 if none. Otherwise one row is inserted with Khoa_hoc, ID_nganh and
                            ' ID_chuyen_nganh set to 0.
                            SQL = " DECLARE @Count INT " &
                                    " Select @Count = (Select COUNT(*) FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = " & ID_mon_tc & ") " &
                                    " IF @Count > 0 " &
                                    "     BEGIN " &
                                    "     UPDATE PLAN_PhamViDangKy_TC SET ID_he = " & cmbID_he.SelectedValue & ", ID_khoa = ISNULL((SELECT ID_khoa FROM dmBoMon a JOIN dmMonHoc b ON b.ID_bm = a.ID_bm AND b.ID_mon = " & r("ID_mon") & " ),0) WHERE ID_mon_tc = " & ID_mon_tc &
                                    "     END " &
                                    " Else " &
                                    "     BEGIN " &
                                    "     INSERT INTO PLAN_PhamViDangKy_TC(ID_mon_tc,ID_he,ID_khoa, Khoa_hoc,ID_nganh, ID_chuyen_nganh) " &
                                    "     VALUES(" & ID_mon_tc & "," & cmbID_he.SelectedValue & ",ISNULL((SELECT ID_khoa FROM dmBoMon a JOIN dmMonHoc b ON b.ID_bm = a.ID_bm And b.ID_mon = " & r("ID_mon") & " ),0), 0,0, 0) " &
                                    "     END"
                            clsDM.Execute(SQL)
                            'end phạm vi

                            SQL = "DELETE PLAN_LopTinChi_TC WHERE ID_mon_tc=" & ID_mon_tc & ""
                            ' Every existing class of the credit course is removed first, so
                            ' running again replaces the classes instead of adding to them.
                            clsDM.Execute(SQL)
                            Dim Xa_hoi As String = ""
                            ' These statistics rows are matched on this campus and course; GetList
                            ' turns their ID_lop and ID_dt columns into the text written into
                            ' ID_lops and ID_dts of every generated class.
                            Dim ID_sv_tmps As Object() = tbThongKe.Select("ID_co_so = " & r("ID_co_so") & " AND ID_mon = " & r("ID_mon"))
                            Dim EN As String = GetList(ID_sv_tmps, "ID_lop")
                            Dim ID_dts As String = GetList(ID_sv_tmps, "ID_dt")
                            For ii As Integer = 0 To So_lop_can_mo - 1
                                SplashScreenManager.Default.SetWaitFormDescription("Tạo lớp: " & r("Ten_mon") & ": " & ii & "/" & So_lop_can_mo)
                                ' For example, prefix "K1", symbol "MATH" and ii = 0 give
                                ' "K1MATH-HL 1".
                                Dim Ten_lop_hp As String = Ky_hieu & Ky_hieu_hoc_phan & "-HL " & ii + 1

                                ' Each class gets a minimum of 6 students and a maximum from
                                ' txtSo_sv_lop_DuKien via CInt. @@IDENTITY returns the new class
                                ' ID used for its event.
                                SQL = "INSERT INTO PLAN_LopTinChi_TC(ID_mon_tc,STT_LOP,So_sv_min,So_sv_max,Ten_lop_hp, Tu_ngay, Den_ngay, Tu_tuan, Den_tuan, ID_dts, ID_lops ) " &
                                    "VALUES (" & ID_mon_tc & "," & ii + 1 & ",6," & CInt(txtSo_sv_lop_DuKien.Text) & ",N'" & Ten_lop_hp.Replace("'", "''") & "','" & CDate(tbTuan.Rows(0)("Tu_ngay")).ToString("yyyy-MM-dd") & "', '" & CDate(tbTuan.Rows(0)("Den_ngay")).ToString("yyyy-MM-dd") & "', " & tbTuan.Rows(0)("Tu_tuan") & ", " & tbTuan.Rows(0)("Den_tuan") & ", '" & ID_dts & "', '" & EN & "') SELECT @@IDENTITY "

                                Dim tbInsert As DataTable
                                ' A failure here shows a message, is kept as the row's status
                                ' and moves on to the next class of the same course.
                                Try
                                    tbInsert = Connect.SelectTable(SQL)
                                    Dim Thanh_cong As Integer = tbInsert.Rows(0)(0)
                                    If Thanh_cong > 0 Then
                                        ' The placeholder event has room and teacher 0, day and
                                        ' period -1 and 5 periods, over the period's full date and
                                        ' week range.
                                        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC(ID_lop_tc,ID_phong,ID_cb,Thu,Tiet,So_tiet,Tu_ngay,Den_ngay,Tu_tuan,Den_tuan) " &
                                                        "VALUES (" & Thanh_cong & ",0,0,-1,-1,5,'" & ConvertDateToStringSql(tbTuan.Rows(0)("Tu_ngay")) & "','" & ConvertDateToStringSql(tbTuan.Rows(0)("Den_ngay")) & "'," & tbTuan.Rows(0)("Tu_tuan") & "," & tbTuan.Rows(0)("Den_tuan") & ")")
                                    End If
                                    ' This runs after every class, not once per row, and marks the
                                    ' statistics row opened with So_lop_mo recomputed by
                                    ' dbo.getSoLopDaMo.
                                    SQL = "UPDATE PLAN_ThongKe_HocLaiCaiThien_TheoCoSo" &
                                        " SET Da_mo=1,So_lop_mo = dbo.getSoLopDaMo(ID_co_so,ID_ky_dang_ky,ID_mon)" &
                                        " WHERE ID_ky_dang_ky=" & Ky_dang_ky & " AND ID_co_so=" & r("ID_co_so") & " AND ID_mon=" & CInt(r("ID_mon").ToString.Trim) & " AND So_tin_chi=" & r("So_tin_chi")
                                    clsDM.Execute(SQL)
                                Catch ex As Exception
                                    ' Each failure overwrites the status, so the last message
                                    ' remains and the "Thành công" status below is not set.
                                    r("Trang_thai") = ex.Message
                                    ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                End Try

                            Next
                            If IsDBNull(r("Trang_thai")) Then r("Trang_thai") = "Thành công"
                        End If

                    Else
                        r("Trang_thai") = "Môn này đã tạo trước đó"
                    End If
                Next

            Next

            SplashScreenManager.CloseForm(False)
            ThongBao("Hoàn thành! Nhấn Ok để trích xuất kết quả", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' The export contains every checked row with its status, including rows skipped as
            ' already opened or with no count.
            ExportDataTableToExcel(dv.ToTable)

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Finally

            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps _Tu_tuan and _Den_tuan equal to the week range of the selected period's data row;
    ''' non-numeric values leave them unchanged.
    ''' </summary>
    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged
        If IsNumeric(luDot.EditValue) Then
            _Tu_tuan = luDot.GetSelectedDataRow()("Tu_tuan")
            _Den_tuan = luDot.GetSelectedDataRow()("Den_tuan")
        End If

    End Sub

    ''' <summary>
    ''' Writes one class count to every checked row so that a later generation run opens that many
    ''' classes per row.
    ''' </summary>
    Private Sub btnNhapSoLuongLopCanMo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnNhapSoLuongLopCanMo.ItemClick
        Try
            Dim tbMon As DataTable = GetChonGirdView(grvDanhSachHocPhan)
            If tbMon.Rows.Count = 0 Then
                ThongBao("Bạn chưa chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The InputBox text is converted to Integer implicitly; non-numeric input throws and
            ' is reported by the Catch below.
            Dim So_lop_can_mo As Integer = InputBox("Nhập số lượng lớp cần mở", "Nhập", 1)
            For Each r As DataRow In tbMon.Rows
                ' The match leaves out So_tin_chi, so every credit variant of the course at that
                ' campus in the period gets the same count.
                Connect.Execute("UPDATE PLAN_ThongKe_HocLaiCaiThien_TheoCoSo SET So_lop_mo = " & So_lop_can_mo & " WHERE ID_ky_dang_ky = " & r("ID_ky_dang_ky") & " AND ID_co_so = " & r("ID_co_so") & " AND ID_mon = " & r("ID_mon"))

            Next

            ' Reloading the view shows the new counts, and the next generation run reads them from
            ' the grid.
            cmdView_Click(Nothing, Nothing)
            ThongBao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try

    End Sub
End Class
