' Handles cell edits and setup actions for the detailed subject plan grid. Each edit is checked,
' confirmed, written to PLAN_KehoachMon or Plan_LopGhep, and copied into the KeHoachMon object
' that mkhMonCT holds for that row. A rejected edit restores previousCellValue while
' isUpdatingCellValue is set, so the restore does not run the edit logic again. Opening a plan
' reads the semester parameters from a dialog, rebuilds mkhMonCT and the lookups, and then calls
' tsTuyChinhTongTiet_Toggled to set which columns are shown. The two settings dialogs replace
' their settings tables and call that same routine.
Imports ESS.Bussines
Imports ESS.Objects
Imports System.Data.SqlClient
Imports ESSConnect
Imports TorvoLor
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Utils

Partial Public Class frmKeHoachMonChiTietList_New
	Inherits System.Windows.Forms.Form

	'--Du lieu kèm theo dựa trên thông tin kế hoạch kỳ
	'Phân quyền được truy cập

#Region "Thiết lập thông tin"
#End Region
	''' <summary>
	''' SetRowCellValue raises CellValueChanged again, so every branch checks Not
	''' isUpdatingCellValue. While a cell is being restored, the re-raised event passes through
	''' every branch and does nothing.
	''' </summary>
	Private Sub grvDanhSach_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles grvDanhSach.CellValueChanged
		Try
			' ID is read from the focused data row, not from e.RowHandle, so the edit is taken to
			' belong to the focused row. With no focused row nothing is checked or saved.
			If IsNothing(grvDanhSach.GetFocusedDataRow()) Then Exit Sub
			If e.Column.FieldName = "Chon" Then Exit Sub
			Dim rH = e.RowHandle
			Dim colName = e.Column.FieldName
			Dim iR = grvDanhSach.GetFocusedDataRow()
			Dim ID = CInt(iR("ID_kh_mon"))
			Dim khMon As New KeHoachMon
			' The cached KeHoachMon for this ID is changed and stored back with SetKeHoachMon only
			' after a database UPDATE succeeds, which keeps the cache matching the table.
			khMon = mkhMonCT.getKeHoachMon(ID)
			'Nếu cột này không thể được phép cập nhật thì bỏ qua
			If mliColNotEdit.Contains(e.Column.FieldName) And Not isUpdatingCellValue Then
				MessageBox.Show("Cột này bạn không được phép sửa", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
				isUpdatingCellValue = True
				grvDanhSach.SetRowCellValue(rH, colName, previousCellValue)
				isUpdatingCellValue = False
				Exit Sub
			End If
			' Numeric input asks for confirmation: Yes saves to the database and the cache, No
			' restores the old value without a message. Input that is not numeric is restored and
			' a warning is shown.
			If e.Column.FieldName = "So_top" And Not isUpdatingCellValue Then
				Dim val = grvDanhSach.GetRowCellValue(e.RowHandle, "So_top")
				If IsNumeric(val) Then
					If MessageBox.Show("Xác nhận cập nhật số lớp thực hành", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
						Dim paraSoTop(0) As SqlParameter
						paraSoTop(0) = New SqlParameter("@So_top", val)
						' ID came from CInt, so only an integer is joined into the SQL text. The
						' new value is passed as a parameter.
						Connect.Execute("UPDATE PLAN_KehoachMon SET So_top = @So_top WHERE ID_kh_mon = " & ID, paraSoTop)
						khMon.So_top = CInt(val)
						mkhMonCT.SetKeHoachMon(ID, khMon)
					Else
						isUpdatingCellValue = True
						grvDanhSach.SetRowCellValue(rH, colName, previousCellValue)
						isUpdatingCellValue = False
					End If
				Else
					isUpdatingCellValue = True
					grvDanhSach.SetRowCellValue(rH, colName, previousCellValue)
					isUpdatingCellValue = False
					MessageBox.Show("Phát hiện giá trị số không hợp lệ, hãy kiểm tra lại", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
				End If
			End If
			' Uses the same confirm-or-restore flow as So_top, for So_lop_LT.
			If e.Column.FieldName = "So_lop_LT" And Not isUpdatingCellValue Then
				Dim val = grvDanhSach.GetRowCellValue(e.RowHandle, "So_lop_LT")
				If IsNumeric(val) Then
					If MessageBox.Show("Xác nhận cập nhật số lớp thực hành", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
						Dim paraSoLopLT(0) As SqlParameter
						paraSoLopLT(0) = New SqlParameter("@So_lop_LT", val)
						Connect.Execute("UPDATE PLAN_KehoachMon SET So_lop_LT = @So_lop_LT WHERE ID_kh_mon = " & ID, paraSoLopLT)
						khMon.So_lop_LT = CInt(val)
						mkhMonCT.SetKeHoachMon(ID, khMon)
					Else
						isUpdatingCellValue = True
						grvDanhSach.SetRowCellValue(rH, colName, previousCellValue)
						isUpdatingCellValue = False
					End If
				Else
					isUpdatingCellValue = True
					grvDanhSach.SetRowCellValue(rH, colName, previousCellValue)
					isUpdatingCellValue = False
					MessageBox.Show("Phát hiện giá trị số không hợp lệ, hãy kiểm tra lại", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
				End If
			End If

			' A column counts as a period-type column only when exactly one mLoaiTiet row has
			' Ky_hieu equal to its field name. With zero or duplicate matches this branch is
			' skipped. The field name becomes the column name in the UPDATE.
			If mLoaiTiet.Select(String.Format("Ky_hieu = '{0}'", e.Column.FieldName)).Length = 1 AndAlso Not isUpdatingCellValue Then
				Dim val = grvDanhSach.GetRowCellValue(e.RowHandle, e.Column.FieldName)
				If IsNumeric(val) Then
					If MessageBox.Show(String.Format("Xác nhận cập nhật số tiết {0}", e.Column.Caption), "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
						Dim paraSoTiet(0) As SqlParameter
						paraSoTiet(0) = New SqlParameter("@Gia_tri", val)
						Connect.Execute(String.Format("UPDATE PLAN_KehoachMon SET {0} = @Gia_tri", e.Column.FieldName) & " WHERE ID_kh_mon = " & ID, paraSoTiet)
						' Only these eleven field names are copied into the cached object. Any
						' other period type that matches is written to the database, and the cache
						' is still stored back unchanged for that field.
						If e.Column.FieldName = "Ly_thuyet" Then khMon.Ly_thuyet = val
						If e.Column.FieldName = "Thuc_hanh" Then khMon.Thuc_hanh = val
						If e.Column.FieldName = "Bai_tap" Then khMon.Bai_tap = val
						If e.Column.FieldName = "Bai_tap_lon" Then khMon.Bai_tap_lon = val
						If e.Column.FieldName = "Thuc_tap" Then khMon.Thuc_tap = val
						If e.Column.FieldName = "Tu_chon" Then khMon.Tu_chon = val
						If e.Column.FieldName = "Tu_hoc" Then khMon.Tu_hoc = val
						If e.Column.FieldName = "Thao_luan" Then khMon.Thao_luan = val
						If e.Column.FieldName = "Thi_nghiem" Then khMon.Thi_nghiem = val
						If e.Column.FieldName = "Tich_hop" Then khMon.Tich_hop = val
						If e.Column.FieldName = "Kiem_tra" Then khMon.Kiem_tra = val
						mkhMonCT.SetKeHoachMon(ID, khMon)
					Else
						isUpdatingCellValue = True
						grvDanhSach.SetRowCellValue(rH, colName, previousCellValue)
						isUpdatingCellValue = False
					End If
				Else

					isUpdatingCellValue = True
					grvDanhSach.SetRowCellValue(rH, colName, previousCellValue)
					isUpdatingCellValue = False
					MessageBox.Show("Phát hiện giá trị số không hợp lệ, hãy kiểm tra lại", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
				End If
			End If

			' A merged-class name can be edited only when the row has ID_lop_ghep greater than 0.
			' Otherwise the old name is restored and a warning is shown.
			If e.Column.FieldName = "Ten_lop_ghep" AndAlso Not isUpdatingCellValue Then
				Dim val = grvDanhSach.GetRowCellValue(e.RowHandle, "Ten_lop_ghep")
				Dim id_lop_ghep As Integer
				' The cell value is converted when it is assigned to an Integer. If the conversion
				' throws, the Catch block restores the cell.
				id_lop_ghep = grvDanhSach.GetRowCellValue(e.RowHandle, "ID_lop_ghep")
				If id_lop_ghep > 0 Then
					If MessageBox.Show("Xác nhận cập nhật lại tên lớp ghép này", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
						Dim LisPara(0) As SqlParameter
						LisPara(0) = New SqlParameter("Ten_lop_ghep", val)
						Connect.Execute(String.Format("UPDATE Plan_LopGhep SET Ten_lop_ghep = @Ten_lop_ghep WHERE ID_lop_ghep = {0}", id_lop_ghep), LisPara)
						' Every grid row with the same ID_lop_ghep gets the new name, so all
						' classes in the merged group show the same name without a reload.
						Dim dv As DataView = grvDanhSach.DataSource
						For i As Integer = 0 To dv.Count - 1
							If dv(i).Item("ID_lop_ghep").ToString = id_lop_ghep Then
								dv(i).Item("Ten_lop_ghep") = val
							End If

						Next
					Else
						isUpdatingCellValue = True
						grvDanhSach.SetRowCellValue(rH, colName, previousCellValue)
						isUpdatingCellValue = False
					End If
				Else
					isUpdatingCellValue = True
					grvDanhSach.SetRowCellValue(rH, colName, previousCellValue)
					isUpdatingCellValue = False
					MessageBox.Show("Lớp này chưa ghép, bạn không thể nhập tên lớp ghép cho nó!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
				End If
			End If
		Catch ex As Exception
			' Any failure restores the edited cell to previousCellValue before the message is
			' shown.
			isUpdatingCellValue = True
			grvDanhSach.SetRowCellValue(e.RowHandle, e.Column.FieldName, previousCellValue)
			isUpdatingCellValue = False
			Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
		Finally
		End Try
	End Sub

	''' <summary>
	''' A true Tag means the dialog was confirmed. Its grid data becomes the new total-period
	''' settings, cache entries whose key contains the dialog's name are cleared, and column
	''' visibility is applied again.
	''' </summary>
	Private Sub barThietLapThongTinTongTiet_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barThietLapThongTinTongTiet.ItemClick
		Dim frmTongTiet As New Plan_KeHoachMonLuaChonTongTiet
		frmTongTiet.StartPosition = FormStartPosition.CenterScreen
		frmTongTiet.ShowDialog()
		If frmTongTiet.Tag Then
			mdtThietLapTongTiet = CType(frmTongTiet.grvDanhSach.DataSource, DataView).ToTable()
			CacheConnect.ClearCacheContainKey("Plan_KeHoachMonLuaChonTongTiet")
			If Not IsNothing(Me.grvDanhSach) Then tsTuyChinhTongTiet_Toggled(Nothing, Nothing)
		End If
	End Sub

	''' <summary>
	''' Works like the total-period settings action, but replaces the subject-component settings
	''' table.
	''' </summary>
	Private Sub barThietLapThongTinThanhPhanMon_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barThietLapThongTinThanhPhanMon.ItemClick
		Dim frmThanhPhanMon As New Plan_KeHoachMonLuaChonThanhPhanMon
		frmThanhPhanMon.StartPosition = FormStartPosition.CenterScreen
		frmThanhPhanMon.ShowDialog()
		If frmThanhPhanMon.Tag Then
			mdtThietLapThanhPhanMon = CType(frmThanhPhanMon.grvDanhSach.DataSource, DataView).ToTable()
			CacheConnect.ClearCacheContainKey("Plan_KeHoachMonLuaChonThanhPhanMon")
			If Not IsNothing(Me.grvDanhSach) Then tsTuyChinhTongTiet_Toggled(Nothing, Nothing)
		End If
	End Sub
	''' <summary>
	''' Stores the toggle in mkhMonCT and saves it to dmThamSoHeThong only when the parameter row
	''' exists in mdtThamSoHeThong. A failed save is ignored by the inner Try. Column visibility is
	''' then set again, but only if the component settings table has been loaded.
	''' </summary>
	Private Sub tsTuyChinhTongTiet_Toggled(sender As Object, e As EventArgs) Handles tsTuyChinhTongTiet.Toggled
		Try
			Dim thanhPhanMon_Chuan As DataTable
			mkhMonCT.isXepTongTiet = CBool(tsTuyChinhTongTiet.EditValue)
			Dim rows() As DataRow
			Try
				rows = mdtThamSoHeThong.Select(String.Format("ID_tham_so = '{0}'", "isXepKeHoachMonTheoTongTiet"))
				If rows.Length = 1 Then
					Connect.Execute(String.Format("UPDATE dmThamSoHeThong SET Gia_tri = {0} WHERE ID_tham_so = '{1}' AND ID_ph = {2}", IIf(tsTuyChinhTongTiet.EditValue, 1, 0), "isXepKeHoachMonTheoTongTiet", CByte(13)))
				End If
			Catch ex As Exception

			End Try
			'Kết thúc việc lưu thông tin
			If IsNothing(mdtThietLapThanhPhanMon) Then Exit Sub
			' The standard component list from KhoiTaoThanhPhanMon is used to hide columns before
			' the chosen components are shown again.
			thanhPhanMon_Chuan = KhoiTaoThanhPhanMon()
			' Tong_tiet and Tong_tiet_con_lai are shown only in total mode. Each standard
			' component column and its _con_lai twin are hidden first, and the chosen ones are
			' shown again only outside total mode. Example: a standard, chosen Ly_thuyet is hidden
			' in total mode and shown in component mode. A standard component that is not chosen
			' stays hidden in both modes.
			For Each col As BandedGridColumn In grvDanhSach.Columns
				If "Tong_tiet,Tong_tiet_con_lai".Split(","c).Contains(col.FieldName) Then
					col.Visible = IIf(mkhMonCT.isXepTongTiet = True, True, False)
				End If
				For Each thanhphanR As DataRow In thanhPhanMon_Chuan.Rows
					If col.FieldName = thanhphanR("Loai_tiet") Or col.FieldName = thanhphanR("Loai_tiet") & "_con_lai" Then
						col.Visible = False
					End If
				Next
				For Each thanhphanR As DataRow In mdtThietLapThanhPhanMon.Rows
					If col.FieldName = thanhphanR("Loai_tiet") Or col.FieldName = thanhphanR("Loai_tiet") & "_con_lai" Then
						col.Visible = IIf(mkhMonCT.isXepTongTiet = True, False, True)
					End If
				Next
			Next
		Catch ex As Exception

		End Try
	End Sub
	''' <summary>
	''' Runs only when the open dialog returns OK. mloader is False while the plan loads and is set
	''' back to True at the end.
	''' </summary>
	Private Sub barMo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barMo.ItemClick
		Dim frm As New frmKeHoachMonChiTietOpen
		Dim mkhLop As New KeHoachLop_BLL
		'Hiển thị thông tin
		frm.ShowDialog(mkhLop)
		'Lấy kế hoạch kỳ
		If frm.OK Then
			mHoc_ky = frm.Hoc_ky
			mNam_hoc = frm.Nam_hoc
			mID_he = frm.ID_he
			mKhoa_hoc = frm.Khoa_hoc
			mID_khoa = frm.ID_khoa
			mID_chuyen_nganh = frm.ID_chuyen_nganh
			misChoPhepThaoTacMonKhacKhoa = frm.isChoPhepThaoTacMonKhacKhoa
			misChoPhepThaoTacLopKhacKhoa = frm.isChoPhepThaoTacLopKhacKhoa
			misChiHienThiCacMonThuocKhoa = frm.isChiHienThiCacMonThuocKhoa
			misChiHienThiCacLopThuocKhoa = frm.isChiHienThiCacLopThuocKhoa
			mID_kh = frm.ID_kh
			mdsID_lops = frm.dsID_lops
			FillDot()
			mloader = False
			mkhMonCT.Load_PLAN_KeHoachKy(mHoc_ky, mNam_hoc, mTu_tuan, mDen_tuan)
			_khTuan = New KeHoachTuan_BLL(mID_kh, mTu_tuan, mDen_tuan)
			'Bắt đầu khai báo các tham số
			mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
			mdtThietLapTongTiet = mkhMonCT.dtThietLapTongTiet
			mdtThietLapThanhPhanMon = mkhMonCT.dtThietLapThanhPhanMon
			'Kết thúc việc khai báo
			HienThiKeHoach()
			SetControlForm(True)
			grvDanhSach.ViewCaption = "KẾ HOẠCH CHI TIẾT MÔN THEO KỲ " & ConvertToRoman(mHoc_ky) & " NĂM HỌC " & mNam_hoc
			'--Fill dữ liệu cho môn học
			Dim dmBus As New DanhMuc_Bussines
			' Only subjects that appear in PLAN_KeHoachMon for this semester are loaded. A missing
			' year is treated as empty, and quote marks in the year are doubled before it is
			' joined into the SQL.
			Dim mdtMonMoHoc As DataTable = dmBus.LoadDanhMuc("SELECT DISTINCT a.ID_mon, a.Ky_hieu, a.Ten_mon FROM dmMonHoc a INNER JOIN PLAN_KeHoachMon b ON a.ID_mon=b.ID_mon WHERE Hoc_ky=" & mHoc_ky & " AND Nam_hoc='" & If(mNam_hoc, "").Replace("'", "''") & "'" & " ORDER BY Ten_mon")
			luID_mon.Properties.DataSource = mdtMonMoHoc
			luID_mon.Properties.NullText = "Môn học"
			luID_mon.Properties.SearchMode = SearchMode.AutoFillAutoComplete
			luID_mon.Properties.BestFit()
			luID_mon.Properties.TextEditStyle = TextEditStyles.Standard
			' Loads the class plan rows of plan mID_kh, joined to their symbol and week-plan rows.
			mdtKeHoachLop = Connect.SelectTable("SELECT * FROM PLAN_KeHoachLop a JOIN 
dmKeHoachKyHieu b ON b.ID_ky_hieu = a.ID_ky_hieu JOIN 
PLAN_KeHoachTuan c ON c.ID_kh_tuan = a.ID_kh_tuan 
WHERE c.ID_kh = " & mID_kh)
			'Lưu thông tin nhật ký người dùng
			SaveLog(733, LoaiSuKien.Sua, gobjUser.UserName & " mở kế hoạch học kì " & mHoc_ky & " năm" & mNam_hoc)
			' Called with Nothing as both arguments so column visibility is applied to the grid
			' that has just been filled.
			tsTuyChinhTongTiet_Toggled(Nothing, Nothing)
			mloader = True
		End If
		' Access rights are applied whether or not a plan was opened.
		SetQuyenTruyCap(barTaoMoi, barLuu, Nothing, Nothing)
		SetQuyenTruyCap(barChonMon, barLuu, Nothing, Nothing)
	End Sub

	''' <summary>
	''' Creates the semester plan through its own dialog and logs the creation. The user must then
	''' use Open to load it here.
	''' </summary>
	Private Sub barTaoMoi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barTaoMoi.ItemClick
		Dim frm As New frmKeHoachMonChiTietCreate
		frm.ShowDialog()
		If frm.OK Then
			SaveLog(733, LoaiSuKien.Them, gobjUser.UserName & " tạo mới kế hoạch " & frm.luHocKy.EditValue & " năm" & frm.luNamHoc.Text)
			Thongbao("Đã tạo xong kế hoạch các môn học trong kỳ, Bạn hãy bấm nút Mở để mở kế hoạch", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
		End If
	End Sub


	''' <summary>
	''' Saving is done by LuuKeHoach, which receives the success message to show.
	''' </summary>
	Private Sub barLuu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barLuu.ItemClick
		LuuKeHoach("Lưu kế hoạch thành công./.")
	End Sub

	Private Sub barXoaTatCaLopTc_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barXoaTatCaLopTc.ItemClick
		Try
			' A registration period must be chosen. mKy_dang_ky must be nonzero and luDot must
			' have text.
			If (mKy_dang_ky = 0 Or luDot.Text = "") Then
				MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
				Exit Sub
			End If
			If (DialogResult.Yes = MessageBox.Show("Bạn có muốn xóa tất cả môn này và lớp tín chỉ được tạo từ môn này khỏi kế hoạch ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question)) Then
				SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
				SplashScreenManager.Default.SetWaitFormCaption("Loading ...")

				' Event rows are deleted before credit-class rows because they are found through
				' PLAN_LopTinChi_TC by ID_lop_tc. Both deletes are limited to mKy_dang_ky.
				Connect.Execute(" DELETE PLAN_SukiensTinChi_TC WHERE ID IN  ( " & " SELECT a.ID FROM PLAN_SukiensTinChi_TC a JOIN " & " PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN  " & " PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc " & " WHERE c.Ky_dang_ky = " & mKy_dang_ky & " )")
				Connect.Execute(" DELETE PLAN_LopTinChi_TC WHERE ID_lop_tc IN  ( " & "     SELECT b.ID_lop_tc FROM PLAN_MonTinChi_TC a JOIN " & "     PLAN_LopTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc " & "     WHERE a.Ky_dang_ky = " & mKy_dang_ky & " )")

				' The BLL is rebuilt from the database so the redisplayed grid no longer shows the
				' deleted classes.
				mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)

				HienThiKeHoach()
				SplashScreenManager.CloseForm(False)
				Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
			End If
		Catch ex As Exception
			Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
		Finally
			' The splash screen is closed here as well, so it is closed even when an error occurs.
			SplashScreenManager.CloseForm(False)
		End Try

	End Sub

End Class
