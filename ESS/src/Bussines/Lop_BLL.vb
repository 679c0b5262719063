' Builds one WHERE filter over STU_Lop from the constructor arguments and reuses it for every list
' query, next to a few direct updates of class rows. Each constructor appends conditions to mWhere
' and their parameters to mPs. The private Sel puts the shared joins to level, faculty,
' specialisation, major and campus in front of that filter, adds any method-specific condition and
' ordering, and runs it. Filters only accumulate, so an instance keeps the scope it was built with
' for all its calls. The room list and the update, insert and delete methods do not use that
' filter.
Imports System.Data.SqlClient
Imports ESS.Objects

Namespace ESS.Bussines
    ' Administrative classes (STU_Lop) that a user may see, and the level / faculty / intake / major lists drawn from them.
    ' dsID_lops is a comma list of ID_lop or a "SELECT ID_lop FROM ..." text; "" or "0" means every class.
    Public Class Lop_BLL
        ''' <summary>
        ''' Starts as a condition that always holds, so every added filter can begin with " AND "
        ''' whether or not anything came before it.
        ''' </summary>
        Private mWhere As String = "1=1"
        ''' <summary>
        ''' Parameters for the placeholders in mWhere; they live as long as the instance, and Sel
        ''' copies them for each query.
        ''' </summary>
        Private ReadOnly mPs As New List(Of SqlParameter)

        ''' <summary>
        ''' Leaves mWhere at 1=1, so the lists cover every class.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(dsID_lops As String)
            AddLops(dsID_lops)
        End Sub

        ' Ra_truong: 0 studying, 1 graduated; Dang_hoc = 1: only classes that have studying students; -1 = any. Lop_chuyen_nganh 0:
        ' ordinary classes only; 1: specialisation classes too (the forecast screens narrow to them in their own SQL, and the
        ' choose-subjects dialog must list the caller's ordinary class); -1 = any.
        Public Sub New(Ra_truong As Integer, Dang_hoc As Integer, Lop_chuyen_nganh As Integer)
            AddFlags(Ra_truong, Dang_hoc, Lop_chuyen_nganh)
        End Sub

        ''' <summary>
        ''' The class list comes first, then the flags; both narrow the same mWhere, so a class must
        ''' pass all of them.
        ''' </summary>
        Public Sub New(dsID_lops As String, Ra_truong As Integer, Dang_hoc As Integer, Lop_chuyen_nganh As Integer)
            AddLops(dsID_lops)
            AddFlags(Ra_truong, Dang_hoc, Lop_chuyen_nganh)
        End Sub

        ' Classes studying in a school year: the year's first year lies in their Nien_khoa ("2021-2025").
        Public Sub New(Nam_hoc As String, dsID_lops As String)
            AddLops(dsID_lops)
            ' Only the first four characters count: "2023-2024" gives 2023, so a class of intake
            ' 2021 with Nien_khoa "2021-2025" is kept (2025 > 2023), one with "2019-2023" is not,
            ' and one with no Nien_khoa is kept once its intake has begun. A year that does not
            ' start with digits adds no condition.
            If IsNumeric(Left(If(Nam_hoc, ""), 4)) Then
                mWhere &= " AND l.Khoa_hoc <= @Nam AND (ISNULL(l.Nien_khoa,'') = '' OR CAST(RIGHT(l.Nien_khoa,4) AS INT) > @Nam)"
                mPs.Add(P("@Nam", CInt(Left(Nam_hoc, 4))))
            End If
        End Sub

        ''' <summary>
        ''' Empty, Nothing or "0" add nothing and keep all classes. Text beginning with SELECT is
        ''' placed as a subquery; anything else goes to InList as a comma list together with mPs, so
        ''' what InList adds there reaches every later query of this instance.
        ''' </summary>
        Private Sub AddLops(ds As String)
            ds = If(ds, "").Trim
            If ds = "" OrElse ds = "0" Then Return
            If ds.StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) Then
                mWhere &= " AND l.ID_lop IN (" & ds & ")"
            Else
                mWhere &= " AND l.ID_lop IN (" & InList("lop", ds, mPs) & ")"
            End If
        End Sub

        ''' <summary>
        ''' Ra_truong -1 adds no condition, and a missing value counts as 0. Dang_hoc 1 keeps a
        ''' class only when STU_DanhSach has a row for it with Trang_thai 0; other values add
        ''' nothing. Only Lop_chuyen_nganh 0 adds a condition, so 1 and -1 both leave specialisation
        ''' classes in.
        ''' </summary>
        Private Sub AddFlags(Ra_truong As Integer, Dang_hoc As Integer, Lop_chuyen_nganh As Integer)
            If Ra_truong >= 0 Then mWhere &= " AND ISNULL(l.Ra_truong,0) = " & Ra_truong
            If Dang_hoc = 1 Then mWhere &= " AND EXISTS (SELECT 1 FROM STU_DanhSach ds WHERE ds.ID_lop = l.ID_lop AND ds.Trang_thai = 0)"
            If Lop_chuyen_nganh = 0 Then mWhere &= " AND ISNULL(l.Lop_chuyen_nganh,0) = 0"
        End Sub

        ''' <summary>
        ''' Every list comes through here. extra is appended straight after mWhere, so it must start
        ''' with " AND ". The lookups are LEFT JOINs, so a class without a level, faculty,
        ''' specialisation or campus still appears, with null names. mPs is copied into new
        ''' parameter objects on each call, so the same SqlParameter instances are not handed to
        ''' more than one query.
        ''' </summary>
        Private Function Sel(cols As String, Optional extra As String = "", Optional order As String = "", Optional more As SqlParameter() = Nothing) As DataTable
            Dim ps As New List(Of SqlParameter)(mPs.Select(Function(x) New SqlParameter(x.ParameterName, x.Value)))
            If more IsNot Nothing Then ps.AddRange(more)
            Dim sql As String = "SELECT " & cols & " FROM STU_Lop l LEFT JOIN dmHe h ON h.ID_he = l.ID_he LEFT JOIN dmKhoa k ON k.ID_khoa = l.ID_khoa " &
                "LEFT JOIN dmChuyenNganh cn ON cn.ID_chuyen_nganh = l.ID_chuyen_nganh LEFT JOIN dmNganh ng ON ng.ID_nganh = cn.ID_nganh LEFT JOIN dmCoSoDaoTao cs ON cs.ID_co_so = l.ID_co_so_dt WHERE " & mWhere & extra
            Return Q(sql & If(order = "", "", " ORDER BY " & order), ps.ToArray)
        End Function

        Private Const LopCols As String = "l.ID_lop, l.Ten_lop, l.ID_he, h.Ten_he, l.ID_khoa, k.Ten_khoa, l.Khoa_hoc, l.Nien_khoa, l.ID_chuyen_nganh, cn.Chuyen_nganh, cn.ID_nganh, ng.Ten_nganh, " &
            "l.ID_dt, l.ID_co_so_dt AS ID_co_so, cs.Ten_co_so, l.So_sv, l.Ra_truong, l.ID_phong, l.Ca_hoc"

        ''' <summary>
        ''' Lop1 and Danh_sach_lop give the same rows in the same order.
        ''' </summary>
        Public Function Lop1() As DataTable
            Return Sel(LopCols, , "l.Ten_lop")
        End Function

        Public Function Danh_sach_lop() As DataTable
            Return Sel(LopCols, , "l.Ten_lop")
        End Function

        ''' <summary>
        ''' On top of the instance filter, keeps only classes not marked graduated and, when
        ''' dsID_lops is a list other than "0", only those IDs. Its parameters go to a local list,
        ''' so mPs stays unchanged.
        ''' </summary>
        Public Function Danh_sach_lop_dang_hoc(Optional dsID_lops As String = "0") As DataTable
            Dim ps As New List(Of SqlParameter)
            Dim extra As String = " AND ISNULL(l.Ra_truong,0) = 0"
            If dsID_lops IsNot Nothing AndAlso dsID_lops.Trim <> "" AndAlso dsID_lops.Trim <> "0" Then extra &= " AND l.ID_lop IN (" & InList("x", dsID_lops, ps) & ")"
            Return Sel(LopCols, extra, "h.Ten_he, l.ID_he, l.Khoa_hoc, l.ID_chuyen_nganh, l.Ten_lop", ps.ToArray)
        End Function

        Public Function Danh_sach_lop_he_khoa_hoc(ID_he As Integer, Khoa_hoc As Integer) As DataTable
            Return Sel(LopCols, " AND l.ID_he = @h AND l.Khoa_hoc = @kh", "l.Ten_lop", {P("@h", ID_he), P("@kh", Khoa_hoc)})
        End Function

        Public Function Load_Lop(ID_he As Integer, Khoa_hoc As Integer) As DataTable
            Return Danh_sach_lop_he_khoa_hoc(ID_he, Khoa_hoc)
        End Function

        ''' <summary>
        ''' These lists are DISTINCT over the chosen columns, so they give one row per combination:
        ''' Khoa() repeats a faculty for each level it has classes in, and the intake lists repeat
        ''' an intake for each level and faculty unless those are filtered.
        ''' </summary>
        Public Function He_dao_tao() As DataTable
            Return Sel("DISTINCT l.ID_he, h.Ten_he", " AND l.ID_he IS NOT NULL", "h.Ten_he")
        End Function

        Public Function Khoa() As DataTable
            Return Sel("DISTINCT l.ID_khoa, k.Ten_khoa, l.ID_he", , "k.Ten_khoa")
        End Function

        Public Function Khoa(ID_he As Integer) As DataTable
            Return Sel("DISTINCT l.ID_khoa, k.Ten_khoa", " AND l.ID_he = @h", "k.Ten_khoa", {P("@h", ID_he)})
        End Function

        ''' <summary>
        ''' Khoa_hoc and Khoa_hoc1 return the same rows; the intake appears twice, the second time
        ''' under the alias Khoa_hoc1.
        ''' </summary>
        Public Function Khoa_hoc() As DataTable
            Return Sel("DISTINCT l.Khoa_hoc, l.Khoa_hoc AS Khoa_hoc1, l.ID_he, l.ID_khoa", , "l.Khoa_hoc")
        End Function

        Public Function Khoa_hoc1() As DataTable
            Return Sel("DISTINCT l.Khoa_hoc, l.Khoa_hoc AS Khoa_hoc1, l.ID_he, l.ID_khoa", , "l.Khoa_hoc")
        End Function

        Public Function Khoa_hoc_By_He() As DataTable
            Return Sel("DISTINCT l.Khoa_hoc, l.Khoa_hoc AS Khoa_hoc1, l.ID_he", , "l.Khoa_hoc")
        End Function

        Public Function Khoa_hoc_TheoHe(ID_he As Integer) As DataTable
            Return Sel("DISTINCT l.Khoa_hoc, l.Khoa_hoc AS Khoa_hoc1", " AND l.ID_he = @h", "l.Khoa_hoc", {P("@h", ID_he)})
        End Function

        Public Function Khoa_hoc_He_TuDen_Khoa(ID_he As Integer, Tu_khoa As Integer, Den_khoa As Integer) As DataTable
            Return Sel("DISTINCT l.Khoa_hoc, l.Khoa_hoc AS Khoa_hoc1, l.ID_he", " AND l.ID_he = @h AND l.Khoa_hoc BETWEEN @a AND @b", "l.Khoa_hoc", {P("@h", ID_he), P("@a", Tu_khoa), P("@b", Den_khoa)})
        End Function

        Public Function DanhMucKhoaHoc() As DataTable
            Return Sel("DISTINCT l.Khoa_hoc, l.Khoa_hoc AS Ten_khoa_hoc", , "l.Khoa_hoc")
        End Function

        Public Function Nganh_dao_tao() As DataTable
            Return Sel("DISTINCT cn.ID_nganh, ng.Ten_nganh, l.ID_he, l.ID_khoa, l.Khoa_hoc", " AND cn.ID_nganh IS NOT NULL", "ng.Ten_nganh")
        End Function

        Public Function Chuyen_nganh_dao_tao() As DataTable
            Return Sel("DISTINCT l.ID_chuyen_nganh, cn.Chuyen_nganh, l.ID_he, l.ID_khoa, l.Khoa_hoc, cn.ID_nganh", " AND l.ID_chuyen_nganh IS NOT NULL", "cn.Chuyen_nganh")
        End Function

        Public Function Chuyen_nganh_dao_tao_theo_khoa(ID_khoa As Integer, ID_he As Integer) As DataTable
            Return Sel("DISTINCT l.ID_chuyen_nganh, cn.Chuyen_nganh", " AND l.ID_khoa = @k AND l.ID_he = @h", "cn.Chuyen_nganh", {P("@k", ID_khoa), P("@h", ID_he)})
        End Function

        ' Classes with their home room (for the theory-room assignment screen); ID_khoa 0 = all faculties. Ca_hoc is the shift's
        ' eCA_HOC name (S, C, T), which the screen filters on. Only the columns the screen names, in its order: its grid's Delete
        ' clears rooms at column 9, Ten_phong; its campus filter reads ID_co_so.
        Public Function DanhSachLopPhongHoc(ID_khoa As Integer) As DataTable
            ' Ignores the instance filter and lists every class not marked graduated. A class with
            ' no room gets ID_phong 0 and a null Ten_phong, and a Ca_hoc other than 0, 1 or 2
            ' comes out null.
            Return Q("SELECT l.ID_lop, l.Khoa_hoc, l.ID_he, l.ID_khoa, ISNULL(l.ID_phong, 0) AS ID_phong, l.Ten_lop, l.So_sv, CASE l.Ca_hoc WHEN 0 THEN 'S' WHEN 1 THEN 'C' WHEN 2 THEN 'T' END AS Ca_hoc, p.So_phong AS Ten_phong, l.ID_co_so_dt AS ID_co_so FROM STU_Lop l " &
                     "LEFT JOIN dmPhongHoc p ON p.ID_phong = l.ID_phong " &
                     "WHERE ISNULL(l.Ra_truong,0) = 0 AND (@k = 0 OR l.ID_khoa = @k) ORDER BY l.Ten_lop", P("@k", ID_khoa))
        End Function

        Public Sub Update_Lop_PhongHoc(ID_lop As Integer, ID_phong As Object)
            ' Anything that is not a number above zero, such as Nothing, "" or 0, stores NULL and
            ' clears the room; 12 stores 12.
            X("UPDATE STU_Lop SET ID_phong = @p WHERE ID_lop = @l", P("@p", If(IsNumeric(ID_phong) AndAlso CInt(ID_phong) > 0, ID_phong, DBNull.Value)), P("@l", ID_lop))
        End Sub

        Public Sub Update_Lop_RaTruong(ID_lop As Integer)
            X("UPDATE STU_Lop SET Ra_truong = 1 WHERE ID_lop = @l", P("@l", ID_lop))
        End Sub

        Public Sub Update_Lop_VaoTruong(ID_lop As Integer)
            X("UPDATE STU_Lop SET Ra_truong = 0 WHERE ID_lop = @l", P("@l", ID_lop))
        End Sub

        Public Sub Delete_STU_LOP(ID_lop As Integer)
            X("DELETE FROM STU_Lop WHERE ID_lop = @l", P("@l", ID_lop))
        End Sub

        ' True when a class of that name exists.
        Public Function Check_Exits(Ten_lop As String) As Boolean
            ' Matches the whole name exactly; Nothing is compared as an empty name.
            Return N(S("SELECT COUNT(*) FROM STU_Lop WHERE Ten_lop = @t", P("@t", If(Ten_lop, "")))) > 0
        End Function

        ''' <summary>
        ''' Shared by Insert_Lop and Update_Lop, so both write the same eight fields; the campus
        ''' goes to column ID_co_so_dt.
        ''' </summary>
        Private Shared Function LopParams(o As ESSLop) As SqlParameter()
            Return {P("@Ten_lop", o.Ten_lop), P("@So_sv", o.So_sv), P("@Nien_khoa", o.Nien_khoa), P("@ID_chuyen_nganh", o.ID_chuyen_nganh), P("@Khoa_hoc", o.Khoa_hoc),
                    P("@ID_khoa", o.ID_khoa), P("@ID_he", o.ID_he), P("@ID_co_so", o.ID_co_so)}
        End Function

        ' Adds a class and gives back its ID_lop.
        Public Function Insert_Lop(o As ESSLop) As Integer
            ' A new class always starts with Ra_truong 0. SCOPE_IDENTITY gives the id created by
            ' this INSERT in the same batch, and N turns it into the returned Integer.
            Return N(S("INSERT INTO STU_Lop (Ten_lop, So_sv, Nien_khoa, ID_chuyen_nganh, Khoa_hoc, ID_khoa, ID_he, ID_co_so_dt, Ra_truong) " &
                       "VALUES (@Ten_lop, @So_sv, @Nien_khoa, @ID_chuyen_nganh, @Khoa_hoc, @ID_khoa, @ID_he, @ID_co_so, 0); SELECT SCOPE_IDENTITY()", LopParams(o)))
        End Function

        Public Sub Update_Lop(o As ESSLop, ID_lop As Integer)
            ' Rewrites the same fields as Insert_Lop; Ra_truong and ID_phong keep their values.
            Dim ps As New List(Of SqlParameter)(LopParams(o)) From {P("@ID_lop", ID_lop)}
            X("UPDATE STU_Lop SET Ten_lop = @Ten_lop, So_sv = @So_sv, Nien_khoa = @Nien_khoa, ID_chuyen_nganh = @ID_chuyen_nganh, Khoa_hoc = @Khoa_hoc, " &
              "ID_khoa = @ID_khoa, ID_he = @ID_he, ID_co_so_dt = @ID_co_so WHERE ID_lop = @ID_lop", ps.ToArray)
        End Sub
    End Class
End Namespace
