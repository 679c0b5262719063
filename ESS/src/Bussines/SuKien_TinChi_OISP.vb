' Loads the sessions of one registration period's non-cancelled credit classes into ListSuKien and
' writes sessions back one at a time. It converts between week numbers as stored and 1-based
' positions in the week plan passed in. That plan, mKhTuan, is shared with the caller, so its
' order defines what a position means. Deletes also remove the rows from the cached list. Params
' keeps insert and update writing the same columns with the same NULL rules.
Imports System.Data.SqlClient
Imports ESS.Objects

Namespace ESS.Bussines
    ' The sessions (PLAN_SukiensTinChi_TC) of the credit classes of a registration period: load, week conversion and writes.
    Public Class SuKien_TinChi_OISP
        Private ReadOnly mKy_dang_ky As Integer
        Private ReadOnly mKhTuan As KeHoachTuan_BLL
        Public Property ListSuKien As New List(Of Su_kienModel)

        Public Sub New()
            ' This form leaves the period at 0 and loads nothing, so ListSuKien stays empty until
            ' the caller fills it.
            mKhTuan = New KeHoachTuan_BLL()
        End Sub

        Public Sub New(Ky_dang_ky As Integer, khTuan As KeHoachTuan_BLL)
            ' A Nothing plan is replaced by an empty one, so the week conversions below find no
            ' weeks rather than fail.
            mKy_dang_ky = Ky_dang_ky : mKhTuan = If(khTuan, New KeHoachTuan_BLL())
            Load()
        End Sub

        Private Sub Load()
            ListSuKien.Clear()
            ' Cancelled classes are excluded, and sessions come ordered by class and then by ID.
            Dim dt As DataTable = Q("SELECT s.ID, s.ID_lop_tc, s.Thu, s.Tiet, s.So_tiet, s.ID_phong, p.So_phong, s.ID_cb, gv.Ma_cb, gv.Ho_ten, s.Tu_tuan, s.Den_tuan, s.Tu_nam, s.Den_nam, " &
                "s.Tu_ngay, s.Den_ngay, s.Ca_hoc, s.Loai_tiet, s.Locked, s.Ghi_chu, s.ID_loai_doi_tuong, l.ID_lop_lt, l.ID_lops, l.Ten_lop_hp, l.STT_lop, m.ID_mon, dm.Ten_mon, dm.Ten_viet_tat, " &
                "m.Ky_hieu_lop_tc, m.ID_co_so_dao_tao FROM PLAN_SukiensTinChi_TC s JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = s.ID_lop_tc JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc " &
                "JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon LEFT JOIN dmPhongHoc p ON p.ID_phong = s.ID_phong LEFT JOIN PLAN_GiaoVien gv ON gv.ID_cb = s.ID_cb " &
                "WHERE m.Ky_dang_ky = @ky AND ISNULL(l.Huy_lop,0) = 0 ORDER BY s.ID_lop_tc, s.ID", P("@ky", mKy_dang_ky))
            For Each r As DataRow In dt.Rows
                Dim sk As New Su_kienModel With {.ID = N(r("ID")), .ID_lop_tc = N(r("ID_lop_tc")), .ID_lop_lt = N(r("ID_lop_lt")), .ID_mon = N(r("ID_mon")),
                    .Thu = N(r("Thu"), -1), .Tiet = N(r("Tiet"), -1), .So_tiet = N(r("So_tiet")), .ID_phong = N(r("ID_phong")), .So_phong = Str(r("So_phong")),
                    .ID_cb = Str(r("ID_cb")), .Ma_cb = Str(r("Ma_cb")), .Ho_ten = Str(r("Ho_ten")), .Tu_tuan = N(r("Tu_tuan")), .Den_tuan = N(r("Den_tuan")),
                    .Tu_nam = N(r("Tu_nam")), .Den_nam = N(r("Den_nam")), .Tu_ngay = D(r("Tu_ngay")), .Den_ngay = D(r("Den_ngay")), .Ca_hoc = N(r("Ca_hoc"), -1),
                    .Loai_tiet = N(r("Loai_tiet")), .Locked = N(r("Locked")) <> 0, .Ghi_chu = Str(r("Ghi_chu")), .ID_loai_doi_tuong = N(r("ID_loai_doi_tuong")),
                    .Ten_lop_tc = Str(r("Ten_lop_hp")), .STT_lop = N(r("STT_lop")), .Ten_mon = Str(r("Ten_mon")), .Ten_viet_tat = Str(r("Ten_viet_tat")),
                    .Ma_hoc_phan = Str(r("Ky_hieu_lop_tc")), .ID_co_so = N(r("ID_co_so_dao_tao"))}
                ' ID_lops is a comma-separated list of administrative classes. Non-numeric pieces,
                ' including an empty string, are skipped.
                For Each s As String In Str(r("ID_lops")).Split(","c)
                    If IsNumeric(s) Then sk.ID_lops.Add(CInt(s))
                Next
                ' Week positions are filled in before SetLichHoc is called and before the session
                ' is cached.
                SetWeeksInPeriod(sk)
                sk.SetLichHoc()
                ListSuKien.Add(sk)
            Next
        End Sub

        Public Function GetListSuKien() As List(Of Su_kienModel)
            Return ListSuKien
        End Function

        ' Position in the loaded weeks (1-based) of the week Nam/Tuan_thu, or 0.
        Private Sub SetWeeksInPeriod(sk As Su_kienModel)
            ' Every plan week is checked and later matches overwrite earlier ones, so when a week
            ' number recurs the last matching position wins. A year of 0 matches any year. E.g.
            ' with weeks 40..52 loaded and then 1..10 of the next year, Tu_tuan 1 with that year
            ' gives position 14. With no match the position is left unchanged.
            For i As Integer = 0 To mKhTuan.Count - 1
                Dim w = mKhTuan(i)
                If w.Tuan_thu = sk.Tu_tuan AndAlso (sk.Tu_nam = 0 OrElse w.Nam = sk.Tu_nam) Then sk.Tu_tuan_trong_dot = i + 1
                If w.Tuan_thu = sk.Den_tuan AndAlso (sk.Den_nam = 0 OrElse w.Nam = sk.Den_nam) Then sk.Den_tuan_trong_dot = i + 1
            Next
        End Sub

        ' A week of the period (1 = first loaded week) as the week number stored in the database (PLAN_KeHoachTuan.Tuan_thu).
        Public Function ConvertToTuanInDB(Tuan_trong_dot As Integer) As Integer
            ' Positions outside 1..Count come back unchanged, so 0 or an out-of-range value passes
            ' through as it is.
            If Tuan_trong_dot < 1 OrElse Tuan_trong_dot > mKhTuan.Count Then Return Tuan_trong_dot
            Return mKhTuan(Tuan_trong_dot - 1).Tuan_thu
        End Function

        ' Sets the stored weeks, years and dates of a session from its weeks in the period.
        Public Sub ConvertToTuanInDB(sk As Su_kienModel)
            ' Start week, year and first day come from the plan week at that position. An
            ' out-of-range position leaves the stored start as it was.
            If sk.Tu_tuan_trong_dot >= 1 AndAlso sk.Tu_tuan_trong_dot <= mKhTuan.Count Then
                Dim a = mKhTuan(sk.Tu_tuan_trong_dot - 1)
                sk.Tu_tuan = a.Tuan_thu : sk.Tu_nam = a.Nam : sk.Tu_ngay = a.Tu_ngay
            End If
            If sk.Den_tuan_trong_dot >= 1 AndAlso sk.Den_tuan_trong_dot <= mKhTuan.Count Then
                Dim b = mKhTuan(sk.Den_tuan_trong_dot - 1)
                ' The end date is the last day of the end week, so the dates span whole weeks.
                sk.Den_tuan = b.Tuan_thu : sk.Den_nam = b.Nam : sk.Den_ngay = b.Den_ngay
            End If
            ' SetLichHoc is called again once the stored weeks have changed.
            sk.SetLichHoc()
        End Sub

        ' The same for a credit class (its Tu_tuan_trong_dot / Den_tuan_trong_dot).
        Public Sub ConvertToTuanInDB(lop As ESSLopTinChi)
            ' Same mapping for a class, without a SetLichHoc step.
            If lop.Tu_tuan_trong_dot >= 1 AndAlso lop.Tu_tuan_trong_dot <= mKhTuan.Count Then
                Dim a = mKhTuan(lop.Tu_tuan_trong_dot - 1)
                lop.Tu_tuan = a.Tuan_thu : lop.Tu_nam = a.Nam : lop.Tu_ngay = a.Tu_ngay
            End If
            If lop.Den_tuan_trong_dot >= 1 AndAlso lop.Den_tuan_trong_dot <= mKhTuan.Count Then
                Dim b = mKhTuan(lop.Den_tuan_trong_dot - 1)
                lop.Den_tuan = b.Tuan_thu : lop.Den_nam = b.Nam : lop.Den_ngay = b.Den_ngay
            End If
        End Sub

        Private Shared Function Params(sk As Su_kienModel) As List(Of SqlParameter)
            ' Shared by Insert and Update. A room of 0 or less, a lecturer of "" or "0" and a
            ' Date.MinValue date go in as NULL. Da_xep_lich is derived from Thu and Tiet both
            ' being 0 or more, not taken from the model.
            Return New List(Of SqlParameter) From {P("@ID_lop_tc", sk.ID_lop_tc), P("@Thu", sk.Thu), P("@Tiet", sk.Tiet), P("@So_tiet", sk.So_tiet),
                P("@ID_phong", If(sk.ID_phong > 0, CType(sk.ID_phong, Object), DBNull.Value)), P("@ID_cb", If(sk.ID_cb = "" OrElse sk.ID_cb = "0", DBNull.Value, CType(sk.ID_cb, Object))),
                P("@Tu_tuan", sk.Tu_tuan), P("@Den_tuan", sk.Den_tuan), P("@Tu_nam", sk.Tu_nam), P("@Den_nam", sk.Den_nam),
                P("@Tu_ngay", If(sk.Tu_ngay = Date.MinValue, DBNull.Value, CType(sk.Tu_ngay, Object))), P("@Den_ngay", If(sk.Den_ngay = Date.MinValue, DBNull.Value, CType(sk.Den_ngay, Object))),
                P("@Ca_hoc", sk.Ca_hoc), P("@Loai_tiet", sk.Loai_tiet), P("@Locked", sk.Locked), P("@Ghi_chu", sk.Ghi_chu), P("@ID_loai_doi_tuong", sk.ID_loai_doi_tuong),
                P("@Da_xep_lich", sk.Thu >= 0 AndAlso sk.Tiet >= 0)}
        End Function

        ' Adds the session and gives back its ID.
        Public Function Insert(sk As Su_kienModel) As Integer
            sk.SetLichHoc()
            ' SCOPE_IDENTITY gives the new row's ID, which is written back to sk before being
            ' returned, so later updates and deletes address the row.
            sk.ID = N(S("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, ID_phong, ID_cb, Tu_tuan, Den_tuan, Tu_nam, Den_nam, Tu_ngay, Den_ngay, Ca_hoc, Loai_tiet, Locked, Ghi_chu, ID_loai_doi_tuong, Da_xep_lich) " &
                "VALUES (@ID_lop_tc, @Thu, @Tiet, @So_tiet, @ID_phong, @ID_cb, @Tu_tuan, @Den_tuan, @Tu_nam, @Den_nam, @Tu_ngay, @Den_ngay, @Ca_hoc, @Loai_tiet, @Locked, @Ghi_chu, @ID_loai_doi_tuong, @Da_xep_lich); SELECT SCOPE_IDENTITY()",
                Params(sk).ToArray))
            Return sk.ID
        End Function

        Public Function InsertVALLALIN(sk As Su_kienModel) As Integer
            ' Alias of Insert, as are InsertV2 and InsertVALLALIN_XepTheoTuan below.
            Return Insert(sk)
        End Function

        Public Function InsertV2(sk As Su_kienModel) As Integer
            Return Insert(sk)
        End Function

        ' Writes the session back; Nam_hoc is the school year whose weeks the session's weeks refer to when it has no years.
        Public Sub Update(sk As Su_kienModel, Optional Nam_hoc As Object = Nothing)
            ' With no start year, the first four characters of Nam_hoc, when numeric, become
            ' Tu_nam. Den_nam then defaults to Tu_nam, which may still be 0 when no year was
            ' given.
            If sk.Tu_nam = 0 AndAlso Nam_hoc IsNot Nothing AndAlso IsNumeric(Left(Nam_hoc.ToString, 4)) Then sk.Tu_nam = CInt(Left(Nam_hoc.ToString, 4))
            If sk.Den_nam = 0 Then sk.Den_nam = sk.Tu_nam
            sk.SetLichHoc()
            ' @ID is appended after the shared list to feed the WHERE clause.
            Dim ps = Params(sk) : ps.Add(P("@ID", sk.ID))
            X("UPDATE PLAN_SukiensTinChi_TC SET ID_lop_tc = @ID_lop_tc, Thu = @Thu, Tiet = @Tiet, So_tiet = @So_tiet, ID_phong = @ID_phong, ID_cb = @ID_cb, Tu_tuan = @Tu_tuan, Den_tuan = @Den_tuan, " &
              "Tu_nam = @Tu_nam, Den_nam = @Den_nam, Tu_ngay = @Tu_ngay, Den_ngay = @Den_ngay, Ca_hoc = @Ca_hoc, Loai_tiet = @Loai_tiet, Locked = @Locked, Ghi_chu = @Ghi_chu, " &
              "ID_loai_doi_tuong = @ID_loai_doi_tuong, Da_xep_lich = @Da_xep_lich WHERE ID = @ID", ps.ToArray)
        End Sub

        Public Sub UpdateVALLALIN(sk As Su_kienModel, Nam_hoc As Object)
            Update(sk, Nam_hoc)
        End Sub

        ' The simple weekly screen: removes the class's sessions on day sk.Thu, then adds sessions one by one.
        Public Sub Delete_XepTheoTuan(sk As Su_kienModel)
            ' Every session of the class on that day is removed, not only sk, both from the table
            ' and from ListSuKien. This lets the screen insert that day's sessions afresh.
            X("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = @l AND Thu = @t", P("@l", sk.ID_lop_tc), P("@t", sk.Thu))
            ListSuKien.RemoveAll(Function(x) x.ID_lop_tc = sk.ID_lop_tc AndAlso x.Thu = sk.Thu)
        End Sub

        Public Function InsertVALLALIN_XepTheoTuan(sk As Su_kienModel) As Integer
            Return Insert(sk)
        End Function

        ' The teaching units of the session (PLAN_SuKienTinChi_TC_KhauBai) take its lecturer and room.
        Public Sub UpdateKhauBai(sk As Su_kienModel)
            ' Only the first lecturer column and the room are set on every unit of the session,
            ' with the same NULL rules as Params.
            X("UPDATE PLAN_SuKienTinChi_TC_KhauBai SET ID_cb = @c, ID_phong_lich_giang = @p WHERE ID_su_kien = @id",
              P("@c", If(sk.ID_cb = "" OrElse sk.ID_cb = "0", DBNull.Value, CType(sk.ID_cb, Object))), P("@p", If(sk.ID_phong > 0, CType(sk.ID_phong, Object), DBNull.Value)), P("@id", sk.ID))
        End Sub

        Public Sub Update_PhongHoc(sk As Su_kienModel)
            ' Writes one column and keeps the rest of the row. A room of 0 or less clears it.
            X("UPDATE PLAN_SukiensTinChi_TC SET ID_phong = @p WHERE ID = @id", P("@p", If(sk.ID_phong > 0, CType(sk.ID_phong, Object), DBNull.Value)), P("@id", sk.ID))
        End Sub

        Public Sub Update_GiaoVien(sk As Su_kienModel)
            ' Same for the lecturer: "" or "0" clears it.
            X("UPDATE PLAN_SukiensTinChi_TC SET ID_cb = @c WHERE ID = @id", P("@c", If(sk.ID_cb = "" OrElse sk.ID_cb = "0", DBNull.Value, CType(sk.ID_cb, Object))), P("@id", sk.ID))
        End Sub

        Public Sub Delete(sk As Su_kienModel)
            ' The row and any cached copy with the same ID are removed, while sk itself is left as
            ' it is.
            X("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID = @id", P("@id", sk.ID))
            ListSuKien.RemoveAll(Function(x) x.ID = sk.ID)
        End Sub
    End Class
End Namespace
