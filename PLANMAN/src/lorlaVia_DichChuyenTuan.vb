' Shifts the week plan of a set of classes in one registration term forward or backward by a
' number of weeks, then recomputes the start and end dates that depend on those weeks. Load reads
' the term row into mDtKyDangKy, shows the term, lists that school year's weeks in the grid and
' seeds both week spinners with the term's start week. The Chuyen click needs that term row,
' because it reads Rows(0) throughout. It turns the two spinner values into a week delta and
' snapshots the affected rows from four tables before changing anything. It then moves each row
' and finally rewrites dates from PLAN_KeHoachTuan. Per-row failures are collected so every row is
' tried, and the first one is rethrown at the end.
Imports ESSConnect
Public Class lorlaVia_DichChuyenTuan
    ''' <summary>
    ''' Term key used to filter the credit-class queries and to find the term row on load.
    ''' </summary>
    Dim mKy_dang_ky As Integer = 0
    ''' <summary>
    ''' Comma-separated class IDs as given by the caller; SQL only ever gets the
    ''' DanhSachID-normalised form, while the log message uses this raw text.
    ''' </summary>
    Dim mID_lops As String = ""
    Dim mTen_lops As String = ""
    ''' <summary>
    ''' Holds the single term row; btnChuyen_Click reads Rows(0) from it, so it relies on Load
    ''' having found that row.
    ''' </summary>
    Dim mDtKyDangKy As DataTable
    ''' <summary>
    ''' Weeks of the term's school year across its plans, bound to the grid for the user to look up
    ''' week numbers.
    ''' </summary>
    Dim mDtTuan As DataTable
    Public Sub New(ByVal Ky_dang_ky As Integer, ByVal ID_lops As String, ByVal Ten_lops As String)

        ' This call is required by the designer.
        InitializeComponent()
        ' The constructor only stores its arguments; all database work waits for Load.
        mKy_dang_ky = Ky_dang_ky
        mID_lops = ID_lops
        mTen_lops = Ten_lops
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub lorlaVia_DichChuyenTuan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Every query in this form passes False and a five-minute expiry from CacheConnect to
        ' Connect.SelectTable.
        mDtKyDangKy = Connect.SelectTable("SELECT * FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & mKy_dang_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)
        If mDtKyDangKy.Rows.Count > 0 Then
            lbHocKyDangKy.Text = "Bạn đang thao tác cho đợt " & mDtKyDangKy.Rows(0)("Dot") & " học kỳ " & mDtKyDangKy.Rows(0)("Hoc_ky") & " năm học " & mDtKyDangKy.Rows(0)("Nam_hoc")
            ' Nam_hoc is a quoted string literal, so it goes through ChuoiSQL to double any single
            ' quote before being concatenated.
            mDtTuan = Connect.SelectTable(" SELECT * FROM PLAN_KeHoachTuan a JOIN " _
                                          & " PLAN_KeHoachNam b ON b.ID_kh = a.ID_kh " _
                                          & " WHERE b.Nam_hoc = '" & ChuoiSQL(mDtKyDangKy.Rows(0)("Nam_hoc")) & "' ORDER BY a.Tuan_thu", False, CacheConnect.CacheExpiryTime.FiveMinutes)

            grcDanhSachTuan.DataSource = mDtTuan
            ' Both spinners start equal, so the click reports "no change" until the user edits the
            ' new start week.
            Tu_tuan_old.Value = mDtKyDangKy.Rows(0)("Tu_tuan")
            Tu_tuan_new.Value = mDtKyDangKy.Rows(0)("Tu_tuan")
        Else
            ' With no term row there is nothing to shift; Exit Sub stops the code below from
            ' reading Rows(0) of an empty table.
            Me.Close()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Splits on commas, parses each trimmed piece as a Long in the invariant culture and writes it
    ''' back in canonical form, e.g. " 12, 007" becomes "12,7". An empty piece or non-number throws
    ''' FormatException and a value beyond Long throws OverflowException; both reach the click
    ''' handler's outer Catch before any update runs.
    ''' </summary>
    Private Shared Function DanhSachID(ByVal ids As String) As String
        Dim parts As String() = ids.Split(","c)
        For i As Integer = 0 To parts.Length - 1
            parts(i) = Long.Parse(parts(i).Trim(), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
        Next
        Return String.Join(",", parts)
    End Function

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside '...' in SQL, e.g. 2023'24 becomes
    ''' 2023''24; Convert.ToString turns Nothing or DBNull into an empty string.
    ''' </summary>
    Private Shared Function ChuoiSQL(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnChuyen_Click(sender As Object, e As EventArgs) Handles btnChuyen.Click
        Try
            ' Both week numbers must be positive; ErrorProvider marks the offending spinner and
            ' nothing is changed.
            If Not Convert.ToInt32(Tu_tuan_old.Value) > 0 Then
                ErrorProvider1.SetError(Tu_tuan_old, "Không hợp lệ")
                Exit Sub
            End If

            If Not Convert.ToInt32(Tu_tuan_new.Value) > 0 Then
                ErrorProvider1.SetError(Tu_tuan_new, "Không hợp lệ")
                Exit Sub
            End If
            ' Equal weeks would give a delta of zero, so the handler stops with a notice instead
            ' of rewriting every row to itself.
            If Tu_tuan_old.Value = Tu_tuan_new.Value Then
                Thongbao("Không thấy sự thay đổi tuần", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Delta is new minus old: old 5 and new 8 give 3 (later), old 8 and new 5 give -3
            ' (earlier).
            Dim DeltaTuan As Integer = Convert.ToInt32(Tu_tuan_new.Value - Tu_tuan_old.Value)
            ' Normalising here means a bad ID list fails before the wait form appears or any row
            ' is read or changed.
            Dim ID_lops As String = DanhSachID(mID_lops)
            Dim Nam_hoc As String = ChuoiSQL(mDtKyDangKy.Rows(0)("Nam_hoc"))
            Dim display As Integer = 0
            Dim display_ As Integer = 0
            Dim abc As Integer = 0
            ' Keeps only the first failure; later failures are dropped while the remaining rows
            ' are still processed.
            Dim loiDauTien As Exception = Nothing
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption("Đang nạp dữ liệu cần xử lý")
            ' All four selects run before any update, so the row sets are fixed and rows moved by
            ' one loop cannot be picked up again by another. Only rows in week Tu_tuan_old or
            ' later are affected; with old week 5, rows in weeks 1 to 4 stay where they are.
            Dim DtableKeHoachToanTruong As DataTable = Connect.SelectTable(" SELECT a.ID_kh_lop, a.ID_kh_tuan, b.Tuan_thu FROM PLAN_KeHoachLop a JOIN " _
                                                                           & " PLAN_KeHoachTuan b ON b.ID_kh_tuan = a.ID_kh_tuan JOIN " _
                                                                           & " PLAN_KeHoachNam c ON c.ID_kh = b.ID_kh " _
                                                                           & " WHERE ID_lop IN (" & ID_lops & ") AND b.Tuan_thu >= " & Tu_tuan_old.Value & " AND c.Nam_hoc ='" & Nam_hoc & "'", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Detailed subject plan rows for the term's semester and school year, for the chosen
            ' classes, at or after the old start week.
            Dim DtableKeHoachMonHoc As DataTable = Connect.SelectTable(" SELECT b.ID_kh_mon_ct, b.ID_kh_tuan,c.Tuan_thu FROM PLAN_KeHoachMon a JOIN " _
                                                                       & " PLAN_KehoachMonChiTiet b ON b.ID_kh_mon = a.ID_kh_mon JOIN " _
                                                                       & " PLAN_KeHoachTuan c ON c.ID_kh_tuan = b.ID_kh_tuan " _
                                                                       & " WHERE a.Hoc_ky = " & mDtKyDangKy.Rows(0)("Hoc_ky") & " And A.Nam_hoc = '" & Nam_hoc & "'" _
                                                                       & " AND A.ID_lop IN (" & ID_lops & ") " _
                                                                       & " And c.Tuan_thu >= " & Tu_tuan_old.Value, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Credit-class events of this term whose class list shares at least one ID with the
            ' chosen list, compared element by element through dbo.SplitString.
            Dim DtableSukienTinChi_TC As DataTable = Connect.SelectTable(" SELECT ID, b.ID_lops, a.Tu_tuan, a.Den_tuan FROM PLAN_SukiensTinChi_TC a JOIN " _
                                                                         & " PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " _
                                                                         & " PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc " _
                                                                         & " WHERE c.Ky_dang_ky = " & mKy_dang_ky & " AND a.Tu_tuan >= " & Tu_tuan_old.Value _
                                                                         & " AND EXISTS(SELECT * FROM dbo.SplitString(b.ID_lops,',') WHERE ID_ IN (SELECT ID_ FROM dbo.SplitString('" & ID_lops & "',',')))", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Credit classes of this term starting at or after the old week, matched to the chosen
            ' classes the same way as the events.
            Dim DtableLopTinChi_TC As DataTable = Connect.SelectTable(" SELECT b.ID_lop_tc FROM " _
                                                                      & " PLAN_LopTinChi_TC b JOIN " _
                                                                      & " PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc " _
                                                                      & " WHERE c.Ky_dang_ky = " & mKy_dang_ky & " AND b.Tu_tuan >= " & Tu_tuan_old.Value _
                                                                      & " AND EXISTS(SELECT * FROM dbo.SplitString(b.ID_lops,',') WHERE ID_ IN (SELECT ID_ FROM dbo.SplitString('" & ID_lops & "',',')))", False, CacheConnect.CacheExpiryTime.FiveMinutes)

            '------KẾ HOẠCH TOÀN TRƯỜNG từ DtableKeHoachToanTruong
            For Each item As DataRow In DtableKeHoachToanTruong.Rows
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption("Đang xử lý kế hoạch toàn trường")
                Try
                    ' The target is the week in the same yearly plan (ID_kh) whose Tuan_thu is the
                    ' current one plus the delta. If that week exists, the row is repointed to its
                    ' ID_kh_tuan; if not, e.g. week 10 plus 3 in a plan with no week 13, the row
                    ' is left unchanged and no error is raised.
                    Connect.Execute(" IF EXISTS(SELECT TOP 1 ID_kh_tuan FROM " _
                                            & " PLAN_KeHoachTuan WHERE " _
                                            & " ID_kh = (SELECT ID_kh FROM PLAN_KeHoachTuan WHERE ID_kh_tuan = " & item("ID_kh_tuan") & " ) " _
                                            & " And " _
                                            & " Tuan_thu = ( CONVERT(INT,(SELECT TOP 1 Tuan_thu FROM PLAN_KeHoachTuan WHERE ID_kh_tuan = " & item("ID_kh_tuan") & ")) + " & DeltaTuan & " )) " _
                                            & " BEGIN " _
                                            & "     UPDATE PLAN_KeHoachLop SET ID_kh_tuan =  " _
                                            & "     ( " _
                                            & "         SELECT TOP 1 ID_kh_tuan FROM " _
                                            & "         PLAN_KeHoachTuan WHERE " _
                                            & "         ID_kh = (SELECT ID_kh FROM PLAN_KeHoachTuan WHERE ID_kh_tuan = " & item("ID_kh_tuan") & " ) " _
                                            & "         And " _
                                            & "         Tuan_thu = ( CONVERT(INT,(SELECT TOP 1 Tuan_thu FROM PLAN_KeHoachTuan WHERE ID_kh_tuan = " & item("ID_kh_tuan") & ")) + " & DeltaTuan & ") " _
                                            & "     ) " _
                                            & "     WHERE ID_kh_lop = " & item("ID_kh_lop") & " END")

                Catch ex As Exception
                    ' Records the failure and moves on to the next row instead of aborting the
                    ' whole shift.
                    If loiDauTien Is Nothing Then loiDauTien = ex
                End Try
            Next
            '------KẾ HOẠCH MÔN HỌC từ DtableKeHoachMonHoc
            For Each item As DataRow In DtableKeHoachMonHoc.Rows
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption("Đang xử lý kế hoạch chi tiết")
                Try
                    ' Same remapping as the class plan, applied to detailed subject plan rows
                    ' keyed by ID_kh_mon_ct.
                    Connect.Execute(" IF EXISTS(SELECT TOP 1 ID_kh_tuan FROM " _
                                            & " PLAN_KeHoachTuan WHERE " _
                                            & " ID_kh = (SELECT ID_kh FROM PLAN_KeHoachTuan WHERE ID_kh_tuan = " & item("ID_kh_tuan") & " ) " _
                                            & " AND " _
                                            & " Tuan_thu = ( CONVERT(INT,(SELECT TOP 1 Tuan_thu FROM PLAN_KeHoachTuan WHERE ID_kh_tuan = " & item("ID_kh_tuan") & ")) + " & DeltaTuan & " )) " _
                                            & " BEGIN " _
                                            & "     UPDATE PLAN_KehoachMonChiTiet SET ID_kh_tuan =  " _
                                            & "     ( " _
                                            & "         SELECT TOP 1 ID_kh_tuan FROM " _
                                            & "         PLAN_KeHoachTuan WHERE " _
                                            & "         ID_kh = (SELECT ID_kh FROM PLAN_KeHoachTuan WHERE ID_kh_tuan = " & item("ID_kh_tuan") & " ) " _
                                            & "         AND " _
                                            & "         Tuan_thu = ( CONVERT(INT,(SELECT TOP 1 Tuan_thu FROM PLAN_KeHoachTuan WHERE ID_kh_tuan = " & item("ID_kh_tuan") & ")) + " & DeltaTuan & ") " _
                                            & "     ) " _
                                            & "     WHERE ID_kh_mon_ct = " & item("ID_kh_mon_ct") & " END")

                Catch ex As Exception
                    If loiDauTien Is Nothing Then loiDauTien = ex
                End Try
            Next

            For Each item As DataRow In DtableLopTinChi_TC.Rows
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption("Đang xử lý lớp tín chỉ")
                Try
                    ' Credit classes store week numbers directly, so both ends shift by the delta
                    ' without checking that the target weeks exist; their dates are rewritten
                    ' afterwards.
                    Connect.Execute(" UPDATE PLAN_LopTinChi_TC SET " _
                                    & " Tu_tuan = Tu_tuan + " & DeltaTuan & ", " _
                                    & " Den_tuan = Den_tuan + " & DeltaTuan & " " _
                                    & " WHERE ID_lop_tc = " & item("ID_lop_tc"))
                Catch ex As Exception
                    If loiDauTien Is Nothing Then loiDauTien = ex
                End Try
            Next

            For Each item As DataRow In DtableSukienTinChi_TC.Rows
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption("Đang xử lý lịch học và lịch giảng chi tiết")
                Try
                    ' Shifts the event's own week range by the same delta as its credit class.
                    Connect.Execute(" UPDATE PLAN_SukiensTinChi_TC SET " _
                                    & " Tu_tuan = Tu_tuan + " & DeltaTuan & ", " _
                                    & " Den_tuan = Den_tuan + " & DeltaTuan & " " _
                                    & " WHERE ID = " & item("ID"))
                    ' Moves the event's rows in plan_sukientinchi_TC_khaubai by the same delta so
                    ' they stay aligned with the event.
                    Connect.Execute(" IF EXISTS(SELECT * FROM plan_sukientinchi_TC_khaubai WHERE ID_su_kien = " & item("ID") & ") " _
                                    & " BEGIN " _
                                    & "     UPDATE plan_sukientinchi_TC_khaubai SET Tuan_thu = Tuan_thu + " & DeltaTuan & " WHERE ID_su_kien = " & item("ID") & " END")

                Catch ex As Exception
                    If loiDauTien Is Nothing Then loiDauTien = ex
                End Try
            Next

            '-Thời khoá biểu chi tiết----------------------------------------------------------------------------------------------------------------------------------
            Try
                ' These four date updates must run after the shifting loops, because they look up
                ' dates from the new week numbers. They have no term or class filter, so they
                ' recompute dates for every credit class and event whose week matches a plan week;
                ' because of the inner joins, rows whose week has no matching plan week keep their
                ' old dates.
                Connect.Execute(" UPDATE a SET " _
                                & " a.Tu_ngay = e.Tu_ngay  " _
                                & " FROM  " _
                                & " PLAN_LopTinChi_TC a JOIN " _
                                & " PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN " _
                                & " PLAN_HocKyDangKy_TC c ON c.Ky_dang_ky = b.Ky_dang_ky JOIN " _
                                & " PLAN_KeHoachNam d ON d.Nam_hoc = c.Nam_hoc JOIN " _
                                & " PLAN_KeHoachTuan e ON e.ID_kh = d.ID_kh AND e.Tuan_thu = a.Tu_tuan")


                ' End date comes from the Den_ngay of the week equal to the class's Den_tuan,
                ' mirroring the start-date update.
                Connect.Execute(" UPDATE a SET " _
                                & " a.Den_ngay = e.Den_ngay  " _
                                & " FROM  " _
                                & " PLAN_LopTinChi_TC a JOIN " _
                                & " PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN " _
                                & " PLAN_HocKyDangKy_TC c ON c.Ky_dang_ky = b.Ky_dang_ky JOIN " _
                                & " PLAN_KeHoachNam d ON d.Nam_hoc = c.Nam_hoc JOIN " _
                                & " PLAN_KeHoachTuan e ON e.ID_kh = d.ID_kh AND e.Tuan_thu = a.Den_tuan")


                ' Events take the start date of the week matching their own Tu_tuan, reached
                ' through their credit class, term and school-year plan.
                Connect.Execute(" UPDATE f SET " _
                                & " f.Tu_ngay = e.Tu_ngay  " _
                                & " FROM  " _
                                & " PLAN_SukiensTinChi_TC f JOIN " _
                                & " PLAN_LopTinChi_TC a ON a.ID_lop_tc = f.ID_lop_tc JOIN " _
                                & " PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN " _
                                & " PLAN_HocKyDangKy_TC c ON c.Ky_dang_ky = b.Ky_dang_ky JOIN " _
                                & " PLAN_KeHoachNam d ON d.Nam_hoc = c.Nam_hoc JOIN " _
                                & " PLAN_KeHoachTuan e ON e.ID_kh = d.ID_kh AND e.Tuan_thu = f.Tu_tuan")

                ' Events take the end date of the week matching their own Den_tuan, reached the
                ' same way.
                Connect.Execute(" UPDATE f SET " _
                                & " f.Den_ngay = e.Den_ngay  " _
                                & " FROM  " _
                                & " PLAN_SukiensTinChi_TC f JOIN " _
                                & " PLAN_LopTinChi_TC a ON a.ID_lop_tc = f.ID_lop_tc JOIN " _
                                & " PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN " _
                                & " PLAN_HocKyDangKy_TC c ON c.Ky_dang_ky = b.Ky_dang_ky JOIN " _
                                & " PLAN_KeHoachNam d ON d.Nam_hoc = c.Nam_hoc JOIN " _
                                & " PLAN_KeHoachTuan e ON e.ID_kh = d.ID_kh AND e.Tuan_thu = f.Den_tuan")
            Catch ex As Exception
                ' One failure here ends the remaining date updates, unlike the per-row loops.
                If loiDauTien Is Nothing Then loiDauTien = ex
            End Try
            ' Rethrown only after every step has run, so changes that succeeded stay in place
            ' while the log entry and success message are skipped.
            If loiDauTien IsNot Nothing Then Throw loiDauTien
            ' The log entry is written only when no step failed, and records the delta and the raw
            ' class ID text.
            SaveLog(733, LoaiSuKien.Sua, gobjUser.UserName + " dịch chuyển " & DeltaTuan & " tuần kế hoạch của lớp: " & mID_lops)
            Thongbao("Thành công!! Bạn hãy tải lại các dữ liệu liên quan để kiểm tra", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)

        Catch ex As Exception
            ' Errors end up here, including the first per-row error and a bad ID list from
            ' DanhSachID.
            MessageBox.Show(ex.Message)
        Finally
            ' Runs on every exit path, including validation exits and errors, so the wait form
            ' never stays open.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
