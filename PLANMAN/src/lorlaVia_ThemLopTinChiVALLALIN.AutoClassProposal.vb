' Proposes credit classes for the current semester and academic year from the training programs of
' active administrative classes, and shows them in a grid. Three queries run in order: program
' subjects per class, the classes of those programs with a computed semester number and headcount,
' and the weekly teaching plan. The handler then walks programs, classes and subjects, derives a
' week span and a section code for each proposed class, and adds one row per section. It reads
' form state set elsewhere: _Hoc_ky, _Nam_hoc, _KyCode, mID_mons, mdtThietLapTongTiet, mdtTuan and
' gMa_truong.
Imports DevExpress.Skins
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports ESS.FORM
Imports ESSConnect
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraBars
Imports System.Math
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSplashScreen.FluentSplashScreen
Partial Public Class lorlaVia_ThemLopTinChiVALLALIN
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Builds the proposal table from scratch on each click and binds it to grcDanhSachLopSuKien;
	''' earlier grid content is replaced, not merged.
	''' </summary>
	Private Sub btnTaiLopTinChiTuDongTuKyThu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnTaiLopTinChiTuDongTuKyThu.ItemClick
		Try
			Dim ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, ID_lop As Integer
			' The system (ID_he) is required for every school; a non-numeric value marks the
			' lookup with ErrorProvider1 and stops before any query runs.
			If IsNumeric(luID_he.EditValue) Then
				ID_he = CInt(luID_he.EditValue)
			Else
				ErrorProvider1.SetError(luID_he, "Giá trị phải chọn")
				Exit Sub
			End If
			' For BELTAREX the faculty, cohort, major and class stay 0. The "OR {n} = 0" terms in
			' the query then treat 0 as no filter.
			If gMa_truong <> "BELTAREX" Then
				If IsNumeric(luID_khoa.EditValue) Then
					ID_khoa = CInt(luID_khoa.EditValue)
				Else
					ErrorProvider1.SetError(luID_khoa, "Giá trị phải chọn")
					Exit Sub
				End If
				If IsNumeric(luKhoa_hoc.EditValue) Then
					Khoa_hoc = CInt(luKhoa_hoc.EditValue)
				Else
					ErrorProvider1.SetError(luKhoa_hoc, "Giá trị phải chọn")
					Exit Sub
				End If
				If IsNumeric(luID_chuyen_nganh.EditValue) Then
					ID_chuyen_nganh = CInt(luID_chuyen_nganh.EditValue)
				Else
					ErrorProvider1.SetError(luID_chuyen_nganh, "Giá trị phải chọn")
					Exit Sub
				End If
				' The class is optional: if it is not numeric, ID_lop stays 0 and no class filter
				' is added below.
				If IsNumeric(luID_lop.EditValue) Then
					ID_lop = CInt(luID_lop.EditValue)
				End If
			End If
			' The wait form stays open until the Finally block, so the early Exit Sub paths after
			' this point also close it.
			SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
			SplashScreenManager.Default.SetWaitFormDescription("Nạp dữ liệu...")

			Dim sSql As String
			' Picks program subjects for classes that have not graduated and whose Nien_khoa range
			' covers the first year of _Nam_hoc; b.Ky_thu must equal the semester number that
			' dbo.Get_KyThuByHocKyNamHoc gives for that class's Nien_khoa.
			sSql = String.Format("SELECT c.Ky_hieu, c.Ten_mon, d.La_hoc_phan_chuyen_mon, e.ID_lop, b.* FROM dbo.PLAN_ChuongTrinhDaoTao a JOIN 
dbo.PLAN_ChuongTrinhDaoTaoChiTiet b ON b.ID_dt = a.ID_dt JOIN 
dbo.dmMonHoc c ON b.ID_mon = c.ID_mon LEFT JOIN
dbo.PLAN_ChuongTrinhDaoTaoKienThuc d ON b.Kien_thuc = d.ID_kien_thuc LEFT JOIN
dbo.STU_Lop e ON a.ID_dt = e.ID_dt
WHERE a.ID_he = {0} AND e.Ra_truong = 0 AND LEFT(e.Nien_khoa,4) <= (Convert(Int, Left('{5}',4))) AND RIGHT(e.Nien_khoa,4) >= (Convert(Int, Left('{5}',4))) 
AND b.Ky_thu = dbo.Get_KyThuByHocKyNamHoc({4},'{5}',e.Nien_khoa)
AND (a.ID_khoa = {1} OR {1} = 0) AND (a.ID_chuyen_nganh = {2} OR {2} = 0) AND (a.Khoa_hoc = {3} OR {3} = 0)", ID_he, ID_khoa, ID_chuyen_nganh, Khoa_hoc, _Hoc_ky, Replace(_Nam_hoc, "'", "''"))
			' Keeps only programs that include the chosen class; the subject rows still come for
			' every class of those programs.
			If ID_lop > 0 Then sSql += vbCrLf + String.Format("AND EXISTS (SELECT * FROM dbo.STU_Lop l WHERE l.ID_dt = a.ID_dt AND l.ID_lop = {0})", ID_lop)
			' mID_mons is placed into an IN list as it stands, so it must already be a
			' comma-separated list of numeric IDs.
			If Not String.IsNullOrEmpty(mID_mons) Then
				sSql += vbCrLf + String.Format("AND c.ID_mon IN ({0})", mID_mons)
			End If
			Dim dtCT As DataTable = Connect.SelectTable(sSql, False, 300)
			If dtCT.Rows.Count = 0 Then
				Thongbao("Chưa có chương trình đào tạo nào theo tham số bạn đã chọn. Kiểm tra lại tại chức năng Quản lý chương trình đào tạo", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
				Exit Sub
			End If
			' Distinct program IDs drive the outer loop and the IN list of the next query.
			Dim dtCT1 = dtCT.DefaultView.ToTable(True, "ID_dt")
			' Ky_thu is the class's semester number: twice the years between the cohort's start
			' year and the academic year's start year, plus _Hoc_ky. A class that started two
			' years earlier gives 2*2+1 = 5 in semester 1. Si_so counts the students listed in the
			' class.
			sSql = "Select L.ID_lop, L.ID_dt, L.Ten_lop, L.ID_he, L.ID_khoa, L.ID_chuyen_nganh, L.Khoa_hoc, L.Nien_khoa, ((Convert(Int, Left('" & Replace(_Nam_hoc, "'", "''") & "',4)) - CONVERT(INT,LEFT(l.Nien_khoa,4)))*2 + CONVERT(INT," & _Hoc_ky & ")) AS Ky_thu, 
(SELECT COUNT(*) FROM STU_DanhSach ds WHERE ds.ID_lop = l.ID_lop) AS Si_so
FROM dbo.STU_Lop l WHERE ID_dt IN (" & GetTableList(dtCT1, "ID_dt") & ") "
			If ID_lop > 0 Then sSql += " AND l.ID_lop = " & ID_lop
			sSql += vbCrLf + "ORDER BY l.ID_dt, l.Ten_lop"
			Dim dtLop As DataTable = Connect.SelectTable(sSql, False, 300)
			If dtLop.Rows.Count = 0 Then
				Thongbao("Chương trình chưa gán lớp học nào. Kiểm tra lại tại chức năng Gán lớp > Quản lý chương trình đào tạo", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
				Exit Sub
			End If

			' Weekly plan rows of plan type 1 for this semester, with the year taken from the
			' first four characters of Nam_hoc; used for both the default start week and GetNhip.
			Dim dtKH As DataTable = Connect.SelectTable(String.Format("SELECT a.ID_ky_hieu, d.ID_loai_ke_hoach, a.ID_lop, b.Tuan_thu, b.Tu_ngay, b.Den_ngay, left(f.Nam_hoc,4) AS Nam 
FROM PLAN_KeHoachLop a JOIN 
PLAN_KeHoachTuan b ON a.ID_kh_tuan = b.ID_kh_tuan JOIN 
dmKeHoachKyHieu c ON a.ID_ky_hieu = c.ID_ky_hieu JOIN 
dmLoaiKeHoach d ON c.ID_loai_ke_hoach = d.ID_loai_ke_hoach JOIN 
PLAN_KeHoachNam e ON b.ID_kh = e.ID_kh JOIN 
PLAN_KeHoachKy f ON e.Nam_hoc = f.Nam_hoc AND b.Tuan_thu BETWEEN f.Tu_tuan AND f.Den_tuan 
WHERE d.ID_loai_ke_hoach = 1 And f.Hoc_ky = {0} And f.Nam_hoc = '{1}'
ORDER BY b.Tuan_thu", _Hoc_ky, Replace(_Nam_hoc, "'", "''")), False, 300)

			' In-memory proposal table; its column names must match what SetIndexTT,
			' SetColInGridView and the grid expect.
			Dim dt As New DataTable
			Dim colChon As DataColumn = dt.Columns.Add("Chon", GetType(Boolean))
			Dim colID_mon As DataColumn = dt.Columns.Add("ID_mon", GetType(Int32))
			Dim colKy_hieu_ten_mon As DataColumn = dt.Columns.Add("Ky_hieu_ten_mon", GetType(String))
			Dim colKy_hieu As DataColumn = dt.Columns.Add("Ky_hieu", GetType(String))
			Dim colTen_mon As DataColumn = dt.Columns.Add("Ten_mon", GetType(String))
			Dim colLy_thuyet As DataColumn = dt.Columns.Add("Ly_thuyet", GetType(Integer))
			Dim colThuc_hanh As DataColumn = dt.Columns.Add("Thuc_hanh", GetType(Integer))
			Dim colBai_tap As DataColumn = dt.Columns.Add("Bai_tap", GetType(Integer))
			Dim colBai_tap_lon As DataColumn = dt.Columns.Add("Bai_tap_lon", GetType(Integer))
			Dim colThuc_tap As DataColumn = dt.Columns.Add("Thuc_tap", GetType(Integer))
			Dim colTu_chon As DataColumn = dt.Columns.Add("Tu_chon", GetType(Integer))
			Dim colTu_hoc As DataColumn = dt.Columns.Add("Tu_hoc", GetType(Integer))

			Dim colThao_luan As DataColumn = dt.Columns.Add("Thao_luan", GetType(Integer))
			Dim colThi_nghiem As DataColumn = dt.Columns.Add("Thi_nghiem", GetType(Integer))
			Dim colTich_hop As DataColumn = dt.Columns.Add("Tich_hop", GetType(Integer))
			Dim colKiem_tra As DataColumn = dt.Columns.Add("Kiem_tra", GetType(Integer))

			Dim colTong_tiet As DataColumn = dt.Columns.Add("Tong_tiet", GetType(Integer))
			Dim colID_lop_tc As DataColumn = dt.Columns.Add("ID_lop_tc", GetType(Integer))
			Dim colID_lop_tc_insert As DataColumn = dt.Columns.Add("ID_lop_tc_insert", GetType(Integer))
			Dim colID_lop_lt As DataColumn = dt.Columns.Add("ID_lop_lt", GetType(Integer))
			Dim colID_lop_lt_insert As DataColumn = dt.Columns.Add("ID_lop_lt_insert", GetType(Integer))
			Dim colKy_hieu_lop_tc As DataColumn = dt.Columns.Add("Ky_hieu_lop_tc", GetType(String))
			Dim colTen_lop_hp As DataColumn = dt.Columns.Add("Ten_lop_hp", GetType(String))
			Dim colSTT_lop As DataColumn = dt.Columns.Add("STT_lop", GetType(Integer))
			Dim colisThuc_hanh As DataColumn = dt.Columns.Add("isThuc_hanh", GetType(Boolean))
			Dim colSo_tin_chi As DataColumn = dt.Columns.Add("So_tin_chi", GetType(Double))
			Dim colSo_sv_min As DataColumn = dt.Columns.Add("So_sv_min", GetType(Integer))
			Dim colSo_sv_max As DataColumn = dt.Columns.Add("So_sv_max", GetType(Integer))

			Dim colTong_tiet_da_xep As DataColumn = dt.Columns.Add("Tong_tiet_da_xep", GetType(Integer))

			Dim colID As DataColumn = dt.Columns.Add("ID", GetType(Int32))
			Dim colSk As DataColumn = dt.Columns.Add("Sk", GetType(String))
			Dim colTu_nam As DataColumn = dt.Columns.Add("Tu_nam", GetType(Int32))
			Dim colDen_nam As DataColumn = dt.Columns.Add("Den_nam", GetType(Int32))
			Dim colTu_tuan As DataColumn = dt.Columns.Add("Tu_tuan", GetType(Int32))
			Dim colDen_tuan As DataColumn = dt.Columns.Add("Den_tuan", GetType(Int32))
			Dim colTu_ngay As DataColumn = dt.Columns.Add("Tu_ngay", GetType(Date))
			Dim colDen_ngay As DataColumn = dt.Columns.Add("Den_ngay", GetType(Date))
			Dim colID_cb As DataColumn = dt.Columns.Add("ID_cb", GetType(String))
			Dim colMa_cb As DataColumn = dt.Columns.Add("Ma_cb", GetType(String))
			Dim colHo_ten As DataColumn = dt.Columns.Add("Ho_ten", GetType(String))
			Dim colID_phong As DataColumn = dt.Columns.Add("ID_phong", GetType(Int32))
			Dim colSo_phong As DataColumn = dt.Columns.Add("So_phong", GetType(String))
			Dim colSo_tiet As DataColumn = dt.Columns.Add("So_tiet", GetType(Int32))
			Dim colThu As DataColumn = dt.Columns.Add("Thu", GetType(Int32))
			Dim colTiet As DataColumn = dt.Columns.Add("Tiet", GetType(Int32))
			Dim colID_lops As DataColumn = dt.Columns.Add("ID_lops", GetType(String))

			' Running counter over all rows; it becomes ID_lop_tc, so each proposed row gets a
			' distinct temporary ID.
			Dim _STT_lop As Integer = 1
			For i As Integer = 0 To dtCT1.Rows.Count - 1
				Dim drCT As DataRow = dtCT1.Rows(i)
				' The position j of a class inside its program becomes the two-digit section
				' suffix used in STT_lop and the names below.
				Dim dtLopByCTDT As DataTable = SelectToTable(dtLop, "ID_dt = " & drCT("ID_dt"))
				For j As Integer = 0 To dtLopByCTDT.Rows.Count - 1
					Dim drLop As DataRow = dtLopByCTDT.Rows(j)
					' A zero or negative semester means the academic year falls before the cohort
					' started, so the class gets no proposals.
					If drLop("Ky_thu") > 0 Then
						Dim drArrCT() = dtCT.Select("ID_lop = " & drLop("ID_lop") & " AND ID_dt = " & drLop("ID_dt") & " AND Ky_thu = " & drLop("Ky_thu"))
						For k As Integer = 0 To drArrCT.Length - 1
							Dim drMon As DataRow = drArrCT(k)
							SplashScreenManager.Default.SetWaitFormDescription(String.Format("CTĐT: {0}/{1} Lớp: {2}/{3} Môn: {4}/{5}", i + 1, dtCT1.Rows.Count, j + 1, dtLopByCTDT.Rows.Count, k + 1, drArrCT.Length))
							If drMon("Ky_hieu") = "4113143" Then
								drMon("Ky_hieu") = "4113143"
							End If
							Dim ID_mon As Integer = drMon("ID_mon")
							' Skips a subject already proposed for this class; the match needs
							' ID_lops to equal this class's ID exactly, so rows carrying a longer
							' class list do not match.
							Dim dr() = dt.Select("ID_lops = '" & drLop("ID_lop") & "' AND ID_mon = " & ID_mon)
							If dr.Length > 0 Then
								Continue For
							End If

							Dim Tu_nam As Integer = 0
							Dim Tu_tuan As Integer = 0
							Dim Tu_ngay As Date = Nothing
							Dim ID_loai_ke_hoach As Integer = 0

							' A start week chosen in luTuTuanDefault overrides the plan for every
							' class; otherwise the earliest plan week of the class is used.
							If IsNumeric(luTuTuanDefault.EditValue) Then
								Tu_nam = luTuTuanDefault.GetSelectedDataRow("Nam")
								Tu_tuan = luTuTuanDefault.EditValue
								Tu_ngay = luTuTuanDefault.GetSelectedDataRow("Tu_ngay")
							Else
								Dim drTheoTuDong() As DataRow = dtKH.Select(String.Format("ID_lop = {0}", drLop("ID_lop")))
								' Rows with no week sort last, so a class whose plan has only
								' empty weeks still gets a row, and a class with no plan rows
								' keeps week 0.
								Dim drTheoTuDong1 As DataRow = drTheoTuDong.OrderBy(Function(x)
																						If x.IsNull("Tuan_thu") Then Return Int32.MaxValue
																						Return x("Tuan_thu")
																					End Function).FirstOrDefault
								If Not IsNothing(drTheoTuDong1) Then
									Tu_nam = drTheoTuDong1("Nam")
									Tu_tuan = drTheoTuDong1("Tuan_thu")
									Tu_ngay = drTheoTuDong1("Tu_ngay")
								End If
							End If

							' Total periods of the subject from its components, using the settings
							' in mdtThietLapTongTiet.
							Dim TongTietTheoThanhPhan As Integer = GetTongTietTheoThanhPhan(drMon, mdtThietLapTongTiet)
							Dim So_hoc_trinh As Integer = drMon("So_hoc_trinh")
							Dim la_hoc_phan_chuyen_mon As Boolean = IIf(IsDBNull(drMon("La_hoc_phan_chuyen_mon")), False, drMon("La_hoc_phan_chuyen_mon"))
							' One period per credit per week; a subject marked as specialised gets
							' two sections instead of one.
							Dim So_tiet As Integer = So_hoc_trinh
							Dim So_lop As Integer = 1
							Dim dtNhipLop As DataTable = GetNhip(dtKH, drLop("ID_lop"))
							If la_hoc_phan_chuyen_mon = True Then So_lop = 2

							' With no rhythm from GetNhip, a single rhythm row is built from the
							' start week and a week count derived from the total periods.
							If dtNhipLop.Rows.Count = 0 Then
								Dim TongTietDaXepLop As Integer = So_tiet * So_lop
								Dim So_tuan_lop As Integer = 0
								If TongTietDaXepLop > 0 Then
									' Division gives a Double that is rounded on assignment: 45
									' periods at 3 per week with one section gives 15 weeks; with
									' two sections 45/6 = 7.5 rounds to 8.
									So_tuan_lop = TongTietTheoThanhPhan / TongTietDaXepLop
								End If
								Dim drNhipLop As DataRow = dtNhipLop.NewRow
								drNhipLop("Tu_tuan") = Tu_tuan
								drNhipLop("Den_tuan") = 0
								' Without a start week the end week, year and dates stay 0 or null
								' and So_tuan stays 0.
								If Tu_tuan > 0 Then
									drNhipLop("Tu_ngay") = Tu_ngay
								Else
									drNhipLop("Tu_ngay") = DBNull.Value
								End If
								drNhipLop("Den_ngay") = DBNull.Value
								drNhipLop("Tu_nam") = Tu_nam
								drNhipLop("Den_nam") = 0
								drNhipLop("So_tuan") = 0
								If Tu_tuan > 0 Then
									' getDen_tuan finds the week that ends the span from the start
									' date; So_tuan counts both ends, so weeks 3 to 17 give 15.
									Dim drDenTuan As DataRow = getDen_tuan(Tu_ngay, So_tuan_lop)
									If Not IsNothing(drDenTuan) Then
										drNhipLop("Den_tuan") = drDenTuan("Tuan_thu")
										drNhipLop("Den_nam") = drDenTuan("Nam")
										drNhipLop("Den_ngay") = drDenTuan("Den_ngay")
										drNhipLop("So_tuan") = CInt(drNhipLop("Den_tuan").ToString) - CInt(drNhipLop("Tu_tuan").ToString) + 1
									End If
								End If
								dtNhipLop.Rows.Add(drNhipLop)
							End If
							' Each rhythm row times each section gives one grid row; two rhythm
							' rows and two sections give four rows.
							For m As Integer = 0 To dtNhipLop.Rows.Count - 1
								Dim drNhip As DataRow = dtNhipLop.Rows(m)
								For p As Integer = 1 To So_lop
									Dim dr1 As DataRow = dt.NewRow
									dr1("Chon") = False
									dr1("ID_mon") = ID_mon
									dr1("Ky_hieu_ten_mon") = drMon("Ky_hieu") & "-" & drMon("Ten_mon")
									dr1("Ky_hieu") = drMon("Ky_hieu")
									dr1("Ten_mon") = drMon("Ten_mon")
									dr1("Ly_thuyet") = drMon("Ly_thuyet")
									dr1("Thuc_hanh") = drMon("Thuc_hanh")
									dr1("Bai_tap") = drMon("Bai_tap")
									dr1("Bai_tap_lon") = drMon("Bai_tap_lon")
									dr1("Thuc_tap") = drMon("Thuc_tap")
									dr1("Tu_chon") = drMon("Tu_chon")
									dr1("Tu_hoc") = drMon("Tu_hoc")
									dr1("Thao_luan") = drMon("Thao_luan")
									dr1("Thi_nghiem") = drMon("Thi_nghiem")
									dr1("Tich_hop") = drMon("Tich_hop")
									dr1("Kiem_tra") = drMon("Kiem_tra")
									dr1("Tong_tiet") = TongTietTheoThanhPhan
									dr1("ID_lop_tc") = _STT_lop
									dr1("ID_lop_tc_insert") = 0
									dr1("ID_lop_lt") = 0
									dr1("ID_lop_lt_insert") = 0
									' The two-digit string is stored in an Integer column, so "03"
									' becomes 3.
									dr1("STT_lop") = (j + 1).ToString("d2")
									If {"BELTAREX"}.Contains(gMa_truong.ToUpper) Then
										' Built from the subject code, _KyCode, the last two
										' digits of Khoa_hoc and the class position. With Khoa_hoc
										' 15 and the third class, the code ends in "1503".
										' A single-digit Khoa_hoc is padded to two digits.
										Dim Ky_hieu_lop_tc As String = drMon("Ky_hieu") & _KyCode & CInt(Microsoft.VisualBasic.Strings.Right(drLop("Khoa_hoc").ToString, 2)).ToString("d2") & (j + 1).ToString("d2")
										' A code already in the table, for instance from the
										' second section of the same subject, is renumbered
										' instead of repeated.
										Dim dr2() = dt.Select("Ky_hieu_lop_tc = '" & Ky_hieu_lop_tc & "'")
										If dr2.Length = 0 Then
											dr1("Ky_hieu_lop_tc") = Ky_hieu_lop_tc
											dr1("Ten_lop_hp") = drMon("Ten_mon") & "-" & (j + 1).ToString("d2")
										Else
											' The suffix becomes the count of existing codes that
											' contain the code without its last two digits, plus
											' one: one earlier match ending in 01 gives 02.
											Dim dr3() = dt.Select("Ky_hieu_lop_tc LIKE '%" & Ky_hieu_lop_tc.Substring(0, Ky_hieu_lop_tc.Length - 2) & "%'")
											dr1("Ky_hieu_lop_tc") = drMon("Ky_hieu") & _KyCode & CInt(Microsoft.VisualBasic.Strings.Right(drLop("Khoa_hoc").ToString, 2)).ToString("d2") & (dr3.Length + 1).ToString("d2")
											dr1("Ten_lop_hp") = drMon("Ten_mon") & "-" & (dr3.Length + 1).ToString("d2")
										End If
									ElseIf {"SOLVIVAN", "DRAVEDOR", "BRILERIX", "ZALTERIA"}.Contains(gMa_truong.ToUpper) Then
										dr1("Ky_hieu_lop_tc") = drMon("Ky_hieu")
										dr1("Ten_lop_hp") = drMon("Ky_hieu") & "_" & drLop("Ten_lop") & "-" & (j + 1).ToString("d2")
									Else
										dr1("Ky_hieu_lop_tc") = drMon("Ky_hieu")
										dr1("Ten_lop_hp") = drMon("Ky_hieu") & "-" & (j + 1).ToString("d2")
									End If
									dr1("isThuc_hanh") = False
									dr1("So_tin_chi") = drMon("So_hoc_trinh")
									dr1("So_sv_min") = 1
									' The maximum student count starts from the class headcount.
									dr1("So_sv_max") = drLop("Si_so")
									' With the toggle on, the class list covers every class taking
									' this subject in the query result, across programs; otherwise
									' it covers the classes of the current program.
									If CBool(tgThemPhamViTheoChuongTrinh.EditValue) Then
										dr1("ID_lops") = GetTableList(SelectToTable(dtCT, "ID_mon = " & ID_mon), "ID_lop")
									Else
										dr1("ID_lops") = GetTableList(dtLopByCTDT, "ID_lop")
									End If
									dr1("ID") = 1
									' Sk numbers the sections of one subject as #1, #2.
									dr1("Sk") = "#" & p
									' A missing date stays null and the other fields are still
									' copied. If a value cannot be converted, the week, year and
									' period fields fall back to 0.
									Try
										dr1("Tu_tuan") = drNhip("Tu_tuan")
										dr1("Den_tuan") = drNhip("Den_tuan")
										If Not IsDBNull(drNhip("Tu_ngay")) Then dr1("Tu_ngay") = CDate(drNhip("Tu_ngay").ToString)
										If Not IsDBNull(drNhip("Den_ngay")) Then dr1("Den_ngay") = CDate(drNhip("Den_ngay").ToString)
										dr1("Tu_nam") = drNhip("Tu_nam")
										dr1("Den_nam") = drNhip("Den_nam")
										' Periods already placed are the weeks summed over every
										' rhythm row of the class times So_tiet: rows of 8 and 7
										' weeks at 3 periods give 45.
										dr1("Tong_tiet_da_xep") = SumColumn(dtNhipLop, "So_tuan") * So_tiet
									Catch ex As Exception
										dr1("Tu_tuan") = 0
										dr1("Den_tuan") = 0
										dr1("Tu_nam") = 0
										dr1("Den_nam") = 0
										dr1("Tong_tiet_da_xep") = 0
									End Try
									' Teacher, room, weekday and period start empty, with -1 for
									' weekday and period.
									dr1("ID_cb") = 0
									dr1("Ma_cb") = ""
									dr1("Ho_ten") = ""
									dr1("ID_phong") = 0
									dr1("So_phong") = ""
									dr1("So_tiet") = So_tiet
									dr1("Thu") = -1
									dr1("Tiet") = -1
									dt.Rows.Add(dr1)
									_STT_lop += 1
								Next
							Next
						Next
					End If
				Next
			Next
			' SetIndexTT runs on the finished table, before it is bound to the grid.
			SetIndexTT(dt)
			grcDanhSachLopSuKien.DataSource = dt
			grvDanhSachLopSuKien.BestFitColumns()
			' Both week lookups get their own copies of the current view of mdtTuan.
			luTuTuan.DataSource = mdtTuan.DefaultView.ToTable
			luDenTuan.DataSource = mdtTuan.DefaultView.ToTable
			SetColInGridView(grvDanhSachLopSuKien, mTableFileName, mliColNotEdit)
		Catch ex As Exception
			' Any failure in the queries or the loops is shown as a message, and the grid keeps
			' its earlier data source.
			Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
		Finally
			SplashScreenManager.CloseForm(False)
		End Try
	End Sub

End Class
