' Saves the class-event plan shown in grvDanhSachLopSuKien and keeps per-class period totals on
' that grid. btnLuu_Click checks the rows first. For each distinct subject row it creates a credit
' subject and records its registration scope. For each of that subject's classes it creates or
' reuses a class, fills PLAN_KeHoachMon through CheckKeHoachMon and inserts one event per plan
' row. ImportMonTc and ImportLopTc add saved records to the lookup tables read at the start of the
' save, so later rows in the same save can find them. TinhTongTiet counts scheduled periods
' against the weekly plan, which txtFilterNgay can narrow, and the cell-style handler flags
' classes whose scheduled periods exceed the required total.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports ESSConnect
Imports ESS.Bussines
Imports ESS.Objects
Imports ESS.DataAccess
Imports ESSUtility
Imports DevExpress.Utils.Drawing
Imports ESS.DBManager

Partial Public Class lorlaVia_ThemLopTinChiVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Work runs in a fixed order: every row is validated, then subjects, then each subject's
    ''' classes, then events. Any exception, including the ones rethrown from the scope insert and
    ''' from CheckKeHoachMon, ends the whole save and is shown as a message.
    ''' </summary>
    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            ' ToTable copies only the rows that pass the DataView's own filter, so edits made to
            ' dt below never reach the grid.
            Dim dt As DataTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable
            For Each row As DataRow In dt.Rows
                ' Every row is checked before anything is written, so a zero start or end week
                ' stops the save with no database change.
                If row("Tu_tuan") = 0 Then
                    Thongbao("Từ tuần là thông tin bắt buộc, hãy kiểm tra và điền đầy đủ thông tin bị thiếu!!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Return
                End If
                If row("Den_tuan") = 0 Then
                    Thongbao("Đến tuần là thông tin bắt buộc, hãy kiểm tra và điền đầy đủ thông tin bị thiếu!!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Return
                End If
            Next
            ' The wait form is shown only after validation, and the Finally block closes it on
            ' every exit path.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Xử lý dữ liệu...")
            ' Both lookups are loaded once for the term in _Ky_dang_ky. After that they are grown
            ' in memory by ImportMonTc and ImportLopTc rather than queried again.
            Dim dtMonHoc As DataTable = Connect.SelectTable("Select ID_mon_tc, ID_mon, So_tin_chi, Ly_thuyet, Thuc_hanh, ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = " & _Ky_dang_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Only live classes (Huy_lop = 0) with ID_lop_lt = 0 are loaded. dtCheck below reuses
            ' one of these when subject, number and name all match.
            Dim dtLopTinChi As DataTable = Connect.SelectTable("Select a.ID_lop_tc, a.STT_lop, a.Ten_lop_hp , b.ID_mon_tc 
FROM PLAN_LopTinChi_TC a JOIN 
PLAN_MonTinChi_TC b On b.ID_mon_tc = a.ID_mon_tc 
WHERE a.Huy_lop = 0 And b.Ky_dang_ky = " & _Ky_dang_ky & " And a.ID_lop_lt = 0", False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' This is distinct over the subject and hour columns, so one subject appears twice if
            ' two plan rows give it different hour values. Each such row is saved as a credit
            ' subject.
            Dim dtMonCanTao As DataTable = dt.DefaultView.ToTable(True, "ID_mon", "Ky_hieu", "Ky_hieu_lop_tc", "So_tin_chi", "Ly_thuyet", "Thuc_hanh", "Bai_tap", "Bai_tap_lon", "Thuc_tap", "Tu_chon", "Tu_hoc", "Thao_luan", "Thi_nghiem", "Tich_hop", "Kiem_tra")
            ' Distinct class rows. The _insert columns carry the database IDs assigned during this
            ' save, so later rows can link to them.
            Dim dtLopPhu As DataTable = dt.DefaultView.ToTable(True, "ID_mon", "Ky_hieu_lop_tc", "So_tin_chi", "ID_lop_tc", "ID_lop_tc_insert", "ID_lop_lt", "ID_lop_lt_insert", "isThuc_hanh", "Ten_lop_hp", "STT_lop", "ID_lops", "So_sv_min", "So_sv_max")
            Dim objMon As New MonTinChi_Bussines()
            Dim monDA As New MonTinChi_DataAccess()
            Dim sukienBus As New SuKien_TinChi_OISP
            ' Each filter stays 0 when its lookup has no numeric value. ID_nganh has no control
            ' here and stays 0 in every scope row.
            Dim ID_he As Integer = 0
            Dim ID_khoa As Integer = 0
            Dim Khoa_hoc As Integer = 0
            Dim ID_nganh As Integer = 0
            Dim ID_chuyen_nganh As Integer = 0
            Dim ID_co_so As Integer = 0
            If IsNumeric(luID_he.EditValue) Then
                ID_he = luID_he.EditValue
            End If
            If IsNumeric(luID_khoa.EditValue) Then
                ID_khoa = luID_khoa.EditValue
            End If
            If IsNumeric(luKhoa_hoc.EditValue) Then
                Khoa_hoc = luKhoa_hoc.EditValue
            End If
            If IsNumeric(luID_chuyen_nganh.EditValue) Then
                ID_chuyen_nganh = luID_chuyen_nganh.EditValue
            End If
            If IsNumeric(luID_co_so.EditValue) Then
                ID_co_so = luID_co_so.EditValue
            End If
            For i_mon As Integer = 0 To dtMonCanTao.Rows.Count - 1
                Dim _crow As DataRow = dtMonCanTao.Rows(i_mon)
                Dim ID_mon As Integer = _crow("ID_mon")
                Dim So_tin_chi As Double = _crow("So_tin_chi")
                Dim ID_mon_tc As Integer = 0
                Dim dtmontc As DataRow() = dtMonHoc.Select("ID_mon = '" & ID_mon & "' AND So_tin_chi = '" & So_tin_chi & "' AND ID_co_so_dao_tao = '" & ID_co_so & "'")

                Dim objMonTC As New ESS.Objects.ESSMonTinChi
                With objMonTC
                    .Ky_dang_ky = _Ky_dang_ky
                    .Ky_hieu_lop_tc = _crow("Ky_hieu_lop_tc")
                    .So_tien = 0
                    .ID_mon = ID_mon
                    .So_hoc_trinh = So_tin_chi
                    .He_so = 1
                    .Ly_thuyet = _crow("Ly_thuyet")
                    .Thuc_hanh = _crow("Thuc_hanh")
                    .Bai_tap = _crow("Bai_tap")
                    .Bai_tap_lon = _crow("Bai_tap_lon")
                    .Thuc_tap = _crow("Thuc_tap")

                    .Tu_chon = _crow("Tu_chon")
                    .Tu_hoc = _crow("Tu_hoc")
                    .Thao_luan = _crow("Thao_luan")
                    .Thi_nghiem = _crow("Thi_nghiem")
                    .Tich_hop = _crow("Tich_hop")
                    .Kiem_tra = _crow("Kiem_tra")
                    .ID_co_so = ID_co_so
                    ' The returned ID is the one used by the scope row, by the classes and by the
                    ' cache lookups below.
                    ID_mon_tc = objMon.ThemMoi_ESSMonTinChi_CoSo(objMonTC)

                    '----Import exel-----
                    ImportMonTc(objMonTC, dtMonHoc)
                    '----------- add du lieu ------------------
                    Try
                        ' The NOT EXISTS check stops a repeated save from adding a second
                        ' identical scope row. A failure here stops the save and is reported to
                        ' the user.
                        Connect.Execute("IF NOT EXISTS(SELECT * FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = " & ID_mon_tc & " AND ID_he = " & ID_he & " AND ID_khoa = " & ID_khoa & " AND Khoa_hoc = " & Khoa_hoc & " AND ID_nganh = " & ID_nganh & " AND ID_chuyen_nganh = " & ID_chuyen_nganh & ") BEGIN " &
                                "    INSERT INTO PLAN_PhamViDangKy_TC(ID_mon_tc, ID_he,ID_khoa,Khoa_hoc,ID_nganh,ID_chuyen_nganh) VALUES (" & ID_mon_tc & ", " & ID_he & "," & ID_khoa & "," & Khoa_hoc & "," & ID_nganh & "," & ID_chuyen_nganh & ") END")
                    Catch ex As Exception
                        Throw
                    End Try
                End With

                ' Classes are matched to the subject by the same three values that formed this
                ' dtMonCanTao row, compared as text.
                Dim dtLopPhuOfMon As DataRow() = dtLopPhu.Select("Ky_hieu_lop_tc = '" & objMonTC.Ky_hieu_lop_tc & "' AND ID_mon = '" & ID_mon & "' AND So_tin_chi = '" & So_tin_chi & "'")
                For Each rowLopPhu As DataRow In dtLopPhuOfMon

                    Dim objLopTC As New ESS.Objects.ESSLopTinChi

                    ' These are all plan rows of one grid class. A class with none is skipped
                    ' entirely and gets neither a class record nor events.
                    Dim dtKeHoach As DataRow() = dt.Select("ID_lop_tc = " & rowLopPhu("ID_lop_tc"))
                    If dtKeHoach.Length > 0 Then
                        ' The class runs from getMinFilter of the start columns to getMaxFilter of
                        ' the end columns, taken over its plan rows.
                        objLopTC.Tu_tuan = getMinFilter(dtKeHoach, "Tu_tuan")
                        objLopTC.Den_tuan = getMaxFilter(dtKeHoach, "Den_tuan")
                        objLopTC.Tu_ngay = getMinFilter(dtKeHoach, "Tu_ngay")
                        objLopTC.Den_ngay = getMaxFilter(dtKeHoach, "Den_ngay")

                        objLopTC.ID_mon_tc = ID_mon_tc
                        ' ID_lop_lt_insert is still 0 unless an earlier class in dtLopPhuOfMon is
                        ' the one this row points to through ID_lop_lt. The loop after saving
                        ' fills it in, so a theory class must come before its practice classes for
                        ' them to be linked.
                        objLopTC.ID_lop_lt = rowLopPhu("ID_lop_lt_insert")
                        objLopTC.STT_lop = rowLopPhu("STT_lop")
                        objLopTC.So_sv_min = rowLopPhu("So_sv_min")
                        objLopTC.So_sv_max = rowLopPhu("So_sv_max")
                        objLopTC.Ca_hoc = -1
                        objLopTC.So_tiet_tuan = 5
                        objLopTC.Ten_lop_hp = rowLopPhu("Ten_lop_hp")
                        objLopTC.Nhom_nganh = ""
                        objLopTC.Nhom_chuyen_nganh = ""
                        objLopTC.ID_dts = String.Empty
                        objLopTC.ID_lops = rowLopPhu("ID_lops").ToString
                        ' Lecturer, room and the practice flag come from the first plan row only.
                        ' Each event below takes its own room and lecturer.
                        objLopTC.ID_cb = dtKeHoach(0)("ID_cb")
                        objLopTC.ID_phong = dtKeHoach(0)("ID_phong")
                        objLopTC.isThuc_hanh = dtKeHoach(0)("isThuc_hanh")

                        ' ID_lops is a comma-separated list of administrative class IDs, and each
                        ' one gets a PLAN_KeHoachMon row for this subject.
                        If Not String.IsNullOrEmpty(objLopTC.ID_lops) Then
                            CheckKeHoachMon(objMonTC, objLopTC.ID_lops)
                        End If

                        ' A class already in dtLopTinChi with the same subject ID, number and name
                        ' is reused instead of inserted. ImportLopTc adds each new class, so a
                        ' repeat of the same key later in this save reuses it too.
                        Dim dtCheck As DataRow() = dtLopTinChi.Select("ID_mon_tc = " & objLopTC.ID_mon_tc & " AND STT_lop = " & objLopTC.STT_lop & " AND Ten_lop_hp = '" & objLopTC.Ten_lop_hp & "'")
                        If dtCheck.Length > 0 Then
                            objLopTC.ID_lop_tc = dtCheck(0)("ID_lop_tc")
                        Else
                            objLopTC.ID_lop_tc = monDA.ThemMoi_ESSLopTinChiThucHanh(objLopTC)
                            ImportLopTc(objLopTC, dtLopTinChi)
                        End If
                        ' This maps grid IDs to saved IDs on the dtLopPhu rows themselves.
                        ' Example: grid class 5 saved as 812 sets ID_lop_tc_insert to 812 on its
                        ' own rows, and any row with ID_lop_lt = 5 gets ID_lop_lt_insert = 812,
                        ' which becomes that class's ID_lop_lt when it is processed.
                        For Each row As DataRow In dtLopPhuOfMon
                            If row("ID_lop_tc") = rowLopPhu("ID_lop_tc") Then
                                row("ID_lop_tc_insert") = objLopTC.ID_lop_tc
                            End If
                            If row("ID_lop_lt") = rowLopPhu("ID_lop_tc") Then
                                row("ID_lop_lt_insert") = objLopTC.ID_lop_tc
                            End If
                        Next
                        'Update lai ID_lop_lt trong truong hop ke hoach la Thuc_hanh
                        If rowLopPhu("isThuc_hanh") And rowLopPhu("ID_lop_lt_insert") = 0 Then
                            objLopTC.ID_lop_lt = objLopTC.ID_lop_tc
                            monDA.CapNhat_ESSLopTinChi(objLopTC, objLopTC.ID_lop_tc)
                        End If

                        'Them moi su kien
                        For Each rowKeHoach As DataRow In dtKeHoach
                            Dim objSuKien As New Su_kienModel
                            objSuKien.ID_lop_tc = objLopTC.ID_lop_tc
                            objSuKien.ID_phong = rowKeHoach("ID_phong")
                            objSuKien.ID_phong_th = 0
                            objSuKien.isXep = False
                            objSuKien.So_phong = String.Empty
                            objSuKien.So_phong_th = String.Empty
                            objSuKien.So_tiet = rowKeHoach("So_tiet")
                            objSuKien.Thu = rowKeHoach("Thu")
                            objSuKien.Tiet = rowKeHoach("Tiet")
                            objSuKien.ID_cb = rowKeHoach("ID_cb")
                            objSuKien.Tu_nam = rowKeHoach("Tu_nam")
                            objSuKien.Den_nam = rowKeHoach("Den_nam")
                            objSuKien.Tu_tuan = rowKeHoach("Tu_tuan")
                            objSuKien.Den_tuan = rowKeHoach("Den_tuan")
                            objSuKien.Tu_ngay = rowKeHoach("Tu_ngay")
                            objSuKien.Den_ngay = rowKeHoach("Den_ngay")
                            objSuKien.ID = sukienBus.InsertVALLALIN(objSuKien)
                        Next
                    End If
                Next
            Next
            SplashScreenManager.CloseForm(False)
            ' Tag is set only after the whole save has completed, whatever the user answers next.
            Me.Tag = True
            If MessageBox.Show("Lưu lại hoàn tất! Bạn muốn thoát chức năng này?? Nhấn Yes để thoát, nhấn No để tiếp tục chức năng ", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Me.Close()
                Return
            End If
            ' Choosing to stay on the form unbinds the grid control from its rows.
            grcDanhSachLopSuKien.DataSource = Nothing
        Catch ex As Exception
            ' The validation returns never reach this. Every other failure, including the rethrown
            ' ones, ends up here.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a saved class to the dtLopTinChi cache with only the columns that the dtCheck filter in
    ''' btnLuu_Click reads. AcceptChanges then marks the row as unchanged.
    ''' </summary>
    Private Sub ImportLopTc(obj As ESS.Objects.ESSLopTinChi, dt As DataTable)
        Dim row As DataRow = dt.NewRow
        row("ID_lop_tc") = obj.ID_lop_tc
        row("STT_lop") = obj.STT_lop
        row("Ten_lop_hp") = obj.Ten_lop_hp
        row("ID_mon_tc") = obj.ID_mon_tc
        dt.Rows.Add(row)
        dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Adds a subject to the dtMonHoc cache using the same columns as the SELECT that filled it,
    ''' accepting changes as ImportLopTc does.
    ''' </summary>
    Private Sub ImportMonTc(obj As ESS.Objects.ESSMonTinChi, dt As DataTable)
        Dim row As DataRow = dt.NewRow
        row("ID_mon_tc") = obj.ID_mon_tc
        row("ID_mon") = obj.ID_mon
        row("So_tin_chi") = obj.So_tin_chi
        row("Ly_thuyet") = obj.Ly_thuyet
        row("Thuc_hanh") = obj.Thuc_hanh
        row("ID_co_so_dao_tao") = obj.ID_co_so
        dt.Rows.Add(row)
        dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Opening the tab_phamvi page with a row focused reruns the focus-changed handler with Nothing
    ''' as both arguments, so that handler must not use sender or e. Errors here are ignored.
    ''' </summary>
    Private Sub tabThongTin_Click(sender As Object, e As EventArgs) Handles tabThongTin.Click
        Try
            If IsNothing(grvDanhSachLopSuKien.GetFocusedDataRow()) Then
                Return
            End If
            If tabThongTin.SelectedPage.Name = "tab_phamvi" Then
                grvDanhSachLopSuKien_FocusedRowChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub CheckKeHoachMon(objMon As ESSMonTinChi, ID_lops As String)
        Try
            ' Every element must parse as a Long. An empty element, as from a trailing comma,
            ' makes CLng throw, and the exception goes on to btnLuu_Click.
            Dim arrID_lop As String() = ID_lops.Split(",")
            ' Doubling the quotes keeps the year text inside its SQL string literal.
            Dim namHocSql As String = Replace(_Nam_hoc, "'", "''")
            For i As Integer = 0 To arrID_lop.Length - 1
                Dim idLop As Long = CLng(arrID_lop(i))
                ' The insert runs only when no row exists for this subject, class, term and year.
                ' Because + binds tighter than &, Ly_thuyet and Thuc_hanh are added before being
                ' joined into the text when both are numeric: 30 and 15 give a Tong_so_tiet of 45.
                Connect.Execute("IF NOT EXISTS(SELECT * FROM PLAN_KeHoachMon WHERE ID_mon = " & objMon.ID_mon & " AND ID_lop = " & idLop & " AND Hoc_ky = " & _Hoc_ky & " AND Nam_hoc = '" & namHocSql & "') BEGIN " &
                        "    INSERT INTO PLAN_KeHoachMon(Hoc_ky,Nam_hoc,ID_lop,ID_mon,Ly_thuyet,Tong_so_tiet,Thuc_hanh,So_hoc_trinh) VALUES (" & _Hoc_ky & ",'" & namHocSql & "'," & idLop & "," & objMon.ID_mon & "," & objMon.Ly_thuyet & "," & objMon.Ly_thuyet + objMon.Thuc_hanh & "," & objMon.Thuc_hanh & ",'" & objMon.So_hoc_trinh & "') END")
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub txtFilterNgay_TextChanged(sender As Object, e As EventArgs) Handles txtFilterNgay.TextChanged
        Try
            Dim dtvData As DataView = CType(grvKeHoachTuan.DataSource, DataView)
            If IsDate(txtFilterNgay.Text.Trim) Then
                Dim dDate As Date = CType(txtFilterNgay.Text.Trim, Date)
                ' Keeps the weekly rows whose Tu_ngay to Den_ngay range contains the typed date.
                ' Writing the date as yyyy-MM-dd inside # lets the DataView expression read it the
                ' same way whatever the current culture.
                dtvData.RowFilter = "Tu_ngay <= #" & dDate.ToString("yyyy-MM-dd") & "# AND #" & dDate.ToString("yyyy-MM-dd") & "# <= Den_ngay"
            Else
                ' Text that is not a date shows every row.
                dtvData.RowFilter = "1=1"
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub TinhTongTiet(ID_lop_tc As Integer)
        Try
            Dim dtKeHoach As DataTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable
            Dim dtKeHoachOfTC As DataRow() = dtKeHoach.Select("ID_lop_tc = " & ID_lop_tc)
            If dtKeHoachOfTC.Length > 0 Then
                ' ToTable keeps only the rows that pass the DataView's RowFilter, so a date typed
                ' in txtFilterNgay limits which weeks are counted.
                Dim dtKeHoachTuan As DataTable = CType(grvKeHoachTuan.DataSource, DataView).ToTable
                Dim So_tiet_da_xep As Integer = 0
                Dim tongSoTiet As Integer = 0
                ' Rows missing a number or a date are ignored. Each week row whose range overlaps
                ' the plan row's range adds that row's So_tiet: 3 periods over a range touching 4
                ' weeks adds 12.
                For Each row As DataRow In dtKeHoachOfTC
                    If IsNumeric(row("So_tiet").ToString) And IsNumeric(row("Tu_tuan").ToString) And IsNumeric(row("Den_tuan").ToString) And IsDate(row("Tu_ngay").ToString) And IsDate(row("Den_ngay").ToString) Then
                        If row("So_tiet") > 0 Then
                            tongSoTiet = row("So_tiet")
                            For Each rowTuan As DataRow In dtKeHoachTuan.Rows
                                If row("Tu_ngay") <= rowTuan("Den_ngay") And row("Den_ngay") >= rowTuan("Tu_ngay") Then
                                    So_tiet_da_xep += tongSoTiet
                                End If
                            Next
                        End If
                    End If
                Next

                ' The values are written through the grid's DataView, so the bound table itself
                ' changes. Every row of the class gets the same Tong_tiet_da_xep, and each row's
                ' Tong_tiet is recomputed from that row and mdtThietLapTongTiet.
                For i As Integer = 0 To CType(grvDanhSachLopSuKien.DataSource, DataView).Count - 1
                    If CType(grvDanhSachLopSuKien.DataSource, DataView)(i)("ID_lop_tc") = ID_lop_tc Then
                        CType(grvDanhSachLopSuKien.DataSource, DataView)(i)("Tong_tiet_da_xep") = So_tiet_da_xep
                        CType(grvDanhSachLopSuKien.DataSource, DataView)(i)("Tong_tiet") = GetTongTietTheoThanhPhan(CType(grvDanhSachLopSuKien.DataSource, DataView)(i).Row, mdtThietLapTongTiet)
                    End If
                Next
                grvDanhSachLopSuKien.RefreshData()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The two total cells are coloured only when the scheduled periods exceed the required total.
    ''' An equal or smaller count keeps the default styling.
    ''' </summary>
    Private Sub grvDanhSachLopSuKien_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grvDanhSachLopSuKien.RowCellStyle
        Dim Tong_tiet As Integer = Convert.ToInt32(grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Tong_tiet"))
        Dim Tong_tiet_da_xep As Integer = Convert.ToInt32(grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Tong_tiet_da_xep"))
        If (Tong_tiet < Tong_tiet_da_xep) Then
            If (e.Column.FieldName = "Tong_tiet" Or e.Column.FieldName = "Tong_tiet_da_xep") Then
                e.Appearance.BackColor = Color.LightCoral
            End If
        End If

    End Sub

    ''' <summary>
    ''' A header colour set on a column is drawn only when AllowColoring is on for the header
    ''' painter, so it is switched on for the columns that have one.
    ''' </summary>
    Private Sub grvDanhSachLopSuKien_CustomDrawColumnHeader(sender As Object, e As ColumnHeaderCustomDrawEventArgs) Handles grvDanhSachLopSuKien.CustomDrawColumnHeader
        If (e.Column Is Nothing) Then Return
        If e.Column.AppearanceHeader.BackColor <> Color.Empty Then
            CType(e.Info, HeaderObjectInfoArgs).AllowColoring = True
        End If
    End Sub

End Class
