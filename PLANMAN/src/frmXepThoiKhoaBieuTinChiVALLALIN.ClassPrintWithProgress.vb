' Builds and prints a weekly timetable for each administrative class in the week chosen in
' cmbTuanThu. The click handler loads the classes that match the filter combos, plus the scheduled
' sessions and exams that overlap that week. It pivots them into three rows per class, one per
' shift (morning, afternoon, evening), with seven weekday columns that hold the merged cell text.
' It then adds the week-plan tables, a title table and the progress table from TienDoThucTeCuaLop
' to one DataSet for rptThoiKhoaBieu_ChiTiet. Both methods read the same filter combos and
' mID_lops, so they select the same classes.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI

Partial Public Class frmXepThoiKhoaBieuTinChiVALLALIN
    Inherits System.Windows.Forms.Form

    Private Sub btnInTkbTheoLopHanhChinh_DORRINOR_Click(sender As Object, e As EventArgs) Handles btnInTkbTheoLopHanhChinh_DORRINOR.Click
        Try
            ' With no week selected, nothing is queried and a notice is shown.
            If cmbTuanThu.Text = "" Then
                Call Thongbao("Bạn chưa chọn tuần", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            Dim mID_kh_tuan As Integer = cmbTuanThu.SelectedValue
            ' The selected week must have a row in mdtKeHoachTuan to supply its start and end
            ' dates; if it has none, the handler returns without any message.
            Dim drKeHoachTuan As DataRow = mdtKeHoachTuan.Select("ID_kh_tuan='" & mID_kh_tuan & "'").FirstOrDefault
            If IsNothing(drKeHoachTuan) = True Then
                Return
            End If
            Dim mTuan_thu As Integer = drKeHoachTuan("Tuan_thu")
            Dim mTu_ngay As Date = drKeHoachTuan("Tu_ngay")
            Dim mDen_ngay As Date = drKeHoachTuan("Den_ngay")

            ' The empty columns Ca_hoc, Ca_thu and [0]..[6] only reserve the layout, so that
            ' dtLop.Clone later gives dtTongCong a shift label, a shift index and one text column
            ' per weekday 0–6.
            Dim sSql As String = "SELECT a.ID_lop, a.Ten_lop, '' Ca_hoc, '' Ca_thu, ''[0],''[1],''[2],''[3],''[4],''[5],''[6]  FROM STU_Lop a WHERE 1 = 1"
            ' Each combo filter is applied only when its selected value is above zero, so zero or
            ' less means no restriction; mID_lops is added as a raw comma list only when it is set
            ' and is not "-1".
            If cmbHe.SelectedValue > 0 Then
                sSql += " AND a.ID_he = " & cmbHe.SelectedValue
            End If
            If cmbKhoa.SelectedValue > 0 Then
                sSql += " AND a.ID_khoa = " & cmbKhoa.SelectedValue
            End If
            If cmbChuyenNganh.SelectedValue > 0 Then
                sSql += " AND a.ID_chuyen_nganh = " & cmbChuyenNganh.SelectedValue
            End If
            If cmbKhoaHoc.SelectedValue > 0 Then
                sSql += " AND a.Khoa_hoc = " & cmbKhoaHoc.SelectedValue
            End If
            If Not mID_lops Is Nothing And mID_lops <> "-1" And mID_lops <> "" Then
                sSql += " AND a.ID_lop IN (" & mID_lops & ")"
            End If
            sSql += vbNewLine & "ORDER BY a.ID_he, a.ID_khoa, a.ID_chuyen_nganh, a.Khoa_hoc, a.Ten_lop"

            ' dtLop decides which classes can get rows. The next query keeps only placed sessions
            ' (Thu and Tiet above -1) whose date range overlaps the week, and splits each credit
            ' class's ID_lops list so that a session appears once per administrative class it
            ' serves.
            Dim dtLop As DataTable = ESSConnect.Connect.SelectTable(sSql)

            '01.Tao bang giao vien giang day
            Dim dtChoXepGV As DataTable = ESSConnect.Connect.SelectTable(
            "SELECT a.*, gv1.Ma_cb, gv1.Ho_ten, l.ID_lop, l.Ten_lop, CASE a.Loai_tiet WHEN 3 THEN N'Sinh hoạt lớp' ELSE d.Ten_mon END AS Ten_mon, e.So_phong, gh.Gio_bat_dau
FROM PLAN_SukiensTinChi_TC a JOIN 
PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN 
PLAN_MonTinChi_TC c ON b.ID_mon_tc = c.ID_mon_tc JOIN 
dmMonHoc d ON c.ID_mon = d.ID_mon LEFT JOIN 
dmPhongHoc e ON a.ID_phong = e.ID_phong LEFT JOIN 
PLAN_GiaoVien gv1 ON a.ID_cb = gv1.ID_cb JOIN 
dmGioHoc gh ON a.Tiet = gh.Tiet 
CROSS APPLY dbo.SplitString(b.ID_lops, ',') AS SplitID JOIN 
STU_Lop l ON SplitID.ID_ = l.ID_lop 
" & String.Format("WHERE a.Thu > -1 AND a.Tiet > -1 AND c.Ky_dang_ky = {0} AND a.Tu_ngay <= '{1}' AND a.Den_ngay >= '{2}'", mKy_dang_ky, mdlCommon.ConvertDateToStringSql(mDen_ngay), mdlCommon.ConvertDateToStringSql(mTu_ngay)))

            ' Exams whose date falls in the week, inclusive. DISTINCT collapses the per-student
            ' join to one row per class, subject, room and slot. The Thu formula gives Monday 0
            ' through Sunday 6 whatever @@DATEFIRST is: with DATEFIRST 7 a Monday has weekday 2,
            ' so (2+7-2)%7 = 0. Tu_tiet is aliased as Tiet so that the same filter text works on
            ' both tables, and Thoi_gian_thi is So_tiet times 30, e.g. 4 gives 120.
            Dim dt_Thi As DataTable = ESSConnect.Connect.SelectTable(
            "SELECT DISTINCT l.ID_lop, l.Ten_lop, mh.Ten_mon AS Mo_ta, d.Ten_hinh_thuc, ph.So_phong, gt.Gio_bat_dau, b.Ngay_thi, 
(DatePart(Weekday, b.Ngay_thi) + @@DATEFIRST - 2) % 7 As Thu, b.Tu_tiet AS Tiet, b.Tu_tiet, b.So_tiet, 
b.So_tiet * 30 AS Thoi_gian_thi, b.ID_cb_coi_thi1 ID_cb1, b.ID_cb_coi_thi2 ID_cb2 
FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN 
MARK_TochucThiChiTiet_TC c ON b.ID_phong_thi = c.ID_phong_thi JOIN 
STU_DanhSach ds ON c.ID_sv = ds.ID_sv JOIN 
STU_Lop l ON ds.ID_lop = l.ID_lop JOIN 
dmPhongHoc ph ON b.ID_phong = ph.ID_phong JOIN 
dmGioThi gt ON b.Tu_tiet = gt.Tiet LEFT JOIN 
dmHinhThucThi d ON a.Hinh_thuc_thi = d.ID_hinh_thuc JOIN 
dmMonHoc mh ON a.ID_mon = mh.ID_mon 
" & String.Format("WHERE b.Ngay_thi BETWEEN '{0}' AND '{1}'", mdlCommon.ConvertDateToStringSql(mTu_ngay), mdlCommon.ConvertDateToStringSql(mDen_ngay)))

            ' The first and last period of each shift (Ca 0, 1, 2) bound which events go in that
            ' shift's row.
            Dim dtGioHoc As DataTable = bllTKB.dtGioHoc

            Dim dt_sang = dtGioHoc.Select("Ca = 0")
            Dim dt_chieu = dtGioHoc.Select("Ca = 1")
            Dim dt_toi = dtGioHoc.Select("Ca = 2")

            Dim tiet_minS As Integer = mdlCommon.getMinFilter(dt_sang, "Tiet")
            Dim tiet_maxS As Integer = mdlCommon.getMaxFilter(dt_sang, "Tiet")
            Dim tiet_minC As Integer = mdlCommon.getMinFilter(dt_chieu, "Tiet")
            Dim tiet_maxC As Integer = mdlCommon.getMaxFilter(dt_chieu, "Tiet")
            Dim tiet_minT As Integer = mdlCommon.getMinFilter(dt_toi, "Tiet")
            Dim tiet_maxT As Integer = mdlCommon.getMaxFilter(dt_toi, "Tiet")

            ' The clone copies the columns only; rows are added per class and shift below, under
            ' the table name the DataSet uses.
            Dim dtTongCong As New DataTable
            dtTongCong = dtLop.Clone
            dtTongCong.TableName = "TKB"
            For Each dr As DataRow In dtLop.Rows

                ' A class with no session and no exam in the week is skipped, so it gets no rows
                ' at all.
                Dim dsSukiens As DataRow() = dtChoXepGV.Select(String.Format("ID_lop = {0}", dr("ID_lop").ToString()))
                Dim ds_Thi As DataRow() = dt_Thi.Select(String.Format("ID_lop = {0}", dr("ID_lop").ToString()))

                If dsSukiens.Length = 0 And ds_Thi.Length = 0 Then
                    Continue For
                End If

                ' Every class that is kept gets exactly three rows, even when a shift has nothing
                ' in it.
                For Ca As Integer = 0 To 2
                    Dim newrow As DataRow = dtTongCong.NewRow
                    newrow("Ten_lop") = dr("Ten_lop")

                    If Ca = 0 Then
                        newrow("Ca_hoc") = "Sáng"
                    ElseIf Ca = 1 Then
                        newrow("Ca_hoc") = "Chiều"
                    Else
                        newrow("Ca_hoc") = "Tối"
                    End If
                    newrow("Ca_thu") = Ca

                    For Thu As Integer = 0 To 6
                        Dim mSukiens_in_thu As List(Of String) = New List(Of String)

                        ' Ca only runs from 0 to 2, so one branch always sets both bounds.
                        Dim tiet_min As Integer
                        Dim tiet_max As Integer

                        If Ca = 0 Then
                            tiet_min = tiet_minS
                            tiet_max = tiet_maxS
                        ElseIf Ca = 1 Then
                            tiet_min = tiet_minC
                            tiet_max = tiet_maxC
                        ElseIf Ca = 2 Then
                            tiet_min = tiet_minT
                            tiet_max = tiet_maxT
                        End If

                        ' An event is kept only if it starts at or after the shift's first period
                        ' and its last period, Tiet + So_tiet - 1, is at or before the shift's
                        ' last. Example: with morning periods 1–5 and afternoon 6–10, a session at
                        ' Tiet 4 with So_tiet 3 ends at 6, so it fits neither shift and appears in
                        ' no row.
                        Dim ds_Sukiens As DataRow() = dtChoXepGV.Select("ID_lop = '" & dr("ID_lop") & "' AND Thu = " & Thu & " AND Tiet >= " & tiet_min & " AND (Tiet + So_tiet -1) <= " & tiet_max)
                        If ds_Sukiens.Length > 0 Then
                            For Each drr As DataRow In ds_Sukiens
                                ' The cell text is the subject, the hours and the start time. Rows
                                ' with Loai_tiet 3 are labelled 'Sinh hoạt lớp' by the query and
                                ' show no teacher or room; for other rows, an empty teacher or
                                ' room prints "Chưa xếp".
                                Dim Noi_dung As String = drr("Ten_mon") & vbNewLine & drr("So_tiet") & " giờ" & vbNewLine & "Bắt đầu lúc " & drr("Gio_bat_dau").ToString()

                                If drr("Loai_tiet") <> 3 Then
                                    If String.IsNullOrEmpty(drr("Ho_ten").ToString()) = True Then
                                        Noi_dung &= vbNewLine & "GV 1: Chưa xếp"
                                    Else
                                        Noi_dung &= vbNewLine & "GV 1: " & drr("Ho_ten")
                                    End If

                                    If String.IsNullOrEmpty(drr("So_phong").ToString()) = True Then
                                        Noi_dung &= vbNewLine & "Phòng/Xưởng: Chưa xếp"
                                    Else
                                        Noi_dung &= vbNewLine & "Phòng/Xưởng: " & drr("So_phong")
                                    End If
                                End If


                                ' Identical texts are kept once, so join rows that produce the
                                ' same wording do not repeat in a cell.
                                If Not mSukiens_in_thu.Contains(Noi_dung) Then
                                    mSukiens_in_thu.Add(Noi_dung)
                                End If
                            Next
                        End If

                        'Them thi
                        Dim ds_Thi_Sukiens As DataRow() = dt_Thi.Select("ID_lop = '" & dr("ID_lop") & "' AND Thu = " & Thu & " AND Tiet >= " & tiet_min & " AND (Tiet + So_tiet -1) <= " & tiet_max)
                        ' Exams share the day and shift filter with sessions and are appended
                        ' after them in the same cell.
                        If ds_Thi_Sukiens.Length > 0 Then
                            For Each drr As DataRow In ds_Thi_Sukiens
                                ' The exam text uses the duration from Thoi_gian_thi and shows the
                                ' room and exam form, with "Chưa xếp" when either is empty.
                                Dim Noi_dung As String = drr("Mo_ta") & vbNewLine & "Thời gian thi: " & drr("Thoi_gian_thi") & vbNewLine & "Bắt đầu lúc " & drr("Gio_bat_dau").ToString()

                                If String.IsNullOrEmpty(drr("So_phong").ToString()) = True Then
                                    Noi_dung &= vbNewLine & "Phòng thi: Chưa xếp"
                                Else
                                    Noi_dung &= vbNewLine & "Phòng thi: " & drr("So_phong")

                                End If

                                If String.IsNullOrEmpty(drr("Ten_hinh_thuc").ToString()) = True Then
                                    Noi_dung &= vbNewLine & "Hình thức thi: Chưa xếp"
                                Else
                                    Noi_dung &= vbNewLine & "Hình thức thi: " & drr("Ten_hinh_thuc").ToString()
                                End If

                                If Not mSukiens_in_thu.Contains(Noi_dung) Then
                                    mSukiens_in_thu.Add(Noi_dung)
                                End If
                            Next
                        End If

                        ' Entries are joined with a dashed separator line; an empty list leaves
                        ' the cell as an empty string.
                        Dim noidung_gop As String = ""
                        For i As Integer = 0 To mSukiens_in_thu.Count - 1

                            If i = 0 Then
                                noidung_gop = mSukiens_in_thu(i)
                            Else
                                noidung_gop &= vbNewLine & "---------" & vbNewLine & mSukiens_in_thu(i)
                            End If
                        Next

                        ' The column name is the weekday index, "0" to "6", matching the
                        ' placeholders in the class query.
                        newrow(Thu.ToString()) = noidung_gop
                    Next
                    dtTongCong.Rows.Add(newrow)
                Next
            Next

            '03. Lay bang Ke_hoach_tuan
            Dim dtKhu As DataTable = ESSConnect.Connect.SelectTableSP("PLAN_KeHoachTuan_LoadByID", New SqlParameter("@ID_kh_tuan", mID_kh_tuan))
            ' The table names are set before the tables go into the DataSet; the detail table is
            ' derived from this week-plan table by GetKeHoachTuanChiTiet.
            dtKhu.TableName = "dt_Ke_hoach_tuan"
            Dim dtKe_Hoach_Tuan_Chi_Tiet As DataTable = GetKeHoachTuanChiTiet(dtKhu)
            dtKe_Hoach_Tuan_Chi_Tiet.TableName = "dt_Ke_hoach_tuan_chi_tiet"

            ' The report receives five tables: TKB, dt_Ke_hoach_tuan, dt_Ke_hoach_tuan_chi_tiet,
            ' the title table and Ghi_chu.
            Dim Ds As New DataSet()

            Ds.Tables.Add(dtTongCong)
            Ds.Tables.Add(dtKhu)
            Ds.Tables.Add(dtKe_Hoach_Tuan_Chi_Tiet)

            Dim mTieu_de_bao_cao As String = "THỜI KHÓA BIỂU"
            Dim Tuan_thu As String = cmbTuanThu.Text.Trim()

            ' The title table carries the TDBC entry, the week text exactly as shown in the combo,
            ' and the fixed report title.
            Dim dtTD As New DataTable
            AddTieuDe(dtTD, "TDBC")
            AddTieuDe(dtTD, "Tuan_thu", Tuan_thu)
            AddTieuDe(dtTD, "Tieu_de_bao_cao", mTieu_de_bao_cao)

            Ds.Tables.Add(dtTD)

            Dim dtGhi_chu As New DataTable
            ' Progress is measured as of the last day of the selected week.
            dtGhi_chu = TienDoThucTeCuaLop(mDen_ngay, False)
            dtGhi_chu.TableName = "Ghi_chu"
            Ds.Tables.Add(dtGhi_chu)

            Dim rpt As New rptThoiKhoaBieu_ChiTiet(Ds)
            PrintXtraReport(rpt)

        Catch ex As Exception
            ' Any failure while querying or building the report, including inside
            ' TienDoThucTeCuaLop, ends as a message box.
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Returns one row per class and subject planned for mHoc_ky and mNam_hoc. Ke_hoach is the sum
    ''' of the five planned hour columns, and Noi_dung is filled as "Thuc_te/Ke_hoach". Example: 30
    ''' scheduled hours against a plan of 45 gives "30/45", and a subject with no matching sessions
    ''' gives "Chưa xếp/45".
    ''' </summary>
    Public Function TienDoThucTeCuaLop(Den_ngay As Date, Optional ShowKhauBai As Boolean = False) As DataTable

        Dim sSql As String = "SELECT DISTINCT a.ID_lop, a.Ten_lop, b.ID_mon, c.Ten_mon, '' Noi_dung, (b.Ly_thuyet + b.Thuc_hanh + b.Bai_tap+ b.Bai_tap_lon+ b.Thuc_tap) AS Ke_hoach 
FROM STU_Lop a JOIN 
PLAN_KeHoachMon b ON a.ID_lop = b.ID_lop JOIN 
dmMonHoc c ON b.ID_mon = c.ID_mon 
" & String.Format("WHERE b.Hoc_ky = {0} AND b.Nam_hoc = '{1}'", mHoc_ky, mNam_hoc)

        ' These filters repeat the handler's class filters so that the notes cover the same
        ' classes as the timetable.
        If cmbHe.SelectedValue > 0 Then
            sSql += " AND a.ID_he = " & cmbHe.SelectedValue
        End If
        If cmbKhoa.SelectedValue > 0 Then
            sSql += " AND a.ID_khoa = " & cmbKhoa.SelectedValue
        End If
        If cmbChuyenNganh.SelectedValue > 0 Then
            sSql += " AND a.ID_chuyen_nganh = " & cmbChuyenNganh.SelectedValue
        End If
        If cmbKhoaHoc.SelectedValue > 0 Then
            sSql += " AND a.Khoa_hoc = " & cmbKhoaHoc.SelectedValue
        End If
        If Not mID_lops Is Nothing And mID_lops <> "-1" And mID_lops <> "" Then
            sSql += " AND a.ID_lop IN (" & mID_lops & ")"
        End If
        sSql += vbNewLine & "ORDER BY a.ID_lop, b.ID_mon"

        ' dtLopMon is both the plan source and the result; its Noi_dung column is filled in place
        ' below.
        Dim dtLopMon As DataTable = ESSConnect.Connect.SelectTable(sSql)

        ' Den_ngay is passed as both date bounds, so only sessions whose date range covers that
        ' single day are summed.
        sSql = "SELECT DISTINCT l.ID_lop, c.ID_mon, SUM(a.So_tiet) AS Thuc_te 
FROM PLAN_SukiensTinChi_TC a JOIN 
PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN 
PLAN_MonTinChi_TC c ON b.ID_mon_tc = c.ID_mon_tc JOIN 
dmMonHoc d ON c.ID_mon = d.ID_mon LEFT JOIN 
dmPhongHoc e On a.ID_phong = e.ID_phong LEFT JOIN 
PLAN_GiaoVien gv1 ON a.ID_cb = gv1.ID_cb JOIN 
dmGioHoc gh ON a.Tiet = gh.Tiet 
CROSS APPLY dbo.SplitString(b.ID_lops, ',') AS SplitID JOIN 
STU_Lop l ON SplitID.ID_ = l.ID_lop 
" & String.Format("WHERE a.Thu > -1 AND a.Tiet > -1 AND c.Ky_dang_ky = {0} AND a.Tu_ngay <= '{1}' AND a.Den_ngay >= '{2}'", mKy_dang_ky, mdlCommon.ConvertDateToStringSql(Den_ngay), mdlCommon.ConvertDateToStringSql(Den_ngay))

        If cmbHe.SelectedValue > 0 Then
            sSql += " AND l.ID_he = " & cmbHe.SelectedValue
        End If
        If cmbKhoa.SelectedValue > 0 Then
            sSql += " AND l.ID_khoa = " & cmbKhoa.SelectedValue
        End If
        If cmbChuyenNganh.SelectedValue > 0 Then
            sSql += " AND l.ID_chuyen_nganh = " & cmbChuyenNganh.SelectedValue
        End If
        If cmbKhoaHoc.SelectedValue > 0 Then
            sSql += " AND l.Khoa_hoc = " & cmbKhoaHoc.SelectedValue
        End If
        If Not mID_lops Is Nothing And mID_lops <> "-1" And mID_lops <> "" Then
            sSql += " AND l.ID_lop IN (" & mID_lops & ")"
        End If
        ' Grouping by class and subject gives at most one Thuc_te row per pair, so the lookup
        ' below takes its first match.
        sSql += vbNewLine & "GROUP BY l.ID_lop, c.ID_mon"
        sSql += vbNewLine & "ORDER BY l.ID_lop, c.ID_mon"
        Dim dtLopMonThucTe As DataTable = ESSConnect.Connect.SelectTable(sSql)


        For Each drLopMon As DataRow In dtLopMon.Rows
            ' The lookup is by class and subject id, matching rows from the two queries, which are
            ' built on different tables.
            Dim drThucTe As DataRow = dtLopMonThucTe.Select(String.Format("ID_lop = {0} AND ID_mon = {1}", drLopMon("ID_lop"), drLopMon("ID_mon"))).FirstOrDefault()

            If Not IsNothing(drThucTe) Then
                drLopMon("Noi_dung") = drThucTe("Thuc_te") & "/" & drLopMon("Ke_hoach")
            Else
                drLopMon("Noi_dung") = "Chưa xếp/" & drLopMon("Ke_hoach")
            End If
        Next
        Return dtLopMon
    End Function

End Class
