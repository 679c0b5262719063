Imports System.Data.SqlClient
Imports ESS.Objects

Namespace ESS.Bussines
    ' Subject plans of a term (PLAN_KeHoachMon): the loaded list, the class curriculum to choose from, and their writes.
    Public Class KeHoachMon_BLL
        Private ReadOnly mList As New List(Of KeHoachMon)
        Private ReadOnly mHoc_ky As Integer
        Private ReadOnly mNam_hoc As String

        Public Sub New(Hoc_ky As Integer, Nam_hoc As String, dsID_lops As String)
            mHoc_ky = Hoc_ky : mNam_hoc = If(Nam_hoc, "")
            Dim ps As New List(Of SqlParameter) From {P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", mNam_hoc)}
            Dim sql As String = "SELECT * FROM PLAN_KeHoachMon WHERE Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc"
            Dim lops As String = If(dsID_lops, "").Trim
            If lops <> "" AndAlso lops <> "0" Then sql &= " AND ID_lop IN (" & InList("lop", lops, ps) & ")"
            For Each r As DataRow In Q(sql & " ORDER BY ID_lop, STT_mon", ps.ToArray).Rows
                mList.Add(FromRow(r))
            Next
        End Sub

        Private Shared Function FromRow(r As DataRow) As KeHoachMon
            Dim g = Function(c As String) If(r.Table.Columns.Contains(c), r(c), Nothing)
            Return New KeHoachMon With {.ID_kh_mon = N(g("ID_kh_mon")), .ID_lop = N(g("ID_lop")), .ID_mon = N(g("ID_mon")), .Hoc_ky = N(g("Hoc_ky")), .Nam_hoc = Str(g("Nam_hoc")),
                .STT_mon = N(g("STT_mon")), .So_hoc_trinh = If(IsNumeric(g("So_hoc_trinh")), CDbl(g("So_hoc_trinh")), 0), .Ly_thuyet = N(g("Ly_thuyet")), .Thuc_hanh = N(g("Thuc_hanh")),
                .Bai_tap = N(g("Bai_tap")), .Bai_tap_lon = N(g("Bai_tap_lon")), .Thuc_tap = N(g("Thuc_tap")), .So_top = N(g("So_top")), .So_lop_LT = N(g("So_lop_lt")),
                .ID_cb = Str(g("ID_cb")), .ID_phong_hoc = N(g("ID_phong_hoc")), .ID_lop_ghep = N(g("ID_lop_ghep"))}
        End Function

        Public Function Count() As Integer
            Return mList.Count
        End Function

        Public Function get_KeHoachMon(i As Integer) As KeHoachMon
            Return mList(i)
        End Function

        ' Index in the loaded list of the plan of subject ID_mon for class ID_lop, or -1.
        Public Function Tim_mon_hoc(ID_mon As Integer, ID_lop As Integer) As Integer
            Return mList.FindIndex(Function(k) k.ID_mon = ID_mon AndAlso k.ID_lop = ID_lop)
        End Function

        ' The curriculum subjects of the class (its ID_dt), with the term they belong to.
        Public Function ChuongtrinhDaotaoLop(ID_lop As Integer) As DataTable
            Return Q("SELECT ct.ID_mon, m.Ky_hieu, m.Ten_mon, ct.Ky_thu, ct.So_hoc_trinh, ct.Ly_thuyet, ct.Thuc_hanh, ct.Bai_tap, ct.Bai_tap_lon, ct.Thuc_tap, ct.Tu_chon, ct.Tu_hoc, " &
                     "ct.Thao_luan, ct.Thi_nghiem, ct.Tich_hop, ct.Kiem_tra, ct.STT_mon, m.ID_bm FROM STU_Lop l JOIN PLAN_ChuongTrinhDaoTaoChiTiet ct ON ct.ID_dt = l.ID_dt " &
                     "JOIN dmMonHoc m ON m.ID_mon = ct.ID_mon WHERE l.ID_lop = @l ORDER BY ct.Ky_thu, ct.STT_mon, m.Ten_mon", P("@l", ID_lop))
        End Function

        ' The subjects already planned for the class in this term.
        Public Function KeHoachMonTrongKyDaChon(ID_lop As Integer) As DataTable
            Return Q("SELECT km.ID_kh_mon, km.ID_lop, km.ID_mon, m.Ky_hieu, m.Ten_mon, km.STT_mon, km.So_hoc_trinh, km.Ly_thuyet, km.Thuc_hanh, km.Bai_tap, km.Bai_tap_lon, " &
                     "km.Thuc_tap, km.So_top, km.So_lop_lt AS So_lop_LT FROM PLAN_KeHoachMon km JOIN dmMonHoc m ON m.ID_mon = km.ID_mon " &
                     "WHERE km.ID_lop = @l AND km.Hoc_ky = @Hoc_ky AND km.Nam_hoc = @Nam_hoc ORDER BY km.STT_mon, m.Ten_mon", P("@l", ID_lop), P("@Hoc_ky", mHoc_ky), P("@Nam_hoc", mNam_hoc))
        End Function

        Private Shared Function Params(o As KeHoachMon) As List(Of SqlParameter)
            Return New List(Of SqlParameter) From {P("@ID_lop", o.ID_lop), P("@ID_mon", o.ID_mon), P("@Hoc_ky", o.Hoc_ky), P("@Nam_hoc", o.Nam_hoc), P("@STT_mon", o.STT_mon),
                P("@So_hoc_trinh", o.So_hoc_trinh), P("@Ly_thuyet", o.Ly_thuyet), P("@Thuc_hanh", o.Thuc_hanh), P("@Bai_tap", o.Bai_tap), P("@Bai_tap_lon", o.Bai_tap_lon),
                P("@Thuc_tap", o.Thuc_tap), P("@So_top", o.So_top), P("@So_lop_lt", o.So_lop_LT), P("@Tong_so_tiet", o.Ly_thuyet + o.Thuc_hanh)}
        End Function

        ' Adds the plan, puts it in the loaded list and gives back its ID_kh_mon.
        Public Function Insert_KeHoachMon(o As KeHoachMon) As Integer
            o.ID_kh_mon = N(S("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, STT_mon, So_hoc_trinh, Ly_thuyet, Thuc_hanh, Bai_tap, Bai_tap_lon, Thuc_tap, So_top, So_lop_lt, Tong_so_tiet) " &
                "VALUES (@ID_lop, @ID_mon, @Hoc_ky, @Nam_hoc, @STT_mon, @So_hoc_trinh, @Ly_thuyet, @Thuc_hanh, @Bai_tap, @Bai_tap_lon, @Thuc_tap, @So_top, @So_lop_lt, @Tong_so_tiet); SELECT SCOPE_IDENTITY()",
                Params(o).ToArray))
            mList.Add(o)
            Return o.ID_kh_mon
        End Function

        Public Sub Update_KeHoachMon(o As KeHoachMon, ID_kh_mon As Integer)
            Dim ps = Params(o) : ps.Add(P("@ID_kh_mon", ID_kh_mon))
            X("UPDATE PLAN_KeHoachMon SET ID_lop = @ID_lop, ID_mon = @ID_mon, Hoc_ky = @Hoc_ky, Nam_hoc = @Nam_hoc, STT_mon = @STT_mon, So_hoc_trinh = @So_hoc_trinh, " &
              "Ly_thuyet = @Ly_thuyet, Thuc_hanh = @Thuc_hanh, Bai_tap = @Bai_tap, Bai_tap_lon = @Bai_tap_lon, Thuc_tap = @Thuc_tap, So_top = @So_top, So_lop_lt = @So_lop_lt, " &
              "Tong_so_tiet = @Tong_so_tiet WHERE ID_kh_mon = @ID_kh_mon", ps.ToArray)
        End Sub

        ' Removes the plan with its weekly spread.
        Public Sub Delete_KeHoachMon(ID_kh_mon As Integer)
            X("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = @id", P("@id", ID_kh_mon))
            X("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = @id", P("@id", ID_kh_mon))
            mList.RemoveAll(Function(k) k.ID_kh_mon = ID_kh_mon)
        End Sub
    End Class
End Namespace
