' Converts the term's existing per-class schedule into credit-course records, enrols students in
' them, and regenerates unplaced lecture events, all through SQL text built from the form's Hoc_ky
' and Nam_hoc values. HocKySql and NamHocSql turn those two values into SQL literals, and every
' term filter here is built with them. The create handler works in a fixed order: registration
' period, then credit subject, then registration scope, then one credit class per administrative
' class, then that class's placed events copied onto it. The enrolment handler relies on that
' order, because it finds credit classes through the Nhom_dang_ky value the create handler stored.
' The rebuild routine assigns the shared us4 field before it runs its per-week queries.
Partial Public Class frmThoiKhoaBieuMain
    Inherits System.Windows.Forms.Form

#Region "Database"
    ''' <summary>
    ''' Parses Hoc_ky as an integer and formats it with the invariant culture, so only digits reach
    ''' the SQL text. A non-numeric term value throws here before any query runs.
    ''' </summary>
    Private Function HocKySql() As String
        Return Integer.Parse(Hoc_ky).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function
    ''' <summary>
    ''' Doubles each single quote so the year can sit inside a quoted SQL literal, and turns Nothing
    ''' into an empty string.
    ''' </summary>
    Private Function NamHocSql() As String
        Return If(Nam_hoc, "").Replace("'", "''")
    End Function
    ''' <summary>
    ''' Every step reads or writes rows keyed by the current term, so running it again skips
    ''' subjects that already have a credit subject for the same Ky_dang_ky.
    ''' </summary>
    Private Sub cmdCreate_TKB_TInChi_Click(sender As Object, e As EventArgs) Handles cmdCreate_TKB_TInChi.Click
        Try


            Dim objDM As New ESS.Bussines.DanhMuc_Bussines
            Dim objMTC As New ESS.Bussines.MonTinChi_Bussines
            Dim objTKBM As ESS.Bussines.Scheduling_TC_Bussines = New ESS.Bussines.Scheduling_TC_Bussines
            Dim mssql As String = ""
            mssql = "SELECT DISTINCT a.ID_LOP,ID_HE,Khoa_Hoc,ID_chuyen_nganh FROM STU_Lop a INNER JOIN PLAN_KehoachMon b ON a.ID_lop=b.ID_lop WHERE  Hoc_ky=" + HocKySql() + " AND Nam_hoc='" + NamHocSql() + "'"
            Dim dt_LopLyThuyet As DataTable = objDM.LoadDanhMuc(mssql)

            ' The weeks come back in Tuan_thu order, so the first row starts the term and the last
            ' row ends it. Those two dates bound the registration period created below.
            mssql = "SELECT Tuan_thu,c.Tu_ngay,c.Den_ngay FROM PLAN_KeHoachKy a INNER JOIN PLAN_KeHoachNam b ON a.Nam_hoc=b.Nam_hoc INNER JOIN PLAN_KeHoachTuan c ON b.ID_kh=c.ID_kh AND (a.Tu_tuan<=c.Tuan_thu AND a.Den_tuan>=c.Tuan_thu) WHERE Hoc_ky=" + HocKySql() + " AND a.Nam_hoc='" + NamHocSql() + "' ORDER BY Tuan_thu"
            Dim dt_TuanHoc As DataTable = objDM.LoadDanhMuc(mssql)
            ' When the term has no planned weeks, nothing at all is created.
            If dt_TuanHoc.Rows.Count > 0 Then
                Dim tu_ngay As Date = CDate(dt_TuanHoc.Rows(0)("Tu_ngay"))
                Dim den_ngay As Date = CDate(dt_TuanHoc.Rows(dt_TuanHoc.Rows.Count - 1)("Den_ngay"))
                mssql = "SELECT * FROM PLAN_HocKyDangKy_TC WHERE Hoc_ky=" + HocKySql() + " AND Nam_hoc='" + NamHocSql() + "'"
                Dim dt_dotDangKy As DataTable = objDM.LoadDanhMuc(mssql)
                ' Only the first run for a term inserts registration round 1. Later runs reuse
                ' whatever row exists.
                If dt_dotDangKy.Rows.Count = 0 Then
                    mssql = "INSERT INTO PLAN_HocKyDangKy_TC (Dot,Hoc_ky,Nam_hoc,Tu_ngay,Den_ngay,Chon_dang_ky,Ky_phu) VALUES (1," + HocKySql() + ",'" + NamHocSql() + "','" + Format(tu_ngay, "dd/MM/yyyy") + "','" + Format(den_ngay, "dd/MM/yyyy") + "',0,0)"
                    objDM.Execute(mssql)
                End If

                mssql = "SELECT Ky_dang_ky FROM PLAN_HocKyDangKy_TC WHERE Hoc_ky=" + HocKySql() + " AND Nam_hoc='" + NamHocSql() + "'"
                dt_dotDangKy = objDM.LoadDanhMuc(mssql)
                ' Takes the registration-period value from the first matching row. The insert
                ' above means at least one row exists at this point.
                Dim ky_dang_ky As Integer = dt_dotDangKy.Rows(0)("Ky_dang_ky")
                'CREATE PLAN_MonTinChi_TC
                mssql = "SELECT DISTINCT Ky_hieu,ctr.So_hoc_trinh,a.ID_mon FROM PLAN_KeHoachMon a INNER JOIN STU_Lop b ON a.ID_lop=b.ID_lop INNER JOIN dmChuyenNganh c ON b.ID_chuyen_nganh=c.ID_chuyen_nganh INNER JOIN dmMonHoc m ON a.ID_mon=m.ID_mon INNER JOIN PLAN_ChuongTrinhDaoTaoChiTiet ctr ON m.ID_mon=ctr.ID_mon INNER JOIN (SELECT DISTINCT ID_mon,L.* FROM PLAN_KeHoachKy a  INNER JOIN PLAN_KeHoachNam b ON a.Nam_hoc=b.Nam_hoc  INNER JOIN PLAN_KeHoachTuan c ON b.ID_kh=c.ID_kh INNER JOIN PLAN_Sukiens d ON c.ID_kh_tuan=d.ID_kh_tuan  INNER JOIN STU_Lop l ON d.ID_lop=l.ID_lop WHERE  Hoc_ky=" + HocKySql() + " AND b.Nam_hoc='" + NamHocSql() + "') l ON a.ID_mon=l.ID_mon AND b.ID_he=l.ID_he AND b.Khoa_hoc=l.Khoa_hoc AND b.ID_chuyen_nganh=L.ID_chuyen_nganh WHERE  Hoc_ky=" + HocKySql() + " AND Nam_hoc='" + NamHocSql() + "'"
                ' Gets the distinct subjects planned for this term that also appear in schedule
                ' events for a class of the same ID_he, Khoa_hoc and ID_chuyen_nganh, together
                ' with their credit count from the curriculum detail.
                Dim dt_monhoc As DataTable = objDM.LoadDanhMuc(mssql)
                For k As Integer = 0 To dt_monhoc.Rows.Count - 1
                    ' Checks whether the subject already has a credit subject with a registration
                    ' scope in this registration period. If it does, the whole subject is skipped,
                    ' including its classes and events.
                    mssql = "SELECT ID_mon,a.ID_mon_tc,Ky_dang_ky  FROM PLAN_MonTinChi_TC a INNER JOIN PLAN_PhamViDangKy_TC b ON a.ID_mon_tc=b.ID_mon_tc WHERE ID_mon=" + dt_monhoc.Rows(k)("ID_mon").ToString + " AND Ky_dang_ky=" + ky_dang_ky.ToString
                    Dim dt_monhocMoMo = objDM.LoadDanhMuc(mssql)
                    If dt_monhocMoMo.Rows.Count = 0 Then
                        Dim obj_monTCTC As ESS.Objects.ESSMonTinChi = New ESS.Objects.ESSMonTinChi
                        obj_monTCTC.Ky_dang_ky = ky_dang_ky
                        obj_monTCTC.Ky_hieu_lop_tc = dt_monhoc.Rows(k)("Ky_hieu")
                        obj_monTCTC.So_tien = 0
                        obj_monTCTC.ID_mon = dt_monhoc.Rows(k)("ID_mon")
                        obj_monTCTC.So_hoc_trinh = dt_monhoc.Rows(k)("So_hoc_trinh")
                        obj_monTCTC.He_so = 1.0
                        obj_monTCTC.Ly_thuyet = 0
                        obj_monTCTC.Thuc_hanh = 0
                        Dim id_montctc = objMTC.ThemMoi_ESSMonTinChi(obj_monTCTC)
                        Dim obj_PhamViDK As ESS.Objects.ESSPhamViDangKy = New ESS.Objects.ESSPhamViDangKy
                        ' The scope row links to the new credit subject through the id returned by
                        ' the insert. ID_he, Khoa_hoc, ID_khoa and ID_chuyen_nganh are all stored
                        ' as 0.
                        obj_PhamViDK.ID_mon_tc = id_montctc
                        obj_PhamViDK.ID_he = 0
                        obj_PhamViDK.Khoa_hoc = 0
                        obj_PhamViDK.ID_khoa = 0
                        obj_PhamViDK.ID_chuyen_nganh = 0
                        objMTC.ThemMoi_ESSPhamViDangKy(obj_PhamViDK)
                        'CREATE PLAN_LopTinChi_TC
                        Dim In_ID_mon As String = "SELECT DISTINCT ID_mon FROM PLAN_MonTinChi_TC a INNER JOIN PLAN_PhamViDangKy_TC b ON a.ID_mon_tc=b.ID_mon_tc WHERE ID_mon=" + dt_monhoc.Rows(k)("ID_mon").ToString + " AND Ky_dang_ky=" + ky_dang_ky.ToString
                        ' Counts the students of each administrative class whose ID_he, Khoa_hoc
                        ' and ID_chuyen_nganh match a class that has events for this subject this
                        ' term. Classes with no students in STU_DanhSach produce no row, so they
                        ' get no credit class.
                        mssql = "SELECT a.ID_lop,COUNT(*) AS So_SV FROM STU_Lop a INNER JOIN STU_DanhSach b ON a.ID_lop=b.ID_lop INNER JOIN (SELECT DISTINCT L.ID_he,L.Khoa_hoc,L.ID_chuyen_nganh FROM PLAN_KeHoachKy a  INNER JOIN PLAN_KeHoachNam b ON a.Nam_hoc=b.Nam_hoc  INNER JOIN PLAN_KeHoachTuan c ON b.ID_kh=c.ID_kh INNER JOIN PLAN_Sukiens d ON c.ID_kh_tuan=d.ID_kh_tuan  INNER JOIN STU_Lop l ON d.ID_lop=l.ID_lop WHERE  Hoc_ky=" + HocKySql() + " AND b.Nam_hoc='" + NamHocSql() + "' AND ID_mon in (" + In_ID_mon + ")) l ON a.ID_he=l.ID_he AND a.Khoa_hoc=l.Khoa_hoc AND a.ID_chuyen_nganh=L.ID_chuyen_nganh GROUP BY a.ID_lop"
                        Dim dt_lop = objDM.LoadDanhMuc(mssql)
                        For y As Integer = 0 To dt_lop.Rows.Count - 1
                            Dim obj_LopTC As ESS.Objects.ESSLopTinChi = New ESS.Objects.ESSLopTinChi
                            obj_LopTC.ID_mon_tc = id_montctc
                            obj_LopTC.ID_lop_lt = 0
                            ' Credit classes are numbered from 1 in the order the count query
                            ' returns them.
                            obj_LopTC.STT_lop = y + 1
                            obj_LopTC.So_sv_min = dt_lop.Rows(y)("So_sv")
                            ' Capacity comes from the class size. For example, a class of 40
                            ' students gives So_sv_min 40 and So_sv_max 45.
                            obj_LopTC.So_sv_max = dt_lop.Rows(y)("So_sv") + 5
                            obj_LopTC.Tu_ngay = Date.MinValue
                            obj_LopTC.Den_ngay = Date.MinValue
                            obj_LopTC.Ca_hoc = -1
                            obj_LopTC.So_tiet_tuan = 0
                            ' Stores the administrative class id as the registration group. The
                            ' auto-enrolment handler matches students to credit classes by this
                            ' value.
                            obj_LopTC.Nhom_dang_ky = dt_lop.Rows(y)("ID_lop")
                            Dim id_loptc As Integer = objMTC.ThemMoi_ESSLopTinChi(obj_LopTC)
                            ' This week list is used only to check whether the class has any
                            ' events for the subject this term.
                            mssql = "SELECT DISTINCT c.ID_kh_tuan,c.Tu_ngay,c.Den_ngay,ID_lop FROM PLAN_KeHoachKy a INNER JOIN PLAN_KeHoachNam b ON a.Nam_hoc=b.Nam_hoc INNER JOIN PLAN_KeHoachTuan c ON b.ID_kh=c.ID_kh AND (a.Tu_tuan<=c.Tuan_thu AND a.Den_tuan>=c.Tuan_thu) INNER JOIN PLAN_Sukiens d ON c.ID_kh_tuan=d.ID_kh_tuan WHERE Hoc_ky=" + HocKySql() + " AND b.Nam_hoc='" + NamHocSql() + "' AND ID_mon=" + dt_monhoc.Rows(k)("ID_mon").ToString + " AND ID_lop=" + dt_lop.Rows(y)("ID_lop").ToString + " ORDER BY c.ID_kh_tuan"
                            Dim dt_kh_tuan As DataTable = objDM.LoadDanhMuc(mssql)
                            '-----NGAY
                            mssql = "SELECT Min(c.Tu_ngay) AS Tu_ngay,Max(c.den_ngay) AS Den_ngay FROM PLAN_KehoachMon a INNER JOIN PLAN_KehoachMonChiTiet b ON a.ID_kh_mon=b.ID_kh_mon INNER JOIN PLAN_KeHoachTuan c ON b.ID_kh_tuan=c.ID_kh_tuan WHERE Hoc_ky=" + HocKySql() + " AND Nam_hoc='" + NamHocSql() + "' AND ID_mon=" + dt_monhoc.Rows(k)("ID_mon").ToString + " AND ID_lop=" + dt_lop.Rows(y)("ID_lop").ToString
                            Dim dt_ngay As DataTable = objDM.LoadDanhMuc(mssql)
                            'End thêm ngày bắt đầu và kết thúc
                            If dt_kh_tuan.Rows.Count > 0 Then
                                ' The Thu>=0 filter copies only events that already have a
                                ' weekday. DISTINCT merges weeks that share the same room,
                                ' lecturer, day, period and shift into one credit-class event.
                                mssql = "SELECT DISTINCT ID_phong,ID_cb,Thu,Tiet,So_tiet,Ca_hoc FROM PLAN_KeHoachKy a INNER JOIN PLAN_KeHoachNam b ON a.Nam_hoc=b.Nam_hoc INNER JOIN PLAN_KeHoachTuan c ON b.ID_kh=c.ID_kh AND (a.Tu_tuan<=c.Tuan_thu AND a.Den_tuan>=c.Tuan_thu) INNER JOIN PLAN_Sukiens d ON c.ID_kh_tuan=d.ID_kh_tuan WHERE Thu>=0 AND Hoc_ky=" + HocKySql() + " AND b.Nam_hoc='" + NamHocSql() + "' AND ID_mon=" + dt_monhoc.Rows(k)("ID_mon").ToString + " AND ID_lop=" + dt_lop.Rows(y)("ID_lop").ToString
                                Dim dt_suKien As DataTable = objDM.LoadDanhMuc(mssql)
                                For z As Integer = 0 To dt_suKien.Rows.Count - 1
                                    Dim obj_suKien As ESS.Objects.ESSSu_kien = New ESS.Objects.ESSSu_kien
                                    obj_suKien.ID_lop_tc = id_loptc
                                    ' Blank room, lecturer, day, period or period-count values
                                    ' fall back to 0, or to -1 for Thu and Tiet.
                                    If dt_suKien.Rows(z)("ID_phong").ToString <> "" Then
                                        obj_suKien.ID_phong = dt_suKien.Rows(z)("ID_phong")
                                    Else
                                        obj_suKien.ID_phong = 0
                                    End If
                                    If dt_suKien.Rows(z)("ID_cb").ToString <> "" Then
                                        obj_suKien.ID_cb = dt_suKien.Rows(z)("ID_cb")
                                    Else
                                        obj_suKien.ID_cb = 0
                                    End If
                                    obj_suKien.Ca_hoc = dt_suKien.Rows(z)("Ca_hoc")
                                    If dt_suKien.Rows(z)("Thu").ToString <> "" Then
                                        obj_suKien.Thu = dt_suKien.Rows(z)("Thu")
                                    Else
                                        obj_suKien.Thu = -1
                                    End If
                                    If dt_suKien.Rows(z)("Tiet").ToString <> "" Then
                                        ' Shift 0 always stores period 0. Any other negative
                                        ' period is normalised to -1.
                                        If obj_suKien.Ca_hoc = 0 Then
                                            obj_suKien.Tiet = 0
                                        ElseIf dt_suKien.Rows(z)("Tiet") >= 0 Then
                                            obj_suKien.Tiet = dt_suKien.Rows(z)("Tiet")
                                        Else
                                            obj_suKien.Tiet = -1
                                        End If
                                    Else
                                        obj_suKien.Tiet = -1
                                    End If
                                    If dt_suKien.Rows(z)("So_tiet").ToString <> "" Then
                                        obj_suKien.So_tiet = dt_suKien.Rows(z)("So_tiet")
                                    Else
                                        obj_suKien.So_tiet = 0
                                    End If
                                    obj_suKien.Loai_tiet = 0
                                    obj_suKien.Da_xep_lich = True
                                    ' The dates are copied only when the aggregate returned
                                    ' non-null values.
                                    If dt_ngay.Rows.Count > 0 AndAlso Not IsDBNull(dt_ngay.Rows(0)("Tu_ngay")) AndAlso Not IsDBNull(dt_ngay.Rows(0)("Den_ngay")) Then
                                        obj_suKien.Tu_ngay = dt_ngay.Rows(0)("Tu_ngay")
                                        obj_suKien.Den_ngay = dt_ngay.Rows(0)("Den_ngay")
                                    End If
                                    ' When no date was set, the event's date stays below year
                                    ' 1900. In that case both dates are overwritten with the fixed
                                    ' literal date.
                                    If obj_suKien.Tu_ngay.Year < 1900 Then
                                        obj_suKien.Tu_ngay = "1/1/2011"
                                        obj_suKien.Den_ngay = "1/1/2011"
                                    End If
                                    objTKBM.SuKiensTinChi_InsertDB_NienChe(obj_suKien)
                                Next

                            End If
                        Next
                    End If
                Next
            End If
            Dim ss As Boolean = True
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Enrols students in credit classes through the registration group written by the create
    ''' handler.
    ''' </summary>
    Private Sub ĐăngKýTínChỉTựĐộngToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ĐăngKýTínChỉTựĐộngToolStripMenuItem.Click
        Try
            Dim objDM = New ESS.Bussines.DanhMuc_Bussines
            Dim mssql As String = ""
            Dim objDanhSachDKTC As ESS.Bussines.DanhSachLopTinChi_Bussines = New ESS.Bussines.DanhSachLopTinChi_Bussines
            ' Picks every student of every class that has any row in PLAN_SuKiens, with no filter
            ' on term or year.
            mssql = "SELECT DISTINCT a.ID_lop,ID_SV FROM STU_DanhSach a INNER JOIN PLAN_SuKiens b ON a.ID_lop=b.ID_lop"
            Dim dt_svien = objDM.LoadDanhMuc(mssql)
            For k As Integer = 0 To dt_svien.Rows.Count - 1
                ' Nhom_dang_ky is compared as text against the administrative class id. Every
                ' credit class built from that class gets the student.
                mssql = "SELECT ID_lop_tc FROM PLAN_LopTinChi_TC WHERE Nhom_dang_ky='" + dt_svien.Rows(k)("ID_lop").ToString + "'"
                Dim dt_lop = objDM.LoadDanhMuc(mssql)
                ' Each match adds one enrolment row, marked as not a retake, not an improvement,
                ' not cancelled and not withdrawn.
                For i As Integer = 0 To dt_lop.Rows.Count - 1
                    Dim objDKTC As ESS.Objects.ESSDanhSachLopTinChi = New ESS.Objects.ESSDanhSachLopTinChi
                    objDKTC.ID_sv = dt_svien.Rows(k)("ID_sv")
                    objDKTC.ID_lop_tc = dt_lop.Rows(i)("ID_lop_tc")
                    objDKTC.Hoc_lai = 0
                    objDKTC.Cai_thien = False
                    objDKTC.Huy_dang_ky = False
                    objDKTC.Ly_do = ""
                    objDKTC.Rut_bot_hoc_phan = False
                    objDanhSachDKTC.ThemMoi_ESSDanhSachLopTinChi(objDKTC)
                Next
            Next
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region ""
    ''' <summary>
    ''' Regenerates the unplaced lecture events (Thu=-1, Tiet=-1) for each week of the current term,
    ''' using each class and subject's planned lecture hours for that week.
    ''' </summary>
    Private Sub CapNhat_SuKien_ConThieu_Tuan_MellaTo()
        Try
            us4 = New ESS.Bussines.Xep_ThoiKhoaBieu_BLL
            Dim objDM As New ESS.Bussines.DanhMuc_Bussines
            ' Marks every unplaced event as not scheduled, across all weeks, so that the per-week
            ' DELETE below can match it.
            objDM.Execute("UPDATE PLAN_Sukiens SET Da_xep_lich=0 WHERE Thu=-1 AND Tiet=-1")
            Dim mssql As String = "SELECT ID_kh_tuan FROM PLAN_KeHoachKy a INNER JOIN PLAN_KeHoachNam b ON a.Nam_hoc=b.Nam_hoc INNER JOIN PLAN_KeHoachTuan c ON b.ID_kh=c.ID_kh AND (a.Tu_tuan<=c.Tuan_thu AND a.Den_tuan>=c.Tuan_thu) WHERE Hoc_ky=" + HocKySql() + " AND a.Nam_hoc='" + NamHocSql() + "' ORDER BY Tuan_thu"
            Dim dt_Tuan As DataTable = objDM.LoadDanhMuc(mssql)
            For j As Integer = 0 To dt_Tuan.Rows.Count - 1
                Dim dtLMTuan As DataTable = us4.DanhSach_LopMon_KeHoach(dt_Tuan.Rows(j)("ID_kh_tuan"))
                ' Existing unplaced events for this week are removed before the week is rebuilt,
                ' so a rerun does not stack up duplicates.
                objDM.Execute("DELETE PLAN_Sukiens WHERE Da_xep_lich=0 AND Thu=-1 AND Tiet=-1 AND ID_kh_tuan=" & dt_Tuan.Rows(j)("ID_kh_tuan"))
                For k As Integer = 0 To dtLMTuan.Rows.Count - 1
                    Try
                        Dim So_tiet As Integer = 0
                        ' An error for one class and subject is shown and skipped, and the loop
                        ' moves on to the next pair.
                        Dim dt_SoTiet As DataTable = us4.GetSotiet_KeHoach_CuaTuanChon(dt_Tuan.Rows(j)("ID_kh_tuan"), dtLMTuan.Rows(k)("ID_mon"), dtLMTuan.Rows(k)("ID_lop"))
                        If dt_SoTiet.Rows.Count > 0 Then
                            If dt_SoTiet.Rows(0)("So_tiet_ly_thuyet").ToString <> "" Then
                                ' Converts weekly lecture hours into a number of sessions, one
                                ' session per three hours rounded up. For example, 7 hours gives 3
                                ' sessions. Values outside 1 to 12 leave So_tiet at 0, so nothing
                                ' is created.
                                Select Case dt_SoTiet.Rows(0)("So_tiet_ly_thuyet")
                                    Case 1, 2, 3
                                        So_tiet = 1
                                    Case 4, 5, 6
                                        So_tiet = 2
                                    Case 7, 8, 9
                                        So_tiet = 3
                                    Case 10, 11, 12
                                        So_tiet = 4
                                End Select
                            End If
                            If So_tiet > 0 Then
                                Dim dtTuanLyThuyet As DataTable = us4.DanhSach_LopGhep_Get_ThongTinTuanCu(dt_Tuan.Rows(j)("ID_kh_tuan"), dtLMTuan.Rows(k)("ID_mon"), dtLMTuan.Rows(k)("ID_lop"))
                                ' The shortfall is the sessions needed minus the rows returned for
                                ' the earlier week. When the result is zero or negative, the loop
                                ' below creates nothing.
                                Dim S_tiet_LT_ConThieu As Integer = So_tiet - dtTuanLyThuyet.Rows.Count
                                Dim S_tiet_LT_DaXep As Integer = dt_SoTiet.Rows(0)("So_tiet_ly_thuyet")
                                If dtTuanLyThuyet.Rows.Count > 0 Then
                                    ' Each missing session copies room, lecturer, shift, Top_thu
                                    ' and ID_lop_ghep from the first returned row, with a fixed
                                    ' length of 2 periods.
                                    For dt As Integer = 0 To S_tiet_LT_ConThieu - 1
                                        Try
                                            Dim objSuKien As ESS.Objects.Su_kien = New ESS.Objects.Su_kien
                                            objSuKien.ID_kh_tuan = dt_Tuan.Rows(j)("ID_kh_tuan")
                                            objSuKien.ID_lop = dtTuanLyThuyet.Rows(0)("ID_lop")
                                            objSuKien.ID_mon = dtTuanLyThuyet.Rows(0)("ID_mon")
                                            objSuKien.ID_phong = dtTuanLyThuyet.Rows(0)("ID_phong")
                                            objSuKien.ID_cb = dtTuanLyThuyet.Rows(0)("ID_cb")
                                            objSuKien.Ca_hoc = dtTuanLyThuyet.Rows(0)("Ca_hoc")
                                            objSuKien.Thu = -1
                                            objSuKien.Tiet = -1
                                            objSuKien.So_tiet = 2
                                            objSuKien.Loai_tiet = 0
                                            objSuKien.Da_xep_lich = False
                                            objSuKien.Locked = False
                                            objSuKien.Top_thu = dtTuanLyThuyet.Rows(0)("Top_thu")
                                            objSuKien.ID_lop_ghep = dtTuanLyThuyet.Rows(0)("ID_lop_ghep")
                                            Dim xep_tkb_bll As ESS.Bussines.Xep_ThoiKhoaBieu_BLL = New ESS.Bussines.Xep_ThoiKhoaBieu_BLL
                                            xep_tkb_bll.InsertDB_TKB(objSuKien)
                                        Catch ex As Exception
                                            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                        End Try

                                    Next
                                Else 'ko co tiet nao
                                    ' When no earlier-week rows exist, the sessions are built from
                                    ' the weekly plan row itself, and the remaining hours choose
                                    ' each session's length.
                                    For dt As Integer = 0 To So_tiet - 1

                                        Dim objSuKien As ESS.Objects.Su_kien = New ESS.Objects.Su_kien
                                        objSuKien.ID_kh_tuan = dt_Tuan.Rows(j)("ID_kh_tuan")
                                        objSuKien.ID_lop = dt_SoTiet.Rows(0)("ID_lop")
                                        objSuKien.ID_mon = dt_SoTiet.Rows(0)("ID_mon")
                                        objSuKien.ID_phong = dt_SoTiet.Rows(0)("ID_phong")
                                        objSuKien.ID_cb = dt_SoTiet.Rows(0)("ID_cb")
                                        objSuKien.Ca_hoc = dt_SoTiet.Rows(0)("Ca_hoc")
                                        objSuKien.Thu = -1
                                        objSuKien.Tiet = -1
                                        ' Each session takes 3 periods when the remaining hours
                                        ' are at most 3 or equal to 5, 6, 8 or 9, and 2 periods
                                        ' otherwise. Tracing 7 hours gives 2 (leaving 5), then 3
                                        ' (leaving 2), then 3.
                                        If S_tiet_LT_DaXep <= 3 Or S_tiet_LT_DaXep = 9 Or S_tiet_LT_DaXep = 8 Or S_tiet_LT_DaXep = 6 Or S_tiet_LT_DaXep = 5 Then
                                            objSuKien.So_tiet = 3
                                            S_tiet_LT_DaXep -= 3
                                        Else
                                            objSuKien.So_tiet = 2
                                            S_tiet_LT_DaXep -= 2
                                        End If

                                        objSuKien.Loai_tiet = 0
                                        objSuKien.Da_xep_lich = False
                                        objSuKien.Locked = False
                                        objSuKien.Top_thu = 0
                                        objSuKien.ID_lop_ghep = dt_SoTiet.Rows(0)("ID_lop_ghep")
                                        Dim xep_tkb_bll As ESS.Bussines.Xep_ThoiKhoaBieu_BLL = New ESS.Bussines.Xep_ThoiKhoaBieu_BLL
                                        xep_tkb_bll.InsertDB_TKB(objSuKien)
                                    Next
                                End If

                            End If
                        End If
                    Catch ex As Exception
                        ' A failure for one class and subject shows its message and continues with
                        ' the next pair.
                        Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End Try
                Next
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
End Class
