' Registers the student in the credit class focused in a grid, and holds the checks and limit
' loading that registration relies on. The button handler gathers the student's enrolment flags
' and the focused row's values, then runs its checks in a fixed order: free seats, tuition debt,
' maximum credits, duplicate subject and timetable clash. It writes nothing until the user
' confirms. DocThamSoDangKy fills the shared limit fields that KiemTraDangKyToiDa and
' KiemTraDangKyToiThieu read, so it has to run before them. The checks read the form-level tables
' mdtLopDaDK, mdtLopDuocDK, mdtTKBLopDuocDK and mdtTKBLopDaDK.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class lorlaVia_DangKyLopHocPhan_TinChiChoSinhVien_TheoKeHoach
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each check exits early with its own message. After the Yes confirmation, an upsert, a
    ''' Chuyen_nganh2 update, a log call and a reload run in that order. Any exception along the way
    ''' is shown as a message box.
    ''' </summary>
    Private Sub btnDang_ky_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnDang_ky.ButtonClick
        Try
            Dim iTerm As Integer = luDot.EditValue
            Dim clsDanhSachLopTinChi As New ESS.Bussines.DanhSachLopTinChi_Bussines
            Dim clsDM As New ESS.Bussines.DanhMuc_Bussines
            ' Doubles single quotes so the ID can sit inside SQL string literals; every statement
            ' below reuses this escaped value.
            Dim strID_sv As String = Replace(mID_sv, "'", "''")
            Dim str_Sql As String = "SELECT ID_he,Khoa_hoc,ID_nganh,Cu_tuyen,Dia_chi,Ngoai_ngan_sach FROM STU_DanhSach a INNER JOIN STU_LOP b ON a.ID_lop=b.ID_lop INNER JOIN dmChuyenNganh c ON b.ID_chuyen_nganh=c.ID_chuyen_nganh WHERE ID_SV='" + strID_sv + "'"
            Dim _dt As DataTable = clsDM.LoadDanhMuc(str_Sql)
            Dim Mien_giam_hv As Integer = Get_MienGiam_LopTinChi()
            Dim Ngoai_ngan_sach As Byte = 0
            Dim Cu_tuyen As Byte = 0
            Dim Dia_chi As Byte = 0

            ' When no enrolment row is found, the three flags stay 0 and are written as 0 in the
            ' insert.
            If _dt.Rows.Count > 0 Then
                Ngoai_ngan_sach = _dt.Rows(0)("Ngoai_ngan_sach")
                Cu_tuyen = _dt.Rows(0)("Cu_tuyen")
                Dia_chi = _dt.Rows(0)("Dia_chi")
            End If

            Dim msg As String = String.Empty
            Dim ID_lop_tc As Integer = CInt(bgrvDanhSach.GetFocusedRowCellValue("ID_lop_tc"))
            Dim ID_mon_tc As Integer = CInt(bgrvDanhSach.GetFocusedRowCellValue("ID_mon_tc"))
            Dim ID_mon As Integer = CInt(bgrvDanhSach.GetFocusedRowCellValue("ID_mon"))
            ' Prefixing "0" turns an empty cell into "0", so CInt gives 0; a value of "12" becomes
            ' "012", which is 12.
            Dim ID_lop_lt As Integer = CInt("0" + bgrvDanhSach.GetFocusedRowCellValue("ID_lop_lt").ToString())
            Dim Ten_lop_tc As String = bgrvDanhSach.GetFocusedRowCellValue("Ten_lop_tc").ToString()
            Dim So_tin_chi As Integer = CInt(bgrvDanhSach.GetFocusedRowCellValue("So_tin_chi"))
            ' An empty or non-numeric seat count is treated as 0, so that class is refused as
            ' full.
            Dim Con_trong As Integer = CInt(IIf(IsNumeric(bgrvDanhSach.GetFocusedRowCellValue("Con_trong")), bgrvDanhSach.GetFocusedRowCellValue("Con_trong"), 0))
            Dim Cai_thien As Byte = 0
            Dim Hoc_lai As Byte = 0
            Dim Hinh_thuc_mon_hoc As String = ""
            Dim So_tien_nop As Integer = 0
            Dim Don_gia As Integer = 0


            If Con_trong <= 0 Then
                mdlMsg.Thongbao("Lớp học này đã hết số lượng trống, bạn đăng ký học lớp khác", Microsoft.VisualBasic.MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub

            End If
            If Not mdlCommon.CheckCongNoTaiChinhSinhVien(mID_sv, 0, "") Then
                mdlMsg.Thongbao("Công nợ học phí vượt ngưỡng cho phép đăng ký", Microsoft.VisualBasic.MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub

            End If
            ' Uses the shared So_hoc_trinh_max loaded by DocThamSoDangKy. When it fails, both this
            ' message and the one inside the check are shown.
            If Not KiemTraDangKyToiDa(So_hoc_trinh_max, So_tin_chi, mdtLopDaDK) Then
                mdlMsg.Thongbao("Đã đăng ký vượt quá số tín tối đa", Microsoft.VisualBasic.MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' KiemTraTrungMon shows its own message, so this only exits.
            If Not KiemTraTrungMon(ID_mon, ID_lop_lt, mdtLopDaDK) Then
                Exit Sub
            End If
            msg = KiemTraTKB(ID_lop_tc, mdtTKBLopDuocDK, mdtTKBLopDaDK)
            If Not String.IsNullOrEmpty(msg) Then
                mdlMsg.Thongbao(msg, Microsoft.VisualBasic.MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim iRowAdd As DataRow = mdtLopDaDK.NewRow
            ' The new row takes each column that both tables share, copied from the matching
            ' offered class. If no offered row matches, it stays blank apart from So_tien_nop.
            Dim rows() As DataRow = mdtLopDuocDK.Select("ID_lop_tc='" & ID_lop_tc & "'")
            If rows.Length > 0 Then
                For i As Integer = 0 To mdtLopDaDK.Columns.Count - 1
                    If mdtLopDuocDK.Columns.Contains(mdtLopDaDK.Columns(i).ColumnName) Then
                        iRowAdd(mdtLopDaDK.Columns(i).ColumnName) = rows(0)(mdtLopDaDK.Columns(i).ColumnName)
                    End If
                Next
                iRowAdd("Duyet") = 0
                If mdtLopDaDK.Columns.Contains("Chuyen_nganh2") Then
                    If cmbChuyenNganh.SelectedIndex = 1 Then
                        iRowAdd("Chuyen_nganh2") = 1
                    Else iRowAdd("Chuyen_nganh2") = 0
                    End If
                End If

            End If


            Cai_thien = 0
            Hoc_lai = 0
            So_tien_nop = 0
            Don_gia = 0

            Hinh_thuc_mon_hoc = ""


            ' Hoc_lai comes from the focused row of grvDanhSachMon, not bgrvDanhSach. A null cell
            ' cannot convert to Byte and ends in the Catch.
            Hoc_lai = grvDanhSachMon.GetFocusedRowCellValue("Hoc_lai")

            ' A value of 1 gives the improvement label and Cai_thien = 1, and 2 gives the retake
            ' label. Any other value leaves the label empty and Cai_thien at 0.
            If Hoc_lai = 1 Then
                Hinh_thuc_mon_hoc = "Học cải thiện"
                Cai_thien = 1
            ElseIf Hoc_lai = 2 Then
                Hinh_thuc_mon_hoc = "Học lại"
            End If

            iRowAdd("So_tien_nop") = So_tien_nop

            If mdlMsg.Thongbao("Xác nhận đăng ký cho sinh viên vào lớp: " + Ten_lop_tc, Microsoft.VisualBasic.MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then
                Exit Sub
            End If


            ' If the student already has a row for this class, it is reactivated with Huy_dang_ky
            ' and Duyet set to 0 and Ly_do cleared. Otherwise a new row is inserted with Duyet = 1
            ' and iTerm in the Chuyen_nganh2 position. Mien_giam_hp is 1 when the exemption
            ' percentage is above 0. The date is formatted dd/MM/yyyy with the invariant culture
            ' and parsed with SQL Server style 103, so the client locale does not change it.
            str_Sql = "IF EXISTS(SELECT * FROM STU_DanhSachLopTinChi WHERE ID_sv = '" + strID_sv + "' AND ID_lop_tc = " & ID_lop_tc & ") " + vbNewLine + _
                    "  BEGIN " + vbNewLine + _
                    "    UPDATE STU_DanhSachLopTinChi SET Huy_dang_ky = 0, Duyet = 0, Ly_do = '' WHERE ID_sv = '" + strID_sv + "' AND ID_lop_tc = " & ID_lop_tc & vbNewLine + _
                    "  END " + vbNewLine + _
                    "ELSE " + vbNewLine + _
                    "  BEGIN " + vbNewLine + _
                    "    INSERT INTO STU_DANHSACHLOPTINCHI " + _
                    "(ID_lop_tc,ID_sv,Hoc_lai,Duyet,Ngoai_ngan_sach,Cu_tuyen,Dia_chi,Hoc_phi_theo_hoc_phan,Tinh_chat,Don_gia,Cai_thien,Mien_giam_hp,Ngay_dang_ky,Huy_dang_ky,Chuyen_nganh2,Rut_bot_hoc_phan) " & _
                    "VALUES (" + ID_lop_tc.ToString + ",'" & strID_sv & "'," & Hoc_lai & ",1," & Ngoai_ngan_sach & "," & Cu_tuyen & "," & Dia_chi & "," & So_tien_nop & ",N'" & Hinh_thuc_mon_hoc & "'," & Don_gia & "," & Cai_thien & "," & IIf(Mien_giam_hv > 0, 1, 0) & ",CONVERT(Date,'" & Today.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " ',103),0," & iTerm.ToString() & ",0)" & vbNewLine & _
                    "  END"
            clsDM.Execute(str_Sql)

            ' Runs after both upsert branches, so Chuyen_nganh2 ends up 1 only when the second
            ' item of cmbChuyenNganh is selected. This overrides whatever the insert wrote.
            If cmbChuyenNganh.SelectedIndex = 1 Then

                ESSConnect.Connect.Execute("UPDATE STU_DANHSACHLOPTINCHI SET Chuyen_nganh2 = 1 WHERE ID_lop_tc = " & ID_lop_tc & " AND ID_sv = '" & strID_sv & "'")

            Else
                ESSConnect.Connect.Execute("UPDATE STU_DANHSACHLOPTINCHI SET Chuyen_nganh2 = 0 WHERE ID_lop_tc = " & ID_lop_tc & " AND ID_sv = '" & strID_sv & "'")
            End If

            ' Called only after the row exists in the database, with the student, the class and
            ' True.
            mdlCommon.SaveLogDangKyAndUpdateDonGia(mID_sv, ID_lop_tc, True)

            ' Calls the luDot value-change handler directly with Nothing for both arguments once
            ' the write is done.
            luDot_EditValueChanged(Nothing, Nothing)

            mdlMsg.Thongbao("Đăng kí lớp học phần cho sinh viên thành công", Microsoft.VisualBasic.MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Takes the first row of the rules table. ID_xep_hang_hoc_luc = 1 selects the _yeu column set
    ''' and any other value selects _bt. When no row comes back, the five fields keep whatever
    ''' values they already had.
    ''' </summary>
    Private Sub DocThamSoDangKy(ID_xep_hang_hoc_luc As Integer, Ky_dang_ky As Integer, ID_he As Integer, ID_khoa As Integer, Khoa_hoc As Integer)
        Dim dt As Data.DataTable

        Dim mClassLopTinChi As New ESS.Bussines.PortalDangKyLopTinChi_Bussines
        dt = mClassLopTinChi.ThongTinQuyDinhSoTinChiDangKy(Ky_dang_ky, ID_he, ID_khoa, Khoa_hoc)

        If dt.Rows.Count > 0 Then
            If ID_xep_hang_hoc_luc = 1 Then
                So_hoc_trinh_min = dt.Rows(0)("So_hoc_trinh_min_yeu")
                So_hoc_trinh_max = dt.Rows(0)("So_hoc_trinh_max_yeu")
                So_hoc_trinh_option = dt.Rows(0)("So_hoc_trinh_option_yeu")
                Check_So_hoc_trinh_min = dt.Rows(0)("Check_So_hoc_trinh_min_yeu")
                Check_So_hoc_trinh_max = dt.Rows(0)("Check_So_hoc_trinh_max_yeu")

            Else
                So_hoc_trinh_min = dt.Rows(0)("So_hoc_trinh_min_bt")
                So_hoc_trinh_max = dt.Rows(0)("So_hoc_trinh_max_bt")
                So_hoc_trinh_option = dt.Rows(0)("So_hoc_trinh_option_bt")
                Check_So_hoc_trinh_min = dt.Rows(0)("Check_So_hoc_trinh_min_bt")
                Check_So_hoc_trinh_max = dt.Rows(0)("Check_So_hoc_trinh_max_bt")
            End If
        End If


    End Sub
    ''' <summary>
    ''' Returns Phan_tram of the first exemption entry for the term and year texts in the combos, or
    ''' 0 when there is none. Only that first entry is considered.
    ''' </summary>
    Private Function Get_MienGiam_LopTinChi() As Integer

        Dim objIdSv As New ESS.Objects.idSv
        objIdSv.ID_sv = mID_sv
        Dim objQltt As New ESS.Bussines.DanhSachMienGiamHocPhi_Bussines(cmbHocKy.Text, cmbNamHoc.Text, objIdSv)

        If objQltt.Count > 0 Then
            Return objQltt.MienGiamHocPhi(0).Phan_tram
        Else
            Return 0
        End If
    End Function
#Region "Kiểm tra"
    ''' <summary>
    ''' A duplicate is an uncancelled registered row with the same ID_mon and the same ID_lop_lt,
    ''' with an empty ID_lop_lt counted as 0. For example, subject 5 with ID_lop_lt 0 clashes with
    ''' an existing 5/0 but not with 5/12. After an exception the function returns the Boolean
    ''' default False, so registration is blocked.
    ''' </summary>
    Private Function KiemTraTrungMon(ID_mon As Integer, ID_lop_lt As Integer, dtLopDaDK As DataTable) As Boolean
        Try


            For i As Integer = 0 To dtLopDaDK.Rows.Count - 1
                If dtLopDaDK.Rows(i)("Huy_dang_ky") = False Then
                    If dtLopDaDK.Rows(i)("ID_mon") = ID_mon And CInt("0" + dtLopDaDK.Rows(i)("ID_lop_lt").ToString) = ID_lop_lt Then
                        mdlMsg.Thongbao("Học phần này đã đăng ký lớp rồi, không đăng ký được nữa", Microsoft.VisualBasic.MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Return False
                    End If

                End If
            Next
            Return True
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Returns an empty string when there is no clash or the skip box is checked, and otherwise a
    ''' message. Every slot of the target class is compared with every active registered slot, and
    ''' the first overlap found is returned.
    ''' </summary>
    Private Function KiemTraTKB(ID_lop_tc As Integer, dtTKBLopDuocDK As DataTable, dtTKBLopDaDK As DataTable) As String
        Try

            If chkBoQuaCheckTrung.Checked Then
                Return String.Empty
            End If

            Dim Thu1, Tiet1, Thu2, Tiet2, CaHoc2, CaHoc1, So_tiet1, So_tiet2 As Integer
            Dim Tu_ngay1 As Date
            Dim Den_ngay1 As Date
            Dim Tu_ngay2 As Date
            Dim Den_ngay2 As Date

            For i As Integer = 0 To dtTKBLopDuocDK.Rows.Count - 1
                If IsNumeric(dtTKBLopDuocDK.Rows(i)("thu")) And IsNumeric(dtTKBLopDuocDK.Rows(i)("tiet")) Then

                    ' Slots with both thu and tiet negative are skipped. Non-numeric values fall
                    ' through to the class comparison below.
                    If CInt(dtTKBLopDuocDK.Rows(i)("thu")) < 0 And CInt(dtTKBLopDuocDK.Rows(i)("tiet")) < 0 Then
                        Continue For
                    End If
                End If

                If dtTKBLopDuocDK.Rows(i)("ID_lop_tc") = ID_lop_tc Then
                    Thu1 = dtTKBLopDuocDK.Rows(i)("thu")
                    Tiet1 = dtTKBLopDuocDK.Rows(i)("tiet")
                    CaHoc1 = Val(dtTKBLopDuocDK.Rows(i)("Ca_hoc").ToString)

                    ' A slot without valid start and end dates is ignored rather than treated as a
                    ' clash.
                    If IsDate(dtTKBLopDuocDK.Rows(i)("Tu_ngay").ToString) Then
                        Tu_ngay1 = dtTKBLopDuocDK.Rows(i)("Tu_ngay")
                    Else
                        Continue For
                    End If

                    If IsDate(dtTKBLopDuocDK.Rows(i)("Den_ngay").ToString) Then
                        Den_ngay1 = dtTKBLopDuocDK.Rows(i)("Den_ngay")
                    Else
                        Continue For
                    End If

                    So_tiet1 = dtTKBLopDuocDK.Rows(i)("So_tiet")

                    For j As Integer = 0 To dtTKBLopDaDK.Rows.Count - 1
                        ' A registered slot counts when Huy_dang_ky and Rut_bot_hoc_phan are each
                        ' empty or false.
                        If dtTKBLopDaDK.Rows(j)("Huy_dang_ky").ToString = "" Or dtTKBLopDaDK.Rows(j)("Huy_dang_ky").ToString.ToLower = "false" Then
                            If dtTKBLopDaDK.Rows(j)("Rut_bot_hoc_phan").ToString = "" Or (dtTKBLopDaDK.Rows(j)("Rut_bot_hoc_phan").ToString <> "" AndAlso dtTKBLopDaDK.Rows(j)("Rut_bot_hoc_phan") = False) Then
                                Thu2 = dtTKBLopDaDK.Rows(j)("thu")
                                Tiet2 = dtTKBLopDaDK.Rows(j)("tiet")
                                CaHoc2 = Val(dtTKBLopDaDK.Rows(j)("Ca_hoc").ToString)
                                If IsDate(dtTKBLopDaDK.Rows(j)("Tu_ngay").ToString) Then
                                    Tu_ngay2 = dtTKBLopDaDK.Rows(j)("Tu_ngay")
                                Else
                                    Continue For
                                End If

                                If IsDate(dtTKBLopDaDK.Rows(j)("Den_ngay").ToString) Then
                                    Den_ngay2 = dtTKBLopDaDK.Rows(j)("Den_ngay")
                                Else
                                    Continue For
                                End If
                                So_tiet2 = dtTKBLopDaDK.Rows(j)("So_tiet")
                                ' A clash needs the same non-negative weekday, overlapping date
                                ' ranges and overlapping periods.
                                If Thu1 = Thu2 And Thu1 >= 0 And Thu2 >= 0 Then
                                    ' The inclusive ranges overlap when either range has an
                                    ' endpoint inside the other.
                                    If (Tu_ngay1 >= Tu_ngay2 And Tu_ngay1 <= Den_ngay2) Or (Den_ngay1 >= Tu_ngay2 And Den_ngay1 <= Den_ngay2) _
                                   Or (Tu_ngay2 >= Tu_ngay1 And Tu_ngay2 <= Den_ngay1) Or (Den_ngay2 >= Tu_ngay1 And Den_ngay2 <= Den_ngay1) Then

                                        ' A class covers periods Tiet to Tiet + So_tiet - 1. With
                                        ' Tiet1 = 1 and So_tiet1 = 3 (periods 1 to 3), Tiet2 = 3
                                        ' clashes through the second clause because 3 < 4. Tiet2 =
                                        ' 4 fails all four clauses, so there is no clash.
                                        If (Tiet2 <= Tiet1 And Tiet2 + So_tiet2 > Tiet1) Or (Tiet2 >= Tiet1 And Tiet2 < Tiet1 + So_tiet1) _
                                            Or (Tiet2 < Tiet1 + So_tiet1 And Tiet2 + So_tiet2 >= Tiet1 + So_tiet1) Or (Tiet2 + So_tiet2 > Tiet1 And Tiet2 + So_tiet2 <= Tiet1 + So_tiet1) Then
                                            ' The day shown is the stored thu plus 2, so a stored
                                            ' 3 prints as 5.
                                            Return String.Format("Trùng lịch với lớp {0} vào thứ {1}", dtTKBLopDaDK.Rows(j)("Ten_lop_hp").ToString, Thu1 + 2)

                                        End If

                                    End If
                                End If
                            End If
                        End If
                    Next
                End If

            Next
            Return String.Empty
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' The message is returned so the caller treats the failure as blocking, and the user
            ' sees it twice.
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Applies only when Check_So_hoc_trinh_max is True. The parameter shadows the field of the
    ''' same name. Only uncancelled rows whose ID_lop_lt is non-empty and 0 are summed. For example,
    ''' with a maximum of 20 and 18 already registered, adding 3 gives 21 and is refused, while
    ''' adding 2 gives 20 and is allowed. An exception returns False.
    ''' </summary>
    Private Function KiemTraDangKyToiDa(So_hoc_trinh_max As Integer, So_hoc_trinh_dk As Integer, dtMonDK As DataTable) As Boolean
        Try

            If Check_So_hoc_trinh_max = True Then
                Dim So_tin_chi_DK As Integer
                For i As Integer = 0 To dtMonDK.Rows.Count - 1
                    If dtMonDK.Rows(i)("Huy_dang_ky") = False Then

                        If dtMonDK.Rows(i)("ID_lop_lt").ToString <> "" AndAlso dtMonDK.Rows(i)("ID_lop_lt") = 0 Then
                            So_tin_chi_DK = So_tin_chi_DK + dtMonDK.Rows(i)("So_tin_chi")
                        End If
                    End If


                Next
                If So_tin_chi_DK + So_hoc_trinh_dk > So_hoc_trinh_max Then
                    mdlMsg.Thongbao("Bạn đăng ký vượt số tín chỉ tối đa cho phép là: " & So_hoc_trinh_max.ToString, Microsoft.VisualBasic.MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Applies only when Check_So_hoc_trinh_min is True. It sums So_tin_chi over every row,
    ''' cancelled ones included, and returns False when the total is below the minimum. An exception
    ''' also returns False.
    ''' </summary>
    Private Function KiemTraDangKyToiThieu(So_hoc_trinh_min As Integer, dtMonDK As DataTable) As Boolean
        Try

            If Check_So_hoc_trinh_min = True Then
                Dim So_tin_chi_DK As Integer
                For i As Integer = 0 To dtMonDK.Rows.Count - 1

                    So_tin_chi_DK = So_tin_chi_DK + dtMonDK.Rows(i)("So_tin_chi")
                Next
                If So_tin_chi_DK < So_hoc_trinh_min Then
                    mdlMsg.Thongbao("Bạn chưa đăng ký đủ số tín chỉ tối thiểu là: " & So_hoc_trinh_min.ToString, Microsoft.VisualBasic.MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function

#End Region
End Class
