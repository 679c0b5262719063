' Lets a user register a group of selected students into chosen credit classes in one pass, cancel
' those registrations, and print per-class registration reports. Selecting a node in TreeViewLop1
' fills the student grid. Focusing a student or changing the toolbar period calls LoadDangKy,
' which loads that student's registered classes, timetable and grades into the dt fields and binds
' the registered-class and offered-class grids. btnAdd runs DangKy_New over every checked class
' row crossed with every checked student, then reloads the focused student. The fields Ky_dang_ky,
' Hoc_ky and Nam_hoc must be copied from the toolbar before any load, and Loader keeps the event
' handlers idle until the form's Load handler has finished.
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors
Imports DevExpress.Data

Public Class lorlaVia_DangKyLopHocPhanTinChiChoNhieu
    ''' <summary>
    ''' Set to True only at the end of the Load handler. The selection, toolbar and check-box
    ''' handlers test it, so they do nothing while the form is still being built.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Hoc_ky, Nam_hoc and Ky_dang_ky are copied from EssToolBarTC1 by the toolbar handler and by
    ''' LoadDangKy_SinhVienChon. Every load, both reports and the schedule-clash check read these
    ''' fields rather than the toolbar, so they are only as current as the last copy.
    ''' </summary>
    Dim Hoc_ky As Integer = 0
    Dim Nam_hoc As String = ""
    Dim Ky_dang_ky As Integer = 0
    ''' <summary>
    ''' Credit limits and their on/off flags. cmdSave_Click fills them from the first rule row for
    ''' the period. KiemTraDangKyToiThieu and KiemTraDangKyToiDa compare against a limit only when
    ''' the matching Check_ flag is True.
    ''' </summary>
    Dim So_hoc_trinh_min As Integer = 0
    Dim So_hoc_trinh_max As Integer = 0
    Dim So_hoc_trinh_option As Integer = 0
    Dim Check_So_hoc_trinh_max As Boolean = False
    Dim Check_So_hoc_trinh_min As Boolean = False
    Dim Chuyen_nganh_dang_ky As Integer = 1
    ''' <summary>
    ''' Per-student working tables, replaced on each load. dtLopDaDK and dtTKBLopDaDK hold the
    ''' focused student's registered classes and their timetable, dtLopDuocDK and dtTKBLopDuocDK
    ''' hold the classes offered to that student, and dtDiem holds the grades. dtLopDaDK's
    ''' DefaultView is bound to grcHocPhanDangKy and dtLopDuocDK's to grcHocPhan, so replacing a
    ''' field without rebinding leaves the grid on the old table.
    ''' </summary>
    Dim dtLopDuocDK As DataTable
    Dim dtLopDaDK As DataTable
    Dim dtTKBLopDuocDK As DataTable
    Dim dtTKBLopDaDK As DataTable
    Dim dtDiem As DataTable
    Dim dtCTDT As DataTable
    Dim dtNhomTuChon As DataTable
    Dim clsLop As New ESS.Bussines.Lop_BLL(gobjUser.dsID_lop, 0, 1, -1)
    ''' <summary>
    ''' Read once in the Load handler. When True, btnXoa cancels a registration even if the
    ''' student's row for that class has Locked_DuocThu and Chot_hp both set to 1.
    ''' </summary>
    Dim misChoPhepHuyDangKyKhiNopHocPhi As Boolean = False
    Dim clsHeThong As New ESS.Bussines.ThamSoHeThong_Bussines
    ''' <summary>
    ''' Removes from the offered-subject table every subject whose grade row has Tich_luy set, and
    ''' puts "X" in the Hoc_lai column of subjects whose grade row has Hoc_lai set. The inner loop
    ''' runs backwards so that deleting row j, which Delete followed by AcceptChanges removes at
    ''' once, never shifts a row not yet visited. Example: offered rows for subjects 7, 9 and 11 and
    ''' a grade row for 9 with Tich_luy true leave rows 7 and 11. On an error the message is shown
    ''' and the rows handled so far stay changed.
    ''' </summary>
    Private Sub XoaHocPhanTichLuy(ByVal dtDiem As DataTable, ByVal dtHPDuocDK As DataTable)
        Try
            Dim i, j As Integer
            For i = 0 To dtDiem.Rows.Count - 1
                For j = dtHPDuocDK.Rows.Count - 1 To 0 Step -1
                    If dtDiem.Rows(i).Item("ID_mon") = dtHPDuocDK.Rows(j).Item("ID_mon") Then
                        If dtDiem.Rows(i).Item("Tich_luy") Then
                            dtHPDuocDK.Rows(j).Delete()
                            dtHPDuocDK.AcceptChanges()
                        Else
                            If dtDiem.Rows(i).Item("Hoc_lai") Then
                                dtHPDuocDK.Rows(j).Item("Hoc_lai") = "X"
                            End If
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same matching as XoaHocPhanTichLuy but never deletes. Any offered row whose subject
    ''' has a grade row with Hoc_lai set gets "X" in its Hoc_lai column, which the grid then shows.
    ''' Rows for accumulated subjects stay in the table.
    ''' </summary>
    Private Sub UpdateHocPhanHocLai(ByVal dtDiem As DataTable, ByVal dtHPDuocDK As DataTable)
        Try

            Dim i, j As Integer
            For i = 0 To dtDiem.Rows.Count - 1
                For j = dtHPDuocDK.Rows.Count - 1 To 0 Step -1
                    If dtDiem.Rows(i).Item("ID_mon") = dtHPDuocDK.Rows(j).Item("ID_mon") Then
                        If dtDiem.Rows(i).Item("Hoc_lai") Then
                            dtHPDuocDK.Rows(j).Item("Hoc_lai") = "X"
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Returns False when any timetable row of class ID_lop_tc clashes with any row of the
    ''' registered timetable, and True otherwise. A clash needs the same day (thu, both
    ''' non-negative), overlapping period ranges and overlapping date ranges. If an exception
    ''' occurs, the message is shown and the function returns False, the Boolean default.
    ''' </summary>
    Private Function KiemTraTKB(ByVal ID_lop_tc As Integer, ByVal dtTKBLopDuocDK As DataTable, ByVal dtTKBLopDaDK As DataTable) As Boolean
        Try
            Dim Ch1 As Boolean, Ch2 As Boolean
            Dim thu1, tiet1, So_tiet1, thu2, tiet2, So_tiet2 As Integer
            Dim tu_ngay1, den_ngay1, tu_ngay2, den_ngay2 As DateTime
            Dim i, j As Integer
            For i = 0 To dtTKBLopDuocDK.Rows.Count - 1
                If dtTKBLopDuocDK.Rows(i).Item("ID_lop_tc") = ID_lop_tc Then
                    thu1 = dtTKBLopDuocDK.Rows(i).Item("thu")
                    tiet1 = dtTKBLopDuocDK.Rows(i).Item("tiet")
                    tu_ngay1 = dtTKBLopDuocDK.Rows(i).Item("Tu_ngay")
                    den_ngay1 = dtTKBLopDuocDK.Rows(i).Item("Den_ngay")
                    So_tiet1 = dtTKBLopDuocDK.Rows(i).Item("So_tiet")
                    For j = 0 To dtTKBLopDaDK.Rows.Count - 1
                        thu2 = dtTKBLopDaDK.Rows(j).Item("thu")
                        tiet2 = dtTKBLopDaDK.Rows(j).Item("tiet")
                        tu_ngay2 = dtTKBLopDaDK.Rows(j).Item("Tu_ngay")
                        den_ngay2 = dtTKBLopDaDK.Rows(j).Item("Den_ngay")
                        So_tiet2 = dtTKBLopDaDK.Rows(j).Item("So_tiet")
                        If thu1 = thu2 And thu1 >= 0 And thu2 >= 0 Then
                            ' Period ranges are inclusive: a row starting at tiet with So_tiet
                            ' periods covers tiet through tiet+So_tiet-1. Example: tiet1=2 with
                            ' So_tiet1=3 covers 2..4. tiet2=4 falls inside that range, so the
                            ' second test holds and there is a clash. With tiet2=5 neither test
                            ' holds.
                            If (tiet1 >= tiet2 And tiet1 <= tiet2 + So_tiet2 - 1) Or _
                               (tiet2 >= tiet1 And tiet2 <= tiet1 + So_tiet1 - 1) Then
                                ' The four tests cover every way two inclusive date ranges can
                                ' meet: the start or the end of one range lies inside the other.
                                ' Equal boundary dates count as an overlap.
                                If (tu_ngay1 >= tu_ngay2 And tu_ngay1 <= den_ngay2) Or _
                                    (den_ngay1 >= tu_ngay2 And den_ngay1 <= den_ngay2) Or _
                                    (tu_ngay2 >= tu_ngay1 And tu_ngay2 <= den_ngay1) Or _
                                    (den_ngay2 >= tu_ngay1 And den_ngay2 <= den_ngay1) Then
                                    Return False
                                End If
                            End If
                        End If
                    Next
                End If
            Next
            Return True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Returns False, after telling the user, when a registered row has both the given subject and
    ''' the given ID_lop_lt. A Nothing table passes.
    ''' </summary>
    Private Function KiemTraTrungMon(ByVal ID_mon As Integer, ByVal ID_lop_lt As Integer, ByVal dtLopDaDK As DataTable) As Boolean
        Try
            If IsNothing(dtLopDaDK) Then Return True
            Dim i As Integer
            For i = 0 To dtLopDaDK.Rows.Count - 1
                ' Prefixing "0" lets an empty or DBNull ID_lop_lt convert to 0 instead of
                ' throwing, and "12" becomes "012", which still converts to 12. A registered row
                ' with no ID_lop_lt therefore matches a requested ID_lop_lt of 0.
                If dtLopDaDK.Rows(i).Item("ID_mon") = ID_mon And _
                           CInt("0" & dtLopDaDK.Rows(i).Item("ID_lop_lt").ToString) = ID_lop_lt Then
                    Thongbao("Học phần này đã đăng ký lớp rồi, không đăng ký được nữa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Return False
                End If
            Next
            Return True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Enforced only when the field Check_So_hoc_trinh_max is True; the parameter So_hoc_trinh_max
    ''' hides the field of the same name. Example: with a limit of 25, a total of 27 returns False
    ''' and a total of 25 returns True, because only a strictly greater total fails.
    ''' </summary>
    Private Function KiemTraDangKyToiDa(ByVal So_hoc_trinh_max As Integer, ByVal So_hoc_trinh_dk As Integer) As Boolean
        Try
            If Check_So_hoc_trinh_max = True Then
                If So_hoc_trinh_dk > So_hoc_trinh_max Then
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Sums So_tin_chi over every row of dtMonDK, including repeated subjects. It fails only when
    ''' Check_So_hoc_trinh_min is True and the sum is below the minimum. Example: a minimum of 14
    ''' with rows of 3, 4 and 5 credits gives 12 and returns False. When the check is off, the table
    ''' is not read.
    ''' </summary>
    Private Function KiemTraDangKyToiThieu(ByVal So_hoc_trinh_min As Integer, ByVal dtMonDK As DataTable) As Boolean
        Try
            Dim count As Integer
            If Check_So_hoc_trinh_min = True Then
                For i = 0 To dtMonDK.Rows.Count - 1
                    count += dtMonDK.Rows(i).Item("So_tin_chi")
                Next
                If count < So_hoc_trinh_min Then
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Takes each registered subject, finds its first program row in dtCTDT, and applies that row's
    ''' constraint. Type 1 needs the constrained subject's grade to reach a system parameter, type 2
    ''' needs any grade row for it, and type 3 needs it among the rows of dtMonDK. The first failure
    ''' returns False. Only type 1 writes to sHoc_phan; types 2 and 3 show a message box instead.
    ''' </summary>
    Private Function KiemTraRangBuoc(ByVal dtLopDaDK As DataTable, ByVal dtDiem As DataTable, _
                                    ByVal dtCTDT As DataTable, ByVal dtMonDK As DataTable, ByRef sHoc_phan As String) As Boolean
        Try
            Dim ID_mon_rb, Loai_rang_buoc As Integer
            For i = 0 To dtLopDaDK.Rows.Count - 1
                Dim ten_mon, ten_mon_rb As String
                ten_mon = "" : ten_mon_rb = ""
                Dim ID_mon As Integer = dtLopDaDK.Rows(i).Item("ID_mon")
                For j = 0 To dtCTDT.Rows.Count - 1
                    If dtCTDT.Rows(j).Item("ID_mon") = ID_mon Then
                        ' The "0" prefix turns an empty or DBNull value into 0, so a program row
                        ' with no constrained subject gives ID_mon_rb 0 and the constraint step is
                        ' skipped.
                        ID_mon_rb = CInt("0" & dtCTDT.Rows(j).Item("ID_mon_rb").ToString)
                        Loai_rang_buoc = CInt("0" & dtCTDT.Rows(j).Item("Loai_rang_buoc").ToString)
                        ten_mon = dtCTDT.Rows(j).Item("Ten_mon").ToString
                        ten_mon_rb = dtCTDT.Rows(j).Item("Ten_mon_rb").ToString
                        Exit For
                    End If
                Next
                If ID_mon_rb > 0 Then
                    Select Case Loai_rang_buoc
                        Case 1  'Học trước
                            Dim clsthamso As New ESS.Bussines.ThamSoHeThong_Bussines
                            ' The threshold is read through a new ThamSoHeThong_Bussines for each
                            ' type-1 subject and applies only while that parameter is active. A
                            ' subject with no grade row gets -1 from DiemMonRangBuoc and so fails
                            ' any non-negative threshold. Example: with a threshold of 4, a grade
                            ' of 3.9 and a missing grade both fail, and 4.0 passes.
                            Dim So_diem_yeu_cau As Double = clsthamso.Doc_tham_so("TBCMH_Min_dang_ky")
                            If clsthamso.Doc_tham_so_Active("TBCMH_Min_dang_ky") Then
                                If DiemMonRangBuoc(ID_mon_rb, dtDiem) < So_diem_yeu_cau Then
                                    sHoc_phan &= ten_mon & "- Có học phần " & ten_mon_rb & " - chưa đạt , "
                                    Return False
                                End If
                            End If
                        Case 2  'Tiên quyết
                            ' Only a missing grade row fails here; any grade, even 0, meets the
                            ' condition.
                            If DiemMonRangBuoc(ID_mon_rb, dtDiem) = -1 Then
                                Thongbao("Điều kiện học trước: Để đăng ký được học phần này, bạn phải đăng ký học phần " & ten_mon_rb & " có điểm TBCMH>=0", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                Return False
                            End If
                        Case 3  'Song hành
                            ' The constrained subject must be among the rows of dtMonDK itself; an
                            ' earlier grade does not count.
                            If Not ExistMonSongHanh(ID_mon_rb, dtMonDK) Then
                                Thongbao("Điều kiện song hành: Để đăng ký được học phần này, bạn phải đăng ký học phần " & ten_mon_rb, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                Return False
                            End If
                    End Select
                End If
            Next
            Return True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' For an elective group number above 0, reads the group's allowed count and total from the
    ''' first matching dtNhomTuChon row. It then counts the rows of dtMonDK in that group and
    ''' refuses once the allowed count is reached. Example: 2 allowed out of 5, with 2 rows already
    ''' in the group, returns False and tells the user; with 1 row it returns True. A group missing
    ''' from dtNhomTuChon leaves the allowed count at 0 and always passes.
    ''' </summary>
    Private Function KiemTraNhomTuChon(ByVal Nhom_tu_chon As Integer, ByVal dtNhomTuChon As DataTable, ByVal dtMonDK As DataTable) As Boolean
        Try
            If Nhom_tu_chon > 0 Then
                Dim So_mon_dang_ky As Integer = 0
                Dim So_mon_da_dang_ky As Integer = 0
                Dim So_mon_tu_chon As Integer = 0
                Dim i As Integer
                For i = 0 To dtNhomTuChon.Rows.Count - 1
                    If dtNhomTuChon.Rows(i).Item("Nhom_tu_chon") = Nhom_tu_chon Then
                        So_mon_dang_ky = dtNhomTuChon.Rows(i).Item("So_mon_dang_ky")
                        So_mon_tu_chon = dtNhomTuChon.Rows(i).Item("So_mon_tu_chon")
                        Exit For
                    End If
                Next
                For i = 0 To dtMonDK.Rows.Count - 1
                    If dtMonDK.Rows(i).Item("Nhom_tu_chon") = Nhom_tu_chon Then
                        So_mon_da_dang_ky += 1
                    End If
                Next
                If So_mon_da_dang_ky > 0 And So_mon_dang_ky > 0 And So_mon_da_dang_ky >= So_mon_dang_ky Then
                    Thongbao("Bạn chỉ được đăng ký " & So_mon_dang_ky.ToString & " học phần trong tổng số " & So_mon_tu_chon.ToString & " tự chọn", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Returns the first grade row's TBCMH unrounded. Returns -1 when the subject has no grade row.
    ''' </summary>
    Private Function DiemMonRangBuoc(ByVal ID_mon_rb As Integer, ByVal dtDiem As DataTable) As Double
        ' Only the first matching row is used, so a subject with several grade rows is judged by
        ' whichever comes first in dtDiem's order. If an exception occurs, the message is shown
        ' and the function returns 0, the Double default.
        Try
            For i = 0 To dtDiem.Rows.Count - 1
                If dtDiem.Rows(i).Item("ID_mon") = ID_mon_rb Then
                    Return CDbl(dtDiem.Rows(i).Item("TBCMH"))
                End If
            Next
            Return -1
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Returns True as soon as one row of dtMonDK has the subject. An empty table returns False,
    ''' and so does any exception, after its message is shown.
    ''' </summary>
    Private Function ExistMonSongHanh(ByVal ID_mon As Integer, ByVal dtMonDK As DataTable) As Boolean
        Try
            Dim i As Integer
            For i = 0 To dtMonDK.Rows.Count - 1
                If dtMonDK.Rows(i).Item("ID_mon") = ID_mon Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Adds the display columns Chon, Thoi_gian, Ten_phong and Ho_ten to a class table when they
    ''' are missing, unchecks every row, and fills the other three columns per class from that
    ''' class's timetable rows. Both the registered and the offered tables pass through here before
    ''' binding, so the grids always find these columns. The work grows with class rows times
    ''' timetable rows.
    ''' </summary>
    Private Sub UpDateThoiGian(ByVal dtLop As DataTable, ByVal dtTKB As DataTable)
        Try
            Dim Thoi_gian As String = ""
            If Not dtLop.Columns.Contains("Chon") Then dtLop.Columns.Add("Chon", GetType(Boolean))
            If Not dtLop.Columns.Contains("Thoi_gian") Then dtLop.Columns.Add("Thoi_gian", GetType(String))
            If Not dtLop.Columns.Contains("Ten_phong") Then dtLop.Columns.Add("Ten_phong", GetType(String))
            If Not dtLop.Columns.Contains("Ho_ten") Then dtLop.Columns.Add("Ho_ten", GetType(String))
            For i = 0 To dtLop.Rows.Count - 1
                dtLop.Rows(i).Item("Chon") = False
                If dtLop.Rows(i).Item("ID_lop_lt") = 0 Then
                End If
                ' Thoi_gian and both lists are reset for each class, so no text carries over from
                ' the previous class.
                Thoi_gian = ""
                Dim lsPhong As New List(Of String)
                Dim lsGiaoVien As New List(Of String)
                For j = 0 To dtTKB.Rows.Count - 1
                    If dtLop.Rows(i).Item("ID_lop_tc") = dtTKB.Rows(j).Item("ID_lop_tc") Then
                        ' A timetable row adds to the time text only when tiet is non-negative and
                        ' both dates parse. Rows failing this test still add their teacher and
                        ' room below.
                        If dtTKB.Rows(j).Item("tiet") >= 0 _
                        And IsDate(dtTKB.Rows(j).Item("Tu_ngay").ToString) And IsDate(dtTKB.Rows(j).Item("Den_ngay").ToString) Then

                            ' The date prefix, dd/MM/yy-dd/MM/yy- followed by the slots, comes
                            ' from the first qualifying row only. Later rows append their slot
                            ' directly, with no separator between slots.
                            If Thoi_gian = "" Then
                                Thoi_gian = Format(dtTKB.Rows(j).Item("Tu_ngay"), "dd/MM/yy").ToString & "-" & Format(dtTKB.Rows(j).Item("Den_ngay"), "dd/MM/yy").ToString & "-"
                            End If
                            ' thu counts from 0 for Monday: thu 0 prints "Thứ 2", thu 5 prints
                            ' "Thứ 7", and any larger value prints Sunday. Periods print
                            ' one-based, so tiet 0 with So_tiet 3 gives "(T1-3)" and tiet 6 with
                            ' So_tiet 2 gives "(T7-8)".
                            If dtTKB.Rows(j).Item("thu") <= 5 Then
                                Thoi_gian &= "Thứ " & (dtTKB.Rows(j).Item("thu") + 2).ToString & "(T" & (dtTKB.Rows(j).Item("tiet") + 1).ToString & "-" & (dtTKB.Rows(j).Item("tiet") + dtTKB.Rows(j).Item("So_tiet")).ToString & ")"
                            Else
                                Thoi_gian &= "Chủ nhật(T" & (dtTKB.Rows(j).Item("tiet") + 1).ToString & "-" & (dtTKB.Rows(j).Item("tiet") + dtTKB.Rows(j).Item("So_tiet")).ToString & ")"
                            End If

                        End If
                        ' Teacher and room names are collected without duplicates, in first-seen
                        ' order, and joined with commas. A class with no timetable rows gets empty
                        ' strings.
                        If Not String.IsNullOrEmpty(dtTKB.Rows(j).Item("Ho_ten").ToString()) Then
                            If Not lsGiaoVien.Contains(dtTKB.Rows(j).Item("Ho_ten").ToString()) Then
                                lsGiaoVien.Add(dtTKB.Rows(j).Item("Ho_ten").ToString())
                            End If
                        End If
                        If Not String.IsNullOrEmpty(dtTKB.Rows(j).Item("Ten_phong").ToString()) Then
                            If Not lsPhong.Contains(dtTKB.Rows(j).Item("Ten_phong").ToString()) Then
                                lsPhong.Add(dtTKB.Rows(j).Item("Ten_phong").ToString())
                            End If
                        End If
                    End If
                Next

                dtLop.Rows(i).Item("Thoi_gian") = Thoi_gian
                dtLop.Rows(i).Item("Ten_phong") = String.Join(",", lsPhong)
                dtLop.Rows(i).Item("Ho_ten") = String.Join(",", lsGiaoVien)
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Moves every timetable row of ID_lop_tc from dtTKB1 to dtTKB2. A DataRow belongs to a single
    ''' table, so a new row is made in dtTKB2 and the ItemArray is copied across, which requires
    ''' both tables to have the same column order. The loop runs backwards because RemoveAt shifts
    ''' later rows, and AcceptChanges afterwards commits the removals in dtTKB1.
    ''' </summary>
    Private Sub UpDateTableTKB(ByVal ID_lop_tc As Integer, ByVal dtTKB1 As DataTable, ByVal dtTKB2 As DataTable)
        Try
            For i = dtTKB1.Rows.Count - 1 To 0 Step -1
                If dtTKB1.Rows(i).Item("ID_lop_tc") = ID_lop_tc Then
                    Dim row, row1 As DataRow
                    row = dtTKB1.Rows(i)
                    row1 = dtTKB2.NewRow
                    row1.ItemArray = row.ItemArray
                    dtTKB2.Rows.Add(row1)
                    dtTKB1.Rows.RemoveAt(i)
                End If
            Next
            dtTKB1.AcceptChanges()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Loads everything the two class grids need for one student. The student record supplies the
    ''' constructor arguments for PortalDangKyLopTinChi_Bussines. The method then loads registered
    ''' classes and timetable for the field Ky_dang_ky, and grades for Hoc_ky and Nam_hoc. ID_lop
    ''' only narrows the offered classes when chkHienThiDungPhamVi is checked. The method ends by
    ''' refreshing the subject and credit labels.
    ''' </summary>
    Private Sub LoadDangKy(ByVal ID_sv As String, ByVal ID_dt As Integer, ByVal ID_lop As Integer)
        Try
            Dim bllSv As New ESS.Bussines.ThongTinSinhVien_BLL(ID_sv)
            Dim Loai_tuyen_sinh As Integer = bllSv.ThongTinSinhVien.ID_he
            Dim Khoa_sinh_vien As Integer = bllSv.ThongTinSinhVien.ID_khoa
            Dim Nghanh_sinh_vien As Integer = bllSv.ThongTinSinhVien.ID_nganh
            Dim Chuyen_nganh_sinh_vien As Integer = bllSv.ThongTinSinhVien.ID_chuyen_nganh
            Dim Khoa_hoc As Integer = bllSv.ThongTinSinhVien.Khoa_hoc
            Dim clsDangKy As New ESS.Bussines.PortalDangKyLopTinChi_Bussines(ID_sv, ID_dt, Loai_tuyen_sinh, Khoa_sinh_vien, Nghanh_sinh_vien, Chuyen_nganh_sinh_vien, Khoa_hoc)
            dtLopDaDK = clsDangKy.DanhSachLopDaDangKy(ID_sv, Ky_dang_ky)
            dtTKBLopDaDK = clsDangKy.TKBLopDaDangKy(ID_sv, Ky_dang_ky)
            Dim clsDiem As New ESS.Bussines.Diem_Bussines("P1", ID_sv, ID_dt)
            dtDiem = clsDiem.BangDiemSinhVien(ID_sv, Hoc_ky, Nam_hoc)

            ' The columns added by UpDateThoiGian must exist before binding, so that the grid's
            ' Chon, time, room and teacher columns have data.
            UpDateThoiGian(dtLopDaDK, dtTKBLopDaDK)
            grcHocPhanDangKy.DataSource = dtLopDaDK.DefaultView
            ''DataGrid hoc phan tin chi duoc dang ky
            Dim ID_mon_tc As String = ""
            ' Builds a comma list of the distinct ID_mon_tc values. Example: distinct values 5 and
            ' 7 give "5,7,0,", and dropping the last character leaves "5,7,0". The trailing 0 is
            ' always appended, so the list passed to the class queries is never empty, even when
            ' no subject is offered.
            Dim dt As DataTable = clsDangKy.DanhSachHocPhanDuocDangKy(Ky_dang_ky)
            Dim dt1 As DataTable = dt.DefaultView.ToTable(True, "ID_mon_tc")
            For i = 0 To dt1.Rows.Count - 1
                ID_mon_tc &= dt1.Rows(i)("ID_mon_tc").ToString & ","
            Next
            ID_mon_tc &= "0,"

            If ID_mon_tc <> "" Then
                ID_mon_tc = Mid(ID_mon_tc, 1, Len(ID_mon_tc) - 1)
                dtLopDuocDK = clsDangKy.DanhSachLopDuocDangKy(ID_sv, ID_mon_tc)
                ' With the scope box checked, keeps only classes whose comma-separated ID_lops
                ' contains the student's ID_lop as a whole item: "3,12" is kept for ID_lop 12 and
                ' dropped for ID_lop 1. Rows with an empty ID_lops are dropped too. The loop runs
                ' backwards because RemoveAt shifts later rows. The filter applies only when the
                ' returned table has the column.
                If (dtLopDuocDK.Columns.Contains("ID_lops") AndAlso chkHienThiDungPhamVi.Checked = True) Then
                    For i = dtLopDuocDK.Rows.Count - 1 To 0 Step -1
                        Dim r = dtLopDuocDK.Rows(i)
                        If String.IsNullOrEmpty(r("ID_lops").ToString()) Then
                            dtLopDuocDK.Rows.RemoveAt(i)
                            Continue For
                        End If
                        If Not r("ID_lops").ToString().Split(",").Contains(ID_lop) Then
                            dtLopDuocDK.Rows.RemoveAt(i)
                            Continue For
                        End If
                    Next
                End If
                dtTKBLopDuocDK = clsDangKy.TKBLopDuocDangKy(ID_mon_tc)
                UpDateThoiGian(dtLopDuocDK, dtTKBLopDuocDK)
                ' Retake marks go directly onto the table the grid is about to show, after the
                ' time columns have been built.
                UpdateHocPhanHocLai(dtDiem, dtLopDuocDK)
                grcHocPhan.DataSource = dtLopDuocDK.DefaultView
            Else
                grcHocPhan.DataSource = Nothing
            End If
            ' Runs on dtLopDaDK after it is bound. The Ky_hieu sort that TinhHocPhanDangKy puts on
            ' the table's DefaultView is the same view the registered grid shows.
            TinhHocPhanDangKy(dtLopDaDK)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Counts subjects and credits for the labels from rows in Ky_hieu order, skipping a row whose
    ''' Ky_hieu repeats the one just counted. Rows with empty Ky_hieu are ignored. A subject with
    ''' empty So_tin_chi still counts as one subject with no credits.
    ''' </summary>
    Private Sub TinhHocPhanDangKy(ByVal dt As DataTable)
        Try
            Dim So_hoc_trinh As Integer = 0
            Dim So_mon As Integer = 0
            Dim Ky_hieu As String = ""
            ' The sort stays on the caller's DefaultView, which is the registered grid's data
            ' source, so that grid shows rows ordered by Ky_hieu. ToTable then returns a sorted
            ' copy in which rows with equal Ky_hieu are adjacent, and the duplicate skip below
            ' relies on that.
            dt.DefaultView.Sort = "Ky_hieu"
            dt = dt.DefaultView.ToTable()
            If Not dt Is Nothing Then
                For i = 0 To dt.Rows.Count - 1
                    If Not String.IsNullOrEmpty(dt.Rows(i)("Ky_hieu").ToString) Then
                        If dt.Rows(i)("Ky_hieu") <> Ky_hieu Then
                            If dt.Rows(i)("So_tin_chi").ToString <> "" Then
                                So_hoc_trinh += CDbl(dt.Rows(i)("So_tin_chi").ToString)
                                Ky_hieu = dt.Rows(i)("Ky_hieu")
                            End If
                            So_mon = So_mon + 1
                        Else : Ky_hieu = ""
                        End If
                    End If
                Next
                lblSo_mon.Text = So_mon.ToString
                lblSo_hoc_trinh.Text = So_hoc_trinh.ToString
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Refreshes the same per-student fields as LoadDangKy without touching any grid or label. It
    ''' differs in two ways: subjects marked Tich_luy in the grades are removed from the
    ''' offered-subject list before the class query, and no ID_lops scope filter is applied. btnXoa
    ''' calls it for each chosen student, so that dtLopDaDK holds that student's registrations.
    ''' </summary>
    Private Sub LoadDangKy_NoFill(ByVal ID_sv As String, ByVal id_dt As Integer)
        Try

            Dim bllSv As New ESS.Bussines.ThongTinSinhVien_BLL(ID_sv)
            Dim Loai_tuyen_sinh As Integer = bllSv.ThongTinSinhVien.ID_he
            Dim Khoa_sinh_vien As Integer = bllSv.ThongTinSinhVien.ID_khoa
            Dim Nghanh_sinh_vien As Integer = bllSv.ThongTinSinhVien.ID_nganh
            Dim Chuyen_nganh_sinh_vien As Integer = bllSv.ThongTinSinhVien.ID_chuyen_nganh
            Dim Khoa_hoc As Integer = bllSv.ThongTinSinhVien.Khoa_hoc
            Dim clsDangKy As New ESS.Bussines.PortalDangKyLopTinChi_Bussines(ID_sv, id_dt, Loai_tuyen_sinh, Khoa_sinh_vien, Nghanh_sinh_vien, Chuyen_nganh_sinh_vien, Khoa_hoc)
            dtLopDaDK = clsDangKy.DanhSachLopDaDangKy(ID_sv, Ky_dang_ky)
            dtTKBLopDaDK = clsDangKy.TKBLopDaDangKy(ID_sv, Ky_dang_ky)
            Dim clsDiem As New ESS.Bussines.Diem_Bussines("P1", ID_sv, id_dt)
            dtDiem = clsDiem.BangDiemSinhVien(ID_sv, Hoc_ky, Nam_hoc)

            UpDateThoiGian(dtLopDaDK, dtTKBLopDaDK)

            ''DataGrid hoc phan tin chi duoc dang ky
            Dim ID_mon_tc As String = ""
            Dim dt As DataTable = clsDangKy.DanhSachHocPhanDuocDangKy(Ky_dang_ky)

            ' Removing accumulated subjects at this point means their classes never reach
            ' dtLopDuocDK. Unlike LoadDangKy, the ID_mon_tc list is not made distinct first, so a
            ' repeated value appears twice in the list.
            XoaHocPhanTichLuy(dtDiem, dt)
            For i = 0 To dt.Rows.Count - 1
                ID_mon_tc &= dt.Rows(i)("ID_mon_tc").ToString & ","
            Next

            ID_mon_tc &= "0,"

            If ID_mon_tc <> "" Then
                ID_mon_tc = Mid(ID_mon_tc, 1, Len(ID_mon_tc) - 1)
                dtLopDuocDK = clsDangKy.DanhSachLopDuocDangKy(ID_sv, ID_mon_tc)

                dtTKBLopDuocDK = clsDangKy.TKBLopDuocDangKy(ID_mon_tc)
                UpDateThoiGian(dtLopDuocDK, dtTKBLopDuocDK)
                UpdateHocPhanHocLai(dtDiem, dtLopDuocDK)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps only the offered subjects whose ID_mon_tc appears in the registration scope list for
    ''' Ky_dang_ky and Id_lop. An empty scope list leaves the table unchanged. The backward loop
    ''' together with immediate AcceptChanges keeps the indexes not yet visited valid after each
    ''' removal.
    ''' </summary>
    Private Sub XoaHocPhanKhacPhamViLop(ByVal dtHPDuocDK As DataTable, ByVal Id_lop As Integer)

        Dim DSLopTinChi As New ESS.Bussines.MonTinChi_Bussines
        Dim isCheck As Boolean = False
        Dim dtListHPlop As DataTable = DSLopTinChi.HienThi_ESStkbPhamViDangKyLopChon_DanhSach(Ky_dang_ky, Id_lop)

        If dtListHPlop.Rows.Count > 0 Then
            For i = dtHPDuocDK.Rows.Count - 1 To 0 Step -1
                isCheck = False
                For j = 0 To dtListHPlop.Rows.Count - 1
                    If dtHPDuocDK.Rows(i).Item("ID_mon_tc") = dtListHPlop.Rows(j).Item("ID_mon_tc") Then
                        isCheck = True
                    End If
                Next
                If Not isCheck Then
                    dtHPDuocDK.Rows(i).Delete()
                    dtHPDuocDK.AcceptChanges()
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Applies the same scope filtering as XoaHocPhanKhacPhamViLop, but matches on ID_lop_tc
    ''' instead of ID_mon_tc and takes the period as a parameter instead of reading the field. An
    ''' empty scope list again leaves every class in place.
    ''' </summary>
    Private Sub XoaLopKhacPhamViLop(ByVal dtLopDuocDK As DataTable, ByVal Ky_dang_ky As Integer, ByVal id_lop As Integer)

        Dim DSLopTinChi As New ESS.Bussines.MonTinChi_Bussines
        Dim isCheck As Boolean = False
        Dim dtListHPlop As DataTable = DSLopTinChi.HienThi_ESStkbPhamViDangKyLopChon_DanhSach(Ky_dang_ky, id_lop)

        If dtListHPlop.Rows.Count > 0 Then
            For i = dtLopDuocDK.Rows.Count - 1 To 0 Step -1
                isCheck = False
                For j = 0 To dtListHPlop.Rows.Count - 1
                    If dtLopDuocDK.Rows(i).Item("ID_lop_tc") = dtListHPlop.Rows(j).Item("ID_lop_tc") Then
                        isCheck = True
                    End If
                Next
                If Not isCheck Then
                    dtLopDuocDK.Rows(i).Delete()
                    dtLopDuocDK.AcceptChanges()
                End If
            Next
        End If

    End Sub
    Private Sub lorlaVia_DangKyLopTinChi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            TreeViewLop1.HienThi_ESSTreeView()
            Dim dtTable As DataTable
            Dim cls As New ESS.Bussines.DanhMuc_Bussines
            ' Fills the language combo. Its text later filters the student list in
            ' TreeViewLop1_TreeNodeSelected_.
            dtTable = cls.LoadDanhMuc("SELECT ID, Ma_ngoai_ngu FROM STU_NgoaiNgu")
            FillCombo(cmbNgoai_ngu, dtTable)

            'Load quyền hành động

            SetQuyenTruyCap(Nothing, btnAdd, Nothing, btnDelete)
            SetQuyenTruyCap(Nothing, btnDangKyTuDong, Nothing, Nothing)

            ' The parameter counts only when it is numeric: 1 turns the flag on, any other number
            ' turns it off, and a non-numeric value keeps the default False.
            Dim _misChoPhepHuyDangKyKhiNopHocPhi = clsHeThong.Doc_tham_so("misChoPhepHuyDangKyKhiNopHocPhi")
            If IsNumeric(_misChoPhepHuyDangKyKhiNopHocPhi) Then
                misChoPhepHuyDangKyKhiNopHocPhi = IIf(_misChoPhepHuyDangKyKhiNopHocPhi = 1, True, False)
            End If

            ' Set after all the setup above, so any events raised during setup are ignored by the
            ' handlers that test Loader.
            Loader = True
            ' Both splitters are placed at one third of SplitContainerControlCacDanhSach's height;
            ' a height of 600 pixels, for example, puts both at 200.
            SplitContainerControlCacDanhSach.SplitterPosition = Me.SplitContainerControlCacDanhSach.Height / 3
            SplitContainerControl2.SplitterPosition = Me.SplitContainerControlCacDanhSach.Height / 3

            ' Each lambda passes its own grid control and view, so the shared helper draws the row
            ' indicator for that grid only.
            AddHandler grvDanhSach.CustomDrawRowIndicator, Sub(x, y) GridViewHelper.GridView_CustomDrawRowIndicator(x, y, grcDanhSach, grvDanhSach)
            AddHandler grvHocPhan.CustomDrawRowIndicator, Sub(x, y) GridViewHelper.GridView_CustomDrawRowIndicator(x, y, grcHocPhan, grvHocPhan)
            AddHandler grvHocPhanDangKy.CustomDrawRowIndicator, Sub(x, y) GridViewHelper.GridView_CustomDrawRowIndicator(x, y, grcHocPhanDangKy, grvHocPhanDangKy)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub lorlaVia_DangKyLopTinChi_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Fills the whole form with a vertical gradient (angle 90) from gBgColor1 to gBgColor2 on
        ' every paint. A new brush is created each time, so it is disposed straight after use.
        Dim brs As Brush = New LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brs, 0, 0, Me.Width, Me.Height)
        brs.Dispose()
    End Sub
    ''' <summary>
    ''' For each checked row of the offered-class grid, tries to register every checked student in
    ''' that class. Each failure is recorded with its reason in a local table, which is exported to
    ''' Excel at the end if it has rows. Registration of a student requires, in this order: a free
    ''' seat in the local count, passing the debt check or having it switched off, no existing
    ''' registration for the subject, and no timetable clash. The wait form shows the current class
    ''' and student.
    ''' </summary>
    Private Sub DangKy_New()
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption("Đang nạp dữ liệu cần xử lý")

            ' So_sinh_vien is the row count of the table GetChonGirdView returns for the student
            ' grid. It is used only for the comparison with free seats.
            Dim dtChon As DataTable = GetChonGirdView(grvDanhSach)
            Dim So_sinh_vien = dtChon.Rows.Count
            Dim dt As New DataTable()
            dt.Columns.Add("Ten_mon", GetType(String))
            dt.Columns.Add("Ten_lop_tc", GetType(String))
            dt.Columns.Add("Ho_ten", GetType(String))
            dt.Columns.Add("Ket_qua", GetType(String))

            For i As Integer = 0 To grvHocPhan.RowCount - 1

                If grvHocPhan.GetRowCellValue(i, "Chon").ToString() = "True" Then
                    Dim ID_lop_tc As Integer = grvHocPhan.GetRowCellValue(i, "ID_lop_tc")
                    ' A non-numeric ID_lop_lt or Con_trong cell becomes 0. A class with 0 free
                    ' seats therefore takes the short-of-seats branch, and if the user continues,
                    ' each student gets a "no seats" row.
                    Dim ID_lop_lt As Integer = IIf(IsNumeric(grvHocPhan.GetRowCellValue(i, "ID_lop_lt")), grvHocPhan.GetRowCellValue(i, "ID_lop_lt"), 0)
                    Dim Ten_lop_tc As String = grvHocPhan.GetRowCellValue(i, "Ten_lop_tc").ToString
                    Dim Con_trong As Integer = IIf(IsNumeric(grvHocPhan.GetRowCellValue(i, "Con_trong")), grvHocPhan.GetRowCellValue(i, "Con_trong"), 0)

                    Dim ID_mon As Integer = grvHocPhan.GetRowCellValue(i, "ID_mon")
                    Dim Ten_mon As String = grvHocPhan.GetRowCellValue(i, "Ten_mon")
                    SplashScreenManager.Default.SetWaitFormCaption("Học phần: " & Ten_mon & " - lớp: " & Ten_lop_tc)
                    ' When free seats are fewer than the chosen students, the user decides whether
                    ' to fill the class in grid order. A No answer, or the single gMa_truong value
                    ' the condition excludes, skips the class through Continue For without adding
                    ' failure rows. Example: Con_trong 2 with 3 students and a Yes answer
                    ' registers the first two eligible students and records the third as having no
                    ' seat.
                    If Con_trong < So_sinh_vien Then
                        If gMa_truong <> "NUAE" AndAlso DialogResult.Yes = MessageBox.Show("Lớp " & Ten_lop_tc & " không còn chỗ trống cho " & So_sinh_vien & " sinh viên. Bạn có muốn tiếp tục đăng ký lần lượt cho sinh viên ? ", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then

                            For j As Integer = 0 To grvDanhSach.RowCount - 1

                                If grvDanhSach.GetRowCellValue(j, "Chon").ToString = "True" Then
                                    Dim Ho_ten As String = grvDanhSach.GetRowCellValue(j, "Ho_ten")
                                    SplashScreenManager.Default.SetWaitFormDescription("Sinh viên: " & Ho_ten)

                                    If Con_trong > 0 Then
                                        Dim ID_sv As String = grvDanhSach.GetRowCellValue(j, "ID_sv")
                                        ' Or evaluates both operands, so
                                        ' CheckCongNoTaiChinhSinhVien runs for every student. When
                                        ' chkKiemTraCongNoTaiChinh is unchecked, its result does
                                        ' not change the outcome.
                                        If CheckCongNoTaiChinhSinhVien(ID_sv, 0, "") Or chkKiemTraCongNoTaiChinh.Checked = False Then
                                            If Not IsExisted(ID_sv, ID_lop_tc, ID_lop_lt) Then
                                                If Not IsTrungLichSinhVien(ID_sv, ID_lop_tc, Ky_dang_ky) Then
                                                    DangKy(ID_sv, ID_lop_tc)
                                                    ' Con_trong is a local copy of the grid value and is
                                                    ' never read again, so decrementing it after each
                                                    ' insert keeps this run within the seats counted at
                                                    ' the start.
                                                    Con_trong = Con_trong - 1
                                                Else
                                                    Dim drNew As DataRow
                                                    drNew = dt.NewRow()
                                                    drNew("Ten_mon") = Ten_mon
                                                    drNew("Ten_lop_tc") = Ten_lop_tc
                                                    drNew("Ho_ten") = Ho_ten
                                                    drNew("Ket_qua") = "Trùng lịch học với các môn khác."
                                                    dt.Rows.Add(drNew)
                                                    ' Only this branch asks the user after a clash. A No
                                                    ' answer exports the failures collected so far and
                                                    ' leaves; the Finally block still closes the wait
                                                    ' form, and registrations already made stay in
                                                    ' place.
                                                    If DialogResult.No = MessageBox.Show(Ho_ten & " không thể học lớp " & Ten_lop_tc & " vì trùng lịch. Bạn có muốn tiếp tục đăng ký cho các sinh viên còn lại ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
                                                        Thongbao("Có dữ liệu đăng ký thất bại, nhấn Ok để kết xuất dữ liệu", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                                        ExportToExcel(dt, Nothing, PaperKind.A3, True)
                                                        Exit Sub
                                                    End If
                                                End If
                                            Else
                                                Dim drNew As DataRow
                                                drNew = dt.NewRow()
                                                drNew("Ten_mon") = Ten_mon
                                                drNew("Ten_lop_tc") = Ten_lop_tc
                                                drNew("Ho_ten") = Ho_ten
                                                drNew("Ket_qua") = "Đã đăng ký lớp khác của môn này."
                                                dt.Rows.Add(drNew)
                                            End If
                                        Else
                                            Dim drNew As DataRow
                                            drNew = dt.NewRow()
                                            drNew("Ten_mon") = Ten_mon
                                            drNew("Ten_lop_tc") = Ten_lop_tc
                                            drNew("Ho_ten") = Ho_ten
                                            drNew("Ket_qua") = "Công nợ học phí vượt ngưỡng được phép đăng ký"
                                            dt.Rows.Add(drNew)
                                        End If

                                    Else
                                        Dim drNew As DataRow
                                        drNew = dt.NewRow()
                                        drNew("Ten_mon") = Ten_mon
                                        drNew("Ten_lop_tc") = Ten_lop_tc
                                        drNew("Ho_ten") = Ho_ten
                                        drNew("Ket_qua") = "Không còn chỗ trống."
                                        dt.Rows.Add(drNew)
                                    End If

                                End If

                            Next
                        Else
                            Continue For
                        End If
                    Else
                        ' There are enough seats for everyone here, so the same checks run without
                        ' any prompt and clashes are only recorded.
                        For j As Integer = 0 To grvDanhSach.RowCount - 1
                            If grvDanhSach.GetRowCellValue(j, "Chon").ToString = "True" Then
                                Dim Ho_ten As String = grvDanhSach.GetRowCellValue(j, "Ho_ten")
                                If Con_trong > 0 Then
                                    Dim ID_sv As String = grvDanhSach.GetRowCellValue(j, "ID_sv")
                                    If CheckCongNoTaiChinhSinhVien(ID_sv, 0, "") Or chkKiemTraCongNoTaiChinh.Checked = False Then
                                        If Not IsExisted(ID_sv, ID_lop_tc, ID_lop_lt) Then
                                            If Not IsTrungLichSinhVien(ID_sv, ID_lop_tc, Ky_dang_ky) Then
                                                DangKy(ID_sv, ID_lop_tc)
                                                Con_trong = Con_trong - 1
                                            Else
                                                Dim drNew As DataRow
                                                drNew = dt.NewRow()
                                                drNew("Ten_mon") = Ten_mon
                                                drNew("Ten_lop_tc") = Ten_lop_tc
                                                drNew("Ho_ten") = Ho_ten
                                                drNew("Ket_qua") = "Trùng lịch học với các môn khác."
                                                dt.Rows.Add(drNew)
                                            End If
                                        Else
                                            Dim drNew As DataRow
                                            drNew = dt.NewRow()
                                            drNew("Ten_mon") = Ten_mon
                                            drNew("Ten_lop_tc") = Ten_lop_tc
                                            drNew("Ho_ten") = Ho_ten
                                            drNew("Ket_qua") = "Đã đăng ký lớp khác của môn này."
                                            dt.Rows.Add(drNew)
                                        End If
                                    Else
                                        Dim drNew As DataRow
                                        drNew = dt.NewRow()
                                        drNew("Ten_mon") = Ten_mon
                                        drNew("Ten_lop_tc") = Ten_lop_tc
                                        drNew("Ho_ten") = Ho_ten
                                        drNew("Ket_qua") = "Công nợ học phí vượt ngưỡng được phép đăng ký"
                                        dt.Rows.Add(drNew)
                                    End If
                                Else
                                    Dim drNew As DataRow
                                    drNew = dt.NewRow()
                                    drNew("Ten_mon") = Ten_mon
                                    drNew("Ten_lop_tc") = Ten_lop_tc
                                    drNew("Ho_ten") = Ho_ten
                                    drNew("Ket_qua") = "Không còn chỗ trống."
                                    dt.Rows.Add(drNew)
                                End If
                            End If
                        Next
                    End If


                End If


            Next
            ' Only failures are collected, so an empty table means every attempt either succeeded
            ' or was skipped by a No answer to the seats question.
            If dt.Rows.Count = 0 Then
                Thongbao("Hoàn tất đăng ký", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Có dữ liệu đăng ký thất bại, nhấn Ok để kết xuất dữ liệu", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ExportToExcel(dt, Nothing, PaperKind.A3, True)
            End If
        Catch ex As Exception
            ' Unlike the other handlers, this one shows the full exception text, stack trace
            ' included.
            MessageBox.Show(ex.ToString())
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one registration through the stored procedure, then calls
    ''' SaveLogDangKyAndUpdateDonGia with True; btnXoa passes False after a cancellation. Nothing is
    ''' checked here, because DangKy_New runs the checks first.
    ''' </summary>
    Private Sub DangKy(ByVal ID_sv As String, ByVal ID_lop_tc As Integer)

        Dim sParam(1) As SqlClient.SqlParameter
        sParam(0) = New SqlClient.SqlParameter("@ID_sv", ID_sv)
        sParam(1) = New SqlClient.SqlParameter("@ID_lop_Tc", ID_lop_tc)
        ESSConnect.Connect.ExecuteSP("STU_DanhSachLopTinChi_Insert_Auto", sParam)

        SaveLogDangKyAndUpdateDonGia(ID_sv, ID_lop_tc, True)
    End Sub
    ''' <summary>
    ''' Returns True when the student already has a row with Huy_dang_ky 0, in a class with Huy_lop
    ''' 0, for the same subject and Ky_dang_ky as the target. With ID_lop_lt above 0, the subject
    ''' comes from any class sharing that ID_lop_lt, and only classes with ID_lop_lt above 0 count.
    ''' Otherwise the subject comes from ID_lop_tc, and only classes with ID_lop_lt 0 count.
    ''' Apostrophes in ID_sv are doubled before it is embedded. Any exception returns False.
    ''' </summary>
    Private Function IsExisted(ByVal ID_sv As String, ByVal ID_lop_tc As Integer, ByVal ID_lop_lt As Integer) As Boolean
        Try
            Dim dt As DataTable
            Dim ID_sv_sql As String = Replace(ID_sv, "'", "''")
            If (ID_lop_lt > 0) Then
                dt = ESSConnect.Connect.SelectTable("SELECT a.*, b.Ten_lop_hp FROM STU_DanhSachLopTinChi a JOIN " & vbCrLf &
                    "PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " & vbCrLf &
                    "PLAN_MonTinChi_TC c ON b.ID_mon_tc = c.ID_mon_tc " & vbCrLf &
                    $"WHERE a.Huy_dang_ky = 0 And b.Huy_lop = 0 AND b.ID_lop_lt > 0 And ID_sv = '{ID_sv_sql}' AND EXISTS " &
                    vbCrLf & "( " & vbCrLf &
                    "SELECT * FROM PLAN_LopTinChi_TC ltc JOIN " & vbCrLf &
                    "PLAN_MonTinChi_TC mtc ON ltc.ID_mon_tc = mtc.ID_mon_tc " & vbCrLf &
                    $"WHERE ltc.ID_lop_lt = {ID_lop_lt} And mtc.ID_mon = c.ID_mon And mtc.Ky_dang_ky = c.Ky_dang_ky " &
                    vbCrLf & ")", False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
            Else
                dt = ESSConnect.Connect.SelectTable("SELECT a.*, b.Ten_lop_hp FROM STU_DanhSachLopTinChi a JOIN " & vbCrLf &
                    "PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " & vbCrLf &
                    "PLAN_MonTinChi_TC c ON b.ID_mon_tc = c.ID_mon_tc " & vbCrLf &
                    $"WHERE a.Huy_dang_ky = 0 And b.Huy_lop = 0 AND b.ID_lop_lt = 0 And ID_sv = '{ID_sv_sql}' AND EXISTS " &
                    vbCrLf & "( " & vbCrLf &
                    "SELECT * FROM PLAN_LopTinChi_TC ltc JOIN " & vbCrLf &
                    "PLAN_MonTinChi_TC mtc ON ltc.ID_mon_tc = mtc.ID_mon_tc " & vbCrLf &
                    $"WHERE ltc.ID_lop_tc = {ID_lop_tc} And mtc.ID_mon = c.ID_mon And mtc.Ky_dang_ky = c.Ky_dang_ky " &
                    vbCrLf & ")", False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
            End If
            If dt.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Any row returned by the clash procedure counts as a clash. The query passes the same cache
    ''' expiry argument as the other queries in this form.
    ''' </summary>
    Private Function IsTrungLichSinhVien(ByVal ID_sv As String, ByVal ID_lop_tc As Integer, ByVal Ky_dang_ky As Integer) As Boolean
        Dim sParam(2) As SqlClient.SqlParameter
        sParam(0) = New SqlClient.SqlParameter("@ID_sv", ID_sv)
        sParam(1) = New SqlClient.SqlParameter("@ID_lop_Tc", ID_lop_tc)
        sParam(2) = New SqlClient.SqlParameter("@Ky_dang_ky", Ky_dang_ky)
        Dim dt As DataTable = ESSConnect.Connect.SelectTableSP("STU_DanhSachLopTinChi_CheckTrungLich", sParam, False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
        If dt.Rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            ' This local only guards the click. DangKy_New and the clash check read the field,
            ' which the toolbar handler set. Afterwards the focused student is reloaded so the
            ' grids show the new registrations.
            Dim Ky_dang_ky As Integer = EssToolBarTC1.Ky_dang_ky
            If Ky_dang_ky <= 0 Then
                Thongbao("Vui lòng chọn đợt", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            DangKy_New()
            LoadDangKy_SinhVienChon()

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnXoa_ESSClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            ' Cancels registrations for every checked registered-class row and every checked
            ' student. dvHPDuocDK is taken from the grid once, at the start. LoadDangKy_NoFill
            ' later replaces the dtLopDaDK field without rebinding the grid, so the loop keeps
            ' walking the original rows. Each student is reloaded so that the filter below runs on
            ' the table just loaded for that student; a class the student is not in is skipped.
            Dim dvSinhVien As DataView = grvDanhSach.DataSource
            Dim dvHPDuocDK As DataView = grvHocPhanDangKy.DataSource
            If dvSinhVien.Count = 0 Then Exit Sub
            Dim DSLopTinChi As New ESS.Bussines.DanhSachLopTinChi_Bussines
            Dim ID_sv As String = 0, ID_dt As Integer = 0

            ''Check chọn lớp tín chỉ để hủy đăng ký
            Dim j As Integer
            Dim chonLopTC As Boolean = False
            Dim chonSinhVien As Boolean = False

            For j = 0 To dvHPDuocDK.Count - 1

                ' An empty Chon cell counts as unchecked. Testing the text first avoids converting
                ' DBNull to Boolean.
                If dvHPDuocDK(j).Item("Chon").ToString <> "" Then
                    If dvHPDuocDK(j).Item("Chon") Then
                        chonLopTC = True

                        Dim ID_lop_tc, ID_mon, ID_lop_lt_chon As Integer
                        ID_lop_tc = dvHPDuocDK(j).Item("ID_lop_tc")
                        ID_mon = dvHPDuocDK(j).Item("ID_mon")
                        ID_lop_lt_chon = "0" & dvHPDuocDK(j).Item("ID_lop_lt").ToString
                        Dim Ten_lop_tc As String = dvHPDuocDK(j).Item("Ten_lop_tc")
                        Dim dem As Integer = 0

                        ''Xóa sinh viên chọn
                        For i As Integer = 0 To dvSinhVien.Count - 1
                            If IIf(dvSinhVien(i).Item("chon").ToString = "", False, dvSinhVien(i).Item("chon")) Then
                                chonSinhVien = True
                                ID_sv = dvSinhVien(i).Item("ID_sv")
                                ID_dt = dvSinhVien(i).Item("ID_dt")
                                ''Cần load lại để có được ID_lop_lt chính xác
                                LoadDangKy_NoFill(ID_sv, ID_dt)
                                Dim dv = dtLopDaDK.DefaultView
                                dv.RowFilter = "ID_lop_tc=" & ID_lop_tc
                                If dv.Count > 0 Then
                                    Dim objESSDanhSachLopTinChi As New ESS.Objects.ESSDanhSachLopTinChi()
                                    objESSDanhSachLopTinChi.ID_sv = ID_sv
                                    objESSDanhSachLopTinChi.ID_lop_tc = ID_lop_tc
                                    If dv(0).Item("Hoc_lai").ToString <> "" Then
                                        objESSDanhSachLopTinChi.Hoc_lai = 1
                                    Else
                                        objESSDanhSachLopTinChi.Hoc_lai = 0
                                    End If
                                    objESSDanhSachLopTinChi.Huy_dang_ky = True
                                    objESSDanhSachLopTinChi.Ly_do = ""

                                    ' A row with Locked_DuocThu and Chot_hp both 1 blocks the
                                    ' cancellation unless misChoPhepHuyDangKyKhiNopHocPhi is on.
                                    ' Blocked students are skipped without a message.
                                    Dim datCongNo As DataTable = ESSConnect.Connect.SelectTable("SELECT a.* FROM STU_DanhSachLopTinChi a WHERE Locked_DuocThu = 1 AND Chot_hp = 1 AND ID_sv='" & Replace(ID_sv, "'", "''") & "' AND ID_lop_tc=" & ID_lop_tc, False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))

                                    If datCongNo.Rows.Count = 0 Or misChoPhepHuyDangKyKhiNopHocPhi Then
                                        DSLopTinChi.Xoa_ESSDanhSachLopTinChi_Mon(ID_sv, ID_lop_tc)
                                        SaveLogDangKyAndUpdateDonGia(ID_sv, ID_lop_tc, False)
                                        dem += 1
                                    End If

                                End If
                            End If
                        Next
                        ' Checked after the first checked class's student loop. With no student
                        ' chosen, the handler leaves before any cancellation and before the class
                        ' check below.
                        If Not chonSinhVien Then
                            Thongbao("Bạn chưa chọn sinh viên để hủy đăng ký ký", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            Exit Sub
                        End If
                    End If
                End If

            Next

            If Not chonLopTC Then
                Thongbao("Bạn chưa chọn lớp tín chỉ để hủy đăng ký", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            Else
                ' The reload and the success message follow whenever a class was checked, whatever
                ' number of rows was actually cancelled. The log entry uses the toolbar's
                ' displayed texts.
                LoadDangKy_SinhVienChon()
                Thongbao("Đã lưu thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                SaveLog(LoaiSuKien.Xoa, "Xóa đăng ký của lớp: " & TreeViewLop1.Tieu_de & " Học kỳ " & EssToolBarTC1.cmbHoc_ky.ComboBox.Text & " Năm học " & EssToolBarTC1.cmbNam_hoc.ComboBox.Text & " Đợt " & EssToolBarTC1.cmbKy_dang_ky.ComboBox.Text)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Checks each checked student against subject constraints and credit limits for the
            ' period in the field Ky_dang_ky, and collects the failures. Only constraint failures
            ' become rows in the table shown by lorlaVia_KiemTraRangBuocSinhVien_DanhSach; limit
            ' failures only add to msg. No registration is made here.
            If EssToolBarTC1.Ky_dang_ky > 0 And Not TreeViewLop1.ID_lop_list Is Nothing Then
                Dim dvSinhVien As DataView = grvDanhSach.DataSource
                If dvSinhVien.Count = 0 Then Exit Sub

                Dim msg As String = ""
                Dim ghi_chu As String = ""
                ''Lấy quy định tín chỉ đắng ký theo loại ngành, khoa học
                Dim cls As New ESS.Bussines.PortalDangKyLopTinChi_Bussines
                Dim dtSTCMin_Max_Option_Du_lieu As DataTable
                ' The credit rules come from the first row for the period and for the ID_he,
                ' ID_khoa and Khoa_hoc of TreeViewLop1. When there is no row, the limit fields
                ' keep whatever values they held before.
                dtSTCMin_Max_Option_Du_lieu = cls.ThongTinQuyDinhSoTinChiDangKy(Ky_dang_ky, TreeViewLop1.ID_he, TreeViewLop1.ID_khoa, TreeViewLop1.Khoa_hoc)

                Dim dt As New DataTable()
                dt.Columns.Add("ID_sv", GetType(Integer))
                dt.Columns.Add("Ma_sv", GetType(String))
                dt.Columns.Add("Ho_ten", GetType(String))
                dt.Columns.Add("Ten_lop", GetType(String))
                dt.Columns.Add("Ten_khoa", GetType(String))
                dt.Columns.Add("Khoa_hoc", GetType(Integer))
                dt.Columns.Add("Ghi_chu", GetType(String))
                For i As Integer = 0 To dvSinhVien.Count - 1
                    If IIf(dvSinhVien(i).Item("Chon").ToString = "", False, dvSinhVien(i).Item("Chon")) Then
                        Dim ID_sv As String = dvSinhVien(i).Item("ID_sv")
                        Dim ID_dt As Integer = dvSinhVien(i).Item("ID_dt")
                        Dim ID_lop As Integer = dvSinhVien(i).Item("ID_lop")
                        Dim bDaCoHocPhan As Boolean = False

                        ''Load đăng ký theo từng sinh viên
                        LoadDangKy(ID_sv, ID_dt, ID_lop)

                        ''Lay CTDT theo từng sinh viên
                        dtCTDT = cls.ESSChuongTrinhDaotao(ID_dt)

                        ''Load bảng điểm theo từng sinh viên
                        Dim clsDiem As New ESS.Bussines.BangDiemCaNhan_Bussines("P1", ID_sv, ID_dt, Hoc_ky, Nam_hoc, False)
                        ' Replaces the dtDiem that LoadDangKy just loaded with the BangDiemCaNhan
                        ' grade table, which also supplies ID_xep_hang_hoc_luc.
                        dtDiem = clsDiem.BangDiem()
                        Dim Loai_tot_nghiep = clsDiem.ID_xep_hang_hoc_luc

                        ''Xét số tín chỉ đăng ký theo loại tốt nghiệp
                        If dtSTCMin_Max_Option_Du_lieu.Rows.Count > 0 Then
                            ' The value 1 selects the _yeu columns; any other value selects the
                            ' _bt columns.
                            If (Loai_tot_nghiep = 1) Then   '' loại tốt nghiệp yếu
                                So_hoc_trinh_min = dtSTCMin_Max_Option_Du_lieu.Rows(0).Item("So_hoc_trinh_min_yeu")
                                So_hoc_trinh_max = dtSTCMin_Max_Option_Du_lieu.Rows(0).Item("So_hoc_trinh_max_yeu")
                                So_hoc_trinh_option = dtSTCMin_Max_Option_Du_lieu.Rows(0).Item("So_hoc_trinh_option_yeu")
                                Check_So_hoc_trinh_min = dtSTCMin_Max_Option_Du_lieu.Rows(0).Item("Check_So_hoc_trinh_min_yeu")
                                Check_So_hoc_trinh_max = dtSTCMin_Max_Option_Du_lieu.Rows(0).Item("Check_So_hoc_trinh_max_yeu")
                            Else
                                So_hoc_trinh_min = dtSTCMin_Max_Option_Du_lieu.Rows(0).Item("So_hoc_trinh_min_bt")
                                So_hoc_trinh_max = dtSTCMin_Max_Option_Du_lieu.Rows(0).Item("So_hoc_trinh_max_bt")
                                So_hoc_trinh_option = dtSTCMin_Max_Option_Du_lieu.Rows(0).Item("So_hoc_trinh_option_bt")
                                Check_So_hoc_trinh_min = dtSTCMin_Max_Option_Du_lieu.Rows(0).Item("Check_So_hoc_trinh_min_bt")
                                Check_So_hoc_trinh_max = dtSTCMin_Max_Option_Du_lieu.Rows(0).Item("Check_So_hoc_trinh_max_bt")
                            End If

                        End If

                        ''Kiểm tra ràng buộc học phần
                        Dim sHoc_phan As String = ""
                        If KiemTraRangBuoc(dtLopDaDK, dtDiem, dtCTDT, dtLopDaDK, sHoc_phan) Then

                            If KiemTraDangKyToiThieu(So_hoc_trinh_min, dtLopDaDK) And KiemTraDangKyToiDa(So_hoc_trinh_max, lblSo_hoc_trinh.Text) Then
                                ' A student who passes both limit checks adds nothing and the loop
                                ' moves to the next student.
                                Continue For
                            Else
                                ''Kiểm tra trùng số tín chỉ đăng ký tối thiểu, tối đa
                                msg &= "SV: " & dvSinhVien(i).Item("Ma_sv") & "(Tối thiểu, tối đa. )"
                            End If
                        Else
                            ''Kiểm tra trùng ràng buộc học phần
                            msg &= "SV: " & dvSinhVien(i).Item("Ma_sv") & "(Ràng buộc học phần. )"
                            Dim drNew As DataRow
                            drNew = dt.NewRow()
                            drNew("ID_sv") = dvSinhVien(i).Item("ID_sv")
                            drNew("Ma_sv") = dvSinhVien(i).Item("Ma_sv")
                            drNew("Ho_ten") = dvSinhVien(i).Item("Ho_ten")
                            drNew("Ten_lop") = dvSinhVien(i).Item("Ten_lop")
                            drNew("Ten_khoa") = dvSinhVien(i).Item("Ten_khoa")
                            drNew("Khoa_hoc") = TreeViewLop1.Khoa_hoc
                            drNew("Ghi_chu") = sHoc_phan    ' sHoc_phan có dấu phẩy phân cách
                            dt.Rows.Add(drNew)
                        End If
                    End If
                Next

                ' The dialog opens only when at least one constraint failure exists; ghi_chu is
                ' always empty at this point.
                If msg <> "" Then
                    If dt.Rows.Count > 0 Then
                        Dim frm As New lorlaVia_KiemTraRangBuocSinhVien_DanhSach(dt, ghi_chu)
                        frm.ShowDialog()
                    End If
                End If
            Else
                Thongbao("Bạn chưa chọn kỳ đăng ký và lớp đăng ký", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub cmbNgoai_ngu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNgoai_ngu.SelectedIndexChanged
        Try
            ' A change of language reloads the student list with the new filter; any exception is
            ' ignored.
            TreeViewLop1_TreeNodeSelected_()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the focused student's data. The student grid is disabled during the load, and the
    ''' Finally block re-enables it on every path, including the early Exit Sub returns. Here
    ''' Ky_dang_ky comes from the combo's SelectedValue, while Hoc_ky and Nam_hoc come from the
    ''' toolbar properties.
    ''' </summary>
    Private Sub LoadDangKy_SinhVienChon()
        Try
            If Loader = True Then
                grcDanhSach.Enabled = False
                If grvDanhSach.GetFocusedDataRow Is Nothing Then Exit Sub
                Ky_dang_ky = EssToolBarTC1.cmbKy_dang_ky.ComboBox.SelectedValue
                Hoc_ky = EssToolBarTC1.Hoc_ky
                Nam_hoc = EssToolBarTC1.Nam_hoc
                If Ky_dang_ky > 0 AndAlso grvDanhSach.GetFocusedDataRow IsNot Nothing Then
                    Dim dvSV As DataView = grvDanhSach.DataSource
                    If dvSV.Count = 0 Then Exit Sub
                    Dim ID_sv As String = grvDanhSach.GetFocusedDataRow()("ID_sv")
                    Dim ID_dt As Integer = grvDanhSach.GetFocusedDataRow()("ID_dt")
                    Dim ID_lop As Integer = grvDanhSach.GetFocusedDataRow()("ID_lop")
                    LoadDangKy(ID_sv, ID_dt, ID_lop)
                    Dim dv As DataView = grvDanhSach.DataSource

                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            grcDanhSach.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Sets Chon on every row of the student view. Rows hidden by a view filter are not reached and
    ''' keep their state.
    ''' </summary>
    Private Sub cbChon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbChon.CheckedChanged
        Dim dv As DataView = grvDanhSach.DataSource
        If Not grvDanhSach.DataSource Is Nothing Then
            For i As Integer = 0 To dv.Count - 1
                dv(i).Item("Chon") = cbChon.Checked
            Next
        End If
    End Sub
    Private Sub dgvSinhVien_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dv As DataView = grvDanhSach.DataSource
        Dim i As Integer = 0
    End Sub

    Private Sub cbAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TreeViewLop1_TreeNodeSelected_()
    End Sub

    Private Sub lorlaVia_DangKyLopTinChiChoNhieu_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Only the Delete key is passed on, with the form, to HandleCombo_Delkey.
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' Builds a class report with one row per student of TreeViewLop1.ID_lop whose Trang_thai is 0,
    ''' and one "M.&lt;ID_mon&gt;" column per subject planned for the class in Hoc_ky and Nam_hoc. A
    ''' cell gets "x" when the student has a registration with Huy_dang_ky 0 for that subject in
    ''' Ky_dang_ky. Credits of planned and unplanned subjects are summed into Tin_chi_dang_ky, and
    ''' unplanned subjects' Ky_hieu values go into Ma_mon_khacs.
    ''' </summary>
    Private Sub btnKetQuaDangKyMonHocLopHanhChinh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKetQuaDangKyMonHocLopHanhChinh.ItemClick
        Try
            ' The report needs a period loaded into the fields; while Ky_dang_ky is still 0 the
            ' click does nothing.
            If Ky_dang_ky = 0 Then Return
            ''datatable
            Dim Id_lop As Integer = TreeViewLop1.ID_lop
            Dim Nam_hoc_sql As String = Replace(Nam_hoc, "'", "''")
            Dim dtSV As DataTable = ESSConnect.Connect.SelectTable(" SELECT a.ID_sv, a.Ma_sv, dbo.getHODEM(a.Ho_ten) AS Ho_dem, dbo.getName(a.Ho_ten) AS Ten, a.Ho_ten, a.Ngay_sinh, c.Ten_lop, '' Tin_chi_dang_ky, '' Tin_chi_tich_luy,'' TBCTL, '' Ma_mon_khacs " &
                " FROM STU_HoSoSinhVien a" &
                " JOIN  STU_DanhSach b ON b.ID_sv = a.ID_sv" &
                " JOIN  STU_Lop c ON c.ID_lop = b.ID_lop " &
                " WHERE b.Trang_thai = 0 AND c.ID_lop IN (" & Id_lop & ") AND b.Trang_thai = 0 " &
                " ORDER BY dbo.getName(a.Ho_ten)", False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
            Dim dtDKMon As DataTable = ESSConnect.Connect.SelectTable(" SELECT DISTINCT ROW_NUMBER() OVER (ORDER BY a.ID_mon) AS TT, a.ID_mon, b.Ky_hieu, b.Ten_mon," &
                    " a.So_hoc_trinh FROM PLAN_KeHoachMon a" &
                    " JOIN  dmMonHoc b ON b.ID_mon = a.ID_mon " &
                    " WHERE a.ID_lop IN (" & Id_lop & ") AND a.Hoc_ky = " & Hoc_ky & " AND a.Nam_hoc = '" & Nam_hoc_sql & "'", False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))

            Dim dtDKHPSV As DataTable = ESSConnect.Connect.SelectTable(" SELECT a.ID_sv,c.ID_mon, d.Ky_hieu, c.So_tin_chi FROM STU_DanhSachLopTinChi a" &
                    " JOIN  PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc" &
                    " JOIN  PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc" &
                    " JOIN  dmMonHoc d ON d.ID_mon = c.ID_mon " &
                    " WHERE a.Huy_dang_ky= 0 AND c.Ky_dang_ky = " & Ky_dang_ky & " AND " &
                    " a.ID_sv IN (SELECT ID_sv FROM STU_DanhSach WHERE ID_lop IN (" & Id_lop & ") And Trang_thai = 0) And " &
                    " c.ID_mon IN " &
                    " (" &
                    "      SELECT x.ID_mon FROM PLAN_KeHoachMon x WHERE x.ID_lop IN(" & Id_lop & ") " &
                    " AND x.Hoc_ky = " & Hoc_ky & " AND x.Nam_hoc = '" & Nam_hoc_sql & "' )", False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))

            Dim dtDKHPSVKhac As DataTable = ESSConnect.Connect.SelectTable(" SELECT a.ID_sv,c.ID_mon, d.Ky_hieu, c.So_tin_chi FROM STU_DanhSachLopTinChi a" &
                   " JOIN  PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc" &
                   " JOIN  PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc" &
                   " JOIN  dmMonHoc d ON d.ID_mon = c.ID_mon " &
                   " WHERE a.Huy_dang_ky= 0 AND c.Ky_dang_ky = " & Ky_dang_ky & " AND " &
                   " a.ID_sv IN (SELECT ID_sv FROM STU_DanhSach WHERE ID_lop IN (" & Id_lop & ") And Trang_thai = 0) And " &
                   " c.ID_mon NOT IN " &
                   " (" &
                   "      SELECT x.ID_mon FROM PLAN_KeHoachMon x WHERE x.ID_lop IN(" & Id_lop & ") " &
                   " AND x.Hoc_ky = " & Hoc_ky & " AND x.Nam_hoc = '" & Nam_hoc_sql & "' )", False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
            ''Tạo cột động học phần
            For Each r As DataRow In dtDKMon.Rows
                ' Each planned subject gives one column, and an ID_mon already present is not
                ' added again.
                If Not dtSV.Columns.Contains("M." & r("ID_mon")) Then dtSV.Columns.Add("M." & r("ID_mon"))
            Next

            For i As Integer = 0 To dtSV.Rows.Count - 1
                Dim sv As DataRow = dtSV.Rows(i)
                Dim sID_sv As String = sv("ID_sv")
                Dim Tin_chi_dang_ky_id_sv As Integer = 0
                Dim Ma_mon_khac_id_sv As String = ""
                For j As Integer = 0 To dtDKMon.Rows.Count - 1
                    Dim ID_mon As Integer = dtDKMon.Rows(j)("ID_mon")
                    Dim dr() As DataRow = dtDKHPSV.Select("ID_sv = '" & sID_sv & "' AND ID_mon =" & ID_mon)
                    ' A cell is marked only when exactly one registration row matches the student
                    ' and the subject. Zero matches leave the cell blank and add no credits.
                    If dr.Length = 1 Then
                        Tin_chi_dang_ky_id_sv += dr(0)("So_tin_chi")
                        sv("M." & ID_mon) = "x"
                    End If
                Next

                ' Example: a registered planned subject of 3 credits, plus unplanned subjects with
                ' Ky_hieu A (2 credits) and B (3 credits), gives Tin_chi_dang_ky 8 and
                ' Ma_mon_khacs "A,B,", trailing comma kept.
                Dim drKhac() As DataRow = dtDKHPSVKhac.Select("ID_sv = '" & sID_sv & "'")
                For k As Integer = 0 To drKhac.Length - 1
                    Tin_chi_dang_ky_id_sv += drKhac(k)("So_tin_chi")
                    Ma_mon_khac_id_sv &= drKhac(k)("Ky_hieu") & ","
                Next

                sv("Tin_chi_dang_ky") = Tin_chi_dang_ky_id_sv
                sv("Ma_mon_khacs") = Ma_mon_khac_id_sv
            Next
            ' The title takes the class name from the first student row.
            Dim rpt As New rptDanhSachDangKyMonHocTheoLop(dtSV, dtDKMon, "KẾT QUẢ ĐĂNG KÝ MÔN HỌC LỚP " & dtSV.Rows(0)("Ten_lop"), "HỌC KỲ " & Hoc_ky & " -  NĂM HỌC " & Nam_hoc)
            PrintXtraReport(rpt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same report as the one above, but both registration queries also require Duyet =
    ''' 1, and the title differs.
    ''' </summary>
    Private Sub btnKetQuaDuyetDangKyMonHoc_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKetQuaDuyetDangKyMonHoc.ItemClick
        Try
            If Ky_dang_ky = 0 Then Return
            ''datatable
            Dim Id_lop As Integer = TreeViewLop1.ID_lop
            Dim Nam_hoc_sql As String = Replace(Nam_hoc, "'", "''")
            Dim dtSV As DataTable = ESSConnect.Connect.SelectTable(" SELECT a.ID_sv, a.Ma_sv, dbo.getHODEM(a.Ho_ten) AS Ho_dem, dbo.getName(a.Ho_ten) AS Ten, a.Ho_ten, a.Ngay_sinh, c.Ten_lop, '' Tin_chi_dang_ky, '' Tin_chi_tich_luy,'' TBCTL, '' Ma_mon_khacs " &
                " FROM STU_HoSoSinhVien a" &
                " JOIN  STU_DanhSach b ON b.ID_sv = a.ID_sv" &
                " JOIN  STU_Lop c ON c.ID_lop = b.ID_lop " &
                " WHERE b.Trang_thai = 0 AND c.ID_lop IN (" & Id_lop & ") AND b.Trang_thai = 0 " &
                " ORDER BY dbo.getName(a.Ho_ten)", False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
            Dim dtDKMon As DataTable = ESSConnect.Connect.SelectTable(" SELECT DISTINCT ROW_NUMBER() OVER (ORDER BY a.ID_mon) AS TT, a.ID_mon, b.Ky_hieu, b.Ten_mon," &
                    " a.So_hoc_trinh FROM PLAN_KeHoachMon a" &
                    " JOIN  dmMonHoc b ON b.ID_mon = a.ID_mon " &
                    " WHERE a.ID_lop IN (" & Id_lop & ") AND a.Hoc_ky = " & Hoc_ky & " AND a.Nam_hoc = '" & Nam_hoc_sql & "'", False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))

            Dim dtDKHPSV As DataTable = ESSConnect.Connect.SelectTable(" SELECT a.ID_sv,c.ID_mon, d.Ky_hieu, c.So_tin_chi FROM STU_DanhSachLopTinChi a" &
                    " JOIN  PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc" &
                    " JOIN  PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc" &
                    " JOIN  dmMonHoc d ON d.ID_mon = c.ID_mon " &
                    " WHERE a.Duyet = 1 AND a.Huy_dang_ky= 0 AND c.Ky_dang_ky = " & Ky_dang_ky & " AND " &
                    " a.ID_sv IN (SELECT ID_sv FROM STU_DanhSach WHERE ID_lop IN (" & Id_lop & ") And Trang_thai = 0) And " &
                    " c.ID_mon IN " &
                    " (" &
                    "      SELECT x.ID_mon FROM PLAN_KeHoachMon x WHERE x.ID_lop IN(" & Id_lop & ") " &
                    " AND x.Hoc_ky = " & Hoc_ky & " AND x.Nam_hoc = '" & Nam_hoc_sql & "' )", False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))

            Dim dtDKHPSVKhac As DataTable = ESSConnect.Connect.SelectTable(" SELECT a.ID_sv,c.ID_mon, d.Ky_hieu, c.So_tin_chi FROM STU_DanhSachLopTinChi a" &
                   " JOIN  PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc" &
                   " JOIN  PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc" &
                   " JOIN  dmMonHoc d ON d.ID_mon = c.ID_mon " &
                   " WHERE a.Duyet = 1 AND a.Huy_dang_ky= 0 AND c.Ky_dang_ky = " & Ky_dang_ky & " AND " &
                   " a.ID_sv IN (SELECT ID_sv FROM STU_DanhSach WHERE ID_lop IN (" & Id_lop & ") And Trang_thai = 0) And " &
                   " c.ID_mon NOT IN " &
                   " (" &
                   "      SELECT x.ID_mon FROM PLAN_KeHoachMon x WHERE x.ID_lop IN(" & Id_lop & ") " &
                   " AND x.Hoc_ky = " & Hoc_ky & " AND x.Nam_hoc = '" & Nam_hoc_sql & "' )", False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
            ''Tạo cột động học phần
            For Each r As DataRow In dtDKMon.Rows
                If Not dtSV.Columns.Contains("M." & r("ID_mon")) Then dtSV.Columns.Add("M." & r("ID_mon"))
            Next

            For i As Integer = 0 To dtSV.Rows.Count - 1
                Dim sv As DataRow = dtSV.Rows(i)
                Dim sID_sv As String = sv("ID_sv")
                Dim Tin_chi_dang_ky_id_sv As Integer = 0
                Dim Ma_mon_khac_id_sv As String = ""
                For j As Integer = 0 To dtDKMon.Rows.Count - 1
                    Dim ID_mon As Integer = dtDKMon.Rows(j)("ID_mon")
                    Dim dr() As DataRow = dtDKHPSV.Select("ID_sv = '" & sID_sv & "' AND ID_mon =" & ID_mon)
                    If dr.Length = 1 Then
                        Tin_chi_dang_ky_id_sv += dr(0)("So_tin_chi")
                        sv("M." & ID_mon) = "x"
                    End If
                Next

                Dim drKhac() As DataRow = dtDKHPSVKhac.Select("ID_sv = '" & sID_sv & "'")
                For k As Integer = 0 To drKhac.Length - 1
                    Tin_chi_dang_ky_id_sv += drKhac(k)("So_tin_chi")
                    Ma_mon_khac_id_sv &= drKhac(k)("Ky_hieu") & ","
                Next

                sv("Tin_chi_dang_ky") = Tin_chi_dang_ky_id_sv
                sv("Ma_mon_khacs") = Ma_mon_khac_id_sv
            Next
            Dim rpt As New rptDanhSachDangKyMonHocTheoLop(dtSV, dtDKMon, "KẾT QUẢ DUYỆT ĐĂNG KÝ MÔN HỌC LỚP " & dtSV.Rows(0)("Ten_lop"), "HỌC KỲ " & Hoc_ky & " -  NĂM HỌC " & Nam_hoc)
            PrintXtraReport(rpt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub chkChonAllLop_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonAllLop.CheckedChanged
        ' Sets Chon on every visible offered-class row; DangKy_New registers into exactly the
        ' checked ones.
        Dim dv As DataView = grvHocPhan.DataSource
        If dv Is Nothing Then Return
        For i As Integer = 0 To dv.Count - 1
            dv(i).Item("Chon") = chkChonAllLop.Checked
        Next
    End Sub
    Private Sub chkChonAllLopDaDangKy_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonAllLopDaDangKy.CheckedChanged
        ' Sets Chon on every visible registered-class row; btnXoa cancels the checked ones.
        Dim dv As DataView = grvHocPhanDangKy.DataSource
        If dv Is Nothing Then Return
        For i As Integer = 0 To dv.Count - 1
            dv(i).Item("Chon") = chkChonAllLopDaDangKy.Checked
        Next
    End Sub

    ''' <summary>
    ''' A reload is needed because the ID_lops scope filter is applied only inside LoadDangKy.
    ''' </summary>
    Private Sub chkHienThiDungPhamVi_CheckedChanged(sender As Object, e As EventArgs) Handles chkHienThiDungPhamVi.CheckedChanged
        If Not Loader Then
            Return
        End If
        LoadDangKy_SinhVienChon()
    End Sub
    Private Sub TreeViewLop1_TreeNodeSelected_() Handles TreeViewLop1.TreeNodeSelected_
        Try
            ' Reloads the student list for the selected class list. The count label shows the
            ' total before the language filter, so it can exceed the rows shown. The extra system
            ' and major columns become visible only when at least one shown row has a non-empty
            ' value in them.
            If Not TreeViewLop1.ID_lop_list Is Nothing Then
                Dim lsLop As String = TreeViewLop1.ID_lop_list
                Dim clsSv As New ESS.Bussines.DanhSachSinhVien_BLL(lsLop)
                Dim dt As DataTable = clsSv.Danh_sach_sinh_vien()
                lblSo_sv.Text = "Số sinh viên: " & dt.Rows.Count
                If cmbNgoai_ngu.Text <> "" Then
                    dt = SelectToTable(dt, " Ngoai_ngu ='" & cmbNgoai_ngu.Text.Trim & "'")
                End If

                grcDanhSach.DataSource = dt

                Dim rows() As DataRow = dt.Select("Ten_he_khac <> ''")
                If rows.Length > 0 Then
                    colTen_he_khac.Visible = True
                Else
                    colTen_he_khac.Visible = False
                End If

                Dim Nganhs() As DataRow = dt.Select("Ten_nganh_khac <> ''")
                If Nganhs.Length > 0 Then
                    colTen_nganh_khac.Visible = True
                Else
                    colTen_nganh_khac.Visible = False
                End If
            End If
        Catch ex As Exception
            Thongbao("Thông tin lỗi: " & ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub EssToolBarTC1_ToolBarSelected_() Handles EssToolBarTC1.ToolBarSelected_
        Try
            ' Copies the period values into the fields and reloads the focused student. With no
            ' period, no focused row or an empty list, the fields still change but the grids keep
            ' their previous contents.
            If Loader = True Then
                Ky_dang_ky = EssToolBarTC1.Ky_dang_ky
                Hoc_ky = EssToolBarTC1.Hoc_ky
                Nam_hoc = EssToolBarTC1.Nam_hoc
                Dim dvSV As DataView = grvDanhSach.DataSource
                If Ky_dang_ky > 0 Then
                    If grvDanhSach.GetFocusedDataRow Is Nothing Then Exit Sub
                    If dvSV.Count = 0 Then Exit Sub
                    Dim ID_sv As String = grvDanhSach.GetFocusedDataRow()("ID_sv")
                    Dim ID_dt As Integer = grvDanhSach.GetFocusedDataRow()("ID_dt")
                    Dim ID_lop As Integer = grvDanhSach.GetFocusedDataRow()("ID_lop")

                    LoadDangKy(ID_sv, ID_dt, ID_lop)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub grvDanhSach_SelectionChanged(ByVal sender As Object, ByVal e As DevExpress.Data.SelectionChangedEventArgs) Handles grvDanhSach.SelectionChanged
        ' Reloads on every selection change once the form has loaded. LoadDangKy_SinhVienChon
        ' works from the focused row, not from the selection.
        If Loader = True Then
            LoadDangKy_SinhVienChon()
        End If

    End Sub
    ''' <summary>
    ''' Returns the Phan_tram of the first exemption record for the student in the Hoc_ky and
    ''' Nam_hoc fields, or 0 when there is none.
    ''' </summary>
    Private Function Get_MienGiam_LopTinChi(ByVal ID_sv As String) As Integer
        Dim objIdSv As New ESS.Objects.idSv()
        objIdSv.ID_sv = ID_sv
        Dim bll As New ESS.Bussines.DanhSachMienGiamHocPhi_Bussines(Hoc_ky, Nam_hoc, objIdSv)
        If bll.Count > 0 Then
            Return bll.MienGiamHocPhi(0).Phan_tram
        Else
            Return 0
        End If
    End Function

    Private Sub btnDangKyTuDong_Click(sender As Object, e As EventArgs) Handles btnDangKyTuDong.Click
        Try
            ' These locals hide the form fields, so opening frmDangKyTuDong with the toolbar's
            ' values leaves the fields unchanged. Exceptions are ignored.
            Dim Hoc_ky = EssToolBarTC1.Hoc_ky
            Dim Nam_hoc = EssToolBarTC1.Nam_hoc
            Dim Ky_dang_ky = EssToolBarTC1.Ky_dang_ky
            If Ky_dang_ky <= 0 Then
                Thongbao("Vui lòng chọn đợt", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim f As New frmDangKyTuDong(Hoc_ky, Nam_hoc, Ky_dang_ky)
            f.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub
End Class
