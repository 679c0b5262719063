' Reads and writes lecturers, the subjects they teach and their department links, plus lookups of
' faculties, dmHe, student IDs, students of classes and module parameters, all as parameterised
' SQL. GiangVien_BLL shares one column list and join so its lecturer lists have the same shape,
' and its OnlyActive flag adds the same active filter to each. Insert_GiangVien writes the new
' ID_cb back into the object and also keeps it on the instance, so GetMaxID_GiangVien returns it
' only after an insert through that same instance. GiangVien_Bussines instead holds a default
' faculty and department that stand in for zero arguments.
Imports System.Data.SqlClient
Imports ESS.Objects

Namespace ESS.Bussines
    ' Lecturers (PLAN_GiaoVien), the subjects they teach (PLAN_GiaoVienMonDay) and their department (PLAN_GiaoVien.ID_bm).
    Public Class GiangVien_BLL
        ''' <summary>
        ''' Set only by the second constructor; the default False lists lecturers whatever their
        ''' Active value.
        ''' </summary>
        Private mOnlyActive As Boolean
        ''' <summary>
        ''' Empty until Insert_GiangVien runs on this instance; after that it holds the last ID_cb
        ''' inserted here.
        ''' </summary>
        Private mLastID_cb As String = ""

        Public Sub New()
        End Sub

        Public Sub New(OnlyActive As Boolean)
            mOnlyActive = OnlyActive
        End Sub

        ''' <summary>
        ''' Shared by the three list methods. The LEFT JOINs keep lecturers with no department or
        ''' faculty, whose Bo_mon and Ten_khoa then come back NULL.
        ''' </summary>
        Private Const Cols As String = "gv.ID_cb, gv.Ma_cb, gv.Ho_ten, gv.ID_bm, bm.Bo_mon, gv.id_khoa AS ID_khoa, k.Ten_khoa, gv.Active, gv.Dien_thoai, gv.Ngay_sinh "
        Private Const Src As String = "FROM PLAN_GiaoVien gv LEFT JOIN dmBoMon bm ON bm.ID_bm = gv.ID_bm LEFT JOIN dmKhoa k ON k.ID_khoa = gv.id_khoa "

        Private Function ActiveWhere() As String
            ' ISNULL(...,0) makes a NULL Active count as inactive, so such lecturers drop out when
            ' OnlyActive is set.
            Return If(mOnlyActive, " AND ISNULL(gv.Active,0) = 1", "")
        End Function

        ' Lecturers to pick from when assigning; ID_phong/Ten_phong = their department (as the picker names them).
        Public Function DanhSachPhanGiaoVien() As DataTable
            Return Q("SELECT " & Cols & ", gv.ID_bm AS ID_phong, bm.Bo_mon AS Ten_phong " & Src & "WHERE 1=1" & ActiveWhere() & " ORDER BY gv.Ho_ten")
        End Function

        ' ID_khoa 0 = every faculty.
        Public Function DanhSachGiangVien(ID_khoa As Integer) As DataTable
            Return Q("SELECT " & Cols & Src & "WHERE (@k = 0 OR gv.id_khoa = @k)" & ActiveWhere() & " ORDER BY gv.Ho_ten", P("@k", ID_khoa))
        End Function

        Public Function DanhSachGiangVienNgoaiBoMon(ID_bm As Integer) As DataTable
            ' Chon starts unticked for the picker's checkbox. ISNULL(gv.ID_bm,0) treats lecturers
            ' with no department as department 0: ID_bm 4 returns lecturers in other departments
            ' plus those with none, while ID_bm 0 returns only lecturers that have a department.
            Return Q("SELECT CONVERT(BIT,0) AS Chon, " & Cols & Src & "WHERE ISNULL(gv.ID_bm,0) <> @bm" & ActiveWhere() & " ORDER BY gv.Ho_ten", P("@bm", ID_bm))
        End Function

        Public Function Execute(sql As String) As Integer
            Return ESSConnect.Connect.Execute(sql)
        End Function

        Private Shared Function Params(o As GiangVien) As SqlParameter()
            ' Shared by the insert and the update, so each parameter name must exist in both
            ' statements. An unset birth date (Date.MinValue) is stored as NULL rather than as
            ' that date.
            Return {P("@ID_cb", o.ID_cb), P("@Ma_cb", o.Ma_cb), P("@Ho_ten", o.Ho_ten), P("@Dien_thoai", o.Dien_thoai), P("@Ngay_sinh", If(o.Ngay_sinh = Date.MinValue, DBNull.Value, CType(o.Ngay_sinh, Object))),
                    P("@Active", o.Active), P("@ID_bm", o.ID_bo_mon), P("@ID_chuc_vu", o.ID_chuc_vu), P("@ID_chuc_danh", o.ID_chuc_danh), P("@ID_hoc_vi", o.ID_hoc_vi),
                    P("@ID_hoc_ham", o.ID_hoc_ham), P("@ID_khoa", o.ID_khoa), P("@id_gioi_tinh", o.ID_gioi_tinh), P("@Email", o.Email), P("@Thinh_giang", o.Thinh_giang)}
        End Function

        ' Adds a lecturer; a new ID_cb (GUID text) is made when none is given.
        Public Sub Insert_GiangVien(o As GiangVien)
            ' Filled before the insert and written back into o, so the caller and
            ' Insert_GiangVienSSO see the ID that was used.
            If String.IsNullOrEmpty(o.ID_cb) Then o.ID_cb = Guid.NewGuid.ToString.ToUpper
            X("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Dien_thoai, Ngay_sinh, Active, ID_bm, ID_chuc_vu, ID_chuc_danh, ID_hoc_vi, ID_hoc_ham, id_khoa, id_gioi_tinh, Email, Thinh_giang) " &
              "VALUES (@ID_cb, @Ma_cb, @Ho_ten, @Dien_thoai, @Ngay_sinh, @Active, @ID_bm, @ID_chuc_vu, @ID_chuc_danh, @ID_hoc_vi, @ID_hoc_ham, @ID_khoa, @id_gioi_tinh, @Email, @Thinh_giang)", Params(o))
            mLastID_cb = o.ID_cb
        End Sub

        ' The same, for a lecturer that signs in through SSO: its ID_cb is also its user id (SYS_NguoiDung).
        Public Sub Insert_GiangVienSSO(o As GiangVien)
            ' Runs first so that o.ID_cb is filled (a new GUID when it was empty) before the user
            ' row below reuses it.
            Insert_GiangVien(o)
            ' IF NOT EXISTS leaves an existing user row as it is. A new row takes Ma_cb as
            ' UserName and Ho_ten as FullName, and starts active.
            X("IF NOT EXISTS (SELECT 1 FROM SYS_NguoiDung WHERE UserID = @u) INSERT INTO SYS_NguoiDung (UserID, UserName, FullName, ID_khoa, Active) VALUES (@u, @n, @f, @k, 1)",
              P("@u", o.ID_cb), P("@n", o.Ma_cb), P("@f", o.Ho_ten), P("@k", o.ID_khoa))
        End Sub

        ' ID_cb of the lecturer added last by this object (else the greatest ID_cb).
        Public Function GetMaxID_GiangVien() As String
            If mLastID_cb <> "" Then Return mLastID_cb
            ' Fallback when nothing was inserted through this instance. MAX picks the greatest
            ' ID_cb by the column's sort order, not the latest row inserted.
            Return Str(S("SELECT MAX(ID_cb) FROM PLAN_GiaoVien"))
        End Function

        Public Sub Update_GiangVien(o As GiangVien)
            ' The row is found by @ID_cb, so ID_cb itself never changes here. Every other column
            ' in Params is overwritten, and an unset birth date becomes NULL.
            X("UPDATE PLAN_GiaoVien SET Ma_cb = @Ma_cb, Ho_ten = @Ho_ten, Dien_thoai = @Dien_thoai, Ngay_sinh = @Ngay_sinh, Active = @Active, ID_bm = @ID_bm, ID_chuc_vu = @ID_chuc_vu, " &
              "ID_chuc_danh = @ID_chuc_danh, ID_hoc_vi = @ID_hoc_vi, ID_hoc_ham = @ID_hoc_ham, id_khoa = @ID_khoa, id_gioi_tinh = @id_gioi_tinh, Email = @Email, Thinh_giang = @Thinh_giang WHERE ID_cb = @ID_cb", Params(o))
        End Sub

        Public Sub Delete_GiangVien(ID_cb As String)
            ' Link rows (subjects taught, department membership) are removed before the lecturer
            ' row, so none is left naming an ID_cb that no longer exists.
            X("DELETE FROM PLAN_GiaoVienMonDay WHERE ID_cb = @c", P("@c", ID_cb))
            X("DELETE FROM dmBoMonGiangVien WHERE ID_cb = @c", P("@c", ID_cb))
            X("DELETE FROM PLAN_GiaoVien WHERE ID_cb = @c", P("@c", ID_cb))
        End Sub
    End Class

    Public Class GiangVienMonDay_BLL
        Public Function CheckExist_GiangVienMonDay(ID_cb As String, ID_mon As Integer, ID_bm As Integer) As Boolean
            ' Rows flagged isDelete = 1 don't count, and a NULL flag counts as not deleted.
            Return N(S("SELECT COUNT(*) FROM PLAN_GiaoVienMonDay WHERE ID_cb = @c AND ID_mon = @m AND ID_bm = @b AND ISNULL(isDelete,0) = 0", P("@c", ID_cb), P("@m", ID_mon), P("@b", ID_bm))) > 0
        End Function

        Public Sub Insert_GiangVienMonDay(o As GiangVienMonDay)
            X("INSERT INTO PLAN_GiaoVienMonDay (ID_cb, ID_mon, ID_bm, isDelete) VALUES (@c, @m, @b, 0)", P("@c", o.ID_cb), P("@m", o.ID_mon), P("@b", o.ID_bm))
        End Sub

        Public Sub Delete_GiangVienMonDay(ID_cb As String, ID_mon As Integer, ID_bm As Integer)
            ' Removes matching rows outright whatever their isDelete flag, unlike the check above,
            ' which ignores flagged rows.
            X("DELETE FROM PLAN_GiaoVienMonDay WHERE ID_cb = @c AND ID_mon = @m AND ID_bm = @b", P("@c", ID_cb), P("@m", ID_mon), P("@b", ID_bm))
        End Sub
    End Class

    Public Class BoMonGiangVIen_BLL
        ' Puts the lecturer in the department (the link dmBoMonGiangVien that the lecturer list joins).
        Public Sub Insert_BoMonGiangVien(o As BoMonGiangVien)
            X("INSERT INTO dmBoMonGiangVien (ID_bm, ID_cb) VALUES (@b, @c)", P("@b", o.ID_bm), P("@c", o.ID_cb))
        End Sub
    End Class

    Public Class GiangVien_Bussines
        ''' <summary>
        ''' Defaults used when a list call passes 0. A default that is also 0 leaves that filter
        ''' off.
        ''' </summary>
        Private ReadOnly mID_khoa As Integer, mID_bm As Integer

        Public Sub New(ID_khoa As Integer, ID_bm As Integer)
            mID_khoa = ID_khoa : mID_bm = ID_bm
        End Sub

        ' Active lecturers of a faculty / department (0 = any).
        Public Function HienThi_ESSGiangVien_list(ID_khoa As Integer, ID_bm As Integer) As DataTable
            ' Example: an instance built with (5, 0) and called with (0, 12) filters faculty 5 and
            ' department 12. ISNULL(gv.Active,1) counts a NULL Active as active, the opposite of
            ' GiangVien_BLL's filter.
            Return Q("SELECT gv.ID_cb, gv.Ma_cb, gv.Ho_ten, gv.ID_bm, bm.Bo_mon, gv.id_khoa AS ID_khoa, k.Ten_khoa FROM PLAN_GiaoVien gv LEFT JOIN dmBoMon bm ON bm.ID_bm = gv.ID_bm " &
                     "LEFT JOIN dmKhoa k ON k.ID_khoa = gv.id_khoa WHERE ISNULL(gv.Active,1) = 1 AND (@k = 0 OR gv.id_khoa = @k) AND (@b = 0 OR gv.ID_bm = @b) ORDER BY gv.Ho_ten",
                     P("@k", If(ID_khoa = 0, mID_khoa, ID_khoa)), P("@b", If(ID_bm = 0, mID_bm, ID_bm)))
        End Function
    End Class

    ' PLANMAN's parameters (dmThamSoHeThong, ID_ph = 13, key ID_tham_so).
    Public Class ThamSoHeThong_Bussines
        Public Function Doc_tham_so(ID_tham_so As String) As String
            Return Str(S("SELECT Gia_tri FROM dmThamSoHeThong WHERE ID_tham_so = @t AND ID_ph = 13", P("@t", ID_tham_so)))
        End Function

        ' The parameter is set and switched on: a value other than empty, 0 or False.
        Public Function Doc_tham_so_Active(ID_tham_so As String) As Boolean
            Dim v As String = Doc_tham_so(ID_tham_so).Trim
            ' Example: " false " trims to "false" and gives False, while "1" or "Yes" give True.
            Return v <> "" AndAlso v <> "0" AndAlso Not v.Equals("False", StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Public Class Khoa_BLL
        Public Function DanhMucKhoa() As DataTable
            Return Q("SELECT ID_khoa, Ten_khoa, Ma_khoa FROM dmKhoa ORDER BY Ten_khoa")
        End Function
    End Class

    Public Class He_BLL
        Public Function DanhMucHe() As DataTable
            Return Q("SELECT ID_he, Ten_he, Ma_he FROM dmHe ORDER BY Ten_he")
        End Function
    End Class

    Public Class HoSo_BLL
        ' ID_sv of a student code, or "".
        Public Function GetID_SV(Ma_sv As String) As String
            ' Nothing becomes an empty code and surrounding spaces are trimmed, so " SV01 " finds
            ' the same student as "SV01".
            Return Str(S("SELECT ID_sv FROM STU_HoSoSinhVien WHERE Ma_sv = @m", P("@m", If(Ma_sv, "").Trim)))
        End Function
    End Class

    ' Students (studying, Trang_thai = 0) of a list of classes.
    Public Class DanhSachSinhVien_BLL
        Private ReadOnly mID_lops As String

        Public Sub New(ID_lops As Object)
            ' Nothing becomes an empty list. Any other object is kept as its ToString text for the
            ' IN list built in Danh_sach_sinh_vien.
            mID_lops = If(ID_lops, "").ToString
        End Sub

        Public Function Danh_sach_sinh_vien() As DataTable
            Dim ps As New List(Of SqlParameter)
            ' The class IDs enter through parameters gathered in ps, which is sent with the query.
            ' ID_dt is the student's own curriculum, else the class's, else 0. Ten_he_khac and
            ' Ten_nganh_khac come back as '' when the student has none.
            Return Q("SELECT ds.ID_sv, hs.Ma_sv, hs.Ho_ten, hs.Ngay_sinh, hs.ID_gioi_tinh, ds.ID_lop, l.Ten_lop, l.ID_he, l.ID_khoa, l.Khoa_hoc, l.ID_chuyen_nganh, ds.ID_dt_sv, ds.Trang_thai, " &
                     "ISNULL(ds.ID_dt_sv, ISNULL(l.ID_dt, 0)) AS ID_dt, CAST(0 AS BIT) AS Chon, ISNULL(hk.Ten_he, '') AS Ten_he_khac, ISNULL(nk.Ten_nganh, '') AS Ten_nganh_khac " &
                     "FROM STU_DanhSach ds JOIN STU_HoSoSinhVien hs ON hs.ID_sv = ds.ID_sv JOIN STU_Lop l ON l.ID_lop = ds.ID_lop " &
                     "LEFT JOIN dmHe hk ON hk.ID_he = hs.ID_he_khac LEFT JOIN dmNganh nk ON nk.ID_nganh = hs.ID_nganh_khac " &
                     "WHERE ds.Trang_thai = 0 AND ds.ID_lop IN (" & InList("lop", mID_lops, ps) & ") ORDER BY l.Ten_lop, hs.Ma_sv", ps.ToArray)
        End Function
    End Class
End Namespace
