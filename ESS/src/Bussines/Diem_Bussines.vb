' Reads a student's grades, keeps the best sitting of each subject, and derives from it a
' credit-weighted cumulative average and a standing. It also lists fee exemptions and records,
' approves, deletes and lists improvement-exam registrations. BangDiemCaNhan_Bussines reuses the
' student and curriculum stored by Diem_Bussines. It caches the transcript, so the average and the
' standing query the database only once per instance.
Imports System.Data.SqlClient
Imports ESS.Objects

Namespace ESS.Bussines
    ' A student's grades (MARK_Diem_TC per subject, MARK_DiemThi_TC per sitting; TBCMH = subject average, Diem_chu = letter).
    Public Class Diem_Bussines
        ''' <summary>
        ''' Set only in the constructor. mID_dt 0 reads every curriculum of the student.
        ''' </summary>
        Protected ReadOnly mPhan_he As String, mID_sv As String, mID_dt As Integer

        Public Sub New(Phan_he As String, ID_sv As Object, ID_dt As Integer)
            mPhan_he = Phan_he : mID_sv = Str(ID_sv) : mID_dt = ID_dt
        End Sub

        ' The best sitting of each subject (of a term and year when given: Hoc_ky 0 = all); Tich_luy = passed (TBCMH >= 4),
        ' Hoc_lai = failed and to be retaken.
        Public Function BangDiemSinhVien(ID_sv As Object, Hoc_ky As Integer, Nam_hoc As String) As DataTable
            ' Within each subject, ORDER BY TBCMH DESC puts the highest sitting first, and SQL
            ' Server sorts NULL averages last. With Hoc_ky 0 the year filter is skipped too.
            Dim dt As DataTable = Q("SELECT d.ID_mon, m.Ky_hieu, m.Ten_mon, m.So_hoc_trinh, t.TBCMH, t.Diem_chu, t.Lan_thi, t.Hoc_ky_thi, t.Nam_hoc_thi FROM MARK_Diem_TC d " &
                "JOIN MARK_DiemThi_TC t ON t.ID_diem = d.ID_diem JOIN dmMonHoc m ON m.ID_mon = d.ID_mon WHERE d.ID_sv = @sv AND (@dt = 0 OR d.ID_dt = @dt) " &
                "AND (@hk = 0 OR (t.Hoc_ky_thi = @hk AND t.Nam_hoc_thi = @nh)) ORDER BY d.ID_mon, t.TBCMH DESC", P("@sv", Str(ID_sv)), P("@dt", mID_dt), P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, "")))
            ' Clone copies only the schema, so res starts empty with the query's columns.
            Dim res As DataTable = dt.Clone
            res.Columns.Add("Tich_luy", GetType(Boolean)) : res.Columns.Add("Hoc_lai", GetType(Boolean))
            For Each g In dt.Rows.Cast(Of DataRow).GroupBy(Function(r) N(r("ID_mon")))
                Dim best As DataRow = g.First
                ' Two Nothing values fill the two added columns; they are set just below.
                Dim r As DataRow = res.Rows.Add(best.ItemArray.Concat({Nothing, Nothing}).ToArray)
                Dim tb As Double = If(IsNumeric(best("TBCMH")), CDbl(best("TBCMH")), 0)
                ' Exactly 4 passes. A missing or non-numeric average counts as 0: 3.9 gives
                ' Tich_luy False and Hoc_lai True.
                r("Tich_luy") = tb >= 4 : r("Hoc_lai") = tb < 4
            Next
            Return res
        End Function
    End Class

    ' The student's full transcript with the cumulative average over passed subjects (credit-weighted) and the standing it gives.
    Public Class BangDiemCaNhan_Bussines
        Inherits Diem_Bussines
        Private ReadOnly mHoc_ky As Integer, mNam_hoc As String
        Private mBangDiem As DataTable

        Public Sub New(Phan_he As String, ID_sv As Object, ID_dt As Integer, Hoc_ky As Integer, Nam_hoc As String, TatCa As Boolean)
            MyBase.New(Phan_he, ID_sv, ID_dt)
            ' TatCa forces term 0, so the whole transcript is read and Hoc_ky is ignored.
            mHoc_ky = If(TatCa, 0, Hoc_ky) : mNam_hoc = If(Nam_hoc, "")
        End Sub

        Public Function BangDiem() As DataTable
            ' Filled on the first call and never refreshed while the instance lives.
            If mBangDiem Is Nothing Then mBangDiem = BangDiemSinhVien(mID_sv, mHoc_ky, mNam_hoc)
            Return mBangDiem
        End Function

        Public ReadOnly Property TBC_tich_luy As Double
            Get
                ' Tich_luy True implies a numeric TBCMH, so the CDbl below cannot fail. Rows
                ' without numeric credits drop out of both sums.
                Dim rows = BangDiem().Rows.Cast(Of DataRow).Where(Function(r) CBool(r("Tich_luy")) AndAlso IsNumeric(r("So_hoc_trinh")))
                Dim tc As Double = rows.Sum(Function(r) CDbl(r("So_hoc_trinh")))
                If tc = 0 Then Return 0
                ' 3 credits at 8.0 and 2 credits at 6.5 give (24 + 13) / 5 = 7.4. With no passed
                ' credits the result is 0.
                Return Math.Round(rows.Sum(Function(r) CDbl(r("So_hoc_trinh")) * CDbl(r("TBCMH"))) / tc, 2)
            End Get
        End Property

        ' 1 = weak standing (cumulative average below 5 on the 10 scale), 2 = otherwise.
        Public ReadOnly Property ID_xep_hang_hoc_luc As Integer
            Get
                ' 4.99 gives 1, 5.0 gives 2. A student with no passed credits averages 0 and so
                ' gets 1.
                Return If(TBC_tich_luy < 5, 1, 2)
            End Get
        End Property
    End Class

    ' A fee exemption (percentage) of a student for a term.
    Public Class MienGiamHocPhi
        Public Property ID_sv As String = ""
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String = ""
        Public Property Phan_tram As Double
        Public Property Ly_do As String = ""
    End Class

    Public Class DanhSachMienGiamHocPhi_Bussines
        Private ReadOnly mList As New List(Of MienGiamHocPhi)

        ''' <summary>
        ''' Loads all exemptions of one student for one term and year, largest percentage first.
        ''' </summary>
        Public Sub New(Hoc_ky As Integer, Nam_hoc As String, sv As idSv)
            For Each r As DataRow In Q("SELECT ID_sv, Hoc_ky, Nam_hoc, Phan_tram, Ly_do FROM STU_MienGiamHocPhi WHERE ID_sv = @sv AND Hoc_ky = @hk AND Nam_hoc = @nh ORDER BY Phan_tram DESC",
                                       P("@sv", Str(sv.ID_sv)), P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, ""))).Rows
                ' A missing or non-numeric percentage becomes 0.
                mList.Add(New MienGiamHocPhi With {.ID_sv = Str(r("ID_sv")), .Hoc_ky = N(r("Hoc_ky")), .Nam_hoc = Str(r("Nam_hoc")),
                    .Phan_tram = If(IsNumeric(r("Phan_tram")), CDbl(r("Phan_tram")), 0), .Ly_do = Str(r("Ly_do"))})
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        ''' <summary>
        ''' An index outside 0 to Count - 1 throws ArgumentOutOfRangeException.
        ''' </summary>
        Public Function MienGiamHocPhi(i As Integer) As MienGiamHocPhi
            Return mList(i)
        End Function
    End Class

    ' Registrations to resit an exam to improve a grade (MARK_ToChucThiDangKyCaiThienDiem), by exam round.
    Public Class ToChucThiDangKyCaiThienDiem_Bussines
        Public Sub ThemMoi_ESSToChucThiDangKyCaiThienDiem(ID_sv As Object, Hoc_ky As Integer, Nam_hoc As String, ID_mon As Integer, Lan_thi As Integer)
            ' A second registration for the same student, term, year and subject does nothing,
            ' even with a different Lan_thi. New rows start unapproved and are dated by the
            ' database server's clock.
            X("IF NOT EXISTS (SELECT 1 FROM MARK_ToChucThiDangKyCaiThienDiem WHERE ID_sv = @sv AND Hoc_ky = @hk AND Nam_hoc = @nh AND ID_mon = @m) " &
              "INSERT INTO MARK_ToChucThiDangKyCaiThienDiem (ID_sv, Hoc_ky, Nam_hoc, ID_mon, Lan_thi, Duyet, Ngay_dang_ky) VALUES (@sv, @hk, @nh, @m, @l, 0, GETDATE())",
              P("@sv", Str(ID_sv)), P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, "")), P("@m", ID_mon), P("@l", Lan_thi))
        End Sub

        Public Sub Xoa_ESSToChucThiDangKyCaiThienDiem(ID_sv As Object, Hoc_ky As Integer, Nam_hoc As String, ID_mon As Integer)
            ' Removes every row with that student, term, year and subject.
            X("DELETE FROM MARK_ToChucThiDangKyCaiThienDiem WHERE ID_sv = @sv AND Hoc_ky = @hk AND Nam_hoc = @nh AND ID_mon = @m", P("@sv", Str(ID_sv)), P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, "")), P("@m", ID_mon))
        End Sub

        Public Sub CapNhatDuyet_ESSToChucThiDangKyCaiThienDiem(ID_sv As Object, Hoc_ky As Integer, Nam_hoc As String, ID_mon As Integer, Duyet As Boolean)
            ' When no registration matches, nothing changes.
            X("UPDATE MARK_ToChucThiDangKyCaiThienDiem SET Duyet = @d WHERE ID_sv = @sv AND Hoc_ky = @hk AND Nam_hoc = @nh AND ID_mon = @m",
              P("@d", Duyet), P("@sv", Str(ID_sv)), P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, "")), P("@m", ID_mon))
        End Sub

        ' Students sitting the subject's exam in the round (MARK_TochucThi_TC / MARK_TochucThiChiTiet_TC).
        Public Function HienThi_ESSDanhSachThiTheoDotThi(ID_dot_thi As Integer, ID_mon As Integer) As DataTable
            ' Chon starts False for the screen's tick box. DISTINCT does not merge a student
            ' listed in several classes, who appears once per class.
            Return Q("SELECT DISTINCT CAST(0 AS BIT) AS Chon, ct.ID_sv, hs.Ma_sv, hs.Ho_ten, hs.Ngay_sinh, c.Ten_lop FROM MARK_TochucThi_TC t JOIN MARK_TochucThiChiTiet_TC ct ON ct.ID_thi = t.ID_thi " &
                     "JOIN STU_HoSoSinhVien hs ON hs.ID_sv = ct.ID_sv LEFT JOIN STU_DanhSach ds ON ds.ID_sv = ct.ID_sv LEFT JOIN STU_Lop c ON c.ID_lop = ds.ID_lop " &
                     "WHERE t.ID_dot_thi = @d AND t.ID_mon = @m ORDER BY hs.Ma_sv", P("@d", ID_dot_thi), P("@m", ID_mon))
        End Function

        ' Improvement registrations of the subject in the round's term.
        Public Function HienThi_ESSDanhSachDangKyCaiThienTheoDotThi(ID_dot_thi As Integer, ID_mon As Integer) As DataTable
            ' A registration counts when any exam of the round has the same term and year; the
            ' round's own subject is not checked. There is no DISTINCT, so a student in several
            ' classes appears once per class.
            Return Q("SELECT CAST(0 AS BIT) AS Chon, r.ID_sv, hs.Ma_sv, hs.Ho_ten, hs.Ngay_sinh, c.Ten_lop, r.Lan_thi, r.Duyet FROM MARK_ToChucThiDangKyCaiThienDiem r " &
                     "JOIN STU_HoSoSinhVien hs ON hs.ID_sv = r.ID_sv LEFT JOIN STU_DanhSach ds ON ds.ID_sv = r.ID_sv LEFT JOIN STU_Lop c ON c.ID_lop = ds.ID_lop " &
                     "WHERE r.ID_mon = @m AND EXISTS (SELECT 1 FROM MARK_TochucThi_TC t WHERE t.ID_dot_thi = @d AND t.Hoc_ky = r.Hoc_ky AND t.Nam_hoc = r.Nam_hoc) ORDER BY hs.Ma_sv",
                     P("@d", ID_dot_thi), P("@m", ID_mon))
        End Function
    End Class
End Namespace
