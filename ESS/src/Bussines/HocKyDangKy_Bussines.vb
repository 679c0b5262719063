' Writes and reads registration periods, the user log and the credit-count rules of registration,
' as parameterised SQL. Periods are matched either by their identity Ky_dang_ky or, when that is 0
' or less, by term, year and round through the shared Match clause. So an update or delete made
' through an object without an ID touches every period of that term, year and round. Inserts end
' their batch with SELECT SCOPE_IDENTITY() and write the new key back into the object. Rules are
' found by period, ID_he, faculty and intake for lookup and delete, and by ID_quy_dinh_dang_ky for
' updates.
Imports System.Data.SqlClient
Imports ESS.Objects

Namespace ESS.Bussines
    ' Registration periods (PLAN_HocKyDangKy_TC).
    Public Class HocKyDangKy_Bussines
        Private Shared Function Params(o As ESSHocKyDangKy) As List(Of SqlParameter)
            Return New List(Of SqlParameter) From {P("@Ky_dang_ky", o.Ky_dang_ky), P("@Hoc_ky", o.Hoc_ky), P("@Nam_hoc", o.Nam_hoc), P("@Dot", o.Dot), P("@Ky_phu", o.Ky_phu),
                P("@Tu_tuan", o.Tu_tuan), P("@Den_tuan", o.Den_tuan), P("@Tu_nam", o.Tu_nam), P("@Den_nam", o.Den_nam),
                P("@Tu_ngay", If(o.Tu_ngay = Date.MinValue, DBNull.Value, CType(o.Tu_ngay, Object))), P("@Den_ngay", If(o.Den_ngay = Date.MinValue, DBNull.Value, CType(o.Den_ngay, Object))),
                P("@Mo_ta_chi_tiet", o.Mo_ta_chi_tiet), P("@Hoc_tu_nguyen", o.Hoc_tu_nguyen), P("@Chon_dang_ky", o.Chon_dang_ky), P("@Khoa_xep_TKB", o.Khoa_xep_TKB), P("@ID_phan_loai", o.ID_phan_loai)}
        End Function

        ' The period itself when it has a Ky_dang_ky, else the one of the same term, year and round.
        Private Const Match As String = "((@Ky_dang_ky > 0 AND Ky_dang_ky = @Ky_dang_ky) OR (@Ky_dang_ky <= 0 AND Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc AND Dot = @Dot))"

        Public Function KiemTra_HocKyDangKy(o As ESSHocKyDangKy) As Boolean
            ' Forcing @Ky_dang_ky to 0 takes Match's second branch, so the check finds any period
            ' with the same Hoc_ky, Nam_hoc and Dot, whatever its own ID. A period being edited
            ' therefore finds itself.
            Dim ps = Params(o) : ps(0) = P("@Ky_dang_ky", 0)
            Return N(S("SELECT COUNT(*) FROM PLAN_HocKyDangKy_TC WHERE " & Match, ps.ToArray)) > 0
        End Function

        ' True when the period already holds subjects (PLAN_MonTinChi_TC).
        Public Function KiemTra_HocKyDangKy_TonTai(o As ESSHocKyDangKy) As Boolean
            ' Matches by Ky_dang_ky alone, so it is only meaningful for a saved period.
            Return N(S("SELECT COUNT(*) FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = @k", P("@k", o.Ky_dang_ky))) > 0
        End Function

        Public Function DanhMucHocKyDangKy() As DataTable
            ' Ten_ky_dang_ky reads like 'Đợt 2 - Học kỳ 1 năm học ' followed by Nam_hoc. A NULL
            ' Nam_hoc makes the whole + chain NULL under SQL Server's default setting. The newest
            ' year, term and round come first.
            Return Q("SELECT Ky_dang_ky, N'Đợt ' + CAST(Dot AS NVARCHAR(10)) + N' - Học kỳ ' + CAST(Hoc_ky AS NVARCHAR(10)) + N' năm học ' + Nam_hoc AS Ten_ky_dang_ky, Hoc_ky, Nam_hoc, Dot " &
                     "FROM PLAN_HocKyDangKy_TC ORDER BY Nam_hoc DESC, Hoc_ky DESC, Dot DESC")
        End Function

        Private Shared Function Insert(o As ESSHocKyDangKy, full As Boolean) As Integer
            ' Ky_dang_ky is left out of the column list because the table assigns it.
            ' SCOPE_IDENTITY() returns that new key in the same batch, and it is stored in o
            ' before being returned.
            o.Ky_dang_ky = N(S("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Ky_phu, Tu_tuan, Den_tuan, Tu_nam, Den_nam, Tu_ngay, Den_ngay, Mo_ta_chi_tiet, Hoc_tu_nguyen, Chon_dang_ky, Khoa_xep_TKB, ID_phan_loai) " &
                "VALUES (@Hoc_ky, @Nam_hoc, @Dot, @Ky_phu, @Tu_tuan, @Den_tuan, @Tu_nam, @Den_nam, @Tu_ngay, @Den_ngay, @Mo_ta_chi_tiet, @Hoc_tu_nguyen, @Chon_dang_ky, @Khoa_xep_TKB, @ID_phan_loai); SELECT SCOPE_IDENTITY()",
                Params(o).ToArray))
            Return o.Ky_dang_ky
        End Function

        Private Shared Sub Update(o As ESSHocKyDangKy, sets As String)
            ' sets chooses which columns change, and Match finds the row. With Ky_dang_ky 0, the
            ' term, year and round are matched and set from the same values, and every matching
            ' period is rewritten.
            X("UPDATE PLAN_HocKyDangKy_TC SET " & sets & " WHERE " & Match, Params(o).ToArray)
        End Sub

        ''' <summary>
        ''' Only weeks and dates change. Term, year, round and the other settings stay as stored.
        ''' </summary>
        Private Const DatesOnly As String = "Tu_tuan = @Tu_tuan, Den_tuan = @Den_tuan, Tu_ngay = @Tu_ngay, Den_ngay = @Den_ngay"
        Private Const AllCols As String = "Hoc_ky = @Hoc_ky, Nam_hoc = @Nam_hoc, Dot = @Dot, Ky_phu = @Ky_phu, Tu_tuan = @Tu_tuan, Den_tuan = @Den_tuan, Tu_nam = @Tu_nam, Den_nam = @Den_nam, " &
            "Tu_ngay = @Tu_ngay, Den_ngay = @Den_ngay, Mo_ta_chi_tiet = @Mo_ta_chi_tiet, Hoc_tu_nguyen = @Hoc_tu_nguyen, Chon_dang_ky = @Chon_dang_ky, Khoa_xep_TKB = @Khoa_xep_TKB, ID_phan_loai = @ID_phan_loai"

        Public Function ThemMoi_ESSHocKyDangKy(o As ESSHocKyDangKy) As Integer
            Return Insert(o, False)
        End Function

        Public Function ThemMoi_ESSHocKyDangKyFull(o As ESSHocKyDangKy) As Integer
            Return Insert(o, True)
        End Function

        Public Function ThemMoi_ESSHocKyDangKyVALLALIN(o As ESSHocKyDangKy) As Integer
            Return Insert(o, True)
        End Function

        ' Only the weeks and dates of the period.
        Public Sub CapNhat_ESSHocKyDangKy(o As ESSHocKyDangKy)
            Update(o, DatesOnly)
        End Sub

        Public Sub CapNhat_ESSHocKyDangKyFull(o As ESSHocKyDangKy)
            Update(o, AllCols)
        End Sub

        Public Sub CapNhat_ESSHocKyDangKyVALLALIN(o As ESSHocKyDangKy)
            Update(o, AllCols)
        End Sub

        Public Sub Xoa_ESSHocKyDangKy(o As ESSHocKyDangKy)
            ' Uses the same Match as the updates, so an object with Ky_dang_ky 0 deletes every
            ' period of its term, year and round.
            X("DELETE FROM PLAN_HocKyDangKy_TC WHERE " & Match, Params(o).ToArray)
        End Sub
    End Class

    ' The user log (SYS_SuKienNguoiDung).
    Public Class SuKienNguoiDung_Bussines
        Public Sub ThemMoi_SuKienNguoiDung(o As SuKienNguoiDung)
            ' An unset time (Date.MinValue) is logged as the current time. An empty workstation is
            ' logged as Environment.MachineName of the machine running this code.
            X("INSERT INTO SYS_SuKienNguoiDung (ID_phan_he, Chuc_nang, Su_kien, UserName, Thoi_diem, May_tram, Noi_dung) VALUES (@ph, @cn, @sk, @u, @t, @m, @n)",
              P("@ph", o.ID_phan_he), P("@cn", o.Chuc_nang), P("@sk", o.Su_kien), P("@u", o.UserName), P("@t", If(o.Thoi_diem = Date.MinValue, Date.Now, o.Thoi_diem)),
              P("@m", If(String.IsNullOrEmpty(o.May_tram), Environment.MachineName, o.May_tram)), P("@n", o.Noi_dung))
        End Sub
    End Class

    ' Credit-count rules of registration (PLAN_QuyDinhSoTinChi_TC, one row per period / level / faculty / intake).
    Public Class QuyDinhSoTinChi_Bussines
        Public Sub New(Optional LoadAll As Boolean = False)
        End Sub

        ''' <summary>
        ''' The four columns that identify a rule for the existence check, the lookup and the
        ''' delete.
        ''' </summary>
        Private Const Key As String = "Ky_dang_ky = @Ky_dang_ky AND ID_he = @ID_he AND ID_khoa = @ID_khoa AND Khoa_hoc = @Khoa_hoc"
        Private Const Cols As String = "So_hoc_trinh_max_bt, So_hoc_trinh_max_yeu, So_hoc_trinh_min_bt, So_hoc_trinh_min_yeu, So_hoc_trinh_option_bt, So_hoc_trinh_option_yeu, " &
            "KiemTra_So_hoc_trinh_max_bt, KiemTra_So_hoc_trinh_max_yeu, KiemTra_So_hoc_trinh_min_bt, KiemTra_So_hoc_trinh_min_yeu, Check_tai_chinh, So_tien_no_toi_da, " &
            "Tu_ngay1, Den_ngay1, Tu_ngay2, Den_ngay2, ID_chuyen_nganh, Cho_phep_can_bo_dang_ky, Can_bo_dang_ky_tu_ngay, Can_bo_dang_ky_den_ngay, Mo_ta"

        ''' <summary>
        ''' Nothing, text that is not a date, and Date.MinValue all store NULL; for example "abc"
        ''' gives DBNull.Value.
        ''' </summary>
        Private Shared Function Dt(d As Object) As Object
            If d Is Nothing OrElse Not IsDate(d) OrElse CDate(d) = Date.MinValue Then Return DBNull.Value
            Return CDate(d)
        End Function

        Private Shared Function Params(o As QuyDinhSoTinChi) As SqlParameter()
            ' @ID_quy_dinh_dang_ky is last and is read only by the updates' WHERE.
            Return {P("@Ky_dang_ky", o.Ky_dang_ky), P("@ID_he", o.ID_he), P("@ID_khoa", o.ID_khoa), P("@Khoa_hoc", o.Khoa_hoc), P("@So_hoc_trinh_max_bt", o.So_hoc_trinh_max_bt),
                P("@So_hoc_trinh_max_yeu", o.So_hoc_trinh_max_yeu), P("@So_hoc_trinh_min_bt", o.So_hoc_trinh_min_bt), P("@So_hoc_trinh_min_yeu", o.So_hoc_trinh_min_yeu),
                P("@So_hoc_trinh_option_bt", o.So_hoc_trinh_option_bt), P("@So_hoc_trinh_option_yeu", o.So_hoc_trinh_option_yeu), P("@KiemTra_So_hoc_trinh_max_bt", o.KiemTra_So_hoc_trinh_max_bt),
                P("@KiemTra_So_hoc_trinh_max_yeu", o.KiemTra_So_hoc_trinh_max_yeu), P("@KiemTra_So_hoc_trinh_min_bt", o.KiemTra_So_hoc_trinh_min_bt),
                P("@KiemTra_So_hoc_trinh_min_yeu", o.KiemTra_So_hoc_trinh_min_yeu), P("@Check_tai_chinh", o.Check_tai_chinh), P("@So_tien_no_toi_da", o.So_tien_no_toi_da),
                P("@Tu_ngay1", Dt(o.Tu_ngay1)), P("@Den_ngay1", Dt(o.Den_ngay1)), P("@Tu_ngay2", Dt(o.Tu_ngay2)), P("@Den_ngay2", Dt(o.Den_ngay2)), P("@ID_chuyen_nganh", o.ID_chuyen_nganh),
                P("@Cho_phep_can_bo_dang_ky", o.Cho_phep_can_bo_dang_ky), P("@Can_bo_dang_ky_tu_ngay", Dt(o.Can_bo_dang_ky_tu_ngay)), P("@Can_bo_dang_ky_den_ngay", Dt(o.Can_bo_dang_ky_den_ngay)),
                P("@Mo_ta", o.Mo_ta), P("@ID_quy_dinh_dang_ky", o.ID_quy_dinh_dang_ky)}
        End Function

        Public Function CheckExist_QuyDinhSoTinChi(ID_he As Integer, ID_khoa As Integer, Khoa_hoc As Integer, Ky_dang_ky As Integer) As Boolean
            Return N(S("SELECT COUNT(*) FROM PLAN_QuyDinhSoTinChi_TC WHERE " & Key, P("@Ky_dang_ky", Ky_dang_ky), P("@ID_he", ID_he), P("@ID_khoa", ID_khoa), P("@Khoa_hoc", Khoa_hoc))) > 0
        End Function

        Public Function ThemMoi_ESSQuyDinhSoTinChi(o As QuyDinhSoTinChi) As Integer
            Return QuyDinhSoTinChi_TC_Insert(o)
        End Function

        Public Function QuyDinhSoTinChi_TC_Insert(o As QuyDinhSoTinChi) As Integer
            ' The literal @ covers the first column, and Replace(", ", ", @") prefixes the rest,
            ' so "A, B" becomes "@A, @B". SCOPE_IDENTITY() returns the new ID, which is stored
            ' into o.
            o.ID_quy_dinh_dang_ky = N(S("INSERT INTO PLAN_QuyDinhSoTinChi_TC (Ky_dang_ky, ID_he, ID_khoa, Khoa_hoc, " & Cols & ") VALUES (@Ky_dang_ky, @ID_he, @ID_khoa, @Khoa_hoc, @" &
                Cols.Replace(", ", ", @") & "); SELECT SCOPE_IDENTITY()", Params(o)))
            Return o.ID_quy_dinh_dang_ky
        End Function

        ' Updates the rule whose ID the caller sets (its list updates each ticked rule with the dialog's values).
        Public Sub CapNhat_ESSQuyDinhSoTinChi(o As QuyDinhSoTinChi)
            ' Each Cols entry becomes 'X = @X'. The four key columns are untouched, so the rule
            ' keeps its period, ID_he, faculty and intake.
            X("UPDATE PLAN_QuyDinhSoTinChi_TC SET " & String.Join(", ", Cols.Split(","c).Select(Function(c) c.Trim & " = @" & c.Trim)) & " WHERE ID_quy_dinh_dang_ky = @ID_quy_dinh_dang_ky", Params(o))
        End Sub

        Public Sub QuyDinhSoTinChi_TC_Update(o As QuyDinhSoTinChi)
            ' Unlike CapNhat_ESSQuyDinhSoTinChi, this also rewrites the four key columns, so a
            ' rule can move to another period or faculty.
            X("UPDATE PLAN_QuyDinhSoTinChi_TC SET Ky_dang_ky = @Ky_dang_ky, ID_he = @ID_he, ID_khoa = @ID_khoa, Khoa_hoc = @Khoa_hoc, " &
              String.Join(", ", Cols.Split(","c).Select(Function(c) c.Trim & " = @" & c.Trim)) & " WHERE ID_quy_dinh_dang_ky = @ID_quy_dinh_dang_ky", Params(o))
        End Sub

        ' The faculties a rule applies to (PLAN_QuyDinhSoTinChiChiTiet_TC).
        Public Sub QuyDinhSoTinChiChiTiet_TC_Insert(o As QuyDinhSoTinChi)
            ' Writes one faculty link per call under the rule's ID_quy_dinh_dang_ky, so the rule
            ' must be inserted first to have that ID.
            X("INSERT INTO PLAN_QuyDinhSoTinChiChiTiet_TC (ID_quy_dinh_dang_ky, ID_he, ID_khoa) VALUES (@id, @h, @k)", P("@id", o.ID_quy_dinh_dang_ky), P("@h", o.ID_he), P("@k", o.ID_khoa))
        End Sub

        Public Function GetQuyDinhSoTinChi(ID_he As Integer, ID_khoa As Integer, Khoa_hoc As Integer, Ky_dang_ky As Integer) As QuyDinhSoTinChi
            ' When several rows share the key, the first row returned is used.
            Dim dt As DataTable = Q("SELECT * FROM PLAN_QuyDinhSoTinChi_TC WHERE " & Key, P("@Ky_dang_ky", Ky_dang_ky), P("@ID_he", ID_he), P("@ID_khoa", ID_khoa), P("@Khoa_hoc", Khoa_hoc))
            ' Returned as is when no rule exists: the key fields are set and every other field,
            ' ID_quy_dinh_dang_ky included, keeps its default.
            Dim o As New QuyDinhSoTinChi With {.ID_he = ID_he, .ID_khoa = ID_khoa, .Khoa_hoc = Khoa_hoc, .Ky_dang_ky = Ky_dang_ky}
            If dt.Rows.Count = 0 Then Return o
            Dim r As DataRow = dt.Rows(0)
            ' Non-numeric cells, NULL included, read as 0.0, and bit treats any nonzero value as
            ' True.
            Dim dbl = Function(c As String) If(IsNumeric(r(c)), CDbl(r(c)), 0.0)
            Dim bit = Function(c As String) N(r(c)) <> 0
            o.ID_quy_dinh_dang_ky = N(r("ID_quy_dinh_dang_ky"))
            o.So_hoc_trinh_max_bt = dbl("So_hoc_trinh_max_bt") : o.So_hoc_trinh_max_yeu = dbl("So_hoc_trinh_max_yeu")
            o.So_hoc_trinh_min_bt = dbl("So_hoc_trinh_min_bt") : o.So_hoc_trinh_min_yeu = dbl("So_hoc_trinh_min_yeu")
            o.So_hoc_trinh_option_bt = dbl("So_hoc_trinh_option_bt") : o.So_hoc_trinh_option_yeu = dbl("So_hoc_trinh_option_yeu")
            o.KiemTra_So_hoc_trinh_max_bt = bit("KiemTra_So_hoc_trinh_max_bt") : o.KiemTra_So_hoc_trinh_max_yeu = bit("KiemTra_So_hoc_trinh_max_yeu")
            o.KiemTra_So_hoc_trinh_min_bt = bit("KiemTra_So_hoc_trinh_min_bt") : o.KiemTra_So_hoc_trinh_min_yeu = bit("KiemTra_So_hoc_trinh_min_yeu")
            o.Check_tai_chinh = bit("Check_tai_chinh") : o.So_tien_no_toi_da = dbl("So_tien_no_toi_da")
            ' A date not set stays Nothing (the dialog leaves its picker unticked).
            Dim dn = Function(c As String) If(IsDate(r(c)), CDate(r(c)), New Date?())
            o.Tu_ngay1 = dn("Tu_ngay1") : o.Den_ngay1 = dn("Den_ngay1") : o.Tu_ngay2 = dn("Tu_ngay2") : o.Den_ngay2 = dn("Den_ngay2")
            o.ID_chuyen_nganh = N(r("ID_chuyen_nganh")) : o.Cho_phep_can_bo_dang_ky = bit("Cho_phep_can_bo_dang_ky")
            ' The officer registration dates are assigned only when the cell holds a date;
            ' otherwise o keeps its default.
            If IsDate(r("Can_bo_dang_ky_tu_ngay")) Then o.Can_bo_dang_ky_tu_ngay = CDate(r("Can_bo_dang_ky_tu_ngay"))
            If IsDate(r("Can_bo_dang_ky_den_ngay")) Then o.Can_bo_dang_ky_den_ngay = CDate(r("Can_bo_dang_ky_den_ngay")) : o.Mo_ta = Str(r("Mo_ta"))
            Return o
        End Function

        Public Sub Xoa_ESSQuyDinhSoTinChi(ID_he As Integer, ID_khoa As Integer, Khoa_hoc As Integer, Ky_dang_ky As Integer)
            X("DELETE FROM PLAN_QuyDinhSoTinChi_TC WHERE " & Key, P("@Ky_dang_ky", Ky_dang_ky), P("@ID_he", ID_he), P("@ID_khoa", ID_khoa), P("@Khoa_hoc", Khoa_hoc))
        End Sub

        Public Function DanhSachQuyDinhSoTinChi() As DataTable
            ' Chon starts unticked. ISNULL keeps Ten non-NULL when the ID_he or faculty lookup
            ' fails, so a rule with intake 5 and no faculty match reads as Ten_he followed by ',
            ' 5, '. Ten_ky_dang_ky is NULL when no period matches.
            Return Q("SELECT CAST(0 AS BIT) AS Chon, q.*, h.Ten_he, k.Ten_khoa, ISNULL(h.Ten_he, N'') + N', ' + CAST(q.Khoa_hoc AS NVARCHAR(10)) + N', ' + ISNULL(k.Ten_khoa, N'') AS Ten, N'Đợt ' + CAST(d.Dot AS NVARCHAR(10)) + N' - HK ' + CAST(d.Hoc_ky AS NVARCHAR(10)) + ' ' + d.Nam_hoc AS Ten_ky_dang_ky " &
                     "FROM PLAN_QuyDinhSoTinChi_TC q LEFT JOIN dmHe h ON h.ID_he = q.ID_he LEFT JOIN dmKhoa k ON k.ID_khoa = q.ID_khoa LEFT JOIN PLAN_HocKyDangKy_TC d ON d.Ky_dang_ky = q.Ky_dang_ky " &
                     "ORDER BY q.Ky_dang_ky DESC, h.Ten_he, k.Ten_khoa, q.Khoa_hoc")
        End Function

        ' Marks the registration period in use: Chon_dang_ky = 1 for it, 0 for the others.
        Public Sub CapNhat_ESSChonDotDangKy(Ky_dang_ky As Integer)
            ' One statement over all periods, so only the matching period ends at 1. An unknown
            ' Ky_dang_ky leaves every period at 0.
            X("UPDATE PLAN_HocKyDangKy_TC SET Chon_dang_ky = CASE WHEN Ky_dang_ky = @k THEN 1 ELSE 0 END", P("@k", Ky_dang_ky))
        End Sub
    End Class
End Namespace
