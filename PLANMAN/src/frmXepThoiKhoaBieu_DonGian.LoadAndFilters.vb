' Sets up the simple timetable form: it fills the period, campus, system, cohort, faculty,
' department and teacher lists, then links the filter lookups in a cascade. Each lookup's change
' handler clears the filters below it and calls HienThiThoiKhoaBieu once. The shared loader flag
' is set False while a handler clears other lookups, so guarded handlers skip their own reloads.
' Changing the period or campus drops the grid instead of reloading it.
Imports ESS
Imports ESS.Utility
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports ESSConnect

Partial Public Class frmXepThoiKhoaBieu_DonGian
    Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' FillDot runs first so mdtDot and LockKyDangKy exist before selecting a campus fires the
   ''' luDot_EditValueChanged cascade.
   ''' </summary>
   Private Sub frmXepThoiKhoaBieu_DonGian_Load(sender As Object, e As EventArgs) Handles MyBase.Load
      FillDot()

      FillLuCoSo(luID_co_so)
      ' Only selects the first campus when the list has rows, since ItemIndex 0 on an empty list
      ' has no row.
      If CType(luID_co_so.Properties.DataSource, DataTable).Rows.Count > 0 Then
         luID_co_so.ItemIndex = 0
      End If

      FillLuHe(luID_he)
      ' Passing 0 for the parent keys fills these lists before any system or faculty is chosen.
      FillLuKhoahoc(luKhoaHoc, 0, 0)
      FillLuKhoa(luKhoa, 0, 0)
      FillLuBoMon(luID_bm, 0)
      FillComboHockyNamHocVaoDiem()

      Dim tableCB = Connect.SelectTableSP("PLAN_GiaoVien_SelectAll", False, CacheConnect.CacheExpiryTime.FiveMinutes)

      mdtLop = Connect.SelectTableSP("Plan_chuongtrinhdaotao_loadall_lop", False, CacheConnect.CacheExpiryTime.FiveMinutes)

      ' The added Chon column starts False on each row so a check box bound to it never reads
      ' DBNull.
      mdtLop.Columns.Add("Chon", GetType(Boolean))

      For Each r As DataRow In mdtLop.Rows
         r.Item("Chon") = False
      Next

      ' A blank teacher with ID_cb 0 lets the grid editor show an empty choice for an unassigned
      ' teacher.
      Dim dr As DataRow = tableCB.NewRow
      dr("ID_cb") = 0
      dr("Ma_cb") = " "
      dr("Ho_ten") = " "
      tableCB.Rows.Add(dr)

      lueGiaoVien.DataSource = tableCB

      loader = True

      ' The grid stays editable only when gMa_truong equals this one code.
      If gMa_truong <> "ZALTERIA" Then
         bgrvDanhSach.OptionsBehavior.ReadOnly = True
      End If
      FormatGridView()
   End Sub
   Private Sub FormatGridView()
      Try
         ' colTen_mon and colKy_hieu are sorted as one merged entry, in colTen_mon's current
         ' direction.
         bgrvDanhSach.SortInfo.ClearAndAddRange({New DevExpress.XtraGrid.Columns.GridMergedColumnSortInfo(New DevExpress.XtraGrid.Columns.GridColumn() {colTen_mon, colKy_hieu}, New DevExpress.Data.ColumnSortOrder() {colTen_mon.SortOrder})}, 2)
      Catch ex As Exception
         ' A failure here is reported but does not stop the form from loading.
         Thongbao(ex.Message)
      End Try
   End Sub
   Private Sub FillComboHockyNamHocVaoDiem()
      Try
         riHoc_ky.Items.Clear()
         ' Semester choices are 0, 1 and 2.
         For i As Integer = 0 To 2
            riHoc_ky.Items.Add(i)
         Next

         riNam_hoc.Items.Add(" ")


         ' Seven years plus a leading blank: in 2024 the list runs from 2021-2022 to 2027-2028,
         ' because i + 1 is added before the & joins the text.
         For i As Integer = Now.Year - 3 To Now.Year + 3

            riNam_hoc.Items.Add(i & "-" & i + 1)

         Next i




      Catch ex As Exception
         Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
      End Try
   End Sub
   Private Sub FillLueTuan()
      Dim dt As DataTable
      dt = New DataTable
      dt.Columns.Add("Nam", GetType(Integer))
      dt.Columns.Add("Tuan_thu", GetType(Integer))
      dt.Columns.Add("Tu_ngay", GetType(Date))
      dt.Columns.Add("Den_ngay", GetType(Date))
      ' Adds one row per week held by bllKeHoachTuan, copying its year, week number and date
      ' range.
      For i As Integer = 0 To bllKeHoachTuan.Count - 1
         dt.Rows.Add(bllKeHoachTuan.KeHoachTuan(i).Nam, bllKeHoachTuan.KeHoachTuan(i).Tuan_thu, bllKeHoachTuan.KeHoachTuan(i).Tu_ngay, bllKeHoachTuan.KeHoachTuan(i).Den_ngay)
      Next


   End Sub

   Private Sub FillDot()
      ' Ky_phu and Hoc_tu_nguyen become X or empty for display, and Hien_thi joins the period,
      ' semester, year and dd/mm/yyyy dates into one label. The inner join keeps only periods
      ' whose Nam_hoc has a PLAN_KeHoachNam row.
      Dim strsqlDot As String = " SELECT CASE a.Ky_phu WHEN 1 THEN N'X' ELSE N'' END AS Ky_phu_hien_thi,CASE a.Hoc_tu_nguyen WHEN 1 THEN N'X' ELSE N'' END AS Hoc_tu_nguyen_hien_thi, a.*, " & vbCrLf &
        " CONCAT(N'Đợt:', a.Dot, N' Kỳ:', a.Hoc_ky, '/', a.Nam_hoc, N' Ngày:', CONVERT(NVARCHAR(10), a.Tu_ngay, 103), ' - ', CONVERT(NVARCHAR(10), a.Den_ngay, 103)) AS Hien_thi " & vbCrLf &
        " FROM PLAN_HocKyDangKy_TC a JOIN " & vbCrLf &
        " PLAN_KeHoachNam b ON b.Nam_hoc = a.Nam_hoc " & vbCrLf &
        " ORDER BY a.Dot"
      mdtDot = Connect.SelectTable(strsqlDot, False, CacheConnect.CacheExpiryTime.FiveMinutes)
      luDot.Properties.DataSource = mdtDot
      luDot.Properties.NullText = "Đợt tín chỉ"
      ' With no period chosen, CInt(Nothing) gives 0, so the lock is read for period 0.
      LockKyDangKy = GetLockKyDangKy(CInt(luDot.EditValue))
      loader = True
   End Sub


   ''' <summary>
   ''' Handles both luDot and luID_co_so, so a campus change also clears every filter below it.
   ''' </summary>
   Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged, luID_co_so.EditValueChanged
      loader = False
      luID_he.EditValue = Nothing
      luKhoaHoc.EditValue = Nothing
      luKhoa.EditValue = Nothing
      luKhoaHoc.EditValue = Nothing
      luID_chuyen_nganh.EditValue = Nothing
      loader = True
      ' The system is cleared above, so no timetable loads: the previous period's rows are dropped.
      dtSouce = Nothing
      grcDanhSach.DataSource = Nothing

   End Sub
   Private Sub luID_he_EditValueChanged(sender As Object, e As EventArgs) Handles luID_he.EditValueChanged
      loader = False
      ' A cleared system gives CInt(Nothing) = 0, so faculties are refilled with key 0.
      FillLuKhoa(luKhoa, CInt(luID_he.EditValue), 0)
      luKhoaHoc.EditValue = Nothing
      luKhoa.EditValue = Nothing
      luKhoaHoc.EditValue = Nothing
      luID_chuyen_nganh.EditValue = Nothing
      loader = True
      HienThiThoiKhoaBieu()

   End Sub


   Private Sub luKhoa_EditValueChanged(sender As Object, e As EventArgs) Handles luKhoa.EditValueChanged
      If Not loader Then Exit Sub
      loader = False
      luKhoaHoc.EditValue = Nothing
      luID_chuyen_nganh.EditValue = Nothing
      loader = True
      HienThiThoiKhoaBieu()
   End Sub
   Private Sub luKhoaHoc_EditValueChanged(sender As Object, e As EventArgs) Handles luKhoaHoc.EditValueChanged
      If Not loader Then Exit Sub
      loader = False
      ' The major list depends on the system, faculty and cohort together.
      FillLuChuyenNganh(luID_chuyen_nganh, CInt(luID_he.EditValue), CInt(luKhoa.EditValue), CInt(luKhoaHoc.EditValue))
      luID_chuyen_nganh.EditValue = Nothing
      loader = True
      HienThiThoiKhoaBieu()

   End Sub

   Private Sub luID_co_so_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_co_so.KeyDown
      ' Clearing with Delete fires the lookup's EditValueChanged handler, so the cascade and
      ' reload follow.
      If e.KeyCode = Keys.Delete Then luID_co_so.EditValue = Nothing
   End Sub

   Private Sub luID_he_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_he.KeyDown
      If e.KeyCode = Keys.Delete Then luID_he.EditValue = Nothing
   End Sub

   Private Sub luKhoaHoc_KeyDown(sender As Object, e As KeyEventArgs) Handles luKhoaHoc.KeyDown
      If e.KeyCode = Keys.Delete Then luKhoaHoc.EditValue = Nothing
   End Sub

   Private Sub luID_chuyen_nganh_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_chuyen_nganh.KeyDown
      If e.KeyCode = Keys.Delete Then luID_chuyen_nganh.EditValue = Nothing
   End Sub

   Private Sub luDot_KeyDown(sender As Object, e As KeyEventArgs) Handles luDot.KeyDown
      If e.KeyCode = Keys.Delete Then luDot.EditValue = Nothing
   End Sub

   Private Sub luID_bm_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_bm.KeyDown
      If e.KeyCode = Keys.Delete Then luID_bm.EditValue = Nothing
   End Sub

   Private Sub luID_chuyen_nganh_EditValueChanged(sender As Object, e As EventArgs) Handles luID_chuyen_nganh.EditValueChanged
      ' The major is the last filter, so it reloads without clearing anything.
      If Not loader Then Exit Sub
      HienThiThoiKhoaBieu()
   End Sub
End Class
