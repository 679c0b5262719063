' Shows the scheduled events of a set of credit class sections next to the weeks of a week plan.
' The constructor turns the week plan into a table of weeks and binds it. The Load handler fills
' the lookup tables and the period-total settings, then calls btnTai_Click, which queries the
' sections and their events by the comma-separated ID list. SetIndexSk numbers each section's
' events and fills its period totals, using GetTongTietDaXep to count periods over the bound
' weeks, so the settings must be loaded before the first reload.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraSplashScreen
Imports System.Linq
Imports DevExpress.Utils
Imports C1.Win.C1FlexGrid

Partial Public Class lorlaVia_XemNhanhThoiKhoaBieu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Comma-separated class section IDs from the constructor; an empty value makes btnTai_Click
    ''' clear the grid instead of querying.
    ''' </summary>
    Dim _ID_lop_tcs As String = ""
    Dim mLoad As Boolean = False
    Private loader As Boolean = False
    Private mliColNotEdit As New List(Of String)
    Private mTableFileName As String = "PLAN_XemNhanhThoiKhoaBieuFieldName"

    Dim mdtThanhPhanMon As New DataTable
    ''' <summary>
    ''' Period-total settings read by SetIndexSk on every reload, so it is filled in the Load
    ''' handler before btnTai_Click runs.
    ''' </summary>
    Dim mdtThietLapTongTiet As New DataTable
    Dim mdtThietLapThanhPhanMon As New DataTable

    Public Property Quyen() As ESS.Objects.ESSUsersQuyen
        Get
            Return mQuyen
        End Get
        Set(value As ESS.Objects.ESSUsersQuyen)
            mQuyen = value
        End Set
    End Property

    ''' <summary>
    ''' Copies each week of the plan into a Year/Week/From/To table. _Hoc_ky and _Nam_hoc end up
    ''' holding the values of the last week in the plan and stay unset if the plan is empty.
    ''' </summary>
    Sub New(khTuan As ESS.Bussines.KeHoachTuan_BLL, Ky_dang_ky As Integer, ID_lop_tcs As String)
        InitializeComponent()
        _khTuan = khTuan
        _Ky_dang_ky = Ky_dang_ky
        _ID_lop_tcs = ID_lop_tcs

        Dim dt As New DataTable
        dt.Columns.Add("Nam", GetType(Integer))
        dt.Columns.Add("Tuan_thu", GetType(Integer))
        dt.Columns.Add("Tu_ngay", GetType(Date))
        dt.Columns.Add("Den_ngay", GetType(Date))
        For i = 0 To _khTuan.Count - 1
            dt.Rows.Add(_khTuan.KeHoachTuan(i).Nam, _khTuan.KeHoachTuan(i).Tuan_thu, _khTuan.KeHoachTuan(i).Tu_ngay, _khTuan.KeHoachTuan(i).Den_ngay)
            _Hoc_ky = _khTuan.KeHoachTuan(i).Hoc_ky
            _Nam_hoc = _khTuan.KeHoachTuan(i).Nam_hoc
        Next
        mdtTuan = dt

        ' The week grid's view is what GetTongTietDaXep reads back, so the weeks must be bound
        ' here before any reload.
        grcKeHoachTuan.DataSource = mdtTuan
    End Sub

    Private Sub lorlaVia_XemNhanhThoiKhoaBieu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Tag = False
        ' Load dữ liệu
        Dim kehoachmon As New ESS.Bussines.KehoachMonChiTiet_DAL
        ' The settings are loaded first because the SetIndexSk call reached through btnTai_Click
        ' at the end of this handler uses mdtThietLapTongTiet.
        mdtThanhPhanMon = KhoiTaoThanhPhanMon()
        mdtThietLapTongTiet = kehoachmon.Load_Plan_KeHoachMonLuaChonTongTiet
        mdtThietLapThanhPhanMon = kehoachmon.Load_Plan_KeHoachMonLuaThanhPhanMon

        Dim dtGiaoVien = LocTrangThaiGiaoVien(ESSConnect.Connect.SelectTableSP("PLAN_GiaoVien_SelectAll", False))
        grcGiaoVien.DataSource = dtGiaoVien

        Dim dt As DataTable = ESSConnect.Connect.SelectTableSP("PLAN_PhongHoc_LoadALL", False)
        grcPhongHoc.DataSource = dt

        ' Periods are stored zero-based and shown one-based, so Tiet 0 displays as "1".
        Dim dtGioHoc As DataTable = ESSConnect.Connect.SelectTable("SELECT Tiet, CONVERT(NVARCHAR(5),(Tiet + 1)) AS TietShow, Gio_bat_dau, Gio_ket_thuc FROM dmGioHoc", False)
        Dim drGioHocNew As DataRow = dtGioHoc.NewRow
        ' A blank first row with Tiet -1 gives the lookup an empty choice for events that have no
        ' period.
        drGioHocNew("Tiet") = -1
        drGioHocNew("TietShow") = String.Empty
        drGioHocNew("Gio_bat_dau") = String.Empty
        drGioHocNew("Gio_ket_thuc") = String.Empty
        dtGioHoc.Rows.InsertAt(drGioHocNew, 0)
        luTiet.DataSource = dtGioHoc

        Dim dtLoaiTiet As DataTable = ESSConnect.Connect.SelectTable("SELECT * from dmLoaiTiet WHERE isActive = 1", False)
        ' The loai tiet and loai doi tuong lookups get the same kind of blank first row, with key
        ' 0, so 0 shows as empty.
        Dim drNew_LoaiTiet As DataRow = dtLoaiTiet.NewRow
        drNew_LoaiTiet("ID_loai_tiet") = 0
        drNew_LoaiTiet("Ky_hieu") = String.Empty
        drNew_LoaiTiet("Ten_loai") = String.Empty
        dtLoaiTiet.Rows.InsertAt(drNew_LoaiTiet, 0)
        luLoaiTiet.DataSource = dtLoaiTiet

        Dim dtLoaiDoiTuongGiangDay As DataTable = ESSConnect.Connect.SelectTable("SELECT * from dmLoaiDoiTuongGiangDay WHERE isActive = 1", False)
        Dim drNew_LoaiDoiTuongGiangDay As DataRow = dtLoaiDoiTuongGiangDay.NewRow
        drNew_LoaiDoiTuongGiangDay("ID_loai_doi_tuong") = 0
        drNew_LoaiDoiTuongGiangDay("Ky_hieu") = String.Empty
        drNew_LoaiDoiTuongGiangDay("Ten_loai") = String.Empty
        dtLoaiDoiTuongGiangDay.Rows.InsertAt(drNew_LoaiDoiTuongGiangDay, 0)
        luDoiTuongGiangDay.DataSource = dtLoaiDoiTuongGiangDay

        ' TẠO BẢNG THỨ
        Dim dtThu As New DataTable
        dtThu.Columns.Add("ThuShow")
        dtThu.Columns.Add("Thu")
        ' Day codes run from -1 to 6. Each is shown as the code plus 2, so 0 shows as 2 and 5 as
        ' 7. Code 6 shows as "CN" and code -1 as blank.
        For i = -1 To 6
            Dim dr As DataRow = dtThu.NewRow
            dr("Thu") = i
            dr("ThuShow") = i + 2

            If i = -1 Then dr("ThuShow") = String.Empty
            If i = 6 Then dr("ThuShow") = "CN"

            dtThu.Rows.Add(dr)
        Next
        luThu.DataSource = dtThu
        '==================================================

        ' ********************** Load dữ liệu trong giao diện Quản lý lớp, sự kiến **********************
        Dim dtLop As DataTable = ESSConnect.Connect.SelectTable("SELECT ID_lop, Ten_lop, b.Chuyen_nganh FROM STU_Lop a JOIN " + vbNewLine +
                                                                "dmChuyenNganh b ON b.ID_chuyen_nganh = a.ID_chuyen_nganh " + vbNewLine +
                                                                "WHERE 1=0 ", False)
        grcDaoTao.DataSource = dtLop

        ' The reload is called only after the load flag is set and the grid columns are
        ' configured.
        mLoad = True
        SetColInGridView()
        Call btnTai_Click(Nothing, Nothing)
    End Sub

    Private Sub btnTai_Click(sender As Object, e As EventArgs) Handles btnTai.Click
        Try
            If _ID_lop_tcs = "" Then
                grcDanhSachLopSuKien.DataSource = Nothing
                Exit Sub
            End If

            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Xử lý dữ liệu...")

            ' Only tokens that parse as integers go into the IN list. For example, "12, x,15"
            ' becomes 12,15, and the non-numeric token is dropped.
            Dim liID_lop_tc As New List(Of String)
            For Each sID As String In _ID_lop_tcs.Split(","c)
                Dim nID As Integer
                If Integer.TryParse(sID.Trim(), nID) Then liID_lop_tc.Add(nID.ToString())
            Next

            ' The LEFT JOIN to events gives one row per event, or one row with ID 0 and Sk 'None'
            ' for a section with no events. TT ranks sections by name. Tu_tiet and Den_tiet turn
            ' the zero-based start into one-based periods: Tiet 0 with So_tiet 3 gives periods 1
            ' to 3.
            Dim flexiSQL As String = "SELECT DENSE_RANK () OVER (ORDER BY a.Ten_lop_hp) AS TT, CONVERT(BIT,0) AS Chon,b.ID_mon, d.Ky_hieu, d.Ten_mon, b.Ly_thuyet, b.Thuc_hanh, b.Bai_tap, b.Bai_tap_lon, b.Thuc_tap, b.Tu_chon, b.Tu_hoc, b.Thao_luan, b.Thi_nghiem, b.Tich_hop, b.Kiem_tra, (b.Ly_thuyet + b.Thuc_hanh) AS Tong_tiet, 0 AS Tong_tiet_da_xep, " + vbNewLine +
                                     "a.ID_lop_tc, a.ID_lop_lt, b.Ky_hieu_lop_tc, a.Ten_lop_hp, a.STT_lop, a.isThuc_hanh, b.So_tin_chi, a.So_sv_min, a.So_sv_max, ISNULL(e.ID,0) As ID, N'None' Sk, " + vbNewLine +
                                     "e.Tu_nam, e.Tu_tuan, e.Tu_ngay, e.Den_nam, e.Den_tuan, e.Den_ngay, ISNULL(e.ID_cb,0) AS ID_cb, f.Ma_cb, f.Ho_ten, ISNULL(e.ID_phong,0) AS ID_phong, g.So_phong, e.Thu, e.Tiet, ISNULL(e.So_tiet,0) AS So_tiet, a.ID_lops, " + vbNewLine +
                                     "CASE WHEN e.Tiet >= 0 THEN (e.Tiet + 1) END AS Tu_tiet, k.Ten_khoa, dbo.getTenLopHanhChinhByLopTinChi(a.ID_lop_tc) AS Pham_vi," + vbNewLine +
                                     "CASE WHEN e.Tiet >= 0 THEN (e.Tiet + e.So_tiet) END AS Den_tiet, c.Lock_ds_lop AS Lock_dot, a.Lock_lop_tc AS Lock_lop_tc, e.Locked AS Lock_sk, e.Loai_tiet, e.ID_loai_doi_tuong " + vbNewLine +
                                     "FROM PLAN_LopTinChi_TC a JOIN " + vbNewLine +
                                     "PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN " + vbNewLine +
                                     "PLAN_HocKyDangKy_TC c ON c.Ky_dang_ky = b.Ky_dang_ky JOIN " + vbNewLine +
                                     "dmMonHoc d ON d.ID_mon = b.ID_mon LEFT JOIN " + vbNewLine +
                                     "PLAN_SukiensTinChi_TC e ON a.ID_lop_tc = e.ID_lop_tc LEFT JOIN " + vbNewLine +
                                     "PLAN_GiaoVien f ON e.ID_cb = CONVERT(NVARCHAR(36),f.ID_cb) LEFT JOIN " + vbNewLine +
                                     "dmPhongHoc g On e.ID_phong = g.ID_phong LEFT JOIN " + vbNewLine +
                                     "dmBoMon bm On d.ID_bm = bm.ID_bm LEFT JOIN " + vbNewLine +
                                     "dmKhoa k ON bm.ID_khoa = k.ID_khoa" + vbNewLine +
                                     "WHERE a.ID_lop_tc IN (" + String.Join(",", liID_lop_tc) + ") " + vbNewLine +
                                     "ORDER BY d.Ten_mon, a.Ten_lop_hp, e.Tu_ngay"
            Dim dtTam = ESSConnect.Connect.SelectTable(flexiSQL, False)
            grcDanhSachLopSuKien.DataSource = SetIndexSk(dtTam)
            grvDanhSachLopSuKien.BestFitColumns()

            ' Each week lookup gets its own copy of the weeks, so the two editors do not share one
            ' table.
            luTuTuan.DataSource = mdtTuan.DefaultView.ToTable()
            luDenTuan.DataSource = mdtTuan.DefaultView.ToTable()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
        Finally
            ' Runs on success, on early error and on a thrown exception alike, so the wait form
            ' shown above is always closed.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Re-sorts by subject, section name and start date into a new table. It then walks the rows,
    ''' giving each event of a section a running label and that section's totals. Rows with ID 0
    ''' keep 'None' and their SQL totals.
    ''' </summary>
    Private Function SetIndexSk(Data As DataTable) As DataTable
        Data.DefaultView.Sort = "Ten_mon,Ten_lop_hp,Tu_ngay"
        Data = Data.DefaultView.ToTable

        Dim ind As Integer = 1
        Dim ID_lop_tc As Integer = 0
        Dim Tong_tiet_da_xep As Integer = 0
        Dim Tong_tiet As Integer = 0
        For Each Row As DataRow In Data.Rows
            ' Numbering assumes a section's event rows are next to each other after the sort. For
            ' example, section 12 with three events gets #1, #2 and #3, and the next section with
            ' events starts again at #1.
            If Row("ID") > 0 Then
                ' On the first event row, the totals for its section are computed once. The branch
                ' below then labels that row #1 because ind starts at 1.
                If ID_lop_tc = 0 Then
                    ID_lop_tc = Row("ID_lop_tc")
                    Tong_tiet_da_xep = GetTongTietDaXep(Data, ID_lop_tc)
                    Tong_tiet = GetTongTietTheoThanhPhan(Row, mdtThietLapTongTiet)
                End If
                If ID_lop_tc = Row("ID_lop_tc") Then
                    Row("Sk") = "#" & ind
                    Row("Tong_tiet_da_xep") = Tong_tiet_da_xep
                    Row("Tong_tiet") = Tong_tiet
                    ind += 1
                Else
                    ID_lop_tc = Row("ID_lop_tc")
                    Tong_tiet_da_xep = GetTongTietDaXep(Data, ID_lop_tc)
                    Tong_tiet = GetTongTietTheoThanhPhan(Row, mdtThietLapTongTiet)
                    Row("Sk") = "#1"
                    Row("Tong_tiet_da_xep") = Tong_tiet_da_xep
                    Row("Tong_tiet") = Tong_tiet
                    ind = 2
                End If
            End If

            ' A section linked to a lecture section, with ID_lop_lt greater than 0, is marked as a
            ' practical section regardless of the stored flag.
            If CInt(Row("ID_lop_lt").ToString()) > 0 Then Row("isThuc_hanh") = True
        Next

        Return Data
    End Function

    ''' <summary>
    ''' Sums the periods of a section's events over the weeks of the bound week plan. For each valid
    ''' event with So_tiet greater than 0, every plan week whose date range overlaps the event's
    ''' range adds So_tiet. For example, 3 periods spanning three plan weeks gives 9. Any exception
    ''' returns 0.
    ''' </summary>
    Private Function GetTongTietDaXep(dt As DataTable, ID_lop_tc As Integer) As Integer
        Dim nResult = 0

        Try
            Dim dtKHT As DataTable = DirectCast(grvKeHoachTuan.DataSource, DataView).ToTable()
            Dim ds() As DataRow = dt.Select("ID_lop_tc = " & ID_lop_tc)
            If ds.Length > 0 Then
                Dim nSoTietTuan As Integer = 0

                For Each Row In ds
                    ' Rows without a complete event, such as sections with no events, have empty
                    ' So_tiet, week or date values and are skipped.
                    If IsNumeric(Row("So_tiet").ToString) And IsNumeric(Row("Tu_tuan").ToString) And IsNumeric(Row("Den_tuan").ToString) And
                        IsDate(Row("Tu_ngay").ToString) And IsDate(Row("Den_ngay").ToString) Then
                        If Row("So_tiet") > 0 Then
                            'Tính số tiết theo tuần
                            nSoTietTuan = Row("So_tiet")
                            'Số tiết đã xem
                            For Each _rowKHT As DataRow In dtKHT.Rows
                                ' This is an interval overlap test, so a week counts if any part
                                ' of it falls inside the event's date range.
                                If Row("Tu_ngay") <= _rowKHT("Den_ngay") And Row("Den_ngay") >= _rowKHT("Tu_ngay") Then
                                    nResult = nResult + (nSoTietTuan)
                                End If
                            Next
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            nResult = 0
        End Try
        Return nResult
    End Function

End Class
