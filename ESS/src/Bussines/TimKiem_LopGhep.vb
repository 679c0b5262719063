' Builds timetable SQL by splicing WHERE text from the screens into fixed statements.
' TimKiemThongKeTKB_BLL lists busy or free classes, lecturers and rooms and totals lecturers'
' periods. LopGhep_BLL stores merged classes, their member subject plans, and the link from each
' plan to its merged class. The busy searches and the free-class search share the Src join text,
' so caller conditions must use its aliases. Luu_LopGhep works in a fixed order: the header first
' to obtain its id, then the detail rows and plan links.
Imports ESS.Objects

Namespace ESS.Bussines
    ' Searches over the yearly-plan timetable (PLAN_Sukiens sk, its week t, class l, subject m, lecturer gv, room p).
    ' The screens hand in the WHERE text built from their own filters (aliases as above).
    Partial Public Class TimKiemThongKeTKB_BLL
        Inherits KeHoachTuan_BLL

        ''' <summary>
        ''' Week, subject plan, class and subject are inner joins, while lecturer and room are left
        ''' joins. A session without either still appears, with NULL in those columns. The trailing
        ''' space lets text be appended directly.
        ''' </summary>
        Private Const Src As String = "FROM PLAN_Sukiens sk JOIN PLAN_KeHoachTuan t ON t.ID_kh_tuan = sk.ID_kh_tuan JOIN PLAN_KeHoachMon km ON km.ID_kh_mon = sk.ID_kh_mon " &
            "JOIN STU_Lop l ON l.ID_lop = km.ID_lop JOIN dmMonHoc m ON m.ID_mon = km.ID_mon LEFT JOIN PLAN_GiaoVien gv ON gv.ID_cb = sk.ID_cb LEFT JOIN dmPhongHoc p ON p.ID_phong = sk.ID_phong "

        Private Shared Function Busy(where As String) As DataTable
            ' where goes in after WHERE unchanged, so it must be a complete condition. The
            ' building join comes after Src because it depends on p.
            Return ESSConnect.Connect.SelectTable("SELECT sk.ID, t.Tuan_thu, sk.Thu, sk.Tiet, sk.So_tiet, sk.Ca_hoc, l.ID_lop, l.Ten_lop, m.Ky_hieu, m.Ten_mon, gv.ID_cb, gv.Ma_cb, gv.Ho_ten, p.ID_phong, p.So_phong, p.ID_tang, nha.Ten_nha " &
                                                  Src & "LEFT JOIN dmToaNha nha ON nha.ID_nha = p.ID_nha WHERE " & where & " ORDER BY t.Tuan_thu, sk.Thu, sk.Tiet")
        End Function

        Public Function TimKiemLopDangHoc(where As String) As DataTable
            ' The class, lecturer and room searches run this same query; only the caller's
            ' condition selects what is searched.
            Return Busy(where)
        End Function

        Public Function TimKiemGiaoVienDangDay(where As String) As DataTable
            Return Busy(where)
        End Function

        Public Function TimKiemPhongDangHoc(where As String) As DataTable
            Return Busy(where)
        End Function

        ' Classes matching dk_lop that have no session matching dk_tkb.
        Public Function TimKiemLopRoi(dk_tkb As String, dk_lop As String) As DataTable
            ' Inside NOT EXISTS the class alias is renamed to l2, so l in dk_tkb and in "km.ID_lop
            ' = l.ID_lop" refers to the outer class. The rename depends on Src containing that
            ' exact join text. Ra_truong NULL counts as 0.
            Return ESSConnect.Connect.SelectTable("SELECT l.ID_lop, l.Ten_lop, l.Khoa_hoc, l.So_sv, he.Ten_he, kh.Ten_khoa FROM STU_Lop l LEFT JOIN dmHe he ON he.ID_he = l.ID_he LEFT JOIN dmKhoa kh ON kh.ID_khoa = l.ID_khoa WHERE ISNULL(l.Ra_truong,0) = 0 AND " & dk_lop &
                " AND NOT EXISTS (SELECT 1 " & Src.Replace("JOIN STU_Lop l ON l.ID_lop = km.ID_lop", "JOIN STU_Lop l2 ON l2.ID_lop = km.ID_lop") & "WHERE km.ID_lop = l.ID_lop AND " & dk_tkb & ") ORDER BY l.Ten_lop")
        End Function

        Public Function TimKiemGiaoVienRoi(dk_tkb As String, dk_gv As String) As DataTable
            ' The subquery has only sk and t, so dk_tkb may use only those aliases here; m is
            ' dmBoMon in this query. Active NULL counts as 1.
            Return ESSConnect.Connect.SelectTable("SELECT gv.ID_cb, gv.Ma_cb, gv.Ho_ten, m.Bo_mon FROM PLAN_GiaoVien gv LEFT JOIN dmBoMon m ON m.ID_bm = gv.ID_bm WHERE ISNULL(gv.Active,1) = 1 AND " & dk_gv &
                " AND NOT EXISTS (SELECT 1 FROM PLAN_Sukiens sk JOIN PLAN_KeHoachTuan t ON t.ID_kh_tuan = sk.ID_kh_tuan WHERE sk.ID_cb = gv.ID_cb AND " & dk_tkb & ") ORDER BY gv.Ho_ten")
        End Function

        Public Function TimKiemPhongRoi(dk_tkb As String, dk_pho As String) As DataTable
            ' Suc_chua is returned as So_sv. As with lecturers, dk_tkb may use only sk and t.
            Return ESSConnect.Connect.SelectTable("SELECT p.ID_phong, p.So_phong, p.Suc_chua AS So_sv, p.ID_tang, nha.Ten_nha, lp.Ten_loai_phong, p.Thiet_bi FROM dmPhongHoc p " &
                "LEFT JOIN dmToaNha nha ON nha.ID_nha = p.ID_nha LEFT JOIN dmLoaiPhong lp ON lp.ID_loai_phong = p.ID_loai_phong WHERE " & dk_pho &
                " AND NOT EXISTS (SELECT 1 FROM PLAN_Sukiens sk JOIN PLAN_KeHoachTuan t ON t.ID_kh_tuan = sk.ID_kh_tuan WHERE sk.ID_phong = p.ID_phong AND " & dk_tkb & ") ORDER BY p.So_phong")
        End Function
    End Class

    ' Merged classes (PLAN_LopGhep, PLAN_LopGhepChiTiet; PLAN_KeHoachMon.ID_lop_ghep).
    Public Class LopGhep_BLL
        Public Shared Function Insert_LopGhep(o As LopGhep) As Integer
            ' The INSERT and SCOPE_IDENTITY() run in one batch, so the value returned is the id of
            ' this new row.
            Return N(S("INSERT INTO PLAN_LopGhep (Ten_lop_ghep, ID_phong, ID_cb, So_sv, So_tiet_tuan, Tu_tuan, Den_tuan, Ca_hoc) VALUES (@t, @p, @c, @s, @st, @tu, @den, @ca); SELECT SCOPE_IDENTITY()",
                       P("@t", o.Ten_lop_ghep), P("@p", o.ID_phong), P("@c", o.ID_cb), P("@s", o.So_sv), P("@st", o.So_tiet_tuan), P("@tu", o.Tu_tuan), P("@den", o.Den_tuan), P("@ca", o.Ca_hoc)))
        End Function

        Public Shared Sub Insert_LopGhepChiTiet(o As LopGhepChiTiet)
            X("INSERT INTO PLAN_LopGhepChiTiet (ID_lop_ghep, ID_kh_mon) VALUES (@g, @k)", P("@g", o.ID_lop_ghep), P("@k", o.ID_kh_mon))
        End Sub

        Public Shared Sub Update_LopGhep_KeHoachMon(ID_kh_mon As Integer, ID_lop_ghep As Integer)
            ' An ID_lop_ghep of 0 or below writes NULL, detaching the plan from any merged class.
            X("UPDATE PLAN_KeHoachMon SET ID_lop_ghep = @g WHERE ID_kh_mon = @k", P("@g", If(ID_lop_ghep > 0, CType(ID_lop_ghep, Object), DBNull.Value)), P("@k", ID_kh_mon))
        End Sub

        ' Saves a merged class with its members: added when isNew, else the one of the same name is replaced.
        Public Function Luu_LopGhep(isNew As Boolean, o As LopGhep) As Integer
            Dim id As Integer = 0
            ' The name lookup runs only when isNew is False, and if it finds nothing a new header
            ' is inserted anyway.
            If Not isNew Then id = N(S("SELECT ID_lop_ghep FROM PLAN_LopGhep WHERE Ten_lop_ghep = @t", P("@t", o.Ten_lop_ghep)))
            If id = 0 Then
                id = Insert_LopGhep(o)
            Else
                X("UPDATE PLAN_LopGhep SET ID_phong = @p, ID_cb = @c, So_sv = @s, So_tiet_tuan = @st, Tu_tuan = @tu, Den_tuan = @den, Ca_hoc = @ca WHERE ID_lop_ghep = @id",
                  P("@p", o.ID_phong), P("@c", o.ID_cb), P("@s", o.So_sv), P("@st", o.So_tiet_tuan), P("@tu", o.Tu_tuan), P("@den", o.Den_tuan), P("@ca", o.Ca_hoc), P("@id", id))
                ' The plans are detached before the detail rows are deleted. A member missing from
                ' the new list therefore loses its link, and the list is then written again from
                ' scratch.
                X("UPDATE PLAN_KeHoachMon SET ID_lop_ghep = NULL WHERE ID_lop_ghep = @id", P("@id", id))
                X("DELETE FROM PLAN_LopGhepChiTiet WHERE ID_lop_ghep = @id", P("@id", id))
            End If
            For Each ct As LopGhepChiTiet In o.LopGhepChiTiet
                ' This sets ID_lop_ghep on the caller's own detail objects.
                ct.ID_lop_ghep = id
                Insert_LopGhepChiTiet(ct)
                Update_LopGhep_KeHoachMon(ct.ID_kh_mon, id)
            Next
            Return id
        End Function
    End Class
End Namespace

Namespace ESS.Bussines
    Partial Public Class TimKiemThongKeTKB_BLL
        ' Teaching periods per lecturer (Tongso_tiet, as the screen lists them) placed in the weekly timetable (b = the week; filters from the screen: Nam_hoc, ID_bm, l.*, Tuan_thu, b.Tu_ngay).
        Public Function ThongKeGioGiangTKB(where As String) As DataTable
            ' The Replace calls rewrite only the exact texts "Nam_hoc=" and "ID_bm=" (no space
            ' before "="), qualifying them with n. and gv.; "Nam_hoc =" passes unchanged. Only
            ' sessions with Thu >= 0 and with a lecturer are summed.
            Return ESSConnect.Connect.SelectTable("SELECT gv.ID_cb, gv.Ma_cb, gv.Ho_ten, gv.Ngay_sinh, SUM(sk.So_tiet) AS Tongso_tiet FROM PLAN_Sukiens sk " &
                "JOIN PLAN_KeHoachTuan b ON b.ID_kh_tuan = sk.ID_kh_tuan JOIN PLAN_KeHoachNam n ON n.ID_kh = b.ID_kh JOIN PLAN_KeHoachMon km ON km.ID_kh_mon = sk.ID_kh_mon " &
                "JOIN STU_Lop l ON l.ID_lop = km.ID_lop JOIN dmMonHoc m ON m.ID_mon = km.ID_mon JOIN PLAN_GiaoVien gv ON gv.ID_cb = sk.ID_cb " &
                "WHERE sk.Thu >= 0 AND " & where.Replace("Nam_hoc=", "n.Nam_hoc=").Replace("ID_bm=", "gv.ID_bm=") & " GROUP BY gv.ID_cb, gv.Ma_cb, gv.Ho_ten, gv.Ngay_sinh ORDER BY gv.Ho_ten")
        End Function

        ' The same from the subject plans (lecturer of PLAN_KeHoachMon, their theory + practice periods).
        Public Function ThongKeGioGiangKeHoach(where As String) As DataTable
            ' Here "Hoc_ky=" is also rewritten, and a NULL theory or practice count is treated as
            ' 0.
            Return ESSConnect.Connect.SelectTable("SELECT gv.ID_cb, gv.Ma_cb, gv.Ho_ten, gv.Ngay_sinh, SUM(ISNULL(km.Ly_thuyet,0) + ISNULL(km.Thuc_hanh,0)) AS Tongso_tiet FROM PLAN_KeHoachMon km " &
                "JOIN STU_Lop l ON l.ID_lop = km.ID_lop JOIN dmMonHoc m ON m.ID_mon = km.ID_mon JOIN PLAN_GiaoVien gv ON gv.ID_cb = km.ID_cb " &
                "WHERE " & where.Replace("Nam_hoc=", "km.Nam_hoc=").Replace("ID_bm=", "gv.ID_bm=").Replace("Hoc_ky=", "km.Hoc_ky=") & " GROUP BY gv.ID_cb, gv.Ma_cb, gv.Ho_ten, gv.Ngay_sinh ORDER BY gv.Ho_ten")
        End Function

        ' Per lecturer of a department (0 = all): total periods of the term's credit-class sessions (weeks x periods) and the converted total (x subject coefficient).
        Public Function ThongKe_TienGiang_Main(Hoc_ky As Integer, Nam_hoc As String, ID_bm As Integer) As DataTable
            ' An ID_bm of 0 includes all departments, and a Nothing Nam_hoc is sent as an empty
            ' string.
            Return Q("SELECT gv.ID_cb AS ID_CB, gv.Ho_ten, gv.id_khoa AS ID_khoa, SUM(x.So_tiet) AS Tong_tiet, SUM(x.So_tiet * x.He_so) AS TongTiet_Da_QuyDoi FROM (" & TienGiang & ") x " &
                     "JOIN PLAN_GiaoVien gv ON gv.ID_cb = x.ID_cb WHERE (@bm = 0 OR gv.ID_bm = @bm) GROUP BY gv.ID_cb, gv.Ho_ten, gv.id_khoa ORDER BY gv.Ho_ten",
                     P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, "")), P("@bm", ID_bm))
        End Function

        ' Per lecturer and class: subject, students, the subject's periods (Tong_tiet), the periods taught, the guidance periods (none recorded: 0),
        ' the coefficient and the converted total (periods taught x coefficient).
        Public Function ThongKe_TienGiang_Sub(Hoc_ky As Integer, Nam_hoc As String, ID_bm As Integer) As DataTable
            ' One row per lecturer and class. SoTiet_HD_SV is always the constant 0.
            Return Q("SELECT x.ID_cb AS ID_CB, x.Ten_lop, x.Ten_mon, x.So_sinhvien, x.Tong_tiet, SUM(x.So_tiet) AS So_tiet, 0 AS SoTiet_HD_SV, x.He_so, SUM(x.So_tiet * x.He_so) AS TongTiet_Da_QuyDoi FROM (" & TienGiang & ") x " &
                     "JOIN PLAN_GiaoVien gv ON gv.ID_cb = x.ID_cb WHERE (@bm = 0 OR gv.ID_bm = @bm) GROUP BY x.ID_cb, x.Ten_lop, x.Ten_mon, x.So_sinhvien, x.Tong_tiet, x.He_so ORDER BY x.ID_cb, x.Ten_lop",
                     P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, "")), P("@bm", ID_bm))
        End Function

        Private Const TienGiang As String = "SELECT s.ID_cb, l.Ten_lop_hp AS Ten_lop, dm.Ten_mon, ISNULL(m.He_so, 1) AS He_so, ISNULL(m.Ly_thuyet,0) + ISNULL(m.Thuc_hanh,0) + ISNULL(m.Bai_tap,0) + ISNULL(m.Bai_tap_lon,0) AS Tong_tiet, s.So_tiet * (s.Den_tuan - s.Tu_tuan + 1) AS So_tiet, " &
            "(SELECT COUNT(*) FROM STU_DanhSachLopTinChi d WHERE d.ID_lop_tc = l.ID_lop_tc AND ISNULL(d.Huy_dang_ky,0) = 0) AS So_sinhvien FROM PLAN_SukiensTinChi_TC s " &
            "JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = s.ID_lop_tc JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN PLAN_HocKyDangKy_TC k ON k.Ky_dang_ky = m.Ky_dang_ky " &
            "JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon WHERE k.Hoc_ky = @hk AND k.Nam_hoc = @nh AND s.ID_cb IS NOT NULL AND s.Thu >= 0"
    End Class
End Namespace
