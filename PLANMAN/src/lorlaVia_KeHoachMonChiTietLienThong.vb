' Lets the user tick several classes, then shows each class's subject plans for Hoc_ky 0 as a grid
' with one column per week between two dates, filled with the hours already planned for that week.
' The class lookup handlers turn the ticked rows into the comma-separated ID list in mID_lops, and
' every query uses that list. Load builds the week table mdtTuan, reads plans and week details,
' and passes both to FormatGridView, which rebuilds the banded grid. Typing a digit or pressing
' Delete in week cells goes through mkhMonCT together with mdtTuan, so Load must have run before
' either. Context-menu items and digit keys on count columns write single plan fields straight to
' PLAN_KehoachMon and patch the grid cell.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraSplashScreen

''' <summary>
''' Screen for spreading a class's subject hours over calendar weeks; its state is the tables and
''' the class ID list held in the fields below.
''' </summary>
Public Class lorlaVia_KeHoachMonChiTietLienThong
    ''' <summary>
    ''' Classes not yet graduated, read once on open; the class lookup is bound to a separate copy
    ''' of it.
    ''' </summary>
    Dim mLopHanhChinh As DataTable
    ''' <summary>
    ''' Teachers after mdlCommon.LocTrangThaiGiaoVien filters them; bound to grcGiaoVien.
    ''' </summary>
    Dim mdtGiaoVien As DataTable
    ''' <summary>
    ''' Rooms with ID_phong exposed as ID_phong_hoc; bound to grcPhongHoc.
    ''' </summary>
    Dim mdtPhongHoc As DataTable
    ''' <summary>
    ''' Week table built by Load, with rows TT, Tu_ngay, Den_ngay, Tu_ngay_chuan and Den_ngay_chuan.
    ''' A "T.n" grid column refers to the row with TT = n, so the scheduling and delete handlers
    ''' depend on it matching the grid that is on screen.
    ''' </summary>
    Dim mdtTuan As DataTable
    ''' <summary>
    ''' Check-mark selection over the class lookup; it is also stored in luLop.Properties.Tag so the
    ''' display-text handler can find it from the sender.
    ''' </summary>
    Dim gridCheckLopHanhChinh As GridCheckMarksSelection
    ''' <summary>
    ''' Comma-separated ID_lop values of the ticked classes, pasted into SQL IN lists. It falls back
    ''' to "-1" when nothing is ticked, so "IN (-1)" is still valid SQL.
    ''' </summary>
    Dim mID_lops As String = "-1"
    ''' <summary>
    ''' Nothing in this class sets it to True, so the faculty check in XepKeHoachThuCong always
    ''' applies to users whose ID_khoa is greater than 0.
    ''' </summary>
    Dim misChoPhepThaoTacKhacKhoa As Boolean = False
    ''' <summary>
    ''' Made when the screen opens and made again when the subject dialog is confirmed. Scheduling and
    ''' deleting week hours call it.
    ''' </summary>
    Dim mkhMonCT As New ESS.Bussines.KehoachMonChiTiet_BLL
    ''' <summary>
    ''' Passed to the subject dialog; nothing here changes it from 0, which matches the Hoc_ky = 0
    ''' filter in Load's queries.
    ''' </summary>
    Dim mHoc_ky As Int32 = 0
    Private Sub lorlaVia_KeHoachMonChiTietLienThong_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' All three lookups below are read with a five-minute cache, so edits made elsewhere
            ' may show up only after the cache expires.
            mdtGiaoVien = mdlCommon.LocTrangThaiGiaoVien(ESSConnect.Connect.SelectTableSP("PLAN_GiaoVien_SelectAll", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes))

            mdtPhongHoc = ESSConnect.Connect.SelectTable("SELECT So_phong, Suc_chua, ID_co_so, ID_phong AS ID_phong_hoc FROM dmPhongHoc ORDER BY ID_co_so, So_phong", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Si_so counts STU_DanhSach rows with Trang_thai = 0 for each class; only classes with
            ' Ra_truong = 0 are listed.
            mLopHanhChinh = ESSConnect.Connect.SelectTable(" SELECT a.ID_lop,a.ID_he, a.ID_khoa, a.ID_chuyen_nganh, b.Ten_he, c.Chuyen_nganh, a.Ten_lop, a.Khoa_hoc, a.Nien_khoa, d.Ten_khoa, " & _
                                                             " (SELECT COUNT(*) FROM STU_DanhSach WHERE ID_lop = a.ID_lop AND Trang_thai = 0) AS Si_so, a.Ho_ten_gv" & _
                                                             " FROM STU_Lop a JOIN   dmHe b ON b.ID_he = a.ID_he JOIN  dmChuyenNganh c ON c.ID_chuyen_nganh = a.ID_chuyen_nganh JOIN  dmKhoa d ON d.ID_khoa = a.ID_khoa " & _
                                                             " WHERE a.Ra_truong = 0  ORDER BY a.ID_he, a.ID_khoa, a.Khoa_hoc", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

            ' ToTable binds the lookup to a copy, so selection rows are separate from the rows in
            ' mLopHanhChinh.
            luLop.Properties.DataSource = mLopHanhChinh.DefaultView.ToTable
            luLop.Properties.ValueMember = "ID_lop"
            luLop.Properties.DisplayMember = "Ten_lop"
            ' Custom display text must be hooked up before the check-mark selection exists,
            ' because the lookup repaints its text from that selection.
            AddHandler luLop.CustomDisplayText, AddressOf luLop_CustomColumnDisplayText
            ' Grid columns are populated from the data source before GridCheckMarksSelection is
            ' attached to the same properties.
            luLop.Properties.PopulateViewColumns()
            gridCheckLopHanhChinh = New GridCheckMarksSelection(luLop.Properties)
            AddHandler gridCheckLopHanhChinh.SelectionChanged, AddressOf luLop_SelectionChanged
            ' The Tag is how luLop_CustomColumnDisplayText gets the selection back from either the
            ' editor or its repository item.
            luLop.Properties.Tag = gridCheckLopHanhChinh

            tbLopTinChi.PageVisible = False

            grcGiaoVien.DataSource = mdtGiaoVien
            grcPhongHoc.DataSource = mdtPhongHoc
            ' Starts with only Panel1 of the split container shown, the same as pressing the
            ' full-view button.
            btnFull_Click(Nothing, Nothing)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the lookup's text as "name, name" from the ticked rows and rewrites mID_lops to the
    ''' matching "id,id" list. Both builders get a separator in the same step, so the two lists stay
    ''' aligned. Errors are swallowed, so a failure leaves mID_lops as it was.
    ''' </summary>
    Private Sub luLop_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs)
        Try
            Dim memo As New System.Text.StringBuilder()

            Dim memoID_lop As New System.Text.StringBuilder()

            ' The sender can be the editor itself or its repository item, and the selection object
            ' sits in a different Tag for each. A sender of any other kind gives Nothing, and the
            ' handler returns early.
            Dim myEditor As GridCheckMarksSelection =
            If(TypeOf sender Is DevExpress.XtraEditors.GridLookUpEdit, TryCast(TryCast(sender, DevExpress.XtraEditors.GridLookUpEdit).Properties.Tag, GridCheckMarksSelection),
             TryCast(TryCast(sender, DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit).Tag, GridCheckMarksSelection))


            If myEditor Is Nothing Then
                Return

            End If
            ' Example: ticking classes named A and B with IDs 5 and 9 gives the text "A, B" and
            ' sets mID_lops to "5,9".
            For Each row As DataRowView In myEditor.Selection

                If memo.ToString().Length > 0 Then
                    memo.Append(", ")
                    memoID_lop.Append(",")
                End If
                Dim dataRow As DataRow = row.Row
                memo.Append(dataRow("Ten_lop"))
                memoID_lop.Append(dataRow("ID_lop"))
            Next row

            e.DisplayText = memo.ToString()
            ' An empty selection resets the list to "-1" so the SQL IN clauses in Load never
            ' receive an empty list.
            If memoID_lop.ToString = "" Then
                mID_lops = "-1"
            Else
                mID_lops = memoID_lop.ToString
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs on each tick or untick. It acts only while a GridLookUpEdit has focus, because it
    ''' writes the text through ActiveControl. It builds the same name and ID strings as the
    ''' display-text handler, so either path leaves mID_lops with the same value.
    ''' </summary>
    Private Sub luLop_SelectionChanged(sender As Object, e As EventArgs)
        Try
            If TypeOf Me.ActiveControl Is DevExpress.XtraEditors.GridLookUpEdit Then

                Dim memo As New System.Text.StringBuilder()

                Dim memoID_lop As New System.Text.StringBuilder()


                For Each row As DataRowView In TryCast(sender, GridCheckMarksSelection).Selection

                    If memo.ToString().Length > 0 Then
                        memo.Append(", ")
                        memoID_lop.Append(",")
                    End If
                    Dim dataRow As DataRow = row.Row
                    memo.Append(dataRow("Ten_lop"))
                    memoID_lop.Append(dataRow("ID_lop"))
                Next row
                TryCast(Me.ActiveControl, DevExpress.XtraEditors.GridLookUpEdit).Text = memo.ToString()
                If memoID_lop.ToString = "" Then
                    mID_lops = "-1"
                Else
                    mID_lops = memoID_lop.ToString
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnFull_Click(sender As Object, e As EventArgs) Handles btnFull.Click
        SplitContainerControl1.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1
    End Sub

    Private Sub btnSmall_Click(sender As Object, e As EventArgs) Handles btnSmall.Click
        SplitContainerControl1.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
    End Sub
    ''' <summary>
    ''' Reload pipeline: it builds the Monday-to-Sunday week table from dtpTuNgay to dtpDenNgay,
    ''' reads the plans of the ticked classes, fills the "T.n" week cells and remaining hours from
    ''' the week details, and then hands both tables to FormatGridView. Errors are shown through
    ''' Thongbao.
    ''' </summary>
    Private Sub Load()
        Try
            Dim NgayBD As Date = dtpTuNgay.Value
            Dim NgayKT As Date = dtpDenNgay.Value

            Dim dtTuan As New DataTable
            dtTuan.Columns.Add("TT")
            dtTuan.Columns.Add("Tu_ngay", GetType(Date))
            dtTuan.Columns.Add("Den_ngay", GetType(Date))
            dtTuan.Columns.Add("Tu_ngay_chuan", GetType(Date))
            dtTuan.Columns.Add("Den_ngay_chuan", GetType(Date))
            Dim STT As Integer = 1
            Dim ngaybd_ As Date = NgayBD
            Dim ngaykt_ As Date = ngaybd_
            ' ngaykt_ walks forward one day at a time. Each Sunday closes a week that runs from
            ' ngaybd_ to that Sunday, and the next week then starts on the Monday after it. Days
            ' after the last Sunday on or before dtpDenNgay fall into no week.
            Do Until ngaykt_ > NgayKT

                If ngaykt_.DayOfWeek = DayOfWeek.Sunday Then

                    ' STT goes up after every week is added, so this lookup finds no row for a TT
                    ' number that has not been used yet.
                    Dim rs_ As DataRow() = dtTuan.Select("TT = " & STT)
                    If rs_.Length = 0 Then
                        Dim nr As DataRow = dtTuan.NewRow
                        nr("TT") = STT
                        nr("Tu_ngay") = ngaybd_
                        nr("Den_ngay") = ngaykt_
                        nr("Den_ngay_chuan") = ngaykt_
                        ' Only the first week can start on a day other than Monday. Example: a
                        ' start on a Wednesday gives Tu_ngay = that Wednesday, while the loop
                        ' below steps back two days so that Tu_ngay_chuan is the Monday before it.
                        If ngaybd_.DayOfWeek = DayOfWeek.Monday Then
                            nr("Tu_ngay_chuan") = ngaybd_
                        Else
                            For i As Integer = 0 To 8
                                If ngaybd_.DayOfWeek = DayOfWeek.Monday Then
                                    nr("Tu_ngay_chuan") = ngaybd_
                                    Exit For
                                End If
                                ngaybd_ = ngaybd_.AddDays(-1)
                            Next

                        End If

                        dtTuan.Rows.Add(nr)

                    End If

                    ngaykt_ = ngaykt_.AddDays(1)
                    ngaybd_ = ngaykt_
                    STT += 1
                End If

                ngaykt_ = ngaykt_.AddDays(1)
            Loop

            ' Shared with the scheduling and delete handlers; the week index n in a "T.n" column
            ' is looked up here as TT = n.
            mdtTuan = dtTuan

            ' Ly_thuyet and Thuc_hanh are copied into the *_con_lai columns so planned week hours
            ' can be subtracted from them later. isCheckGen is always returned as 0.
            Dim dt = ESSConnect.Connect.SelectTable(" SELECT a.*,b.Ten_lop, b.Khoa_hoc, c.Ky_hieu, c.Ten_mon, c.ID_bm, d.Ma_cb, d.Ho_ten," & _
                                                    "e.So_phong, b.ID_dt,b.ID_he, " & _
                                                    " b.Khoa_hoc, f.ID_nganh, b.ID_chuyen_nganh, b.Nien_khoa," & _
                                                    " CASE b.Ca_hoc WHEN -1 THEN N'Chưa xác định' WHEN 0 THEN N'Sáng' WHEN 1 THEN N'Chiều' END AS Buoi_hoc, " & _
                                                    " (SELECT COUNT(*) FROM STU_DanhSach WHERE ID_lop = b.ID_lop AND Trang_thai = 0) AS Si_so, b.ID_khoa," & _
                                                    " a.Ly_thuyet AS Ly_thuyet_con_lai, a.Thuc_hanh AS Thuc_hanh_con_lai, " & _
                                                    " g.ID_bm AS ID_bo_mon, g.Bo_mon AS Ten_bo_mon, h.ID_co_so, h.Ten_co_so, i.Ten_lop_ghep, i.ID_lops, i.ID_kh_mons, CONVERT(BIT,0) AS isCheckGen " & _
                                                    " FROM PLAN_KeHoachMon a JOIN " & _
                                                    " STU_Lop b ON b.ID_lop = a.ID_lop JOIN " & _
                                                    " dmMonHoc c ON c.ID_mon = a.ID_mon LEFT JOIN " & _
                                                    " PLAN_GiaoVien d ON d.ID_cb = a.ID_cb LEFT JOIN " & _
                                                    " dmPhongHoc e ON a.ID_phong_hoc = e.ID_phong LEFT JOIN " & _
                                                    " dmChuyenNganh f ON f.ID_chuyen_nganh = b.ID_chuyen_nganh LEFT JOIN " & _
                                                    " dmBoMon g ON g.ID_bm = c.ID_bm LEFT JOIN " & _
                                                    " dmCoSoDaoTao h ON b.ID_co_so_dt = h.ID_co_so LEFT JOIN " & _
                                                    " Plan_LopGhep i ON i.ID_lop_ghep = a.ID_lop_ghep " & _
                                                    " WHERE a.Hoc_ky = 0 AND A.ID_lop IN (" & mID_lops & ")", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            ' When nothing matches, one placeholder row holds the message in Ten_lop and Ten_mon
            ' with zero IDs. No "T.n" columns are added to the table in this branch.
            If dt.Rows.Count = 0 Then
                Dim nr As DataRow = dt.NewRow
                nr("ID_kh_mon") = 0
                nr("ID_lop") = 0
                nr("ID_mon") = 0
                nr("Ten_lop") = "Bạn chưa chọn lớp hoặc lớp bạn chọn chưa có kế hoạch, hãy kiểm tra lại "
                nr("Ten_mon") = "Bạn chưa chọn lớp hoặc lớp bạn chọn chưa có kế hoạch, hãy kiểm tra lại "
                dt.Rows.Add(nr)
            Else

                ' Adds one text column "T.n" for each week; the cells hold strings such as "4" or
                ' "4/2".
                For i As Integer = 0 To dtTuan.Rows.Count - 1
                    If Not dt.Columns.Contains("T." & dtTuan.Rows(i)("TT")) Then
                        dt.Columns.Add("T." & dtTuan.Rows(i)("TT"))
                    End If

                Next

                ' Reads all week detail rows (ID_kh_tuan = 0) for the ticked classes' Hoc_ky 0
                ' plans at once, so the loop below filters them in memory.
                Dim dtKHT As DataTable = ESSConnect.Connect.SelectTable(" SELECT b.* FROM PLAN_KehoachMon a JOIN " & _
                                                                        " PLAN_KehoachMonChiTiet b ON b.ID_kh_mon = a.ID_kh_mon " & _
                                                                        " WHERE b.ID_kh_tuan = 0 AND a.Hoc_ky = 0 AND a.ID_lop IN (" & mID_lops & ")", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

                For Each iDonVi As DataRow In dt.Rows

                    For Each Tuan As DataRow In dtTuan.Rows

                        ' A detail row matches a week only when its Tu_ngay..Den_ngay range covers
                        ' the whole standard Monday-to-Sunday week of that week; when several rows
                        ' match, only the first is used.
                        Dim drTKB As DataRow() = dtKHT.Select("ID_kh_mon = " & iDonVi("ID_kh_mon") & " AND #" & CDate(Tuan("Tu_ngay_chuan")).ToString("yyyy/MM/dd") & "# >= Tu_ngay AND Den_ngay >= #" & CDate(Tuan("Den_ngay_chuan")).ToString("yyyy/MM/dd") & "#")

                        'Kiểm tra theo lịch tuần chuẩn

                        If drTKB.Length > 0 Then
                            ' Example: 4 theory hours and 2 practice hours give "4/2" in the cell.
                            ' When practice is 0 the cell stays "4".
                            If IsNumeric(drTKB(0)("So_tiet_ly_thuyet")) Then iDonVi("T." & Tuan("TT")) = drTKB(0)("So_tiet_ly_thuyet")
                            If IsNumeric(drTKB(0)("So_tiet_thuc_hanh")) Then If drTKB(0)("So_tiet_thuc_hanh") > 0 Then iDonVi("T." & Tuan("TT")) = iDonVi("T." & Tuan("TT")) & "/" & drTKB(0)("So_tiet_thuc_hanh")

                            ' Subtracts that week's hours, so a plan with Ly_thuyet 30 and three
                            ' weeks of 4 hours each shows 18 remaining theory hours.
                            iDonVi("Ly_thuyet_con_lai") = iDonVi("Ly_thuyet_con_lai") - drTKB(0)("So_tiet_ly_thuyet")
                            iDonVi("Thuc_hanh_con_lai") = iDonVi("Thuc_hanh_con_lai") - drTKB(0)("So_tiet_thuc_hanh")

                        End If


                    Next
                Next
            End If

            FormatGridView(dt, dtTuan)
            grvDanhSach.ExpandAllGroups()

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Clears and rebuilds every band and column for the new week table. It keeps the top row and
    ''' focused row handle across the rebind, so the user stays at the same position after a reload.
    ''' </summary>
    Private Sub FormatGridView(dt As DataTable, dtTuan As DataTable)

        Dim topRowIndex As Integer = grvDanhSach.TopRowIndex
        Dim focusedRowHandle As Integer = grvDanhSach.FocusedRowHandle

        ' Unbinding before clearing the bands and columns stops the grid from working with the old
        ' layout while it is rebuilt.
        grcDanhSach.DataSource = Nothing

        grvDanhSach.Bands.Clear()
        grvDanhSach.Columns.Clear()

        grvDanhSach.ColumnPanelRowHeight = 40
        grvDanhSach.OptionsView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways

        grvDanhSach.BestFitColumns()

        Dim grbHocPhan As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand("Học phần", 2)
        grvDanhSach.Bands.Add(grbHocPhan)

        Dim colKhoa As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Khóa", "Lock", grvDanhSach, grbHocPhan, DevExpress.Utils.HorzAlignment.Near, False)
        Dim colCoSo As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Cơ sở", "Ten_co_so", grvDanhSach, grbHocPhan, DevExpress.Utils.HorzAlignment.Near, False)
        Dim colLop As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Tên lớp", "Ten_lop", grvDanhSach, grbHocPhan, DevExpress.Utils.HorzAlignment.Near, False)
        Dim colBuoiHoc As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Buổi học", "Buoi_hoc", grvDanhSach, grbHocPhan, DevExpress.Utils.HorzAlignment.Near, False)
        colLop.GroupIndex = 0

        Dim colSiSo As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Sĩ số", "Si_so", grvDanhSach, grbHocPhan, DevExpress.Utils.HorzAlignment.Near, False)

        Dim colBoMon As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Bộ môn", "Ten_bo_mon", grvDanhSach, grbHocPhan, DevExpress.Utils.HorzAlignment.Near, False)
        Dim colKyHieuMon As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Ký hiệu", "Ky_hieu", grvDanhSach, grbHocPhan, DevExpress.Utils.HorzAlignment.Near, False)
        Dim colTenMon As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Tên môn", "Ten_mon", grvDanhSach, grbHocPhan, DevExpress.Utils.HorzAlignment.Near, False)

        Dim colIsCheckGen As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Đã tạo lớp tín chỉ", "isCheckGen", grvDanhSach, grbHocPhan, DevExpress.Utils.HorzAlignment.Near, False)


        Dim colSTC As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Số tc", "So_hoc_trinh", grvDanhSach, grbHocPhan, DevExpress.Utils.HorzAlignment.Near, False)

        Dim colLopGhep As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Lớp ghép", "Ten_lop_ghep", grvDanhSach, grbHocPhan, DevExpress.Utils.HorzAlignment.Near, False)

        Dim colMaCB As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Mã cán bộ", "Ma_cb", grvDanhSach, grbHocPhan, DevExpress.Utils.HorzAlignment.Near, False)
        Dim colHoTen As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Họ tên", "Ho_ten", grvDanhSach, grbHocPhan, DevExpress.Utils.HorzAlignment.Near, False)
        Dim colPhong As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Số phòng", "So_phong", grvDanhSach, grbHocPhan, DevExpress.Utils.HorzAlignment.Near, False)


        Dim grbKeHoach As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand("Kế hoạch", 2)
        grvDanhSach.Bands.Add(grbKeHoach)

        Dim colLyThuyet As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Lý thuyết", "Ly_thuyet", grvDanhSach, grbKeHoach, DevExpress.Utils.HorzAlignment.Center)
        Dim colTH As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Thực hành/ TT", "Thuc_hanh", grvDanhSach, grbKeHoach, DevExpress.Utils.HorzAlignment.Center)

        Dim grbConLai As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand("Còn lại", 2)
        grvDanhSach.Bands.Add(grbConLai)

        Dim colLyThuyet_ConLai As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Lý thuyết còn lại", "Ly_thuyet_con_lai", grvDanhSach, grbConLai, DevExpress.Utils.HorzAlignment.Center)
        Dim colTH_ConLai As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Thực hành còn lại", "Thuc_hanh_con_lai", grvDanhSach, grbConLai, DevExpress.Utils.HorzAlignment.Center)


        ' These two columns are created after the plan bands, so they appear at the right end of
        ' the Học phần band.
        Dim colSoLop_LT As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Số lớp LT", "So_lop_lt", grvDanhSach, grbHocPhan, DevExpress.Utils.HorzAlignment.Near, False)

        Dim colSoTop As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Số lớp TH", "So_top", grvDanhSach, grbHocPhan, DevExpress.Utils.HorzAlignment.Near, False)

        ' Holds ",year_month" keys for months that already have a band. Example: a week starting
        ' in month 3 of some year adds the key "<year>_3".
        Dim ThangTemp As String = "0"
        For i As Integer = 0 To dtTuan.Rows.Count - 1
            Dim gridbandtuan As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand(dtTuan.Rows(i)("TT"), 1)
            ' The header shows the start and end day numbers on two lines, such as "07" and "13";
            ' the column height of 40 set above leaves room for both.
            Dim colTuan As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn(CDate(dtTuan.Rows(i)("Tu_ngay").ToString).Day.ToString.PadLeft(2, "0") & Chr(13) & Chr(10) & CDate(dtTuan.Rows(i)("Den_ngay").ToString).Day.ToString.PadLeft(2, "0"), "T." & dtTuan.Rows(i)("TT").ToString, grvDanhSach, gridbandtuan)
            colTuan.BestFit()
            ' A week is placed under the month of its Tu_ngay, so a week that crosses a month
            ' boundary is listed under the month it starts in.
            Dim Thang As String = CDate(dtTuan.Rows(i)("Tu_ngay").ToString).Year.ToString & "_" & CDate(dtTuan.Rows(i)("Tu_ngay").ToString).Month.ToString
            ' The first week of a month creates a month band named by its key. Later weeks of that
            ' month are found by comparing band Name with the key and are added as child bands.
            If Not ThangTemp.Contains(Thang) Then
                ThangTemp &= "," & Thang
                Dim gridBandThang As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand("Tháng " & CDate(dtTuan.Rows(i)("Tu_ngay").ToString).Month.ToString)
                gridBandThang.Name = Thang
                grvDanhSach.Bands.Add(gridBandThang)
                gridBandThang.Children.Add(gridbandtuan)

            Else
                For Each banComp As DevExpress.XtraGrid.Views.BandedGrid.GridBand In grvDanhSach.Bands
                    If banComp.Name = Thang Then
                        banComp.Children.Add(gridbandtuan)
                    End If
                Next

            End If

        Next

        ' Rebinding after the layout is complete lets the new columns pick up the "T.n" fields by
        ' FieldName.
        grcDanhSach.DataSource = dt
        grvDanhSach.TopRowIndex = topRowIndex
        grvDanhSach.FocusedRowHandle = focusedRowHandle
    End Sub
    ''' <summary>
    ''' Creates a band with a centred header; it is attached to parentBand only when one is passed,
    ''' otherwise the caller adds it to the view.
    ''' </summary>
    Private Function CreatGridBand(Caption As String, Optional rowCount As Integer = 1, Optional parentBand As DevExpress.XtraGrid.Views.BandedGrid.GridBand = Nothing) As DevExpress.XtraGrid.Views.BandedGrid.GridBand
        Dim gridBandTem As New DevExpress.XtraGrid.Views.BandedGrid.GridBand
        gridBandTem.Caption = Caption
        gridBandTem.RowCount = rowCount
        gridBandTem.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        If Not IsNothing(parentBand) Then

            parentBand.Children.Add(gridBandTem)

        End If
        Return gridBandTem

    End Function
    ''' <summary>
    ''' Creates a banded column on ownerBand. When creatSum is True it also adds a group footer
    ''' summary: week fields hold "n/m" text, so they get the Custom summary type, and all other
    ''' fields get Sum.
    ''' </summary>
    Private Function CreateGridColumn(Caption As String, FieldName As String, gridView As DevExpress.XtraGrid.Views.Grid.GridView, ownerBand As DevExpress.XtraGrid.Views.BandedGrid.GridBand, Optional hAligment As DevExpress.Utils.HorzAlignment = DevExpress.Utils.HorzAlignment.Center, Optional creatSum As Boolean = True) As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Dim colTemp As New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        colTemp.Caption = Caption
        colTemp.FieldName = FieldName
        ' The column is added to the view's Columns collection before OwnerBand is set, so the
        ' band receives a column that already belongs to the view.
        gridView.Columns.Add(colTemp)
        colTemp.OwnerBand = ownerBand
        colTemp.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        colTemp.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        colTemp.Visible = True

        If creatSum = True Then
            Dim gSumm As New DevExpress.XtraGrid.GridGroupSummaryItem
            gSumm.FieldName = FieldName
            gSumm.Tag = FieldName

            ' Any field name containing "T." gets the Custom summary type, and the grid then asks
            ' for the value through its custom summary mechanism instead of adding the values.
            If FieldName.Contains("T.") Then

                gSumm.SummaryType = DevExpress.Data.SummaryItemType.Custom
            Else
                gSumm.SummaryType = DevExpress.Data.SummaryItemType.Sum
            End If

            gSumm.ShowInGroupColumnFooter = colTemp
            gridView.GroupSummary.Add(gSumm)
            colTemp.BestFit()
        End If

        Return colTemp
    End Function
    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnTai_Click(sender As Object, e As EventArgs) Handles btnTai.Click
        Load()
    End Sub

    ''' <summary>
    ''' Opens the subject selection dialog for the focused class, using 0 when no data row is
    ''' focused. When the dialog is confirmed, mkhMonCT is recreated for the current mID_lops and
    ''' the grid is reloaded.
    ''' </summary>
    Private Sub btnChonMon_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnChonMon.ItemClick
        Try

            Dim frm As New frmKeHoachMonChiTietChonMonLop
            Dim mkhMon_ As New ESS.Bussines.KeHoachMon_BLL(0, "", "0")
            Dim ID_lop_ As Integer = 0
            Try
                ' Reading from a group row or with no row focused throws, and the catch below
                ' falls back to class 0.
                ID_lop_ = CInt(grvDanhSach.GetFocusedRow()("ID_lop"))

            Catch ex As Exception
                ID_lop_ = 0

            End Try
            frm.ShowDialog(mkhMon_, ID_lop_, mHoc_ky, "", mID_lops)
            If frm.OK Then
                mkhMonCT = New ESS.Bussines.KehoachMonChiTiet_BLL(0, "", mID_lops)
                Load()

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shows the context menu on a right-click over a data row. Group rows have negative handles
    ''' and a new row has no saved data, so neither opens the menu.
    ''' </summary>
    Private Sub grvDanhSach_MouseUp(sender As Object, e As MouseEventArgs) Handles grvDanhSach.MouseUp
        Dim rowHandleIndex As System.Object
        Try
            If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
            rowHandleIndex = grvDanhSach.FocusedRowHandle
            Dim drv As DataRowView = TryCast(grvDanhSach.GetFocusedRow(), DataRowView)
            If (drv Is Nothing) OrElse drv.IsNew Then Exit Sub
            Dim hI As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = grvDanhSach.CalcHitInfo(grcDanhSach.PointToClient(New Point(e.X, e.Y)))

            If rowHandleIndex >= 0 Then
                PopupMenu1.ShowPopup(BarManager1, New Point(MousePosition.X, MousePosition.Y))
            Else
                PopupMenu1.HidePopup()

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The four menu handlers below share one pattern: prompt with the current value, write that
    ''' single field for the focused ID_kh_mon, then patch the grid cell instead of reloading. Input
    ''' that is not an integer, or a cancelled prompt, fails the Int32 conversion before the UPDATE
    ''' runs and is reported through Thongbao.
    ''' </summary>
    Private Sub btnCapNhatSoTietLyThuyet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCapNhatSoTietLyThuyet.ItemClick
        Try
            Dim SoTiet As Int32 = InputBox("Nhập số tiết", "Nhập", grvDanhSach.GetFocusedDataRow("Ly_thuyet").ToString)
            ESSConnect.Connect.Execute("UPDATE PLAN_KehoachMon SET Ly_thuyet = " & SoTiet & " WHERE ID_kh_mon = " & grvDanhSach.GetFocusedDataRow("ID_kh_mon"))
            grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "Ly_thuyet", SoTiet)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnCapNhatSoTietThucHanh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCapNhatSoTietThucHanh.ItemClick
        Try
            Dim SoTiet As Int32 = InputBox("Nhập số tiết", "Nhập", grvDanhSach.GetFocusedDataRow("Thuc_hanh").ToString)
            ESSConnect.Connect.Execute("UPDATE PLAN_KehoachMon SET Thuc_hanh = " & SoTiet & " WHERE ID_kh_mon = " & grvDanhSach.GetFocusedDataRow("ID_kh_mon"))
            grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "Thuc_hanh", SoTiet)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnCapNhatSoLopThucHanh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCapNhatSoLopThucHanh.ItemClick
        Try
            Dim SoTiet As Int32 = InputBox("Nhập số lớp", "Nhập", grvDanhSach.GetFocusedDataRow("So_top").ToString)
            ESSConnect.Connect.Execute("UPDATE PLAN_KehoachMon SET So_top = " & SoTiet & " WHERE ID_kh_mon = " & grvDanhSach.GetFocusedDataRow("ID_kh_mon"))
            grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "So_top", SoTiet)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnCapNhatSoLopLyThuyet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCapNhatSoLopLyThuyet.ItemClick
        Try
            Dim SoTiet As Int32 = InputBox("Nhập số lớp", "Nhập", grvDanhSach.GetFocusedDataRow("So_lop_LT").ToString)
            ESSConnect.Connect.Execute("UPDATE PLAN_KehoachMon SET So_lop_LT = " & SoTiet & " WHERE ID_kh_mon = " & grvDanhSach.GetFocusedDataRow("ID_kh_mon"))
            grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "So_lop_LT", SoTiet)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' For every row in the grid's view, it looks up the credit count for that subject in the
    ''' class's training programme (matched through STU_Lop.ID_dt), using 0 when there is none, and
    ''' updates the plan only when the value differs. Failures on a row are skipped and counted as
    ''' no change. The grid itself is not refreshed, so the new values appear after the next reload.
    ''' </summary>
    Private Sub btnCapNhatSoTinChiTheoCTDT_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCapNhatSoTinChiTheoCTDT.ItemClick
        Try

            Try

                If MessageBox.Show("Cập nhật lại số tín chỉ cho môn học này theo chương trình đào tạo của lớp?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' The banded view returns its rows as a DataView over the bound table, so this
                    ' loop also covers rows that are grouped or collapsed.
                    Dim dv As DataView = grvDanhSach.DataSource
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                    SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                    SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu ...")

                    Dim CountChanges As Integer = 0
                    For i As Integer = 0 To dv.Count - 1
                        ' The wait form shows progress such as "Tiến độ: 3 / 40" together with the
                        ' running count of changed subjects.
                        SplashScreenManager.Default.SetWaitFormDescription("Tiến độ: " & i + 1 & " / " & dv.Count & vbCrLf & _
                                                                           "Số môn có sự thay đổi: " & CountChanges)

                        Try
                            Dim ID_lop As Int32 = 0
                            Dim ID_mon As Int32 = 0
                            Dim ID_kh_mon As Int32 = 0
                            Dim So_hoc_trinh As Int32 = 0
                            ID_lop = dv(i)("ID_lop")
                            ID_mon = dv(i)("ID_mon")
                            ID_kh_mon = dv(i)("ID_kh_mon")

                            So_hoc_trinh = ESSConnect.Connect.SelectTable(" SELECT ISNULL((SELECT TOP 1 a.So_hoc_trinh FROM PLAN_ChuongTrinhDaoTaoChiTiet a JOIN  STU_Lop b ON b.ID_dt = a.ID_dt  WHERE b.ID_lop = " & ID_lop & " AND a.ID_mon = " & ID_mon & "),0)", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)

                            If dv(i)("So_hoc_trinh") <> So_hoc_trinh Then
                                ESSConnect.Connect.Execute("UPDATE PLAN_KeHoachMon SET So_hoc_trinh = " & So_hoc_trinh & " WHERE ID_kh_mon = " & ID_kh_mon)
                                CountChanges = CountChanges + 1
                            End If

                        Catch ex As Exception

                        End Try

                    Next


                End If

            Catch ex As Exception

            End Try
        Finally
            ' The Finally block closes the wait form even when the user answers No or an error
            ' occurs.
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub

    ''' <summary>
    ''' Handles a single digit key. In a "T.n" week cell it opens the scheduling dialog with the
    ''' digit filled in as theory hours. On So_top or So_lop_LT it writes the digit (0 to 9) as the
    ''' new count after the user confirms. Other keys are ignored.
    ''' </summary>
    Private Sub grvDanhSach_KeyPress(sender As Object, e As KeyPressEventArgs) Handles grvDanhSach.KeyPress
        Try
            If IsNumeric(e.KeyChar.ToString()) Then


                If grvDanhSach.FocusedColumn.FieldName.Contains("T.") Then
                    Dim tiet As Byte = CByte(e.KeyChar.ToString())
                    XepKeHoachThuCong(tiet)
                ElseIf grvDanhSach.FocusedColumn.FieldName = "So_top" Then
                    If MessageBox.Show("Xác nhận cập nhật số lớp thực hành", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        ESSConnect.Connect.Execute("UPDATE PLAN_KehoachMon SET So_top = " & CByte(e.KeyChar.ToString()) & " WHERE ID_kh_mon = " & grvDanhSach.GetFocusedDataRow("ID_kh_mon"))
                        grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "So_top", CByte(e.KeyChar.ToString()))
                    End If

                ElseIf grvDanhSach.FocusedColumn.FieldName = "So_lop_LT" Then
                    If MessageBox.Show("Xác nhận cập nhật số lớp thực hành", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        ESSConnect.Connect.Execute("UPDATE PLAN_KehoachMon SET So_lop_LT = " & CByte(e.KeyChar.ToString()) & " WHERE ID_kh_mon = " & grvDanhSach.GetFocusedDataRow("ID_kh_mon"))
                        grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "So_lop_LT", CByte(e.KeyChar.ToString()))
                    End If
                End If

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Schedules hours for the selected plan rows by hand. It first checks the faculty rule, then
    ''' opens the hour dialog pre-filled from the selected rows. For each selected week cell it
    ''' passes the dialog's row to mkhMonCT with the week index and mdtTuan, and then deletes stored
    ''' details for that plan whose dates equal that standard week.
    ''' </summary>
    Private Sub XepKeHoachThuCong(Optional So_tiet_xep_tuan As Int32 = 0)
        Try

            ' Users with ID_khoa 0 or less skip the check. Other users can only act on rows whose
            ' ID_khoa equals their own, and the OK-only message always ends the method.
            If gobjUser.ID_khoa > 0 Then
                Dim ID_khoa_mon As Integer = grvDanhSach.GetFocusedDataRow("ID_khoa")
                If Not misChoPhepThaoTacKhacKhoa Then
                    If Not gobjUser.ID_khoa = ID_khoa_mon Then
                        If MessageBox.Show("Môn bạn đang kéo không thuộc khoa bạn trực thuộc", "Xác nhận", MessageBoxButtons.OK, MessageBoxIcon.Question) = DialogResult.OK Then
                            Exit Sub
                        End If

                    End If
                End If

            End If

            Dim frm As New frmKeHoachMonChiTietXepTiet
            Dim ID_lop As Int32 = 0
            Dim ID_ke_hoach_mon As Integer
            Dim dtView As New DataTable
            dtView.Columns.Add("ID_kh_mon", GetType(Integer))
            dtView.Columns.Add("STT_mon", GetType(Integer))
            dtView.Columns.Add("Ten_mon", GetType(String))
            dtView.Columns.Add("Tong_so_ly_thuyet", GetType(Integer))
            dtView.Columns.Add("Tong_so_thuc_hanh", GetType(Integer))
            dtView.Columns.Add("So_tiet_ly_thuyet", GetType(Integer))
            dtView.Columns.Add("So_tiet_thuc_hanh", GetType(Integer))
            dtView.Columns.Add("So_hoc_trinh", GetType(Integer))
            Dim arrIDKHMon As New ArrayList
            Dim dataBinding_ As DataTable = grcDanhSach.DataSource
            ' The class is taken from the first selected row that has one. Every selected row adds
            ' one line to the dialog table, and its theory hours are pre-filled only when a digit
            ' greater than 0 was typed.
            Dim intSelectedRow() As Integer = grvDanhSach.GetSelectedRows()
            For i As Integer = 0 To intSelectedRow.Length - 1
                If ID_lop = 0 Then
                    ID_lop = grvDanhSach.GetRowCellValue(intSelectedRow(i), "ID_lop").ToString()
                End If

                ID_ke_hoach_mon = grvDanhSach.GetRowCellValue(intSelectedRow(i), "ID_kh_mon").ToString()
                arrIDKHMon.Add(ID_ke_hoach_mon)

                Dim nrView As DataRow = dtView.NewRow
                nrView("ID_kh_mon") = ID_ke_hoach_mon
                nrView("STT_mon") = grvDanhSach.GetRowCellValue(intSelectedRow(i), "STT_mon").ToString()
                nrView("Ten_mon") = grvDanhSach.GetRowCellValue(intSelectedRow(i), "Ten_mon").ToString()
                nrView("Tong_so_ly_thuyet") = grvDanhSach.GetRowCellValue(intSelectedRow(i), "Ly_thuyet").ToString()
                nrView("Tong_so_thuc_hanh") = grvDanhSach.GetRowCellValue(intSelectedRow(i), "Thuc_hanh").ToString()
                nrView("So_hoc_trinh") = grvDanhSach.GetRowCellValue(intSelectedRow(i), "So_hoc_trinh").ToString()
                If So_tiet_xep_tuan > 0 Then
                    nrView("So_tiet_ly_thuyet") = So_tiet_xep_tuan
                End If

                dtView.Rows.Add(nrView)

            Next
            ' The dialog receives dtView and, after OK, returns its result in frm.dtKH.
            frm.ShowDialog(dtView)
            If frm.OK Then
                Dim dt As DataTable = frm.dtKH
                For i As Integer = 0 To intSelectedRow.Length - 1
                    ' Only the selected cells of each row are processed, so selecting several week
                    ' cells in a row schedules each of those weeks.
                    Dim intSeleted() As GridColumn = grvDanhSach.GetSelectedCells(intSelectedRow(i))
                    Dim ID_kh_mon As Integer = grvDanhSach.GetRowCellValue(intSelectedRow(i), "ID_kh_mon").ToString()


                    Dim dv As DataView = dt.DefaultView
                    ' The filter is applied to a copy, so the table's own DefaultView stays
                    ' unfiltered and the next selected row still sees every row from the dialog.
                    dt = dv.ToTable()
                    dv = dt.Copy.DefaultView
                    dv.RowFilter = "ID_kh_mon=" & ID_kh_mon
                    If dv.Count > 0 Then
                        For j As Integer = 0 To intSeleted.Length - 1
                            Dim abc As String = intSeleted(j).FieldName
                            ' Only week fields contain a dot; "T.5" splits into the index 5, which
                            ' matches TT = 5 in mdtTuan.
                            If abc.Split(".").Length > 1 Then
                                Dim index As Integer = abc.Split(".")(1)
                                ' Called with the live grid table, so any cell changes it makes
                                ' show up without a reload; it runs before the delete below.
                                mkhMonCT.XepKeHoachThuCongPhiChinhQuy(dataBinding_, dv.ToTable().Rows(0), index, mdtTuan)
                                Dim rs() As DataRow = mdtTuan.Select("TT = " & abc.Split(".")(1))
                                If rs.Length > 0 Then
                                    ' Deletes only detail rows whose dates exactly equal the
                                    ' standard Monday and Sunday of that week, matching the weeks
                                    ' Load reads back.
                                    ESSConnect.Connect.Execute("DELETE PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & ID_kh_mon & " AND Tu_ngay = '" & ConvertDateToStringSql(rs(0)("Tu_ngay_chuan").ToString) & "' AND Den_ngay = '" & ConvertDateToStringSql(rs(0)("Den_ngay_chuan").ToString) & "'")
                                End If

                            End If
                        Next

                    End If
                    ' One log entry per selected row, recording the class and subject names as
                    ' they appear in the grid.
                    SaveLog(733, LoaiSuKien.Them, gobjUser.UserName & " rải tiến độ cho lớp " & grvDanhSach.GetRowCellValue(intSelectedRow(i), "Ten_lop").ToString & " môn " & grvDanhSach.GetRowCellValue(intSelectedRow(i), "Ten_mon").ToString)

                Next
                ' Rebinding the same table makes the grid show the cell changes made above.
                grcDanhSach.DataSource = dataBinding_


            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Delete key: after confirmation, it passes each selected "T.n" cell's plan ID and week index,
    ''' with mdtTuan and the live grid table, to mkhMonCT.XoaKeHoachPhiChinhQuy. Cells outside week
    ''' columns are skipped, and no reload follows.
    ''' </summary>
    Private Sub grvDanhSach_KeyDown(sender As Object, e As KeyEventArgs) Handles grvDanhSach.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                If MessageBox.Show("Chắc chắn bạn muốn xóa những kế hoạch được chọn không?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then


                    Dim dataBinding_ As DataTable = grcDanhSach.DataSource


                    Dim intSelectedRow() As Integer = grvDanhSach.GetSelectedRows()
                    For i As Integer = 0 To intSelectedRow.Length - 1
                        Dim intSelected() As GridColumn = grvDanhSach.GetSelectedCells(intSelectedRow(i))
                        Dim ID_kh_mon As Int32 = grvDanhSach.GetRowCellValue(intSelectedRow(i), "ID_kh_mon").ToString()
                        For j As Integer = 0 To intSelected.Length - 1
                            Dim abc As String = intSelected(j).FieldName
                            If abc.Split(".").Length > 1 Then
                                Dim index As Integer = abc.Split(".")(1)
                                mkhMonCT.XoaKeHoachPhiChinhQuy(dataBinding_, ID_kh_mon, index, mdtTuan)

                            End If


                        Next

                    Next


                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


End Class
