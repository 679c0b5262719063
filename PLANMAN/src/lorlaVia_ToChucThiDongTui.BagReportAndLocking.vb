' Prints the bag-sealing report for the exam organisation focused in grvDanhSach, and sets or
' clears the Locked_tui flag on that exam's detail rows. The print handler loads one row per
' student, collapses them into distinct bag and room pairs, joins each pair's candidate numbers
' into a list, and passes the pairs with a positive bag number to rptBRILERIX_BienBanDonTui. The
' lock and unlock handlers follow the same steps: read the focused row, ask for confirmation,
' update the table, write an audit entry through SaveLog, then refresh the screen by calling
' grvDanhSach_SelectionChanged. The print, lock and unlock handlers show any exception message
' through Thongbao.
Imports ESS.Bussines

Partial Public Class lorlaVia_ToChucThiDongTui
	Inherits System.Windows.Forms.Form

	' --------------- Báo cáo -------------
	Private Sub print_BienBanDonTui_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles print_BienBanDonTui.ItemClick
		Try
			Dim view_details = GetFilteredGirdView(grvDanhSachChiTiet)
			Dim ID_thi As String = grvDanhSach.GetFocusedRowCellValue("ID_thi")

			' Printing stops here if there is no filtered detail view or the focused exam ID is 0.
			If (view_details Is Nothing Or ID_thi = 0) Then
				Thongbao("Vui lòng chọn tổ chức thi để in !", MsgBoxStyle.Information)
				Exit Sub
			End If

			' Mở chi tiết điểm thi 
			Dim db = New DanhMuc_Bussines
			' When tgLocDanhSachCoGhiChuThi is checked, students with a non-empty Ghi_chu_thi are
			' left out. Sorting by bag, then room, then candidate number keeps each bag's
			' candidate list in order.
			Dim data = db.LoadDanhMuc(
				"SELECT g.Ten_khoa, h.Ten_he, i.Chuyen_nganh, f.Khoa_hoc, a.Hoc_ky, a.Nam_hoc, a.Lan_thi, a.Dot_thi, k.Ten_mon, a.Ngay_thi, m.Ten_ca AS Ca_thi " +
				", C.Gio_thi " +
				", CONCAT(j.So_phong, '/' , c.Ten_phong) So_phong, C.Ten_phong, b.Tui_so, B.So_phach, b.So_bao_danh, c.ID_phong_thi, n.Ma_sv, n.Ho_ten, n.Ngay_sinh, dbo.getName(n.Ho_ten) Ten, dbo.getHoDem(n.Ho_ten) Ho_dem " +
		   "FROM dbo.MARK_TochucThi_TC a " +
		   "JOIN dbo.MARK_TochucThiChiTiet_TC B ON A.ID_thi = b.ID_thi " +
		   "JOIN dbo.MARK_ToChucThiPhong_TC C ON C.ID_phong_thi = B.ID_phong_thi " +
		   "JOIN dbo.STU_DanhSach d ON d.ID_sv = B.ID_sv " +
		   "JOIN dbo.STU_Lop f ON f.ID_lop = d.ID_lop " +
		   "JOIN dbo.dmKhoa g ON g.ID_khoa = f.ID_khoa " +
		   "JOIN dbo.dmHe h ON H.ID_he = F.ID_he " +
		   "JOIN dbo.dmChuyenNganh i ON i.ID_chuyen_nganh  = f.ID_chuyen_nganh " +
		   "LEFT JOIN dbo.dmPhongHoc j ON j.ID_phong = c.ID_phong " +
		   "JOIN dbo.dmMonHoc k ON k.ID_mon = a.ID_mon " +
				"LEFT JOIN dmGioThi l ON l.Tiet = c.Tu_tiet " +
		   "LEFT JOIN dbo.dmCaHoc m ON m.Ca = l.Ca " +
		   "JOIN STU_HoSoSinhVien n ON n.ID_sv = b.ID_sv " +
		   "WHERE a.ID_thi = " & ID_thi & IIf(tgLocDanhSachCoGhiChuThi.Checked, " And ISNULL(b.Ghi_chu_thi,'') = ''", "") & " ORDER BY b.Tui_so, ID_phong_thi, b.So_bao_danh")
			' Lấy danh sách số túi và số phòng thi
			Dim data2 = data.DefaultView.ToTable(True, "Tui_so", "Ten_phong", "ID_phong_thi")
			' These four columns start empty and are filled by the loop below for each distinct
			' bag and room pair.
			data2.Columns.Add("ListSBD")
			data2.Columns.Add("Khoa_hoc")
			data2.Columns.Add("Ten_mon")
			data2.Columns.Add("Ngay_thi", GetType(Date))

			' Each bag and room pair scans every detail row. For example, bag 3 in a room holding
			' candidates 101 and 105 gets ListSBD "101, 105". Khoa_hoc, Ten_mon and Ngay_thi are
			' copied from the last matching row.
			For j As Integer = 0 To data2.Rows.Count - 1
				' Pairs with bag number 0 are skipped here and dropped by the row filter below.
				If data2.Rows(j)("Tui_so") > 0 Then
					Dim ListSBD = ""
					For i As Integer = 0 To data.Rows.Count - 1
						If data2.Rows(j)("Tui_so") = data.Rows(i)("Tui_so") And data2.Rows(j)("ID_phong_thi") = data.Rows(i)("ID_phong_thi") Then
							ListSBD &= IIf(ListSBD <> "", ", ", "") & data.Rows(i)("So_bao_danh")
							data2.Rows(j)("Khoa_hoc") = data.Rows(i)("Khoa_hoc")
							data2.Rows(j)("Ten_mon") = data.Rows(i)("Ten_mon").ToString
							data2.Rows(j)("Ngay_thi") = data.Rows(i)("Ngay_thi")
						End If
					Next
					data2.Rows(j)("ListSBD") = ListSBD
				End If
			Next

			' The filter affects only the DefaultView, so the report gets its filtered rows from
			' DefaultView.ToTable rather than from data2 itself.
			data2.DefaultView.RowFilter = "Tui_so > 0"

			Dim thông_báo As String = ""
			' The note gives the length of the longest candidate number across all detail rows.
			' For example, if the longest is "00123", the note reads "Số báo danh gồm 5 chữ số".
			If (data2.Rows.Count > 0) Then
				Dim txt_length = 0
				For Each r As System.Data.DataRow In data.Rows
					txt_length = Math.Max(txt_length, r("So_bao_danh").ToString.Length)
				Next
				thông_báo = "Số báo danh gồm " & txt_length & " chữ số"
			End If

			Dim rpt = New rptBRILERIX_BienBanDonTui(data2.DefaultView.ToTable, thông_báo)
			PrintXtraReport(rpt)
		Catch ex As Exception
			Thongbao(ex.Message)
		End Try
	End Sub

	Private Sub chkHienThiDungKhoa_CheckedChanged(sender As Object, e As EventArgs) Handles chkHienThiDungKhoa.CheckedChanged
		' The subject list is reloaded each time this option is toggled.
		LoadDanhSachMon()
	End Sub

	Private Sub cmdLock_Click(sender As Object, e As EventArgs) Handles cmdLock.Click
		Try
			Dim ID_thi As String = grvDanhSach.GetFocusedRowCellValue("ID_thi")
			Dim TenMon = grvDanhSach.GetFocusedRowCellValue("Ten_mon").ToString
			Dim LanThi As Integer = grvDanhSach.GetFocusedRowCellValue("Lan_thi")
			Dim hocky As Integer = grvDanhSach.GetFocusedRowCellValue("Hoc_ky")
			Dim Namhoc = grvDanhSach.GetFocusedRowCellValue("Nam_hoc").ToString
			Dim kyhieu As String = grvDanhSach.GetFocusedRowCellValue("Ky_hieu").ToString

			If (ID_thi = 0) Then
				Thongbao("Vui lòng chọn tổ chức thi để in !", MsgBoxStyle.Information)
				Exit Sub
			End If

			If Thongbao("Bạn muốn khóa đóng túi môn thi này không?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
				' The lock applies to every detail row of the exam at once, not to a single bag.
				ESSConnect.Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET Locked_tui = 1 WHERE ID_thi = " & ID_thi)
				Dim lydo = "Khóa lập phách của môn " & TenMon & "|" & kyhieu & " -Lần thi " & LanThi & " -HK " & hocky & " -NH " & Namhoc & "; ID_thi=" & ID_thi
				' Locking and unlocking both log event 701040. The reason text records the
				' subject, symbol, attempt, semester, year and exam ID.
				SaveLog(701040, LoaiSuKien.Sua, lydo)
				' The selection handler is called directly with Nothing arguments so the grids
				' reload and show the new lock state.
				grvDanhSach_SelectionChanged(Nothing, Nothing)
			End If
		Catch ex As Exception
			Thongbao(ex.Message)
		End Try
	End Sub

	Private Sub cmdUnlock_Click(sender As Object, e As EventArgs) Handles cmdUnlock.Click
		Try
			Dim ID_thi As String = grvDanhSach.GetFocusedRowCellValue("ID_thi")
			Dim TenMon = grvDanhSach.GetFocusedRowCellValue("Ten_mon").ToString
			Dim LanThi As Integer = grvDanhSach.GetFocusedRowCellValue("Lan_thi")
			Dim hocky As Integer = grvDanhSach.GetFocusedRowCellValue("Hoc_ky")
			Dim Namhoc = grvDanhSach.GetFocusedRowCellValue("Nam_hoc").ToString
			Dim kyhieu As String = grvDanhSach.GetFocusedRowCellValue("Ky_hieu").ToString

			If (ID_thi = 0) Then
				Thongbao("Vui lòng chọn tổ chức thi để in !", MsgBoxStyle.Information)
				Exit Sub
			End If

			If Thongbao("Bạn muốn mở khóa đóng túi môn thi này không?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
				' This step mirrors the lock handler, clearing the flag on every detail row of the
				' exam.
				ESSConnect.Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET Locked_tui = 0 WHERE ID_thi = " & ID_thi)
				Dim lydo = "Mở khóa lập phách của môn " & TenMon & "|" & kyhieu & " -Lần thi " & LanThi & " -HK " & hocky & " -NH " & Namhoc & "; ID_thi=" & ID_thi
				SaveLog(701040, LoaiSuKien.Sua, lydo)
				grvDanhSach_SelectionChanged(Nothing, Nothing)
			End If
		Catch ex As Exception
			Thongbao(ex.Message)
		End Try
	End Sub

End Class
