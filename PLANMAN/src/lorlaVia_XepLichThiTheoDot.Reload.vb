' Loads one exam batch into this form. It reads the batch's date range, the room bookings and
' other batches' exams in that range, the expected invigilators and this batch's exam rooms. It
' then builds a day-by-period distribution table for grvDanhSach and a per-room list for
' grcDanhSachPhong. Room rows are enriched with subject names, a running subject number and
' counted candidates. The date list drives both the grid bands and the generated columns. The
' period-row index must line up with the 1-based Tu_tiet values shifted in SQL. A wait form covers
' the work and is closed in Finally whatever happens.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Repository
Imports ESSConnect
Imports ESSConnect.CacheConnect
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Math
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSplashScreen
Imports DevExpress.Charts.Model
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Uses the selected batch (luDot), term and year to refill the member tables mLichMuongPhong,
    ''' mDsGiaoVienDuKien, mLichThiKhac, mLichThi and mdtTiet. It also rebinds the lookups and both
    ''' grids. Any exception is shown as a message instead of being rethrown.
    ''' </summary>
    Private Async Function Reload() As Task
        Try
            ' Does nothing until the batch list has loaded and a numeric batch ID is selected, so
            ' the ID can be spliced straight into the SQL text below.
            If Not mLoadDot Then Exit Function
            If Not IsNumeric(luDot.EditValue) Then Exit Function
            ' Set to True when any room lacks credit data, or has candidates but no class names;
            ' it triggers the normalisation prompt at the end.
            Dim chksochia As Boolean = False
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Step 1: Đang nạp dữ liệu lịch thi ...")
            mDanhSachKeHoachThiKhoa = DanhSachKeHoachThiKhoa(luHocKy.EditValue, luNamHoc.Text, luDot.EditValue)
            ' The batch's range comes from the selected lookup row and bounds every date-based
            ' query and the list of day columns.
            Dim tu_ngay As DateTime = luDot.GetSelectedDataRow()("Tu_ngay")
            Dim den_ngay As DateTime = luDot.GetSelectedDataRow()("Den_ngay")
            Dim prm(1) As SqlParameter
            prm(0) = New SqlParameter("@Tu_ngay", tu_ngay)
            prm(1) = New SqlParameter("@Den_ngay", den_ngay)
            ' Keeps approved bookings (Trang_thai = 1) with valid start and end periods whose span
            ' overlaps the batch. A booking ending on the batch's first day still qualifies
            ' because both bounds are inclusive. Missing time codes default to 0.
            mLichMuongPhong = Connect.SelectTable("SELECT ID_phong, Tiet_bat_dau, Tiet_ket_thuc, Ngay_muon, Ngay_tra,
tg.Gio_bat_dau, ISNULL(tg.Gio_bat_dau_code, 0) As Gio_bat_dau_code, dg.Gio_ket_thuc, ISNULL(dg.Gio_ket_thuc_code, 0) AS Gio_ket_thuc_code 
FROM PLAN_MuonPhongHoc a JOIN
dmGioHoc tg ON tg.Tiet = a.Tiet_bat_dau LEFT JOIN 
dmGioHoc dg ON dg.Tiet = a.Tiet_ket_thuc 
WHERE Trang_thai = 1 AND a.Tiet_bat_dau > -1 AND a.Tiet_ket_thuc > -1 AND a.Ngay_muon <= @Den_ngay AND a.Ngay_tra >= @Tu_ngay", prm, True, CacheExpiryTime.Short)

            ' Joins the batch's expected invigilator assignments through unit and detail rows down
            ' to each staff member (ID_cb).
            mDsGiaoVienDuKien = Connect.SelectTable(String.Format("SELECT a.*,d.*, b.ID_cb FROM dbo.TCT_DotThi_CanBoCoiThiDuKien a JOIN 
dbo.TCT_DotThi_CanBoCoiThiDuKienDonVi d ON d.ID_gan_cb = a.ID_gan_cb JOIN 
dbo.TCT_DotThi_CanBoCoiThiDuKienChiTiet b ON b.ID_gan_du_kien = d.ID_gan_du_kien JOIN 
dbo.PLAN_GiaoVien c ON b.ID_cb = c.ID_cb 
WHERE a.ID_dot_thi = {0}", luDot.EditValue), True, CacheExpiryTime.Short)

            '####################################################################################
            '### LAY DANH SACH NGAY MONTH-YEAR #################################################
            mListDate = GetDates(tu_ngay.Date, den_ngay.Date)
            '############################################
            Dim dtDate As DataTable = GetDateTable(tu_ngay.Date, den_ngay.Date)
            luNgayThi.DataSource = dtDate
            ' Exam periods are stored 0-based, so Tiet is shifted to 1-based text. This matches
            ' the +1 applied to Tu_tiet in the room queries.
            Dim mdt_tiet As DataTable = Connect.SelectTable("SELECT CONVERT(nvarchar(5),(Tiet + 1)) AS Tiet, Gio_bat_dau, Gio_ket_thuc, Gio_bat_dau_code, Gio_ket_thuc_code FROM dmGioThi", True, 0)
            ' A blank first row with zero time codes gives the luTiet lookup an empty choice ahead
            ' of the real periods.
            Dim drTiet As DataRow = mdt_tiet.NewRow()
            drTiet("Tiet") = String.Empty
            drTiet("Gio_bat_dau_code") = 0
            drTiet("Gio_ket_thuc_code") = 0
            mdt_tiet.Rows.InsertAt(drTiet, 0)
            luTiet.DataSource = mdt_tiet
            '#########################################
            '### TAO COLUMN BIEU DO PHAN BO LICH THI ###
            CreateBandGridViewDayOfMonth(grvDanhSach, mListDate)
            '########################################
            mLichThiKhac = Connect.SelectTable(String.Format("SELECT DISTINCT a.Ngay_thi, (a.Tu_tiet + 1) As Tu_tiet, a.So_tiet, a.Si_so, a.ID_dot_thi_phong, a.ID_dot_thi, a.ID_mons, a.ID_thanh_phan_thi, a.[Group] 
FROM TCT_DotThi_Phong a JOIN 
(SELECT Tu_ngay, Den_ngay FROM TCT_DotThi WHERE ID_dot_thi = {0}) b ON a.Ngay_thi BETWEEN b.Tu_ngay AND b.Den_ngay 
WHERE a.ID_dot_thi <> {0} 
ORDER BY a.Ngay_thi", luDot.EditValue), True, CacheExpiryTime.Short)

            ' Loads this batch's exam rooms with staff, subject, exam form, session symbol and
            ' start/end clock times. The inner join on TCT_DotThi_DuKienMoPhong keeps only rooms
            ' with a matching planned-opening row. Idex is the number left after stripping "P "
            ' from the room name and is used for ordering. Chon, TT, Ky_hieu, _Ten_mon and
            ' Si_so_da_chia are placeholders filled in the loop below.
            Dim mSQL As String = "SELECT DISTINCT Convert(bit,0) AS Chon, 0 AS TT, a.ID_dot_thi_phong, a.ID_dot_thi, a.ID_mons, a.ID_thanh_phan_thi, tpt.Ten_thanh_phan, a.[Group], isNull(e.ID_bm,0) as ID_bm, 
a.Ten_phong, a.ID_phong, a.ID_cb_coi_thi1, a.ID_cb_coi_thi2, a.ID_cb_ho_tro, a.ID_cb_thu_ky_thi, a.ID_cb_giam_sat_thi, a.Ngay_thi, (a.Tu_tiet + 1) As Tu_tiet, a.So_tiet, a.Si_so, 
c.So_phong, ISNULL(f.ID_hinh_thuc, 0) As ID_hinh_thuc, g.Ten_hinh_thuc, CONVERT(INT,REPLACE(a.Ten_phong,'P ','')) AS Idex, 
'' AS Ky_hieu, '' AS _Ten_mon, bm.ID_khoa, e.Ten_mon, a.Ten_lops, a.Ten_lop_hps, a.Khoa_hocs, a.Ten_co_so, 
gv1.Ma_cb As Ma_cb1, gv1.Ho_ten As Giao_vien1, gv2.Ma_cb As Ma_cb2, gv2.Ho_ten As Giao_vien2, gvht.Ma_cb As Ma_cb_ho_tro, gvht.Ho_ten As Giao_vien_ho_tro, 
f.So_tin_chi, f.Pham_vi_mon, kht.Ky_hieu AS Ky_hieu_ca_thi, gvtk.Ma_cb As Ma_cb_thu_ky_thi, gvtk.Ho_ten As Giao_vien_thu_ky_thi, gvgs.Ho_ten As Giao_vien_giam_sat_thi, 
0 AS Si_so_da_chia, a.Ghi_chu, a.isEdit, 
tg.Gio_bat_dau, ISNULL(tg.Gio_bat_dau_code,0) AS Gio_bat_dau_code, dg.Gio_ket_thuc, ISNULL(dg.Gio_ket_thuc_code,0) AS Gio_ket_thuc_code 
FROM TCT_DotThi_Phong a LEFT JOIN 
dmPhongHoc c On c.ID_phong = a.ID_phong LEFT JOIN 
dmHinhThucThi d On d.ID_hinh_thuc = c.ID_hinh_thuc LEFT JOIN 
PLAN_GiaoVien gv1 On a.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN 
PLAN_GiaoVien gv2 On a.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN 
PLAN_GiaoVien gvht On a.ID_cb_ho_tro = gvht.ID_cb LEFT JOIN 
PLAN_GiaoVien gvtk On a.ID_cb_thu_ky_thi = gvtk.ID_cb LEFT JOIN 
PLAN_GiaoVien gvgs On a.ID_cb_giam_sat_thi = gvgs.ID_cb LEFT JOIN 
dmMonHoc e on a.ID_mons = e.ID_mon LEFT JOIN 
dmBoMon bm ON e.ID_bm = bm.ID_bm LEFT JOIN 
TCT_DotThi_Mon f ON a.ID_dot_thi = f.ID_dot_thi And a.ID_mons = f.ID_mon AND f.[Group] = a.[Group] AND f.ID_thanh_phan_thi = a.ID_thanh_phan_thi LEFT JOIN 
dmHinhThucThi g ON f.ID_hinh_thuc = g.ID_hinh_thuc JOIN 
TCT_DotThi_DuKienMoPhong h ON a.ID_dot_thi = h.ID_dot_thi And a.ID_mons = h.ID_mons AND h.[Group] = a.[Group] AND h.ID_thanh_phan_thi = a.ID_thanh_phan_thi LEFT JOIN 
dmGioThi tg ON tg.Tiet = a.Tu_tiet LEFT JOIN 
dmGioThi dg ON dg.Tiet = (a.Tu_tiet + a.So_tiet -1) AND a.Tu_tiet > -1 LEFT JOIN
TCT_KyHieuGioThi kht ON a.Tu_tiet = kht.Tu_tiet AND a.So_tiet = kht.So_tiet LEFT JOIN
dbo.dmThanhPhanThi tpt ON a.ID_thanh_phan_thi = tpt.ID_thanh_phan_thi 
WHERE a.ID_dot_thi = " & luDot.EditValue
            ' mID_khoas, when set, is a comma list that restricts rooms to subjects whose
            ' department belongs to those faculties.
            If Not String.IsNullOrEmpty(mID_khoas) Then
                mSQL &= " AND bm.ID_khoa IN (" & mID_khoas & ")"
            End If
            ' Sorting by subject, component, code group and room number keeps each subject's rows
            ' together, which the numbering loop relies on.
            mSQL &= vbCrLf & "ORDER BY e.Ten_mon, a.ID_mons, a.ID_thanh_phan_thi, a.[Group], Idex "
            Dim mdtLIST As DataTable = Connect.SelectTable(mSQL, False, CacheExpiryTime.Short)
            Dim mStrMonhocID As String = GetTableList(mdtLIST, "ID_mons")
            ' An empty list becomes "0", so the IN clauses below stay valid SQL and simply return
            ' no rows.
            If mStrMonhocID = "" Then mStrMonhocID = 0
            Dim mStrPhongID As String = GetTableList(mdtLIST, "ID_dot_thi_phong")
            If mStrPhongID = "" Then mStrPhongID = 0
            Dim mdtMon As DataTable = Connect.SelectTable("SELECT DISTINCT ID_mon, Ky_hieu, Ten_mon FROM dmMonHoc WHERE ID_mon IN (" & mStrMonhocID & ")", True, CacheExpiryTime.Short)
            ' One row per distinct candidate per room; counting matches per room gives the number
            ' of candidates already assigned.
            Dim mdtSiSo As DataTable = Connect.SelectTable("SELECT DISTINCT ID_dot_thi_phong, ID_sv FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong IN (" & (mStrPhongID) & ")", True, CacheExpiryTime.Short)
            Dim rMonhocID As String = ""
            Dim rMa_de As String = ""
            Dim rTTieu_mhoc As String = ""
            Dim Monhoc_Stt As Integer = 0
            ' Enriches each room row in place, so the same table later feeds the chart pass and
            ' grcDanhSachPhong.
            For i As Integer = 0 To mdtLIST.Rows.Count - 1
                Dim dr As DataRow = mdtLIST.Rows(i)
                SplashScreenManager.Default.SetWaitFormDescription($"Step 2: Xử lý dữ liệu từng phòng {i + 1} / {mdtLIST.Rows.Count}")
                '##############################################
                If String.IsNullOrEmpty(dr("So_tin_chi").ToString) Then chksochia = True
                '####################################################
                Dim mRow_arr As DataRow() = mdtMon.Select("ID_mon = " & dr("ID_mons"))
                ' Builds the display name from dmMonHoc, e.g. "Math - Mã đề 2", or "Math - Thành
                ' phần: Oral - Mã đề 2" when the row has a component name.
                If mRow_arr.Length > 0 Then
                    dr("_Ten_mon") = mRow_arr(0)("Ten_mon")
                    If String.IsNullOrEmpty(dr("Ten_thanh_phan").ToString) Then
                        dr("Ten_mon") = mRow_arr(0)("Ten_mon") & " - Mã đề " & dr("Group")
                    Else
                        dr("Ten_mon") = $"{mRow_arr(0)("Ten_mon")} - Thành phần: {dr("Ten_thanh_phan")} - Mã đề {dr("Group")}"
                    End If
                    dr("Ky_hieu") = mRow_arr(0)("Ky_hieu")
                End If
                '############################
                mRow_arr = mdtSiSo.Select("ID_dot_thi_phong = " & dr("ID_dot_thi_phong"))
                ' Si_so_da_chia stays 0 when no candidates are found for the room.
                If mRow_arr.Length > 0 Then
                    dr("Si_so_da_chia") = mRow_arr.Length
                    If mRow_arr.Length > 0 And String.IsNullOrEmpty(dr("Ten_lops").ToString) Then chksochia = True
                End If
                '##########################################
                If dr("ID_mons").ToString <> rMonhocID And (dr("Group").ToString <> rMa_de Or dr("Group").ToString = rMa_de) Then
                    rMonhocID = dr("ID_mons")
                    rMa_de = dr("Group")
                    rTTieu_mhoc = dr("ID_thanh_phan_thi")
                    Monhoc_Stt += 1
                End If
                dr("TT") = Monhoc_Stt
                ' Prefixes the two-digit number, so the third subject reads "03 " followed by its
                ' name. This also happens when no dmMonHoc match replaced the name.
                dr("Ten_mon") = $"{Monhoc_Stt.ToString("d2")} " & dr("Ten_mon")
                '########################################
            Next
            '#########################################
            '### TAO COT BIEU DO PHAN BO LICH THI ###
            Dim mdtLichThi As New DataTable 'bieu do phan bo lich thi
            ' One row per exam period. For every day there is a count column (_isShow) plus
            ' Boolean flag columns keyed by day, month and year without zero padding. Day 5 of
            ' month 3 gives "T_5.3.<year>_isShow", the same key built in the loops below.
            mdtLichThi.Columns.Add("Ca", GetType(String))
            mdtLichThi.Columns.Add("Tiet", GetType(Integer))
            mdtLichThi.Columns.Add("Thoi_gian", GetType(String))
            mdtLichThi.Columns.Add("Gio_bat_dau", GetType(String))
            mdtLichThi.Columns.Add("Gio_bat_dau_code", GetType(String))
            mdtLichThi.Columns.Add("Gio_ket_thuc_code", GetType(String))
            For Each mItem As DateTime In mListDate
                mdtLichThi.Columns.Add($"T_{mItem.Day}.{mItem.Month}.{mItem.Year}_isShow")
                mdtLichThi.Columns.Add($"T_{mItem.Day}.{mItem.Month}.{mItem.Year}_isTrungGiaoVien1", GetType(Boolean))
                mdtLichThi.Columns.Add($"T_{mItem.Day}.{mItem.Month}.{mItem.Year}_isTrungGiaoVien2", GetType(Boolean))
                mdtLichThi.Columns.Add($"T_{mItem.Day}.{mItem.Month}.{mItem.Year}_isTrungPhong", GetType(Boolean))
                mdtLichThi.Columns.Add($"T_{mItem.Day}.{mItem.Month}.{mItem.Year}_isTrungLich", GetType(Boolean))
                mdtLichThi.Columns.Add($"T_{mItem.Day}.{mItem.Month}.{mItem.Year}_isLichThi", GetType(Boolean))
            Next
            '##########################################
            mdtTiet = Connect.SelectTable(" Select a.*, CONCAT(Replace(Gio_bat_dau, N' giờ ',N'h'),' - ',REPLACE(Gio_ket_thuc,N' giờ ',N'h')) AS Thoi_gian, b.Ten_ca 
 FROM dmGioThi a JOIN 
 dmCaHoc b ON b.Ca = a.Ca ORDER BY a.Tiet", True, 0)
            ' Row index t is the 0-based period. Rows are ordered by Tiet, so t lines up with the
            ' shifted Tu_tiet values, and the grid shows t + 1.
            For t As Integer = 0 To mdtTiet.Rows.Count - 1
                SplashScreenManager.Default.SetWaitFormDescription($"Step 3: Lên dữ liệu biểu đồ phân bổ {t + 1} / {mdtTiet.Rows.Count}")
                '##################################################
                Dim drTietMon As DataRow = mdtLichThi.NewRow
                drTietMon("Tiet") = t + 1
                drTietMon("Thoi_gian") = mdtTiet.Rows(t)("Thoi_gian")
                drTietMon("Gio_bat_dau") = mdtTiet.Rows(t)("Gio_bat_dau")
                drTietMon("Gio_bat_dau_code") = mdtTiet.Rows(t)("Gio_bat_dau_code")
                drTietMon("Gio_ket_thuc_code") = mdtTiet.Rows(t)("Gio_ket_thuc_code")
                drTietMon("Ca") = mdtTiet.Rows(t)("Ten_ca")
                '##################################################################
                For Each dte As DateTime In mListDate
                    ' Conflict flags start False; only _isLichThi is set in this method.
                    drTietMon($"T_{dte.Day}.{dte.Month}.{dte.Year}_isTrungGiaoVien1") = False
                    drTietMon($"T_{dte.Day}.{dte.Month}.{dte.Year}_isTrungGiaoVien2") = False
                    drTietMon($"T_{dte.Day}.{dte.Month}.{dte.Year}_isTrungPhong") = False
                    drTietMon($"T_{dte.Day}.{dte.Month}.{dte.Year}_isTrungLich") = False
                    drTietMon($"T_{dte.Day}.{dte.Month}.{dte.Year}_isLichThi") = False
                Next
                For Each mRow As DataRow In mdtLIST.Rows
                    ' Skips rooms without a date, start period or length, since the arithmetic
                    ' below needs all three.
                    If mRow("Ngay_thi").ToString.Trim.Length > 0 And mRow("Tu_tiet").ToString.Trim.Length > 0 And mRow("So_tiet").ToString.Trim.Length > 0 Then
                        ' A room starting at period Tu_tiet (1-based) for So_tiet periods covers
                        ' 0-based t from Tu_tiet - 1 to Tu_tiet + So_tiet - 2. Tu_tiet 3 with
                        ' So_tiet 2 marks t = 2 and t = 3.
                        If (mRow("Tu_tiet") - 1 <= t) And (t <= (mRow("Tu_tiet") + mRow("So_tiet") - 2)) Then
                            ' The column check ignores exam dates outside the batch's day list
                            ' instead of throwing on an unknown column.
                            If mdtLichThi.Columns.Contains($"T_{CType(mRow("Ngay_thi"), Date).Day}.{CType(mRow("Ngay_thi"), Date).Month}.{CType(mRow("Ngay_thi"), Date).Year}_isLichThi") Then
                                drTietMon($"T_{CType(mRow("Ngay_thi"), Date).Day}.{CType(mRow("Ngay_thi"), Date).Month}.{CType(mRow("Ngay_thi"), Date).Year}_isLichThi") = True
                            End If
                        End If
                    End If
                Next

                For Each mdateItem As DateTime In mListDate
                    Dim mSoPhong As Integer = 0
                    '############################ Lich thi Chung ##################################

                    Dim mRows_arr_chung() As DataRow = Nothing
                    ' Uses the same period-overlap rule as above, with the date written as a
                    ' #MM-dd-yyyy# DataTable filter literal matched exactly against Ngay_thi.
                    mRows_arr_chung = mdtLIST.Select($"Ngay_thi = #{mdateItem.ToString("MM-dd-yyyy")}# AND (Tu_tiet -1) <= {t} AND (Tu_tiet + So_tiet -2) >= {t}")
                    If mRows_arr_chung.Length > 0 Then
                        ' With the room toggle on, each overlapping room counts 1. With the
                        ' student toggle on, its assigned candidates are added. With both on, the
                        ' two totals are summed into one number.
                        If tgHienThiTuanXuatPhanBoPhong.Checked Then
                            mSoPhong += mRows_arr_chung.Length
                        End If
                        If tgHienThiTuanXuatPhanBoSinhVien.Checked Then
                            mSoPhong += SumColumn(mRows_arr_chung, "Si_so_da_chia")
                        End If

                    End If

                    '####################################################
                    If Not IsNothing(mLichThiKhac) Then
                        ' Other batches' exams in the same dates count toward the same cell. Their
                        ' student figure is the stored Si_so rather than a counted total.
                        Dim mRows_arr As DataRow() = mLichThiKhac.Select($"Ngay_thi = #{mdateItem.ToString("MM-dd-yyyy")}# AND (Tu_tiet -1) <= {t} AND (Tu_tiet + So_tiet -2) >= {t}")
                        If mRows_arr.Length > 0 Then
                            If tgHienThiTuanXuatPhanBoPhong.Checked Then
                                mSoPhong += mRows_arr.Length
                            End If
                            If tgHienThiTuanXuatPhanBoSinhVien.Checked Then
                                mSoPhong += SumColumn(mRows_arr, "Si_so")
                            End If

                        End If
                    End If

                    '#####################################################
                    If mSoPhong > 0 Then
                        ' The cell is left empty when the total is zero, so only occupied
                        ' day/period slots show a number.
                        drTietMon($"T_{mdateItem.Day}.{mdateItem.Month}.{mdateItem.Year}_isShow") = mSoPhong
                    End If

                Next

                mdtLichThi.Rows.Add(drTietMon)
            Next
            ' mLichThi keeps the chart table for other members of the form after it is bound to
            ' the grid.
            mLichThi = mdtLichThi
            grcDanhSach.DataSource = mdtLichThi
            grvDanhSach.ViewCaption = luDot.Text.ToUpper
            grvDanhSach.BestFitColumns()
            grcDanhSachPhong.DataSource = mdtLIST
            ' The component column is shown only if at least one room row carries a component
            ' name.
            Dim mdr_TP As DataRow() = mdtLIST.Select("Ten_thanh_phan IS NOT NULL")
            If mdr_TP.Length > 0 Then
                colThanhPhanThi.Visible = True
            Else
                colThanhPhanThi.Visible = False
            End If
            ' Closed before the prompt so the message box is not hidden behind the wait form. The
            ' second close in Finally is harmless because it passes False and so does not throw
            ' when the form is already closed.
            SplashScreenManager.CloseForm(False)

            If chksochia Then
                If MessageBox.Show($"Gợi ý: Phát hiện đợt thi này, có môn hoặc phòng chưa được chuẩn hóa. Bạn có muốn chạy chuẩn hóa cho đợt luôn hay không? Nhấn Yes để chạy, nhấn No để thoát.
Ngoài ra bạn có thể tự chạy thủ công ở chức năng khác trên màn hình./.", "Gợi ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' Answering Yes runs the same handler as the scope-scan button, passing no
                    ' sender or event arguments.
                    btnQuetPhamVi_ItemClick(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            ' Errors from the queries, casts or filters end the reload here with the message shown
            ' to the user. Tables assigned before the failure keep their new contents.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Function

End Class
