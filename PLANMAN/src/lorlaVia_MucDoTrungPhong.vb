' Shows, for one subject and registration term fixed at construction, what percentage of its
' retake and improvement students have a scheduled session at each period and weekday. On load the
' semester and school-year combos are filled. Clicking load reads the chosen semester, year, batch
' and week range, fetches matching sessions and per-class statistics, and builds a 17-period by
' 7-day grid that it binds to the list.
Imports ESSConnect

Public Class lorlaVia_MucDoTrungPhong
    ''' <summary>
    ''' mID_mon filters both queries on click, while mKy_dang_ky filters only the statistics query;
    ''' the semester itself comes from the combos.
    ''' </summary>
    Private mID_mon, mKy_dang_ky As Integer
    Sub New(ByVal ID_mon As Integer, ByVal Ky_dang_ky As Integer, ByVal Ten_mon As String)
        InitializeComponent()
        mID_mon = ID_mon
        mKy_dang_ky = Ky_dang_ky
        grvDanhSach.ViewCaption = "Môn: " + Ten_mon
    End Sub

    Private Sub lorlaVia_MucDoTrungPhong_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call FillComboHocky(cmbHoc_ky)
        Call FillComboNamhoc(cmbNam_hoc)
    End Sub

    Private Sub btnTai_Click(sender As Object, e As EventArgs) Handles btnTai.Click
        Try
            ' Any blank selection stops before querying. Non-numeric combo text makes CInt throw,
            ' and the Catch block shows that message instead.
            If cmbHoc_ky.Text = "" Or cmbNam_hoc.Text = "" Or cmbDot.Text = "" Then
                Thongbao("Các thông tin không được để trống", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim mTu_tuan As Integer = Convert.ToInt32(txtTu_tuan.Value)
            Dim mDen_tuan As Integer = Convert.ToInt32(txtDen_tuan.Value)
            ' The four week conditions together keep sessions whose Tu_tuan–Den_tuan span overlaps
            ' the chosen range. For example, a range of 5–10 keeps a session in weeks 8–12 through
            ' the second branch, but not one in weeks 1–4.
            Dim mDTKeHoach As DataTable = Connect.SelectTable(" " &
         "SELECT a.*, b.ID_lops FROM PLAN_SukiensTinChi_TC a " &
         "JOIN  PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc " &
         "JOIN  PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc " &
         "JOIN  PLAN_HocKyDangKy_TC d ON d.Ky_dang_ky = c.Ky_dang_ky " &
         " WHERE a.Tiet >= 0 AND a.Thu >= 0 AND d.Dot = " & CInt(cmbDot.Text) & " AND d.Nam_hoc = '" & cmbNam_hoc.Text.Trim.Replace("'", "''") & "' AND d.Hoc_ky = " & CInt(cmbHoc_ky.Text) & " AND c.ID_mon = " & mID_mon &
         " AND  ( " &
         " (a.Tu_tuan <= " & mTu_tuan.ToString & " AND " & mDen_tuan & " <= a.Den_tuan) OR " &
         " (a.Tu_tuan >= " & mTu_tuan.ToString & " And a.Tu_tuan <= " & mDen_tuan & " And " & mDen_tuan & " <= a.Den_tuan) Or " &
         " (a.Tu_tuan <= " & mTu_tuan.ToString & " AND a.Den_tuan >= " & mTu_tuan.ToString & " AND " & mDen_tuan & " >= a.Den_tuan) OR " &
         " (a.Tu_tuan >= " & mTu_tuan.ToString & " And " & mDen_tuan & " >= a.Den_tuan)  )", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Statistics are only fetched when at least one session matched. Otherwise the grid
            ' keeps its previous data and a message is shown.
            If mDTKeHoach.Rows.Count > 0 Then
                ' Tong_so_sinhvien_sub adds four counts, with NULL counted as 0, so 3, NULL, 2 and
                ' 1 give 6.
                Dim mDTTH As DataTable = Connect.SelectTable("SELECT b.*, a.Tong_so_sinhvien, (ISNULL(b.So_sinh_vien_HL_N1,0) + ISNULL(b.So_sinh_vien_CaiThien1,0) + ISNULL(b.So_sinh_vien_HL_N2,0) + ISNULL(b.So_sinh_vien_CaiThien2,0)) AS Tong_so_sinhvien_sub FROM PLAN_ThongKe_HocLaiCaiThien_TheoCoSo a JOIN PLAN_ThongKe_HocLaiCaiThien_TheoCoSo_SUB b ON b.ID_ky_dang_ky = a.ID_ky_dang_ky And b.ID_mon = a.ID_mon WHERE a.ID_ky_dang_ky = " & mKy_dang_ky & " AND a.ID_mon = " & mID_mon, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim mDTResult As New DataTable
                mDTResult.Columns.Add("Ca")
                mDTResult.Columns.Add("Tiet")
                mDTResult.Columns.Add("T_0")
                mDTResult.Columns.Add("T_1")
                mDTResult.Columns.Add("T_2")
                mDTResult.Columns.Add("T_3")
                mDTResult.Columns.Add("T_4")
                mDTResult.Columns.Add("T_5")
                mDTResult.Columns.Add("T_6")
                ' Periods 0–16 are shown one-based in Tiet. Ca marks 0–5 as morning, 6–11 as
                ' afternoon and 12–16 as evening.
                For mTiet As Integer = 0 To 16
                    Dim mRowResult As DataRow = mDTResult.NewRow()
                    mRowResult("Tiet") = mTiet + 1
                    If "0,1,2,3,4,5".Split(",").Contains(mTiet) Then mRowResult("Ca") = "Sáng"
                    If "6,7,8,9,10,11".Split(",").Contains(mTiet) Then mRowResult("Ca") = "Chiều"
                    If "12,13,14,15,16".Split(",").Contains(mTiet) Then mRowResult("Ca") = "Tối"
                    ' Each weekday 0–6 fills the matching column T_0 to T_6.
                    For mThu As Integer = 0 To 6
                        Dim mSiso As Integer = 0
                        Dim mSiso_sub As Integer = 0
                        For Each mRow As DataRow In mDTTH.Rows
                            mSiso = mRow("Tong_so_sinhvien")
                            ' A class matches when ID_lop is one of the comma-separated IDs in
                            ' ID_lops. A session covers period mTiet from Tiet through Tiet + So_tiet - 1,
                            ' so Tiet 3 with So_tiet 3 covers 3, 4 and 5.
                            Dim dr As DataRow() = mDTKeHoach.Select("',' + ID_lops + ',' LIKE '%," & mRow("ID_lop") & ",%' AND Thu = " & mThu & " AND (Tiet <= " & mTiet & " AND " & mTiet & " <=(Tiet + So_tiet -1))")
                            If (dr.Length > 0) Then
                                ' A class's sub-total is added once per slot where any of its
                                ' sessions falls, even if several sessions overlap there.
                                mSiso_sub += mRow("Tong_so_sinhvien_sub")
                            End If
                        Next
                        ' The denominator is the Tong_so_sinhvien of the last mDTTH row, since
                        ' each pass overwrites mSiso. The percentage rounds to one decimal with halves
                        ' away from zero, e.g. 12 of 40 gives 30. With no mDTTH rows this is 0 /
                        ' 0, which yields NaN instead of throwing.
                        mRowResult("T_" & mThu) = (Math.Round(mSiso_sub * 100 / mSiso, 1, MidpointRounding.AwayFromZero) & " %")
                    Next
                    mDTResult.Rows.Add(mRowResult)
                Next
                ' Each click builds a new table, which replaces whatever the grid showed before.
                grcDanhSach.DataSource = mDTResult
            Else
                Thongbao("Không tìm thấy lịch trong phạm vi lọc này", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        Finally
        End Try
    End Sub


End Class
