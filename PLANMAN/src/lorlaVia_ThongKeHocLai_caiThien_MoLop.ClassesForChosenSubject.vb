' Generates retake classes for the subject focused in the statistics grid, and lists the classes
' already opened for it. The generate handler first checks the filter controls and the row's
' locked and opened flags. It then finds or creates the credit subject for the term, campus and
' credit count, writes its registration scope, deletes its existing classes and inserts So_lop_mo
' new classes, each with one placeholder schedule event. The classes take their term dates from
' PLAN_HocKyDangKy_TC and their programme and class lists from statistics detail rows that match
' the filters. The check handler reads back the non-cancelled classes for the same subject, campus
' and term.
Imports ESSConnect
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports ESS.DBManager
Imports ESS.Bussines
Imports ESS.Objects
Imports DevExpress.XtraSplashScreen

Partial Public Class lorlaVia_ThongKeHocLai_caiThien_MoLop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refuses to add classes to a subject that is already opened. Any exit after the wait form is
    ''' shown, including the Exit Sub statements inside the Try, still reaches the Finally block.
    ''' </summary>
    Private Sub btnTaoLopTinChiChoMonChiDinh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnTaoLopTinChiChoMonChiDinh.ItemClick
        Try
            ''Kiểm tra điều kiện đầu vào
            'Kiem tra du lieu dau vao
            If Not IsNumeric(luDot.EditValue) Or cmbDen_khoa.Text.Trim = "" Or cmbID_he.Text.Trim = "" Or cmbTu_khoa.Text.Trim = "" Then
                Thongbao("Chọn Đợt học, Hệ, Từ Khóa, Đến Khóa để Khóa dữ liệu!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' With no focused row, oRow is Nothing and the flag read below throws, which the outer
            ' Catch turns into a message.
            Dim oRow As DataRow = grvDanhSachHocPhan.GetFocusedDataRow
            ' Duyet is checked before Da_mo, so a row that is both locked and opened gets the
            ' locked message.
            If CBool(oRow!Duyet) Then
                Thongbao("Môn này đã khóa, bạn không thể thao tác bất cứ thao tác gì", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If CBool(oRow!Da_mo) Then
                Thongbao("Môn này đã gen lớp, bạn không thể gen lại, bạn chỉ có thể gen thêm lớp", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            'Xác định đang chọn môn nào
            Dim ID_co_so, ID_mon As Integer
            ID_co_so = 0
            ID_mon = 0
            ' The implicit Integer conversion throws on a DBNull value, which ends in the outer
            ' Catch.
            ID_co_so = oRow!ID_co_so
            ID_mon = oRow!ID_mon
            If ID_co_so > 0 And ID_mon > 0 Then
                ' Only an explicit Yes continues; No falls through to the Finally block with no
                ' message.
                Dim Mess As MsgBoxResult = MessageBox.Show("Xác nhận tạo lớp cho môn: " & grvDanhSachHocPhan.GetFocusedRow()("Ten_mon") & " ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If Mess = vbYes Then
                    'Update dữ liệu xuống bảng chính ở đây
                    Dim DsGetFocusedRow As Object = grvDanhSachHocPhan.DataSource
                    If DsGetFocusedRow Is Nothing Then
                        Exit Sub
                    Else
                        ' The prefix starts every class name; cancelling the box yields an empty
                        ' string, so the names start with the subject code.
                        Dim strTenLop As String = InputBox("Nhập tiền tố tên lớp tín chỉ muốn đặt", "Nhập", "")
                        ' Ky_dang_ky is a form member shared with other code; it is overwritten
                        ' with the selected term and used by the later queries of this run.
                        Ky_dang_ky = luDot.EditValue
                        ' Only the first row of this table is used, for the dates and weeks of
                        ' every class and event.
                        Dim dtDot As DataTable = Connect.SelectTable("Select * FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & Ky_dang_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                        Dim ID_co_so_ThongKe As Integer = 0
                        Dim So_sv_co_the_mo As Integer = 0

                        ' The campus filter is optional: an empty combo leaves the value 0 and
                        ' adds no campus condition.
                        If cmbID_co_so.Text.Trim <> "" Then
                            ID_co_so_ThongKe = cmbID_co_so.SelectedValue
                        End If
                        ' For example, typing 20 appends " AND Tong_so_sinhvien>=20", so only
                        ' statistics rows with at least 20 students contribute programmes and
                        ' classes.
                        If txtSo_sv.Text.Trim <> "" And IsNumeric(txtSo_sv.Text.Trim) Then
                            So_sv_co_the_mo = txtSo_sv.Text.Trim
                        End If

                        ' Joins each statistics row to its detail rows and their classes, giving
                        ' one row per class. The subject and department joins supply the
                        ' department filter.
                        SQL = "SELECT a.*,sub.ID_lop,l.ID_dt,Ten_co_so,Ten_mon FROM PLAN_ThongKe_HocLaiCaiThien_TheoCoSo a " &
                              "INNER JOIN dmMonHoc b ON a.ID_mon=b.ID_mon " &
                              "INNER JOIN dmBoMon c ON b.ID_bm=c.ID_bm " &
                              "INNER JOIN dmCoSoDaoTao d ON d.ID_co_so=a.ID_co_so " &
                              "INNER JOIN PLAN_ThongKe_HocLaiCaiThien_TheoCoSo_Sub sub ON sub.ID_ky_dang_ky = a.ID_ky_dang_ky AND sub.ID_mon = a.ID_mon " &
                              "INNER JOIN STU_Lop l ON sub.ID_lop = l.ID_lop"
                        Dim StrTmp As String = " WHERE a.ID_ky_dang_ky= " & luDot.EditValue
                        If ID_co_so_ThongKe > 0 Then
                            StrTmp &= " AND a.ID_co_so=" & ID_co_so_ThongKe
                        End If

                        If So_sv_co_the_mo > 0 Then
                            StrTmp &= " AND Tong_so_sinhvien>=" & So_sv_co_the_mo
                        End If
                        If cmbID_khoa.Text.Trim <> "" Then
                            StrTmp &= " AND c.ID_khoa=" & cmbID_khoa.SelectedValue
                        End If

                        SQL &= StrTmp
                        ' dt only supplies the programme and class ids for the focused subject and
                        ' campus; it does not set how many classes are made.
                        Dim dt As DataTable = Connect.SelectTable(SQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)

                        If oRow!Da_mo = False Then
                            SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu ...")
                            Dim Ky_hieu As String = ""
                            ' The subject code feeds both the credit subject code and each class
                            ' name. If the subject is not found, the code stays empty and no
                            ' credit subject is created.
                            SQL = "Select Ky_hieu FROM dmMonHoc WHERE ID_mon=" & oRow!ID_mon
                            Dim dtMon As DataTable = clsDM.LoadDanhMuc(SQL)
                            If dtMon.Rows.Count > 0 Then
                                Ky_hieu = dtMon.Rows(0)!Ky_hieu.ToString.Trim
                            End If
                            ' So_sv holds So_lop_mo, the number of classes to create, not a
                            ' student count; for example, 3 yields classes numbered 1 to 3.
                            Dim So_sv As Integer = oRow!So_lop_mo
                            If So_sv = 0 Then
                                Thongbao("Chưa xác định số lượng lớp mở", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                                Exit Sub
                            End If
                            Dim ID_mon_tc As Integer = 0

                            ' A credit subject is identified by term, subject, credit count and
                            ' campus. Reusing an existing one keeps its id, so its old classes are
                            ' replaced below.
                            SQL = "Select ID_mon_tc,ID_mon,So_tin_chi FROM PLAN_MonTinChi_TC a WHERE Ky_dang_ky=" & Ky_dang_ky & " And ID_mon=" & oRow!ID_mon & " And So_tin_chi=" & oRow!So_tin_chi & " And ID_co_so_dao_tao = " & oRow!ID_co_so
                            Dim dtMonTC As DataTable = clsDM.LoadDanhMuc(SQL)
                            If dtMonTC.Rows.Count = 0 Then
                                If dtMon.Rows.Count > 0 Then
                                    ' A new credit subject is coded as the subject code plus -HL
                                    ' (MATH1 becomes MATH1-HL) with coefficient 1. Quotes are
                                    ' doubled so an apostrophe in the code still forms valid SQL.
                                    SQL = "INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky,Ky_hieu_lop_tc,ID_mon,So_tin_chi,He_so,ID_co_so_dao_tao)" &
                                          " VALUES (" & luDot.EditValue & ",N'" & dtMon.Rows(0)!Ky_hieu.ToString.Trim.Replace("'", "''") & "-HL',"
                                    SQL &= oRow!ID_mon & "," & oRow!So_tin_chi & ",1," & oRow!ID_co_so & ") SELECT SCOPE_IDENTITY() ID_mon_tc"

                                    ' The new course's id is read back in the same batch as its
                                    ' insert.
                                    Dim dtMax As DataTable = clsDM.LoadDanhMuc(SQL)
                                    If dtMax.Rows.Count > 0 Then
                                        ID_mon_tc = dtMax.Rows(0)!ID_mon_tc
                                    End If
                                End If
                            Else
                                ID_mon_tc = dtMonTC.Rows(0)!ID_mon_tc
                            End If

                            ' If no credit subject was found or created, ID_mon_tc stays 0 and
                            ' nothing below runs, and no message is shown.
                            If ID_mon_tc > 0 Then
                                'Create data to PLAN_PhamViDangKy_TC 
                                SplashScreenManager.Default.SetWaitFormDescription("Cập nhật phạm vi")
                                'xóa dữ liệu cũ cho sinh viên được đăng ký theo mã môn tín chỉ của chương trình này
                                SQL = " DECLARE @Count INT " &
                                " Select @Count = (Select COUNT(*) FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = " & ID_mon_tc & ") " &
                                " IF @Count > 0 " &
                                "     BEGIN " &
                                "     UPDATE PLAN_PhamViDangKy_TC SET ID_he = " & cmbID_he.SelectedValue & ", ID_khoa = ISNULL((SELECT ID_khoa FROM dmBoMon a JOIN dmMonHoc b ON b.ID_bm = a.ID_bm AND b.ID_mon = " & oRow!ID_mon & " ),0) WHERE ID_mon_tc = " & ID_mon_tc &
                                "     END " &
                                " Else " &
                                "     BEGIN " &
                                "     INSERT INTO PLAN_PhamViDangKy_TC(ID_mon_tc,ID_he,ID_khoa, Khoa_hoc,ID_nganh, ID_chuyen_nganh) " &
                                "     VALUES(" & ID_mon_tc & "," & cmbID_he.SelectedValue & ",ISNULL((SELECT ID_khoa FROM dmBoMon a JOIN dmMonHoc b ON b.ID_bm = a.ID_bm And b.ID_mon = " & oRow!ID_mon & " ),0), 0,0, 0) " &
                                "     END"
                                clsDM.Execute(SQL)

                                ' Removes every class of this credit subject in the term and
                                ' campus, so the new classes are numbered from 1 again.
                                SQL = "DELETE PLAN_LopTinChi_TC WHERE ID_lop_tc IN ( Select ID_lop_tc FROM PLAN_LopTinChi_TC a JOIN PLAN_MonTinChi_TC b On b.ID_mon_tc = a.ID_mon_tc" &
                                      " WHERE b.Ky_dang_ky = " & Ky_dang_ky & " And b.ID_co_so_dao_tao = " & oRow!ID_co_so & " And b.ID_mon_tc = " & ID_mon_tc & ")"
                                clsDM.Execute(SQL)
                                Dim Ghi_chu, ID_dts, ID_lops As String
                                Ghi_chu = ""
                                ID_dts = ""
                                ID_lops = ""
                                ' Picks the statistics detail rows of the focused campus and
                                ' subject from dt; GetList turns their programme and class ids
                                ' into the two strings stored on each class.
                                Dim arr() As DataRow = dt.Select("ID_co_so = " & oRow!ID_co_so & " And ID_mon = " & oRow!ID_mon)
                                ID_dts = GetList(arr, "ID_dt")
                                ID_lops = GetList(arr, "ID_lop")

                                ' Each pass inserts one class, then its event, then marks the
                                ' statistics row as opened.
                                For i = 0 To So_sv - 1
                                    SplashScreenManager.Default.SetWaitFormCaption(oRow!Ten_mon)
                                    SplashScreenManager.Default.SetWaitFormDescription("Tạo lớp: " & i & "/" & So_sv)
                                    ' For example, prefix K15, code MATH1 and i = 0 give
                                    ' K15MATH1-HL 1, while the wait form shows 0/3 for the first
                                    ' of three classes.
                                    Dim Ten_lop_hp As String = strTenLop & Ky_hieu & "-" & "HL " & i + 1
                                    ' A non-numeric expected class size makes CInt throw here,
                                    ' outside the inner Try. That ends the whole run through the
                                    ' outer handler. Each class gets a minimum of 6 students and
                                    ' the programmes and classes of the subject's statistics rows.
                                    SQL = "INSERT INTO PLAN_LopTinChi_TC(ID_mon_tc,STT_LOP,So_sv_min,So_sv_max,Ten_lop_hp, Tu_ngay, Den_ngay, Tu_tuan, Den_tuan, ID_dts, ID_lops ) " &
                              "VALUES (" & ID_mon_tc & "," & i + 1 & ",6," & CInt(txtSo_sv_lop_DuKien.Text) & ",N'" & Ten_lop_hp.Replace("'", "''") & "','" & CDate(dtDot.Rows(0)!Tu_ngay).ToString("yyyy-MM-dd") & "', '" & CDate(dtDot.Rows(0)!Den_ngay).ToString("yyyy-MM-dd") & "', " & dtDot.Rows(0)!Tu_tuan & ", " & dtDot.Rows(0)!Den_tuan & ", '" & ID_dts & "', '" & ID_lops & "') SELECT @@IDENTITY "
                                    ' A failure in one class is reported and the loop moves on, so
                                    ' the later classes are still attempted.
                                    Try
                                        ' SELECT @@IDENTITY in the same batch returns the new
                                        ' class id as the first column of the single result row.
                                        Dim tblTmp As DataTable = Connect.SelectTable(SQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                                        Dim ID_lop_tc As Integer = CInt(tblTmp.Rows(0)(0))
                                        If ID_lop_tc > 0 Then
                                            ' Each class gets one event with room and lecturer 0,
                                            ' day and period -1 and 5 periods, spanning the
                                            ' class's dates and weeks.
                                            Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC(ID_lop_tc,ID_phong,ID_cb,Thu,Tiet,So_tiet,Tu_ngay,Den_ngay,Tu_tuan,Den_tuan) " &
                                             "VALUES (" & ID_lop_tc & ",0,0,-1,-1,5,'" & ConvertDateToStringSql(dtDot.Rows(0)!Tu_ngay) & "','" & ConvertDateToStringSql(dtDot.Rows(0)!Den_ngay) & "'," & dtDot.Rows(0)!Tu_tuan & "," & dtDot.Rows(0)!Den_tuan & ")")
                                        End If

                                        'Cập nhật trạng thái đã mở lớp
                                        SQL = "UPDATE PLAN_ThongKe_HocLaiCaiThien_TheoCoSo SET Da_mo=1, So_lop_mo = " & So_sv & " WHERE ID_ky_dang_ky=" & Ky_dang_ky & " AND ID_co_so=" & oRow!ID_co_so & " AND ID_mon=" & CInt(oRow!ID_mon.ToString.Trim) & " AND So_tin_chi=" & oRow!So_tin_chi
                                        clsDM.Execute(SQL)
                                    Catch ex As Exception
                                        Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                                    End Try

                                Next
                                ' Shown after the loop whatever happened to individual classes,
                                ' even after per-class error messages.
                                Thongbao("Thành công", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs on every exit from the Try, including the early Exit Sub statements.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the classes already generated for the focused row's subject, campus and term, skipping
    ''' those with Huy_lop set; it changes no data.
    ''' </summary>
    Private Sub btnKiemTraSoLuongDaMo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKiemTraSoLuongDaMo.ItemClick
        Try
            Dim oRow As DataRow = grvDanhSachHocPhan.GetFocusedDataRow
            Dim ID_mon As Integer = oRow!ID_mon
            Dim ID_co_so As Integer = oRow!ID_co_so
            Dim ID_ky_dang_ky As Integer = oRow!ID_ky_dang_ky
            ' An id of 0 gives a generic error message. A missing row or null ids throw and reach
            ' the Catch instead.
            If ID_mon > 0 And ID_co_so > 0 And ID_ky_dang_ky > 0 Then
                ' Filters on the subject rather than the credit subject id, so classes of every
                ' credit count for that subject and campus are listed.
                Dim strSQL As String = "SELECT a.Ten_lop_hp,a.STT_lop FROM PLAN_LopTinChi_TC a JOIN PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc WHERE a.Huy_lop =0 AND b.Ky_dang_ky = " & ID_ky_dang_ky & " AND b.ID_mon = " & ID_mon & " AND b.ID_co_so_dao_tao = " & ID_co_so
                Dim strMsg As String = ""
                Dim dtDaMoLop As DataTable = Connect.SelectTable(strSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                If dtDaMoLop.Rows.Count > 0 Then
                    ' For example, two classes give a total line of 2, a dashed separator and one
                    ' class name per line.
                    strMsg = "Tổng số: " & dtDaMoLop.Rows.Count & vbNewLine & "--------------------" & vbNewLine
                    For Each r As DataRow In dtDaMoLop.Rows
                        strMsg &= r!Ten_lop_hp & vbNewLine
                    Next
                Else
                    strMsg = "Chưa mở lớp nào"
                End If
                ' Only class names are shown; STT_lop is selected but not displayed.
                MessageBox.Show(strMsg, "Kết quả", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Thongbao("Có lỗi, thao tác lại", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
