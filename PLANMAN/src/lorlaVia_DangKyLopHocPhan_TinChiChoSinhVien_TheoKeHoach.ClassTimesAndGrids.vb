' Fills and drives the two grids of a form for registering one student into course sections.
' UpDateThoiGian turns timetable rows into per-weekday text columns and marks sections whose
' periods and weeks overlap already-registered ones, using GetSuKien for each section's own rows.
' Focusing a row in grvDanhSachMon filters mdtLopDuocDK into the section grid, whose row colours
' and button editors read the isLop_dang_ky, idxTrung, Huy_dang_ky and Rut_bot_hoc_phan columns
' set here. btnSearch_Click sets mID_sv, mID_dt and mdtDiem, which the constraint check and the
' SQL in DanhSachLopDuocDangKy read later.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraWaitForm
Imports DevExpress.XtraSplashScreen
Partial Public Class lorlaVia_DangKyLopHocPhan_TinChiChoSinhVien_TheoKeHoach
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Các lớp đã đăng ký
    ''' </summary>
    Private Sub UpDateThoiGian(ByVal dtLop As DataTable, ByVal dtTKB As DataTable, ByVal dtTKBLopDaDK As DataTable, ByVal dtLopDaDK As DataTable, ByVal isBoQuaCheckTrung As Boolean)
        Dim soThutudem As Int32 = 0
        Dim soLanTrung As Int32 = 0
        Try
            Dim row As DataRow
            Dim dateFrom As String = "", dateTo As String = "", tt As String = ""
            Dim dataright As Int32 = 0, idLopTC As Int32 = 0, idx As Int32 = 1
            ' idxTrung and Ho_ten are only added when missing, but the seven day columns below are
            ' added without a check, so the method expects a table that has not passed through it
            ' before.
            If Not dtLop.Columns.Contains("idxTrung") Then dtLop.Columns.Add("idxTrung", GetType(Int32))
            If Not dtLop.Columns.Contains("Ho_ten") Then dtLop.Columns.Add("Ho_ten", GetType(String))
            ' Thu_0 to Thu_6 hold one text cell per value of the Thu field, which the guard below
            ' limits to 0..6.
            For i As Int32 = 0 To 6
                dtLop.Columns.Add("Thu_" & i, GetType(String))
            Next
            For j As Int32 = 0 To dtLop.Rows.Count - 1
                For z As Int32 = 0 To dtTKB.Rows.Count - 1
                    If dtLop.Rows(j)("ID_lop_tc") = dtTKB.Rows(z)("ID_lop_tc") Then
                        ' Tiet is zero-based, so the text shows tiet+1 to tiet+So_tiet, followed
                        ' by the room when it has one. Example: tiet 2, So_tiet 3, room A1 gives
                        ' "3-5, A1". A second slot on the same day is appended after "; ". Rows
                        ' with a day outside 0..6 or a negative tiet add no text.
                        If dtTKB.Rows(z)("tiet") >= 0 And dtTKB.Rows(z)("Thu") >= 0 And dtTKB.Rows(z)("Thu") <= 6 Then dtLop.Rows(j)("Thu_" & dtTKB.Rows(z)("Thu")) = IIf(dtLop.Rows(j)("Thu_" & dtTKB.Rows(z)("Thu")).ToString() <> "", dtLop.Rows(j)("Thu_" & dtTKB.Rows(z)("Thu")).ToString() & "; ", "") & dtTKB.Rows(z)("tiet") + 1 & "-" & dtTKB.Rows(z)("tiet") + dtTKB.Rows(z)("So_tiet") & IIf(dtTKB.Rows(z)("Ten_phong").ToString() <> "", ", " & dtTKB.Rows(z)("Ten_phong").ToString(), "")
                        ' Ho_ten and the dates are overwritten by each matching timetable row, so
                        ' the last match wins. Dates are copied only when IsDate accepts them.
                        dtLop.Rows(j)("Ho_ten") = dtTKB.Rows(z)("Ho_ten").ToString()
                        If IsDate(dtTKB.Rows(z)("Tu_ngay")) Then dtLop.Rows(j)("Tu_ngay") = dtTKB.Rows(z)("Tu_ngay")
                        If IsDate(dtTKB.Rows(z)("Den_ngay")) Then dtLop.Rows(j)("Den_ngay") = dtTKB.Rows(z)("Den_ngay")
                    End If
                Next
                ' A failure while checking one section is swallowed, and the loop moves on to the
                ' next row of dtLop.
                Try
                    ' The clash check is skipped when the caller asks for it, for cancelled
                    ' registrations, and for rows already flagged by an earlier pass over the same
                    ' ID_lop_tc.
                    If isBoQuaCheckTrung = True Then Continue For
                    If dtLop.Rows(j)("Huy_dang_ky") Then Continue For
                    If IsNumeric(dtLop.Rows(j)("idxTrung").ToString()) Then Continue For

                    idLopTC = dtLop.Rows(j)("ID_lop_tc")
                    Dim dtLopTC As DataTable = GetSuKien(idLopTC, dtTKB)
                    Dim dsIdLopTC As New List(Of Int32)
                    dsIdLopTC.Add(idLopTC)
                    For Each dr As DataRow In dtLopTC.Rows
                        Dim thu As Int32 = 0
                        Dim tiet As Int32 = 0
                        Dim soTiet As Int32 = 0
                        Dim idPhong As Int32 = 0
                        Dim idCB As String = 0, tuTuan As Int32 = 0, denTuan As Int32 = 0

                        ' A value that is not numeric leaves its variable at 0, so a missing
                        ' Tu_tuan or Den_tuan counts as week 0.
                        If IsNumeric(dr("Thu").ToString()) Then thu = dr("Thu").ToString()
                        If IsNumeric(dr("Tiet").ToString()) Then tiet = dr("Tiet").ToString()
                        If IsNumeric(dr("So_tiet").ToString()) Then soTiet = dr("So_tiet").ToString()
                        If IsNumeric(dr("ID_phong").ToString()) Then idPhong = dr("ID_phong").ToString()
                        If IsNumeric(dr("ID_cb").ToString()) Then idCB = dr("ID_cb").ToString()
                        If IsNumeric(dr("Tu_tuan").ToString()) Then tuTuan = dr("Tu_tuan").ToString()
                        If IsNumeric(dr("Den_tuan").ToString()) Then denTuan = dr("Den_tuan").ToString()

                        If thu < 0 Or tiet < 0 Then Continue For

                        ' This matches slots of other sections on the same day whose periods
                        ' [Tiet, Tiet+So_tiet-1] overlap [tiet, tiet+soTiet-1] and whose week
                        ' ranges overlap. Example: tiet 2 with soTiet 3 covers 2..4, and a row
                        ' with Tiet 4 and So_tiet 2 covers 4..5, so 2<=5 and 4>=4 is a clash. When
                        ' soTiet is 0, the constant test makes nothing match.
                        Dim dtTemp() As DataRow = dtTKBLopDaDK.Select(tiet & " >= 0 AND " & soTiet & " > 0 AND ID_lop_tc <> " & idLopTC & " AND Thu >= 0" &
                                                                       " AND Tiet >= 0 AND Thu = " & thu & " AND " & tiet & " <= (Tiet + So_tiet - 1) AND " & (tiet + soTiet - 1) & " >= Tiet" &
                                                                       " AND Den_tuan >= " & tuTuan & " AND Tu_tuan <= " & denTuan & " ")
                        ' Each clash adds the same id again, so a count above one only signals
                        ' that a clash exists. The list never names the other section.
                        If dtTemp.Length > 0 Then dsIdLopTC.Add(idLopTC)
                    Next
                    ' Every dtLop row with this ID_lop_tc gets idxTrung = idx. idx stays 1, so all
                    ' flagged rows carry the same value, and the grids test only whether it is
                    ' empty.
                    If dsIdLopTC.Count > 1 Then
                        For Each dr As DataRow In dtLop.Rows
                            If dsIdLopTC.Contains(dr("ID_lop_tc")) Then dr("idxTrung") = idx
                        Next
                    End If
                Catch ex As Exception

                End Try

            Next
        Catch ex As Exception
            ' Rows changed before the failure keep their new values.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub
    ''' <summary>
    ''' Copies into a clone with the same schema every row of dtTkb whose ID_lop_tc text equals the
    ''' given id. If anything fails, it shows a message and returns Nothing, and the caller's inner
    ''' Catch absorbs the resulting error.
    ''' </summary>
    Private Function GetSuKien(ByVal ID_lop_tc As Integer, ByVal dtTkb As DataTable) As DataTable
        Try
            Dim dtLopTC As DataTable = dtTkb.Clone
            For i As Integer = 0 To dtTkb.Rows.Count - 1
                ' The text is compared with an Integer, so VB converts it to a number, and an
                ' empty value raises an error that ends in the Catch.
                If dtTkb.Rows(i)("ID_lop_tc").ToString() = ID_lop_tc Then
                    Dim dr As DataRow = dtLopTC.NewRow
                    dr.ItemArray = dtTkb.Rows(i).ItemArray
                    dtLopTC.Rows.Add(dr)
                    ' AcceptChanges leaves the copied rows Unchanged rather than Added.
                    dtLopTC.AcceptChanges()
                End If
            Next
            Return dtLopTC
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Lấy danh sách môn sinh viên cần đăng ký
    ''' </summary>
    Private Function DanhSachLopDuocDangKy(ByVal dsID_mon_tc As String) As DataTable
        ' Sections with ID_lop_lt 0 keep Ten_lop_hp, and the others get ".TH" plus STT_lop, so
        ' name X with STT_lop 2 becomes "X.TH2". Si_so counts only registrations that are neither
        ' cancelled nor withdrawn, for students with Trang_thai 0, and Con_trong is So_sv_max
        ' minus that count. The h join brings this student's own flags through mID_sv with quotes
        ' doubled. dsID_mon_tc goes into the IN list unchanged, so it must already be a
        ' comma-separated list of ids.
        Dim strSQL As String = "SELECT DISTINCT  CASE b.ID_lop_lt WHEN 0 THEN  b.Ten_lop_hp ELSE  b.Ten_lop_hp +'.TH' + CONVERT(nvarchar(2),b.STT_lop) END AS Ten_lop_tc" _
        & ",b.ID_lop_tc,b.ID_lop_lt,b.ID_lop_con,b.ID_lops,Ky_hieu, Ten_mon,b.ID_lop_lt,b. ID_mon_tc,b.STT_lop,b.So_sv_min,b.So_sv_max,b.Cho_trong,b.So_tiet_tuan,b.Huy_lop,b.Ly_do,b.Nhom_dang_ky,b.Ngay_thi" _
        & ",b.ID_phong,b.ID_cb,b.Tu_ngay, " & vbNewLine _
        & "b.Den_ngay, b.Ca_hoc, a.*,0 As	Duyet , b.So_sv_max,b.So_sv_max-IsNull(So_sv_da_dk,0) AS Con_trong" _
        & ", ISNULL(So_sv_da_dk,0) As Si_so, ISNULL(h.Rut_bot_hoc_phan,0) Rut_bot_hoc_phan, ISNULL(h.Huy_dang_ky,0) Huy_dang_ky" _
        & ",0 AS So_tien_nop,0 AS Huy_dang_ky, b.Ghi_chu as Ghi_chu_lop " & vbNewLine _
        & "FROM PLAN_MonTinChi_TC a INNER JOIN " & vbNewLine _
        & "PLAN_LopTinChi_TC b ON a.ID_mon_tc=b.ID_mon_tc LEFT JOIN " & vbNewLine _
        & "PLAN_LopTinChi_TC d ON b.ID_lop_lt=d.ID_lop_tc LEFT JOIN " & vbNewLine _
        & "dmMonHoc e ON a.ID_mon=e.ID_mon LEFT JOIN " & vbNewLine _
        & "(SELECT ID_lop_tc, Count(ID_sv) AS So_sv_da_dk FROM STU_DanhSachLopTinChi WHERE Huy_dang_ky=0 And Rut_bot_hoc_phan=0 And ID_sv in (SELECT ID_sv FROM STU_DanhSach WHERE Trang_thai=0) GROUP BY ID_lop_tc,Huy_dang_ky,Rut_bot_hoc_phan) ds ON b.ID_lop_tc=ds.ID_lop_tc " & vbNewLine _
        & "LEFT JOIN	(SELECT Rut_bot_hoc_phan, Huy_dang_ky, ID_lop_tc FROM STU_DanhSachLopTinChi WHERE Id_sv='" & Replace(mID_sv, "'", "''") & "') h ON b.ID_lop_tc=h.ID_lop_tc  " & vbNewLine _
        & "WHERE  b.Huy_lop=0 AND a.ID_mon_tc IN(" & dsID_mon_tc & ") " & vbNewLine _
        & "ORDER BY Ten_mon, b.STT_lop"
        ' The result is read through ESSConnect's cache, with 300 passed as the CacheExpiryTime
        ' value.
        Dim dtDataSource As DataTable = ESSConnect.Connect.SelectTable(strSQL, False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
        Return dtDataSource
    End Function

    ''' <summary>
    ''' Negative handles are skipped so that only data rows are coloured, and any error while
    ''' reading the flag is swallowed.
    ''' </summary>
    Private Sub grvDanhSachMon_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grvDanhSachMon.RowCellStyle
        Try
            If e.RowHandle >= 0 Then
                If e.Column.FieldName = "Ten_mon" AndAlso grvDanhSachMon.GetRowCellValue(e.RowHandle, "isMon_dung_tien_do") Then
                    e.Appearance.ForeColor = Color.Blue
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' The clash colour is set after the registered colour, so a row that is both ends up with the
    ''' clash colour.
    ''' </summary>
    Private Sub bgrvDanhSach_RowStyle(sender As Object, e As RowStyleEventArgs) Handles bgrvDanhSach.RowStyle
        Try
            If e.RowHandle >= 0 Then
                If bgrvDanhSach.GetRowCellValue(e.RowHandle, "isLop_dang_ky").ToString() = "True" Then
                    e.Appearance.BackColor = Color.FromArgb(0, 204, 153)
                    e.HighPriority = True
                End If
                If bgrvDanhSach.GetRowCellValue(e.RowHandle, "idxTrung").ToString() <> "" Then
                    e.Appearance.BackColor = Color.FromArgb(255, 179, 153)
                    e.HighPriority = True
                End If

            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' When checked, rows with a letter grade in the list are hidden, and the remaining rows show
    ''' only when Diem_chu is empty or TBCMH is below TBCMH_Min_TichLuy(). Example: Diem_chu "F"
    ''' with TBCMH 3.5 and a minimum of 4 stays visible. Unchecking clears the filter. The cast
    ''' expects the grid's DataSource to be a DataView.
    ''' </summary>
    Private Sub chkAnMonCoDiemTichLuy_CheckedChanged(sender As Object, e As EventArgs) Handles chkAnMonCoDiemTichLuy.CheckedChanged
        Try
            Dim vi As DataView = grvDanhSachMon.DataSource
            If chkAnMonCoDiemTichLuy.Checked = True Then
                Dim filter As String = "Diem_chu NOT IN ('D','D+','C','C+','B','B+','A','A+') AND (Diem_chu = '' OR Convert(TBCMH, 'System.Double') < " & TBCMH_Min_TichLuy() & ")"
                vi.RowFilter = filter
            Else
                vi.RowFilter = ""
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' A negative handle means no data row is focused, so the section grid is emptied.
    ''' </summary>
    Private Sub grvDanhSachMon_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvDanhSachMon.FocusedRowChanged

        Try
            If e.FocusedRowHandle < 0 Then
                grcDanhSach.DataSource = Nothing
                Exit Sub
            End If
            Dim ID_mon As Integer = grvDanhSachMon.GetFocusedRowCellValue("ID_mon")
            ' An empty ID_lop_tc_dk becomes 0, which the code below treats as not yet registered
            ' for this subject.
            Dim ID_lop_tc_dk As Integer = IIf(grvDanhSachMon.GetFocusedRowCellValue("ID_lop_tc_dk").ToString() <> "", grvDanhSachMon.GetFocusedRowCellValue("ID_lop_tc_dk"), 0)

            If ID_mon > 0 Then
                ' The constraint check runs only for subjects with no registered section, and if
                ' it fails no sections are shown.
                If ID_lop_tc_dk = 0 AndAlso KiemTraRangBuoc_CanhBao(ID_mon, mdtDiem, mdtCTDT, mdtLopDaDK) = False Then
                    grcDanhSach.DataSource = Nothing
                    Exit Sub
                End If
                ' The filtered copy gets row numbers and an isLop_dang_ky flag that is True only
                ' for the registered section. The row style and the cell editors read that flag.
                Dim dt As DataTable = SelectToTable(mdtLopDuocDK, "ID_mon=" & ID_mon)
                dt.Columns.Add("STT", GetType(Int32))
                dt.Columns.Add("isLop_dang_ky", GetType(Boolean))
                For i As Integer = 0 To dt.Rows.Count - 1
                    dt.Rows(i)("STT") = i + 1
                    If dt.Rows(i)("ID_lop_tc") = ID_lop_tc_dk Then dt.Rows(i)("isLop_dang_ky") = True
                Next
                grcDanhSach.DataSource = dt
            End If
            ' The column toggling runs even when ID_mon is not positive, which leaves the previous
            ' section list in place.
            If ID_lop_tc_dk > 0 Then
                colDang_ky.Visible = False
                colHuy.Visible = True
                colXoa.Visible = True
            Else
                colDang_ky.Visible = True
                colHuy.Visible = False
                colXoa.Visible = False
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The cell values are compared as the text of Boolean values. A null flag gives "", so that
    ''' row gets no Huy or Xoa button. The register button appears only when the row is neither
    ''' cancelled nor withdrawn and has no clash marker.
    ''' </summary>
    Private Sub bgrvDanhSach_CustomRowCellEdit(sender As Object, e As CustomRowCellEditEventArgs) Handles bgrvDanhSach.CustomRowCellEdit

        If e.RowHandle >= 0 Then
            Dim isLop_dang_ky As String = bgrvDanhSach.GetRowCellValue(e.RowHandle, "isLop_dang_ky").ToString()
            Dim Huy_dang_ky As String = bgrvDanhSach.GetRowCellValue(e.RowHandle, "Huy_dang_ky").ToString()
            Dim Rut_bot_hoc_phan As String = bgrvDanhSach.GetRowCellValue(e.RowHandle, "Rut_bot_hoc_phan").ToString()
            Dim idxTrung As String = bgrvDanhSach.GetRowCellValue(e.RowHandle, "idxTrung").ToString()
            If e.Column.FieldName = "Dang_ky" Then
                If Huy_dang_ky = "False" And Rut_bot_hoc_phan = "False" And idxTrung = "" Then
                    e.RepositoryItem = btnDang_ky
                End If
            End If
            If e.Column.FieldName = "Huy" Then
                If isLop_dang_ky = "True" Then
                    e.RepositoryItem = btnHuyDangKy
                End If
            End If
            If e.Column.FieldName = "Xoa" Then
                If isLop_dang_ky = "True" Then
                    e.RepositoryItem = btnXoa
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' A true Tag on the search dialog means a student was chosen. An empty mID_sv after that shows
    ''' the not-found message.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Try
            Dim frm As New lorlaVia_TimKiemSinhVien
            frm.ShowDialog()
            If frm.Tag Then
                mID_sv = frm.mID_sv
                Dim hs_bll As New ESS.Bussines.HoSo_BLL
                If mID_sv <> "" Then
                    mobjSV = (New ESS.Bussines.ThongTinSinhVien_BLL(mID_sv, False).ThongTinSinhVien)
                    lblHo_ten.Text = "Họ tên: " & mobjSV.Ho_ten & " |   C.Ngành: " & mobjSV.Chuyen_nganh & " |   Lớp: " & mobjSV.Ten_lop
                    ' Index 1 of cmbChuyenNganh selects the student's second programme id, ID_dt2.
                    ' Any other index uses ID_dt.
                    If cmbChuyenNganh.SelectedIndex = 1 Then
                        mID_dt = mobjSV.ID_dt2
                    Else
                        mID_dt = mobjSV.ID_dt
                    End If
                    Dim bll As New ESS.Bussines.BangDiemCaNhan_Bussines("P1", mID_sv, mID_dt, 0, "", True)
                    ' mdtDiem is kept on the form, and the constraint check in
                    ' grvDanhSachMon_FocusedRowChanged reads it.
                    mdtDiem = bll.BangDiem()
                    lblHo_ten.Text &= " |   TBCTL: " & bll.TBC_tich_luy
                    SplashScreenManager.Default.SetWaitFormCaption("Kiểm tra dữ liệu đăng ký ...")
                    ' Sections are loaded only when a positive luDot value is selected. The
                    ' caption change and CloseForm act on the wait form held by
                    ' SplashScreenManager.Default.
                    If luDot.EditValue > 0 Then LoadMonDuocDangKy()
                    SplashScreenManager.CloseForm(False)
                Else
                    Thongbao("Bạn chưa chọn kỳ hoặc Sinh viên bạn nhập không tồn tại hoặc đã ngừng học/Bảo lưu", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub btnLichSu_Click(sender As Object, e As EventArgs) Handles btnLichSu.Click
        Try
            'Lấy ID sinh viên 
            Dim hs_bll As New ESS.Bussines.HoSo_BLL
            ' The ID for the code typed in txtMa_sv is kept locally, so mID_sv and later actions
            ' on the form are not changed.
            Dim ID_sv As String = hs_bll.GetID_SV(txtMa_sv.Text)
            ' Lấy list lịch sử lớp tín chỉ
            Dim frm As New lorlaVia_DanhSachLopHocPhan_TinChi_Log(ID_sv, luDot.EditValue)
            ' The history form is opened modally with the id looked up from txtMa_sv and the
            ' selected luDot value, and any error is ignored.
            frm.ShowDialog()
        Catch ex As Exception

        End Try

    End Sub

End Class
