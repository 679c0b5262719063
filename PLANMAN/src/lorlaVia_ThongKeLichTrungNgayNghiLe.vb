' Lists scheduled class events that fall on holidays, so they can be reviewed in a grid and
' exported to Excel. The constructor stores the event list, the credit-class list and the term
' values. On load the class picker is filled, and each change to it is copied into mID_lops. The
' summary button reads the course plan, week plan and holiday table, and expands every holiday
' into one row per day carrying a weekday index and week number. It then matches events against
' those days, optionally drops over-scheduled classes, and binds the rows that InsertRow builds to
' the grid.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraSplashScreen
Imports ESS.Bussines
Imports ESSConnect

Public Class lorlaVia_ThongKeLichTrungNgayNghiLe
    Public mListSuKien As List(Of Su_kienModel)
    Public mListLopTinChi As List(Of LopTinChiModel)
    ''' <summary>
    ''' Registration term injected into both SQL queries below; it selects the course plan and,
    ''' through PLAN_HocKyDangKy_TC, the academic year of the week plan.
    ''' </summary>
    Dim mKy_dang_ky As Integer = 0
    Dim mHoc_ky As Integer = 0
    Dim mNam_hoc As String = ""
    ''' <summary>
    ''' Comma-separated class IDs taken from the picker; while empty, the matching step applies no
    ''' class filter at all.
    ''' </summary>
    Dim mID_lops As String = ""

    Public Sub New(ListSuKien As List(Of Su_kienModel), ListLopTinChi As List(Of LopTinChiModel), Ky_dang_ky As Integer, Hoc_ky As Integer, Nam_hoc As String)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        mListSuKien = ListSuKien
        mListLopTinChi = ListLopTinChi
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mKy_dang_ky = Ky_dang_ky
    End Sub

    Private Sub lorlaVia_ThongKeTrungSuKien_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Fills the class picker using the stored semester and year; the other arguments are
        ' passed as zero.
        FillTokenEditLopTKB(cmbLop, 0, 0, 0, 0, 0, mHoc_ky, mNam_hoc)
    End Sub
    Private Sub btnTongHopTrungPhamVi_Click(sender As Object, e As EventArgs) Handles btnTongHopTrungPhamVi.Click
        Dim mDtKeHoachMonHocTinChi As DataTable
        Dim mDtKeHoachTuan As DataTable
        Dim dtNgayNghiLe As DataTable
        Dim dtNgayNghiLeFull As DataTable
        Dim mListIDLop As New List(Of String)
        Dim dtSuKienPhamVi As DataTable

        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu ...")
            ' So_tiet_da_xep sums So_tiet times the week count over events that have a teacher,
            ' day, period and room, e.g. 3 periods in weeks 1 to 10 gives 30; it is compared with
            ' Ly_thuyet or Thuc_hanh when the total check is on.
            mDtKeHoachMonHocTinChi = Connect.SelectTable(" SELECT b.ID_lop_tc, b.isThuc_hanh, b.ID_lop_lt, ISNULL(a.Ly_thuyet,0) AS Ly_thuyet, ISNULL(a.Thuc_hanh,0) AS Thuc_hanh, (ISNULL(a.Ly_thuyet,0) + ISNULL(a.Thuc_hanh,0)) AS So_tiet, 
 ISNULL((SELECT SUM(So_tiet*(Den_tuan - Tu_tuan +1)) FROM PLAN_SukiensTinChi_TC 
 WHERE ID_cb IS NOT NULL AND Thu >=0 AND Tiet >=0 AND ID_phong > 0 AND ID_lop_tc = b.ID_lop_tc),0) AS So_tiet_da_xep 
 FROM PLAN_MonTinChi_TC a JOIN 
 PLAN_LopTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc 
 WHERE a.Ky_dang_ky = " & mKy_dang_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Week plan of the academic year belonging to the registration term; used only to turn
            ' holiday dates into week numbers.
            mDtKeHoachTuan = Connect.SelectTable("SELECT a.* FROM PLAN_KeHoachTuan a JOIN 
PLAN_KeHoachNam b ON b.ID_kh = a.ID_kh 
WHERE b.Nam_hoc = (SELECT TOP 1 Nam_hoc FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & mKy_dang_ky & ")", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Thus and Tuan_thu start as empty string columns and are filled per day in the
            ' expanded copy.
            dtNgayNghiLe = Connect.SelectTable(" SELECT a.*, '' AS Thus, '' Tuan_thu FROM PLAN_NgayNghiLe a", False, CacheConnect.CacheExpiryTime.FiveMinutes)

            dtNgayNghiLeFull = New DataTable
            ' Clone copies the columns but no rows, so the expanded table keeps the same schema
            ' including Thus and Tuan_thu.
            dtNgayNghiLeFull = dtNgayNghiLe.Clone
            For Each dt As DataRow In dtNgayNghiLe.Rows
                Dim dtBD As Date = CDate(dt("Tu_ngay").ToString)
                Dim dtKT As Date = CDate(dt("Den_ngay").ToString)

                Dim mListThu As New List(Of String)
                While (dtBD <= dtKT)
                    Dim WeekDayIdx As Integer
                    ' Maps .NET day numbers to a Monday-based index: Monday 1 becomes 0, Saturday
                    ' 6 becomes 5, Sunday 0 becomes 6, matching the event Thu values.
                    WeekDayIdx = IIf(dtBD.DayOfWeek = DayOfWeek.Sunday, 6, dtBD.DayOfWeek - 1)

                    Dim mDataRow = dtNgayNghiLeFull.NewRow
                    mDataRow("ID") = dt("ID")
                    mDataRow("Ten_ngay_nghi_le") = dt("Ten_ngay_nghi_le")
                    mDataRow("Tu_ngay") = dt("Tu_ngay")
                    mDataRow("Den_ngay") = dt("Den_ngay")
                    mDataRow("Thus") = WeekDayIdx
                    ' Dates are written month first inside # literals, as DataTable.Select
                    ' expects; if several weeks contain the day, the first one returned is used.
                    Dim rowsKH As DataRow() = mDtKeHoachTuan.Select("Tu_ngay <= #" & dtBD.ToString("MM-dd-yyyy") & "# AND #" & dtBD.ToString("MM-dd-yyyy") & "# <= Den_ngay")
                    If rowsKH.Length > 0 Then
                        mDataRow("Tuan_thu") = rowsKH(0)("Tuan_thu")
                    Else
                        ' A day outside every planned week gets week 0, so it only matches events
                        ' whose range starts at week 0 or lower.
                        mDataRow("Tuan_thu") = 0
                    End If

                    dtNgayNghiLeFull.Rows.Add(mDataRow)

                    dtBD = dtBD.AddDays(1)
                End While
            Next

            ' When the picker value is empty, all tokens are collected, but the filter below reads
            ' mListIDLop only when mID_lops is not empty.
            If mID_lops = "" Then
                For i As Integer = 0 To cmbLop.Properties.Tokens.Count - 1
                    mListIDLop.Add(cmbLop.Properties.Tokens(i).Value)
                Next
            Else
                Dim arrListID = mID_lops.Split(",")
                For i As Integer = 0 To arrListID.Count - 1
                    mListIDLop.Add(arrListID(i))
                Next

            End If

            'Tạo chấm tuần cần tìm sự kiện trùng
            '-----------------------------------------------------------------------------
            dtSuKienPhamVi = New DataTable
            dtSuKienPhamVi.TableName = "dtSuKienPhamVi"
            dtSuKienPhamVi.Columns.Add("ID_lop_tc", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("Loai_lop", GetType(String))
            dtSuKienPhamVi.Columns.Add("Ten_lop_tc", GetType(String))
            dtSuKienPhamVi.Columns.Add("ID", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("Tu_tuan", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("Den_tuan", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("ID_cb", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("ID_phong", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("So_tiet", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("Buoi_hoc", GetType(String))
            dtSuKienPhamVi.Columns.Add("So_phong", GetType(String))
            dtSuKienPhamVi.Columns.Add("Ma_cb", GetType(String))
            dtSuKienPhamVi.Columns.Add("Ho_ten", GetType(String))
            dtSuKienPhamVi.Columns.Add("Ten_mon", GetType(String))
            dtSuKienPhamVi.Columns.Add("ID_mon", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("Thu", GetType(String))
            dtSuKienPhamVi.Columns.Add("Tiet", GetType(String))
            dtSuKienPhamVi.Columns.Add("Nhip", GetType(String))
            dtSuKienPhamVi.Columns.Add("Beat", GetType(String))
            dtSuKienPhamVi.Columns.Add("Dien_giai", GetType(String))
            dtSuKienPhamVi.Columns.Add("Nhom_tu_chon", GetType(Integer))
            SplashScreenManager.Default.SetWaitFormDescription("Tìm sự kiện trùng")
            For Each ngaynghile As DataRow In dtNgayNghiLeFull.Rows
                Dim mListData As List(Of Su_kienModel)
                ' Keeps only events with a scheduled day and period whose week range contains the
                ' holiday's week, inclusive at both ends, and of the classes chosen, if any.
                mListData = mListSuKien.Where(Function(x) ngaynghile("Thus").ToString.Split(",").Contains(x.Thu) And x.Thu >= 0 And x.Tiet >= 0 _
                                              And x.Tu_tuan <= ngaynghile("Tuan_thu") And ngaynghile("Tuan_thu") <= x.Den_tuan _
                                              And (mID_lops = "" OrElse mListIDLop.Any(Function(l) x.ID_lops.Contains(CInt(l))))).ToList
                For Each sk In mListData
                    ' The holiday name goes into both Nhip and Beat; Dien_giai shows the day as
                    ' Thu + 2, e.g. Thu 0 gives "Trùng thứ :2 tuần thứ: 5" for week 5.
                    InsertRow(dtSuKienPhamVi, sk, ngaynghile("Ten_ngay_nghi_le"), ngaynghile("Ten_ngay_nghi_le"), "Trùng thứ :" & sk.Thu + 2 & " tuần thứ: " & ngaynghile("Tuan_thu"))
                Next
            Next

            If chkCheckTongTiet.Checked = True Then
                ' Runs from the last row down so removing row r does not shift the indexes still
                ' to be visited.
                For r As Integer = dtSuKienPhamVi.Rows.Count - 1 To 0 Step -1
                    Dim rowSuKien As DataRow = dtSuKienPhamVi.Rows(r)
                    Dim rows = mDtKeHoachMonHocTinChi.Select("ID_lop_tc = " & rowSuKien("ID_lop_tc"))
                    If rows.Length > 0 Then
                        ' Practice classes, flagged by isThuc_hanh or by a linked lecture class,
                        ' are checked against Thuc_hanh; all others against Ly_thuyet. A match is
                        ' removed only when the scheduled total exceeds the plan, so equal totals
                        ' stay.
                        If rows(0)("isThuc_hanh") Or CInt(rows(0)("ID_lop_lt")) > 0 Then
                            If rows(0)("So_tiet_da_xep") > rows(0)("Thuc_hanh") Then
                                dtSuKienPhamVi.Rows.Remove(dtSuKienPhamVi.Rows(r))
                            End If
                        Else
                            If rows(0)("So_tiet_da_xep") > rows(0)("Ly_thuyet") Then
                                dtSuKienPhamVi.Rows.Remove(dtSuKienPhamVi.Rows(r))
                            End If
                        End If

                    End If
                Next

            End If
            grcDanhSach.DataSource = dtSuKienPhamVi
            grvDanhSach.ViewCaption = "Có " & dtSuKienPhamVi.Rows.Count & " sự kiện"
        Catch ex As Exception
            ' Any failure while loading or matching is shown as a message; the Finally block
            ' closes the wait form in every case.
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub InsertRow(dt As DataTable, sk As Su_kienModel, Nhip As String, Beat As String, Dien_giai As String)
        Try
            Dim newrow As DataRow = dt.NewRow

            ' Events whose class is not in mListLopTinChi are skipped without a row, and any
            ' exception below is swallowed, so such events simply do not appear in the grid.
            Dim lt = mListLopTinChi.FirstOrDefault(Function(x) x.ID_lop_tc = sk.ID_lop_tc)
            If IsNothing(lt) = True Then
                Return
            End If
            ' A linked lecture class (ID_lop_lt > 0) marks the event as practice.
            If sk.ID_lop_lt > 0 Then
                newrow("Loai_lop") = "TH"
            Else
                newrow("Loai_lop") = "LT"
            End If
            newrow("ID_lop_tc") = sk.ID_lop_tc
            newrow("Ten_lop_tc") = lt.Ten_lop_tc
            newrow("ID_cb") = sk.ID_cb
            newrow("ID_phong") = sk.ID_phong
            newrow("Ho_ten") = sk.Ho_ten
            newrow("Ma_cb") = sk.Ma_cb
            newrow("Ten_mon") = lt.Ten_mon & " ( TC: " & lt.So_tin_chi & "/ LT: " & lt.Ly_thuyet & "/ TH: " & lt.Thuc_hanh & " )"
            newrow("ID_mon") = lt.ID_mon
            ' Left as DBNull when the elective group is zero or negative, so the grid shows it
            ' blank.
            If lt.Nhom_tu_chon > 0 Then newrow("Nhom_tu_chon") = lt.Nhom_tu_chon
            newrow("ID") = sk.ID
            newrow("Buoi_hoc") = "#" & sk.Buoi_so
            ' Week columns show the in-batch range, while the matching used Tu_tuan and Den_tuan.
            newrow("Tu_tuan") = sk.Tu_tuan_trong_dot
            newrow("Den_tuan") = sk.Den_tuan_trong_dot
            newrow("So_tiet") = sk.So_tiet
            newrow("So_phong") = sk.So_phong
            If sk.Tiet > -1 Then
                ' Shown as a 1-based inclusive range, e.g. Tiet 0 with So_tiet 3 gives "1-3".
                newrow("Tiet") = sk.Tiet + 1 & "-" & sk.Tiet + sk.So_tiet
            End If
            If sk.Thu > -1 Then
                newrow("Thu") = sk.Thu + 2
            End If
            ' Sunday (Thu 6) becomes 8 and is replaced by "CN"; this overrides the number set just
            ' above.
            If sk.Thu + 2 = 8 Then
                newrow("Thu") = "CN"
            End If
            newrow("Nhip") = Nhip
            newrow("Beat") = Beat
            newrow("Dien_giai") = Dien_giai
            dt.Rows.Add(newrow)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbLop_EditValueChanged(sender As Object, e As EventArgs) Handles cmbLop.EditValueChanged
        ' Keeps the raw editor value, split on commas at matching time.
        mID_lops = CType(sender, DevExpress.XtraEditors.BaseEdit).EditValue
    End Sub
    Private Sub btnXuatExcel_Click(sender As Object, e As EventArgs) Handles btnXuatExcel.Click
        Try
            ' Exports what the grid currently holds, so it is empty until the summary has run.
            ExportToExcel(grcDanhSach)
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
