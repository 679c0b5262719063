' Holds the form's course-constraint checks and its registration-removal actions.
' KiemTraRangBuoc_CanhBao expands a course into its equivalent courses through mdtMonTuongDuong
' and finds the first constraint in the curriculum table. Depending on the constraint type, it
' then consults DiemMonRangBuoc or ExistMonSongHanh and asks the user whether to continue.
' isTichLuy and TBCMH_Min_TichLuy read the shared grade-conversion table mdtDiemQuyDoi, filtered
' by regulation. The two grid button handlers either flag a registration as cancelled or delete
' it. Both first pass the same fee, exam and minimum-credit gates, and both free a seat
' afterwards.
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports ESSConnect

Partial Public Class lorlaVia_DangKyLopHocPhan_TinChiChoSinhVien_TheoKeHoach
    Inherits System.Windows.Forms.Form

#Region "Function"

    ''' <summary>
    ''' Returns True to let ID_mon be registered, and False only when the user declines a warning.
    ''' dtCTDT rows supply ID_mon, ID_mon_rb, Loai_rang_buoc and Ten_mon_rb. dtDiem supplies ID_mon
    ''' and TBCMH, and dtMonDK lists the courses registered.
    ''' </summary>
    Private Function KiemTraRangBuoc_CanhBao(ID_mon As Integer, dtDiem As DataTable, dtCTDT As DataTable, dtMonDK As DataTable) As Boolean
        Try
            Dim ID_mon_rb, Loai_rang_buoc As Integer
            Dim Ten_mon_rb As String = ""

            Dim listMonTuongduong1 As New List(Of Integer)
            Dim listMonTuongduong2 As New List(Of Integer)
            ' Works on a copy so that removing rows leaves the shared mdtMonTuongDuong intact for
            ' DiemMonRangBuoc.
            Dim dtCopy = mdtMonTuongDuong.Copy()
            ' Iterates backwards so RemoveAt does not shift rows not yet visited. A pair is
            ' dropped when either of its equivalent courses is itself in the curriculum, so only
            ' mappings to courses outside the curriculum remain.
            For i As Integer = dtCopy.Rows.Count - 1 To 0 Step -1
                If (dtCTDT.Select("ID_mon = " & dtCopy.Rows(i)("ID_mon_tuong_duong1")).Length > 0) _
                    OrElse (dtCTDT.Select("ID_mon = " & dtCopy.Rows(i)("ID_mon_tuong_duong2")).Length > 0) Then
                    dtCopy.Rows.RemoveAt(i)
                End If
            Next
            ' Each equivalence row links the pair ID_mon1/ID_mon2 with the pair
            ' ID_mon_tuong_duong1/ID_mon_tuong_duong2. When ID_mon is on the first side, the other
            ' side is collected; the second pass below handles the reverse direction. Only
            ' positive ids are added.
            Dim dt As DataRow() = dtCopy.Select(String.Format("ID_mon1 = {0} OR ID_mon2 = {0}", ID_mon))
            For i As Integer = 0 To dt.Length - 1
                If dt(i).Item("ID_mon_tuong_duong1") > 0 Then listMonTuongduong1.Add(dt(i).Item("ID_mon_tuong_duong1"))
                If dt(i).Item("ID_mon_tuong_duong2") > 0 Then listMonTuongduong2.Add(dt(i).Item("ID_mon_tuong_duong2"))
            Next

            dt = dtCopy.Select(String.Format("ID_mon_tuong_duong1 = {0} OR ID_mon_tuong_duong2 = {0}", ID_mon))
            For i As Integer = 0 To dt.Length - 1
                If dt(i).Item("ID_mon1") > 0 Then listMonTuongduong1.Add(dt(i).Item("ID_mon1"))
                If dt(i).Item("ID_mon2") > 0 Then listMonTuongduong2.Add(dt(i).Item("ID_mon2"))
            Next
            ' The first curriculum row for ID_mon or any equivalent that names a constraint course
            ' wins. If no row has one, ID_mon_rb stays 0 and no check runs.
            For i As Integer = 0 To dtCTDT.Rows.Count - 1
                If (dtCTDT.Rows(i)("ID_mon") = ID_mon) _
                    Or listMonTuongduong1.Contains(dtCTDT.Rows(i)("ID_mon")) _
                    Or listMonTuongduong2.Contains(dtCTDT.Rows(i)("ID_mon")) Then
                    ' Prefixing "0" lets an empty or null cell convert to 0. For example, ""
                    ' becomes "0" and gives 0, while "12" becomes "012" and gives 12.
                    ID_mon_rb = CInt("0" & dtCTDT.Rows(i)("ID_mon_rb").ToString)
                    Loai_rang_buoc = CInt("0" & dtCTDT.Rows(i)("Loai_rang_buoc").ToString)
                    Ten_mon_rb = dtCTDT.Rows(i)("Ten_mon_rb").ToString()
                    If ID_mon_rb > 0 Then
                        Exit For
                    End If
                End If
            Next

            If ID_mon_rb > 0 Then
                Select Case Loai_rang_buoc
                    Case 1 'Tiên quyết
                        ' Prerequisite (type 1) needs a real score of at least 4 in dtDiem.
                        ' Passing True stops a mere registration from counting as 5, so a score of
                        ' 3.5 or no score (-1) both trigger the warning.
                        If DiemMonRangBuoc(ID_mon_rb, dtDiem, True) < 4 Then
                            If Thongbao(String.Format("Điều kiện Tiên quyết: Để đăng ký được học phần này, bạn phải đăng ký học phần {0} và có điểm TBCMH >=4. Bạn vẫn muốn tiếp tục", Ten_mon_rb), MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then
                                Return False
                            End If
                        End If
                    Case 2 'Học trước
                        ' Prior-course (type 2) only needs some score or an active registration.
                        ' Any score, including 0, passes; only -1 warns.
                        If DiemMonRangBuoc(ID_mon_rb, dtDiem) = -1 Then
                            If Thongbao(String.Format("Điều kiện học trước: Để đăng ký được học phần này, bạn phải đăng ký học phần {0} có điểm TBCMH>=0. Bạn vẫn muốn tiếp tục", Ten_mon_rb), MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then
                                Return False
                            End If
                        End If


                    Case 3 'Song hành
                        ' Corequisite (type 3) is met when the constraint course is among the
                        ' courses in dtMonDK.
                        If Not ExistMonSongHanh(ID_mon_rb, dtMonDK) Then
                            If Thongbao(String.Format("Điều kiện song hành: Để đăng ký được học phần này, bạn phải đăng ký học phần {0}. Bạn vẫn muốn tiếp tục", Ten_mon_rb), MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then
                                Return False
                            End If
                        End If
                End Select
            End If

            ' Also reached after the user answers Yes, so every warning here is advisory.
            Return True
        Catch ex As Exception
            ' The function then ends without a Return, so the caller receives False.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function

    ''' <summary>
    ''' A group number of 0 or less means the course is outside any elective group, and the check
    ''' passes. Otherwise the group's limit So_mon_dang_ky is read, and the rows of dtMonDK in the
    ''' same group are counted into So_hoc_trinh_tu_chon.
    ''' </summary>
    Private Function KiemTraNhomTuChon(Nhom_tu_chon As Integer, dtNhomTuChon As DataTable, dtMonDK As DataTable) As Boolean
        Try
            If Nhom_tu_chon > 0 Then
                Dim So_mon_dang_ky, So_hoc_trinh_dang_ky, So_mon_tu_chon, So_hoc_trinh_tu_chon As Integer
                So_mon_dang_ky = 0 : So_hoc_trinh_dang_ky = 0 : So_mon_tu_chon = 0 : So_hoc_trinh_tu_chon = 0
                For i As Integer = 0 To dtNhomTuChon.Rows.Count - 1
                    If dtNhomTuChon.Rows(i)("Nhom_tu_chon") = Nhom_tu_chon Then
                        So_mon_dang_ky = dtNhomTuChon.Rows(i)("So_mon_dang_ky")
                        So_mon_tu_chon = dtNhomTuChon.Rows(i)("So_mon_tu_chon")
                        Exit For
                    End If
                Next
                For i As Integer = 0 To dtMonDK.Rows.Count - 1
                    If dtMonDK.Rows(i)("Nhom_tu_chon") = Nhom_tu_chon Then
                        So_hoc_trinh_tu_chon += 1
                    End If
                Next
                ' Blocks once the count has reached the limit: with a limit of 2, two already
                ' registered gives the message and False, while one is allowed. If the group row
                ' is missing, the limit stays 0 and the check passes.
                If So_hoc_trinh_tu_chon > 0 And So_mon_dang_ky > 0 And (So_hoc_trinh_tu_chon >= So_mon_dang_ky) Then
                    Thongbao(String.Format("Bạn chỉ được đăng ký {0} Học phần trong tổng số {1} tự chọn", So_mon_dang_ky.ToString, So_mon_tu_chon.ToString), MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Returns the constraint course's score, 5 for a prior-course rule met only by registration,
    ''' or -1 when neither exists. It returns -1 if an exception occurs.
    ''' </summary>
    Private Function DiemMonRangBuoc(ID_mon_rb As Integer, dtDiem As DataTable, Optional isTien_quyet As Boolean = False) As Double
        ' The equivalent-id lists are comma strings seeded with "0" so the SQL IN lists are never
        ' empty, for example "0,15,27". This lookup uses the full mdtMonTuongDuong, not the
        ' filtered copy.
        Try
            Dim listID_mon_tuong_duong1 As String = "0", listID_mon_tuong_duong2 As String = "0"
            Dim dt As DataRow() = mdtMonTuongDuong.Select(String.Format("ID_mon1 = {0} OR ID_mon2 = {0}", ID_mon_rb))

            For i As Integer = 0 To dt.Length - 1
                If dt(i).Item("ID_mon_tuong_duong1") > 0 Then listID_mon_tuong_duong1 &= "," & dt(i).Item("ID_mon_tuong_duong1")
                If dt(i).Item("ID_mon_tuong_duong2") > 0 Then listID_mon_tuong_duong2 &= "," & dt(i).Item("ID_mon_tuong_duong2")
            Next

            dt = mdtMonTuongDuong.Select(String.Format("ID_mon_tuong_duong1 = {0} OR ID_mon_tuong_duong2 = {0}", ID_mon_rb))
            For i As Integer = 0 To dt.Length - 1
                If dt(i).Item("ID_mon1") > 0 Then listID_mon_tuong_duong1 &= "," & dt(i).Item("ID_mon1")
                If dt(i).Item("ID_mon2") > 0 Then listID_mon_tuong_duong2 &= "," & dt(i).Item("ID_mon2")
            Next

            ' Finds the student's active registrations in any non-cancelled class of the
            ' constraint course or its equivalents. The query is requested with the FiveMinutes
            ' cache expiry, and it runs even when its result is not needed below.
            Dim dtCheck_is_Lop_con = Connect.SelectTable(
                        "SELECT a.ID FROM STU_DanhSachLopTinChi a JOIN " & vbCrLf &
                        "PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN " & vbCrLf &
                        "Plan_MonTinChi_TC c ON b.ID_mon_tc = c.ID_mon_tc " & vbCrLf &
                        "WHERE a.Huy_dang_ky = 0 AND b.Huy_lop = 0 " & vbCrLf &
                        $" AND (c.ID_mon IN ({ID_mon_rb})  " & vbCrLf &
                        " OR c.ID_mon IN (" & listID_mon_tuong_duong1 & ")  " & vbCrLf &
                        " Or c.ID_mon IN (" & listID_mon_tuong_duong2 & ")) AND a.ID_sv = '" & Replace(mID_sv, "'", "''") & "'", False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' -1 marks "no score". Only ID_mon_rb itself is matched in dtDiem, not its
            ' equivalents, and the first matching row wins.
            Dim Diem_mon_rb As Double = -1
            For i As Integer = 0 To dtDiem.Rows.Count - 1
                If dtDiem.Rows(i)("ID_mon") = ID_mon_rb Then
                    Diem_mon_rb = dtDiem.Rows(i)("TBCMH")
                    Exit For
                End If
            Next
            ' Outside prerequisite checks, an active registration stands in as a score of 5. That
            ' lets a type-2 check pass before any grade exists.
            If Not isTien_quyet And Diem_mon_rb = -1 Then
                If dtCheck_is_Lop_con.Rows.Count > 0 Then
                    Diem_mon_rb = 5
                End If

            End If
            Return Diem_mon_rb
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Returns True on the first row of dtMonDK whose ID_mon matches.
    ''' </summary>
    Private Function ExistMonSongHanh(ID_mon As Integer, dtMonDK As DataTable) As Boolean
        Try
            For i As Integer = 0 To dtMonDK.Rows.Count - 1
                If dtMonDK.Rows(i)("ID_mon") = ID_mon Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Finds the conversion band with Tu_diem &lt;= TBCMH &lt; Den_diem for the given regulation,
    ''' or in any row when the regulation is empty, and returns its Tich_luy flag. The lower bound
    ''' is inclusive: with bands [0,4) and [4,10), a score of 4.0 falls in the second. A score
    ''' outside every band gives False.
    ''' </summary>
    Private Function isTichLuy(TBCMH As Double, ThongTu_QuyChe As String) As Boolean
        Try
            For i As Integer = 0 To mdtDiemQuyDoi.Rows.Count - 1
                If mdtDiemQuyDoi.Rows(i)("ThongTu_QuyChe").ToString = ThongTu_QuyChe Or ThongTu_QuyChe = "" Then
                    If CDbl(mdtDiemQuyDoi.Rows(i)("Tu_diem")) <= TBCMH And TBCMH < CDbl(mdtDiemQuyDoi.Rows(i)("Den_diem")) Then
                        Return mdtDiemQuyDoi.Rows(i)("Tich_luy")
                    End If
                End If
            Next
            Return False
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function


#End Region


    ''' <summary>
    ''' Returns Den_diem of the first non-accumulating band for mThongTu_QuyChe, in table row order,
    ''' or 5 when there is none. The result therefore depends on the rows' order.
    ''' </summary>
    Private Function TBCMH_Min_TichLuy() As Double
        Try
            For i As Integer = 0 To mdtDiemQuyDoi.Rows.Count - 1
                If mdtDiemQuyDoi.Rows(i)("ThongTu_QuyChe").ToString = mThongTu_QuyChe Or mThongTu_QuyChe = "" Then
                    If Not CBool(mdtDiemQuyDoi.Rows(i)("Tich_luy")) Then
                        Return mdtDiemQuyDoi.Rows(i)("Den_diem")
                    End If
                End If
            Next
            Return 5
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function

    ''' <summary>
    ''' Cancels the focused registration but keeps its row, which matches the Huy_dang_ky = 0
    ''' filters used in the seat count and the constraint query.
    ''' </summary>
    Private Sub btnHuyDangKy_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnHuyDangKy.ButtonClick
        Try
            Dim db As New ESS.Bussines.DanhMuc_Bussines
            Dim ID_mon, ID_lop_tc As Integer
            ID_mon = CInt(bgrvDanhSach.GetFocusedRowCellValue("ID_mon_tc"))
            ID_lop_tc = CInt(bgrvDanhSach.GetFocusedRowCellValue("ID_lop_tc"))

            ' Refuses when the registration is both locked (Locked_DuocThu = 1) and fee-closed
            ' (Chot_hp = 1).
            Dim dt As DataTable = db.LoadDanhMuc("SELECT a.* FROM STU_DanhSachLopTinChi a WHERE Locked_DuocThu = 1 AND Chot_hp = 1 AND ID_sv='" & Replace(mID_sv, "'", "''") & "' AND ID_lop_tc=" & ID_lop_tc)
            If dt.Rows.Count > 0 Then
                Thongbao("Không được Xóa đăng ký những lớp SV đã nộp tiền học phí, hãy sang xóa biên lai thu hoặc bạn Hủy lớp tín chỉ!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            If Thongbao("Xác nhận Hủy đăng ký cho sinh viên khỏi lớp: " & bgrvDanhSach.GetFocusedRowCellValue("Ten_lop_tc"), MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub
            ' A non-empty text from KiemTraToChucThi means an exam was already organised, which
            ' asks for a second confirmation.
            Dim Thong_bao_to_chuc_thi As String = KiemTraToChucThi(mID_sv, ID_lop_tc)
            If Not String.IsNullOrEmpty(Thong_bao_to_chuc_thi) Then
                If MessageBox.Show("Lớp " & bgrvDanhSach.GetFocusedRowCellValue("Ten_lop_tc") & " đã tổ chức thi." & Thong_bao_to_chuc_thi & ". Bạn muốn tiếp tục thao tác không ??", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            End If
            ' When the minimum-credit check fails, nothing is written, but the list is still
            ' reloaded below.
            If KiemTraDangKyToiThieu(So_hoc_trinh_min, mdtLopDaDK) Then
                Dim drLopDuocDK As DataRow = mdtLopDuocDK.NewRow
                ' The class must be among the loaded registrations; otherwise no database change
                ' happens.
                Dim drLopDaDK As DataRow() = mdtLopDaDK.Select("ID_lop_tc='" & ID_lop_tc & "'")
                If drLopDaDK.Length > 0 Then
                    For i As Integer = 0 To mdtLopDuocDK.Columns.Count - 1
                        If mdtLopDaDK.Columns.Contains(mdtLopDuocDK.Columns(i).ColumnName) Then
                            drLopDuocDK(mdtLopDuocDK.Columns(i).ColumnName) = drLopDaDK(0).Item(mdtLopDuocDK.Columns(i).ColumnName)
                        End If
                    Next

                    Dim queryStr As String = "UPDATE STU_DanhSachLopTinChi SET Huy_dang_ky = 1 WHERE ID_SV='" & Replace(mID_sv, "'", "''") & "' AND ID_lop_tc=" & ID_lop_tc
                    db.Execute(queryStr)

                    ' Called after the flag update with False, as it is also done in the delete
                    ' path.
                    SaveLogDangKyAndUpdateDonGia(mID_sv, ID_lop_tc, False)

                    ' isnull treats a null seat count as 0 before adding the freed seat.
                    queryStr = "UPDATE PLAN_LOPTINCHI_TC SET Cho_Trong=isnull(Cho_trong,0)+1 WHERE ID_lop_tc=" & ID_lop_tc
                    db.Execute(queryStr)


                End If
            End If
            ' Reloads the registrable courses whether or not anything changed.
            LoadMonDuocDangKy()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the focused registration row outright. Apart from the child-class step, it runs the
    ''' same gates as the cancel handler.
    ''' </summary>
    Private Sub btnXoa_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnXoa.ButtonClick
        Try
            Dim db As New ESS.Bussines.DanhMuc_Bussines
            Dim ID_mon, ID_lop_tc As Integer
            ID_mon = CInt(bgrvDanhSach.GetFocusedRowCellValue("ID_mon_tc"))
            ID_lop_tc = CInt(bgrvDanhSach.GetFocusedRowCellValue("ID_lop_tc"))

            Dim dt As DataTable = db.LoadDanhMuc("SELECT a.* FROM STU_DanhSachLopTinChi a WHERE Locked_DuocThu = 1 AND Chot_hp = 1 AND ID_sv='" & Replace(mID_sv, "'", "''") & "' AND ID_lop_tc=" & ID_lop_tc)
            If dt.Rows.Count > 0 Then
                Thongbao("Không được Xóa đăng ký những lớp SV đã nộp tiền học phí, hãy sang xóa biên lai thu hoặc bạn Hủy lớp tín chỉ!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            If Thongbao("Xác nhận Xóa đăng ký sinh viên khỏi lớp: " & bgrvDanhSach.GetFocusedRowCellValue("Ten_lop_tc"), MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub
            Dim Thong_bao_to_chuc_thi As String = KiemTraToChucThi(mID_sv, ID_lop_tc)
            If Not String.IsNullOrEmpty(Thong_bao_to_chuc_thi) Then
                If MessageBox.Show("Lớp " & bgrvDanhSach.GetFocusedRowCellValue("Ten_lop_tc") & " đã tổ chức thi." & Thong_bao_to_chuc_thi & ". Bạn muốn tiếp tục thao tác không ??", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            End If
            If KiemTraDangKyToiThieu(So_hoc_trinh_min, mdtLopDaDK) Then
                Dim drLopDuocDK As DataRow = mdtLopDuocDK.NewRow
                Dim drLopDaDK As DataRow() = mdtLopDaDK.Select("ID_lop_tc='" & ID_lop_tc & "'")
                If drLopDaDK.Length > 0 Then
                    Dim queryStr As String = "DELETE STU_DanhSachLopTinChi WHERE ID_SV='" & Replace(mID_sv, "'", "''") & "' AND ID_lop_tc=" & ID_lop_tc
                    db.Execute(queryStr)

                    SaveLogDangKyAndUpdateDonGia(mID_sv, ID_lop_tc, False)

                    queryStr = "UPDATE PLAN_LOPTINCHI_TC SET Cho_Trong=isnull(Cho_trong,0)+1 WHERE ID_lop_tc=" & ID_lop_tc
                    db.Execute(queryStr)

                    ' Runs only if PLAN_LopTinChi_TC has an ID_lop_con column. For classes whose
                    ' ID_lop_con is this class, it frees a seat and then deletes the student's
                    ' registration. The UPDATE must come first because it finds the classes by
                    ' joining on the registration rows the DELETE removes.
                    Connect.Execute("IF EXISTS(SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PLAN_LopTinChi_TC' AND COLUMN_NAME = 'ID_lop_con') " & vbCrLf &
                                    "BEGIN " & vbCrLf &
                                    "    UPDATE b SET b.Cho_trong = isnull(b.Cho_trong,0)+1 " & vbCrLf &
                                    "    FROM PLAN_LopTinChi_TC b JOIN " & vbCrLf &
                                    "    STU_DanhSachLopTinChi a ON b.ID_lop_tc = a.ID_lop_tc " & vbCrLf &
                                    $"    WHERE b.ID_lop_con = {ID_lop_tc} And a.ID_sv = '" & Replace(mID_sv, "'", "''") & "'" & vbCrLf &
                                    "    DELETE a " & vbCrLf &
                                    "    FROM STU_DanhSachLopTinChi a JOIN " & vbCrLf &
                                    "    PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc " & vbCrLf &
                                    $"    WHERE b.ID_lop_con = {ID_lop_tc} And a.ID_sv = '" & Replace(mID_sv, "'", "''") & "'" & vbCrLf &
                                    "END")
                    ' Refreshes the form's data by replaying the period-selection handler.
                    luDot_EditValueChanged(Nothing, Nothing)
                    Thongbao("Xóa Đăng kí lớp học phần cho sinh viên thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Applies to any edited field whose name contains So_sv_max. It writes the new capacity and
    ''' sets Cho_trong to capacity minus the active registrations that are not withdrawn or
    ''' cancelled. For example, a capacity of 50 with 42 active gives 8.
    ''' </summary>
    Private Sub bgrvDanhSach_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles bgrvDanhSach.CellValueChanged
        Try
            Dim row As DataRow = bgrvDanhSach.GetDataRow(e.RowHandle)
            Dim ID_lop_tc As Integer = CInt(row("ID_lop_tc"))
            If e.Column.FieldName.Contains("So_sv_max") Then
                Dim query As String = $"UPDATE a SET a.So_sv_max = {row("So_sv_max")} ,a.Cho_trong = {row("So_sv_max")} - " & vbCrLf &
                "(select COUNT (ID_sv) from dbo.STU_DanhSachLopTinChi WHERE ID_lop_tc = a.ID_lop_tc " & vbCrLf &
                " And Rut_bot_hoc_phan = 0 And Huy_dang_ky = 0) " & vbCrLf &
                " FROM dbo.PLAN_LopTinChi_TC a " & vbCrLf &
                " WHERE a.ID_lop_tc = " & ID_lop_tc
                Connect.Execute(query)
                ' The grid's Con_trong is computed from the row's Si_so rather than from the
                ' database count used above.
                bgrvDanhSach.SetRowCellValue(e.RowHandle, "Con_trong", row("So_sv_max") - row("Si_so"))
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
