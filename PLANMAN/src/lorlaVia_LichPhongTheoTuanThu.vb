' Builds a weekly room-occupancy grid: for each room and each weekday it shows which class periods
' are taken by room loans, credit-class events and exam sessions within a chosen week range. The
' semester, school-year and registration-period lookups narrow the weeks offered in the from-week
' and to-week lookups. The load button reads all rooms, runs one combined booking query, and turns
' the matching bookings for each room and day into a period string through GetListTiet. The fields
' hold the current filter values, and the EditValueChanged handlers keep them in step with the
' lookups.
Imports DevExpress.XtraSplashScreen
Imports ESSConnect.CacheConnect
Imports ESSConnect.Connect

Public Class lorlaVia_LichPhongTheoTuanThu
    ''' <summary>
    ''' Current filter values, seeded by the parameterised constructor and then rewritten by the
    ''' lookup handlers; zero or empty means nothing is chosen.
    ''' </summary>
    Dim mHoc_ky As Integer = 0
    Dim mNam_hoc As String = ""
    Dim mKy_dang_ky As Integer = 0
    Dim mTuan_thu As Integer = 0
    Dim mLoader As Boolean = False

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Stores the caller's filter so that Load can preselect it; a value of zero or an empty school
    ''' year leaves that lookup unselected.
    ''' </summary>
    Public Sub New(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Ky_dang_ky As Integer, ByVal Tuan_thu As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mKy_dang_ky = Ky_dang_ky
        mTuan_thu = Tuan_thu
    End Sub
    Private Sub lorlaVia_LichPhongTheoTuanThu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps the constructor values and writes them back after the lookups are filled, so
        ' anything the EditValueChanged handlers write to the fields during filling is discarded.
        Dim hoc_ky = mHoc_ky, nam_hoc = mNam_hoc
        mdlCommon.FillLuHocKy(luHocKy)
        mdlCommon.FillLuNamHoc(luNamHoc)
        mHoc_ky = hoc_ky : mNam_hoc = nam_hoc
        If mHoc_ky > 0 Then
            luHocKy.EditValue = mHoc_ky
        End If
        If Not mNam_hoc = "" Then
            ' The lookup is keyed on the number before the hyphen of the school-year text. Setting
            ' it also fires luNamHoc_EditValueChanged, which reloads the period and week lookups.
            luNamHoc.EditValue = CInt(mNam_hoc.Split("-"c)(0))
            mdlCommon.FillLuTuanThu(luTuTuan, mNam_hoc)
            mdlCommon.FillLuTuanThu(luDenTuan, mNam_hoc)
        End If
        ' The registration periods depend on both the semester and the school year, so this fill
        ' runs only after both are restored.
        mdlCommon.FillLuKyDangKy(luDot, mHoc_ky, mNam_hoc)
        If mKy_dang_ky > 0 Then
            luDot.EditValue = mKy_dang_ky
        End If
        ' Preselects a single week, using the same week as both the start and the end of the
        ' range.
        If mTuan_thu > 0 Then
            luTuTuan.EditValue = mTuan_thu
            luDenTuan.EditValue = mTuan_thu
        End If
        mLoader = True
    End Sub

    Private Sub btnTai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTai.Click
        ' Both week lookups must hold a numeric key before the date range can be read from their
        ' Tu_ngay and Den_ngay columns.
        If Not IsNumeric(luTuTuan.EditValue) Or Not IsNumeric(luDenTuan.EditValue) Then
            Thongbao("Chưa chọn từ tuần đến tuần", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Else
            Try
                Dim tu_ngay = CDate(luTuTuan.GetColumnValue("Tu_ngay"))
                Dim den_ngay = CDate(luDenTuan.GetColumnValue("Den_ngay"))

                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu ...")

                ' One row per room, ordered by campus, building and floor. T_0 to T_6 start empty
                ' and later receive one period string per weekday, where 0 is Monday and 6 is
                ' Sunday, matching the Thu mapping used in the booking query.
                Dim tbPhong As DataTable = SelectTable("SELECT a.ID_phong, a.ID_co_so, a.ID_nha, a.ID_tang, b.Ten_co_so, c.Ten_nha, d.Ten_tang, a.So_phong, a.Suc_chua," & _
                                                       "N'' [T_0],N'' [T_1],N'' [T_2],N'' [T_3],N'' [T_4],N'' [T_5],N'' [T_6] " & vbCrLf & _
                                                       "FROM dmPhongHoc a JOIN " & vbCrLf & _
                                                       "dmCoSoDaoTao b ON b.ID_co_so = a.ID_co_so LEFT JOIN " & vbCrLf & _
                                                       "dbo.dmToaNha c ON c.ID_nha = a.ID_nha LEFT JOIN " & vbCrLf & _
                                                       "dbo.dmTang d ON d.ID_TANG = a.ID_tang " & vbCrLf & _
                                                       "ORDER BY a.ID_co_so, a.ID_nha, a.ID_tang", False, CacheExpiryTime.Sate)
                ' Recursive expansion of each active room loan into one row per day, from
                ' Ngay_muon up to its Ngay_tra. The anchor keeps only loans that overlap the
                ' chosen weeks. DATEPART(dw) is turned into 0 = Monday … 6 = Sunday, assuming SQL
                ' Server's default first weekday of Sunday: Sunday 1 → 6, Tuesday 3 → 1. The
                ' statement ends with OPTION (MAXRECURSION 0), so long loans are not cut off by
                ' the default recursion limit.
                Dim Query As String = "WITH tableMuonPhong AS ( " & vbCrLf & _
                                                                "(SELECT ID_muonphong AS ID, 0 ID_lop_tc, a.ID_phong, '' ID_cb, CASE DATEPART(dw, a.Ngay_muon) When 1 Then 6 Else  DATEPART(dw,a.Ngay_muon) -2 End As Thu, " & vbCrLf & _
                                                                "    a.Tiet_bat_dau Tiet, a.Tiet_ket_thuc - a.Tiet_bat_dau +1 So_tiet,-1 Loai_tiet,0 Da_xep_lich,'' Ghi_chu,a.Ngay_muon Tu_ngay,a.Ngay_muon Den_ngay,0 Tu_tuan, 0 Den_tuan, -1 Ca_hoc,NULL Tu_ngay_dk " & vbCrLf & _
                                                                "    FROM PLAN_MuonPhongHoc a " & vbCrLf & _
                                                                String.Format("    WHERE a.ID_phong > 0 AND Trang_thai = 1 AND a.Tiet_bat_dau > -1 AND a.Tiet_ket_thuc > -1 AND a.Tiet_ket_thuc >= a.Tiet_bat_dau AND a.Ngay_muon <= '{0}' AND a.Ngay_tra >= '{1}' AND a.Ngay_muon <= a.Ngay_tra) ", ConvertDateToStringSql(CStr(den_ngay)), ConvertDateToStringSql(CStr(tu_ngay))) & vbCrLf & _
                                                                "    UNION ALL  " & vbCrLf & _
                                                                "    (SELECT ID, ID_lop_tc,ID_phong, ID_cb, CASE DATEPART(dw, DATEADD(DAY, 1, Tu_ngay)) When 1 Then 6 Else  DATEPART(dw,DATEADD(DAY, 1, Tu_ngay)) -2 End As Thu, " & vbCrLf & _
                                                                "    Tiet, So_tiet,Loai_tiet, Da_xep_lich,Ghi_chu,DATEADD(DAY, 1, Tu_ngay) AS Tu_ngay,DATEADD(DAY, 1, Tu_ngay) AS Den_ngay, Tu_tuan, Den_tuan, Ca_hoc, Tu_ngay_dk " & vbCrLf & _
                                                                "    FROM tableMuonPhong " & vbCrLf & _
                                                                "    WHERE DATEADD(DAY, 1, Tu_ngay) <= (SELECT Ngay_tra FROM PLAN_MuonPhongHoc WHERE ID_muonphong = tableMuonPhong.ID)) " & vbCrLf & _
                                                            ")" & vbCrLf & _
                                                            "SELECT * FROM tableMuonPhong"

                ' Credit-class events whose own date span overlaps the chosen range. The joins
                ' keep only events whose class, subject and registration period exist, and Thu >=
                ' 0 drops events with no weekday set.
                Query = Query & vbCrLf & _
                                "UNION ALL " & vbCrLf & _
                                "(" & vbCrLf & _
                                "    SELECT a.ID, a.ID_lop_tc,a.ID_phong, a.ID_cb,a.Thu, " & vbCrLf & _
                                "    a.Tiet, a.So_tiet, a.Loai_tiet, a.Da_xep_lich, a.Ghi_chu, a.Tu_ngay, a.Den_ngay, a.Tu_tuan, a.Den_tuan," & vbCrLf & _
                                "    a.Ca_hoc,a.Tu_ngay_dk FROM PLAN_SukiensTinChi_TC a JOIN " & vbCrLf & _
                                "    PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " & vbCrLf & _
                                "    PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN " & vbCrLf & _
                                "    PLAN_HocKyDangKy_TC d ON d.Ky_dang_ky = c.Ky_dang_ky " & vbCrLf & _
                                String.Format("    WHERE a.ID_phong > 0 AND a.Thu >= 0 AND a.Tu_ngay <= '{0}' AND a.Den_ngay >= '{1}'", ConvertDateToStringSql(CStr(den_ngay)), ConvertDateToStringSql(CStr(tu_ngay))) & vbCrLf & _
                                ")"

                ' Exam-room sessions dated inside the range become one row each, with their
                ' weekday mapped the same way. The MAXRECURSION option has to sit at the very end
                ' of the whole statement, so it is appended after this last part.
                Query = Query & vbCrLf & _
                                "UNION ALL " & vbCrLf & _
                                "(" & vbCrLf & _
                                "    SELECT 0 ID, 0 ID_lop_tc,a.ID_phong, '' ID_cb,CASE DATEPART(dw, a.Ngay_thi) When 1 Then 6 Else  DATEPART(dw,a.Ngay_thi) -2 End As Thu, " & vbCrLf & _
                                "    a.Tu_tiet Tiet, a.So_tiet, -1 Loai_tiet, 0 Da_xep_lich, NULL Ghi_chu, a.Ngay_thi Tu_ngay, a.Ngay_thi Den_ngay, 0 Tu_tuan, 0 Den_tuan, " & vbCrLf & _
                                "    -1 Ca_hoc,NULL Tu_ngay_dk " & vbCrLf & _
                                String.Format("    FROM dbo.TCT_DotThi_Phong a WHERE a.ID_phong > 0 And a.Ngay_thi <= '{0}' AND a.Ngay_thi >= '{1}'", ConvertDateToStringSql(CStr(den_ngay)), ConvertDateToStringSql(CStr(tu_ngay))) & vbCrLf & _
                                ")" & vbCrLf & _
                                "OPTION (MAXRECURSION 0)"


                ' The three unioned parts share one column list, so every row has Thu, Tiet,
                ' So_tiet, Tu_ngay and Den_ngay for the filtering below.
                Dim tbMuonPhong As DataTable = SelectTable(Query, False, CacheExpiryTime.Sate)

                ' One row per period: VALUE is Tiet + 1, NAME is the last digit of VALUE, and SYS
                ' starts as '-'. For example, Tiet 0 to 11 gives the names 1 through 9, then 0, 1
                ' and 2.
                Dim tblTiet As DataTable = SelectTable("Select (Tiet +1) As VALUE, RIGHT((Tiet +1),1) As NAME,'-' AS SYS FROM dmGioHoc", False, CacheExpiryTime.Sate)
                ' The header string lists the period digits, so each character of a cell string
                ' sits under its period in every T_ column caption.
                Dim ChuoiTheoTiet As String = GetChuoi(tblTiet)
                For i As Integer = 0 To grvDanhSach.Columns.Count - 1
                    If grvDanhSach.Columns(i).FieldName.ToString.Contains("T_") Then
                        grvDanhSach.Columns(i).Caption = ChuoiTheoTiet
                    End If
                Next
                For j As Integer = 0 To tbPhong.Rows.Count - 1
                    For thu As Integer = 0 To 6
                        If tbPhong.Rows(j).Item("ID_phong") = 2 And thu = 1 Then
                            tbPhong.Rows(j).Item("ID_phong") = 2
                        End If
                        ' The progress text shows the day index plus 2, so Monday (index 0)
                        ' appears as 2.
                        SplashScreenManager.Default.SetWaitFormDescription("Đang nạp phòng " & tbPhong.Rows(j).Item("So_phong") & "- thứ " & thu + 2)
                        ' A booking matches on room and weekday and on any overlap with the whole
                        ' chosen range, not with one particular date, so an event that repeats
                        ' over several weeks marks its weekday once. The date literals use the
                        ' month-day-year form inside # that DataTable.Select expects.
                        Dim drMuonPhong() As DataRow = tbMuonPhong.Select(String.Format("ID_phong = {0} AND (Thu = -1 OR Thu = {1}) AND Tu_ngay <= #", tbPhong.Rows(j).Item("ID_phong"), thu) + den_ngay.ToString("MM-dd-yyyy") + "# AND Den_ngay >= #" + tu_ngay.ToString("MM-dd-yyyy") + "# ")
                        ' A fresh copy of the period table is passed for each cell, because
                        ' GetListTiet writes its marks into the table it receives and they must
                        ' not carry over to the next cell.
                        tbPhong.Rows(j).Item("T_" & CStr(thu)) = GetListTiet(drMuonPhong, tblTiet.Copy())
                    Next
                Next

                grcDanhSach.DataSource = tbPhong
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Finally
                SplashScreenManager.CloseForm(False)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Marks every period whose VALUE lies from Tiet + 1 to Tiet + So_tiet for each booking row,
    ''' then joins the SYS column in period order. For example, with periods 1 to 6 and one row with
    ''' Tiet 2 and So_tiet 3, the result is "--345-". No rows gives all dashes, and any error gives
    ''' an empty string.
    ''' </summary>
    Function GetListTiet(ByVal ar() As DataRow, ByVal dt As DataTable) As String
        Try
            For i As Integer = 0 To ar.Length - 1
                ' Rows with an empty period start or period count are skipped rather than
                ' converted.
                If Not ar(i).Item("So_tiet").ToString = "" And Not ar(i).Item("Tiet").ToString = "" Then
                    For j As Integer = 0 To dt.Rows.Count - 1
                        If dt.Rows(j).Item("VALUE") >= CInt(ar(i).Item("Tiet")) + 1 And dt.Rows(j).Item("VALUE") <= CInt(ar(i).Item("Tiet")) + CInt(ar(i).Item("So_tiet")) Then
                            dt.Rows(j).Item("SYS") = dt.Rows(j).Item("NAME")
                        End If
                    Next
                End If
            Next
            Dim ds As String = ""
            For k As Integer = 0 To dt.Rows.Count - 1
                ds = ds & dt.Rows(k).Item("SYS")
            Next
            Return ds
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Joins the NAME column in row order to build the column caption. An empty table gives an
    ''' empty string, and so does any error.
    ''' </summary>
    Public Function GetChuoi(ByVal dt As DataTable) As String
        Try
            Dim ds As String = ""
            For k As Integer = 0 To dt.Rows.Count - 1
                ds = ds & dt.Rows(k).Item("NAME")
            Next
            Return ds
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Private Sub btnXuat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXuat.Click
        Try
            ExportGirdControlToFile(grcDanhSach)
        Catch ex As Exception
            Thongbao(ex.ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Clearing or changing the semester reloads the registration periods for the current school
    ''' year. The shared getGlobalHocKy is also updated, and any exception is swallowed.
    ''' </summary>
    Private Sub luHocKy_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles luHocKy.EditValueChanged
        Try
            If IsNumeric(luHocKy.EditValue) Then
                mHoc_ky = CInt(luHocKy.EditValue)
            Else
                mHoc_ky = 0
            End If
            mdlCommon.FillLuKyDangKy(luDot, mHoc_ky, mNam_hoc)
            getGlobalHocKy = CInt(luHocKy.EditValue)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub luNamHoc_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles luNamHoc.EditValueChanged
        Try
            If IsNumeric(luNamHoc.EditValue) Then
                ' The display text, not the numeric key, is kept, because Load and the fill
                ' helpers work with the full school-year text.
                mNam_hoc = luNamHoc.Text
            Else
                mNam_hoc = ""
            End If
            ' A new school year reloads the registration periods and both week lists. An empty
            ' year passes an empty string to these helpers.
            mdlCommon.FillLuKyDangKy(luDot, mHoc_ky, mNam_hoc)
            mdlCommon.FillLuTuanThu(luTuTuan, mNam_hoc)
            mdlCommon.FillLuTuanThu(luDenTuan, mNam_hoc)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Choosing a registration period replaces both week lists with the weeks that overlap its date
    ''' span, in start-date order. Each lookup receives its own table built by ToTable. A
    ''' non-numeric value leaves the lists unchanged.
    ''' </summary>
    Private Sub luDot_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles luDot.EditValueChanged
        Try
            If IsNumeric(luDot.EditValue) Then
                Dim tu_ngay As Date = CDate(luDot.GetColumnValue("Tu_ngay"))
                Dim den_ngay As Date = CDate(luDot.GetColumnValue("Den_ngay"))

                Dim dtTuTuan As DataTable = SelectTable("SELECT * FROM dbo.PLAN_KeHoachTuan WHERE Tu_ngay <= '" + ConvertDateToStringSql(CStr(den_ngay)) + "' AND Den_ngay >= '" + ConvertDateToStringSql(CStr(tu_ngay)) + "' ORDER BY Tu_ngay", False, CacheExpiryTime.Sate)
                luTuTuan.Properties.DataSource = dtTuTuan.DefaultView.ToTable
                luDenTuan.Properties.DataSource = dtTuTuan.DefaultView.ToTable
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Delete clears the lookup, and the EditValueChanged handler then resets the matching field;
    ''' the two handlers below do the same for their lookups.
    ''' </summary>
    Private Sub luHocKy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles luHocKy.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                luHocKy.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub luNamHoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles luNamHoc.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                luNamHoc.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub luDot_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles luDot.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                luDot.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
