Imports System.Data.SqlClient

Namespace ESS.Bussines
    ' The exam side of the subject plans (PLAN_KeHoachMonChiTiet_Thi: one row per plan and class with the exam date, period pair,
    ' length and group) and the part-time grids keyed by week order (mdtTuan: TT, Tu_ngay_chuan, Den_ngay_chuan).
    Partial Public Class KehoachMonChiTiet_BLL
        Public Function Load_KehoachMonChiTiet_Thi(ID_kh_mon As Integer, ID_lop As Integer) As DataTable
            Return Q("SELECT * FROM PLAN_KeHoachMonChiTiet_Thi WHERE ID_kh_mon = @m AND ID_lop = @l", P("@m", ID_kh_mon), P("@l", ID_lop))
        End Function

        ' First and last day of the term (its weeks in PLAN_KeHoachKy) of the week ID_kh_mon: the screen passes the ID_kh_tuan
        ' of its week column "T.<ID_kh_tuan>".
        Public Sub Load_KehoachMonChiTiet_Thi_ThoiGian(ID_kh_mon As Integer, ByRef Ngay_bat_dau As Date, ByRef Ngay_ket_thuc As Date)
            Dim dt As DataTable = Q("SELECT MIN(w.Tu_ngay) AS a, MAX(w.Den_ngay) AS b FROM PLAN_KeHoachTuan x JOIN PLAN_KeHoachNam n ON n.ID_kh = x.ID_kh JOIN PLAN_KeHoachKy k ON k.Nam_hoc = n.Nam_hoc " &
                                    "AND x.Tuan_thu BETWEEN k.Tu_tuan AND k.Den_tuan JOIN PLAN_KeHoachTuan w ON w.ID_kh = n.ID_kh AND w.Tuan_thu BETWEEN k.Tu_tuan AND k.Den_tuan WHERE x.ID_kh_tuan = @m", P("@m", ID_kh_mon))
            If dt.Rows.Count > 0 AndAlso IsDate(dt.Rows(0)("a")) Then Ngay_bat_dau = CDate(dt.Rows(0)("a")) : Ngay_ket_thuc = CDate(dt.Rows(0)("b"))
        End Sub

        ' True when the class has no other exam on that date in that period pair (its own exam of the week ID_kh_mon aside).
        Public Function isOK(ID_lop As Integer, Ngay_thi As Date, Cap_tiet As Integer, ID_kh_mon As Integer) As Boolean
            Return N(S("SELECT COUNT(*) FROM PLAN_KeHoachMonChiTiet_Thi WHERE ID_lop = @l AND CAST(Ngay_thi AS DATE) = @d AND Cap_tiet_thi = @c AND ID_kh_mon <> @m",
                       P("@l", ID_lop), P("@d", Ngay_thi.Date), P("@c", Cap_tiet), P("@m", ID_kh_mon))) = 0
        End Function

        Private Const ThiRows As String = "SELECT t.*, l.Ten_lop, m.Ky_hieu, m.Ten_mon, m.ID_bm, bm.Bo_mon, w.Tuan_thu FROM PLAN_KeHoachMonChiTiet_Thi t JOIN PLAN_KeHoachMon km ON km.ID_kh_mon = t.ID_kh_mon " &
            "JOIN STU_Lop l ON l.ID_lop = t.ID_lop JOIN dmMonHoc m ON m.ID_mon = km.ID_mon LEFT JOIN dmBoMon bm ON bm.ID_bm = m.ID_bm " &
            "JOIN PLAN_KeHoachTuan w ON w.ID_kh = @kh AND t.Ngay_thi BETWEEN w.Tu_ngay AND w.Den_ngay WHERE km.Hoc_ky = @hk AND w.Tuan_thu BETWEEN @tu AND @den "

        ' The term's exams in weeks Tu_tuan..Den_tuan of the plan year.
        Public Function BaoCao_KeHoachTHi(ID_kh As Integer, Tu_tuan As Integer, Den_tuan As Integer, Hoc_ky As Integer) As DataTable
            Return Q(ThiRows & "ORDER BY t.Ngay_thi, t.Cap_tiet_thi, l.Ten_lop", P("@kh", ID_kh), P("@hk", Hoc_ky), P("@tu", Tu_tuan), P("@den", If(Den_tuan = 0, 99, Den_tuan)))
        End Function

        Public Function LichThi_BoMon(ID_kh As Integer, Tu_tuan As Integer, Den_tuan As Integer, Hoc_ky As Integer, ID_bm As Integer) As DataTable
            Return Q(ThiRows & "AND (@bm = 0 OR m.ID_bm = @bm) ORDER BY t.Ngay_thi, t.Cap_tiet_thi, l.Ten_lop", P("@kh", ID_kh), P("@hk", Hoc_ky), P("@tu", Tu_tuan),
                     P("@den", If(Den_tuan = 0, 99, Den_tuan)), P("@bm", ID_bm))
        End Function

        ' Part-time grid: the week cell T.<TT> of the plan's row takes its periods a week (lecture, "/practice" when there is practice).
        Public Sub XepKeHoachThuCongPhiChinhQuy(dtSource As DataTable, r As DataRow, TT As Integer, dtTuan As DataTable)
            Dim t As DataTable = r.Table
            Dim lt As Integer = If(t.Columns.Contains("So_tiet_ly_thuyet"), N(r("So_tiet_ly_thuyet")), N(r("Ly_thuyet")))
            Dim th As Integer = If(t.Columns.Contains("So_tiet_thuc_hanh"), N(r("So_tiet_thuc_hanh")), 0)
            Dim col As String = "T." & TT
            If Not dtSource.Columns.Contains(col) Then Return
            For Each row As DataRow In dtSource.Select("ID_kh_mon = " & N(r("ID_kh_mon")))
                row(col) = If(th > 0, lt & "/" & th, lt.ToString)
            Next
            ' Stored as the week's row of ID_kh_tuan 0 from its Monday to the end of its Sunday (replacing the one placed before):
            ' the screen's Load reads it in that week, and its DELETE of the row dated exactly Monday and Sunday leaves it.
            Dim w = dtTuan.Select("TT = " & TT), a As Date = CDate(w(0)("Tu_ngay_chuan")).Date, b As Date = CDate(w(0)("Den_ngay_chuan")).Date
            X("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = @m AND Tu_ngay = @a AND CAST(Den_ngay AS DATE) = @b; INSERT INTO PLAN_KehoachMonChiTiet " &
              "(ID_kh_mon, ID_kh_tuan, Tu_ngay, Den_ngay, So_tiet, So_tiet_ly_thuyet, So_tiet_thuc_hanh) VALUES (@m, 0, @a, @c, @s, @lt, @th)", P("@m", N(r("ID_kh_mon"))),
              P("@a", a), P("@b", b), P("@c", b.AddDays(1).AddSeconds(-1)), P("@s", lt + th), P("@lt", lt), P("@th", th))
        End Sub

        ' Clears the cell and removes the stored week of those dates (a placed one ends at the end of its Sunday).
        Public Sub XoaKeHoachPhiChinhQuy(dtSource As DataTable, ID_kh_mon As Integer, TT As Integer, dtTuan As DataTable)
            Dim col As String = "T." & TT
            If dtSource.Columns.Contains(col) Then
                For Each row As DataRow In dtSource.Select("ID_kh_mon = " & ID_kh_mon)
                    row(col) = DBNull.Value
                Next
            End If
            Dim w = dtTuan.Select("TT = " & TT)
            If w.Length > 0 AndAlso IsDate(w(0)("Tu_ngay_chuan")) Then
                X("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = @m AND Tu_ngay = @a AND CAST(Den_ngay AS DATE) = @b", P("@m", ID_kh_mon), P("@a", CDate(w(0)("Tu_ngay_chuan")).Date), P("@b", CDate(w(0)("Den_ngay_chuan")).Date))
            End If
        End Sub
    End Class
End Namespace
