' Writes the classes listed in the target grid grvDenDanhSach into the registration term chosen in
' luDen_ky_dang_ky; each grid row is one class session. Edit handlers first spread class names and
' week ranges across related rows, then btnSave_Click groups the rows into distinct courses and
' classes. For each course it creates the course, its registration scope and its study-plan rows,
' reuses or creates each class, and inserts one schedule event per session row. Two tables loaded
' at the start of the save hold existing courses and classes, and ImportMonTc and ImportLopTc
' append each new insert so later rows in the same save can match it. The "Chon" column marks the
' rows that the select-all boxes and the week lookups act on.
Imports ESS
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports DevExpress.Utils
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports ESSUtility
Imports ESSConnect
Imports ESS.Bussines
Imports ESS.Objects

Partial Public Class lorlaVia_SaoChepLopTinChiOption
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs after a class-name cell is edited. It works on a detached copy of the grid's rows made
    ''' by ToTable, so changes only reach the grid when the copy is rebound at the end. Any
    ''' exception is swallowed, and the grid then keeps just the edited cell.
    ''' </summary>
    Private Sub grvDenDanhSach_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles grvDenDanhSach.CellValueChanged
        Try
            If e.Column.FieldName = "Ten_lop_hp" Then
                Dim ten_lop_hp_default As String = CStr(grvDenDanhSach.GetRowCellValue(e.RowHandle, "Ten_lop_hp"))
                Dim dtDenDanhSach = DirectCast(grvDenDanhSach.DataSource, System.Data.DataView).ToTable
                ' Distinct (ID_lop_tc, ID_mon) pairs, so a class with several session rows counts
                ' once when deciding how many classes share the subject.
                Dim daDenList = dtDenDanhSach.DefaultView.ToTable(True, "ID_lop_tc", "ID_mon")
                Dim ID_lop_tc_fc As Integer = grvDenDanhSach.GetFocusedDataRow()("ID_lop_tc")
                Dim ID_mon_fc As Integer = grvDenDanhSach.GetFocusedDataRow()("ID_mon")

                ' dang sua cua dong nao
                For i As Integer = 0 To dtDenDanhSach.Rows.Count - 1
                    ' A class can span several session rows, and each of them gets the new name.
                    If dtDenDanhSach.Rows(i)("ID_lop_tc") = ID_lop_tc_fc Then
                        dtDenDanhSach.Rows(i)("Ten_lop_hp") = ten_lop_hp_default
                    End If
                Next

                Dim dr_mon = daDenList.Select("ID_mon = " & ID_mon_fc)
                ' Asks only when at least two distinct classes share the subject. On Yes, each
                ' class gets the typed name plus a two-digit index in the order its pair first
                ' appears. For example, typing "A1" with three classes gives "A1 01", "A1 02" and
                ' "A1 03". The edited class is included, so the unsuffixed name set by the loop
                ' above is overwritten.
                If dr_mon.Length > 1 Then
                    If MessageBox.Show("Bạn đang đổi tên lớp hp. Gợi ý bạn, có " & dr_mon.Length & " lớp môn học này trong đợt, bạn có muốn đổi tên luôn không ?", "Giợi ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        For k As Integer = 0 To dr_mon.Length - 1
                            ID_lop_tc_fc = dr_mon(k)("ID_lop_tc")
                            For i As Integer = 0 To dtDenDanhSach.Rows.Count - 1
                                If dtDenDanhSach.Rows(i)("ID_lop_tc") = ID_lop_tc_fc Then
                                    dtDenDanhSach.Rows(i)("Ten_lop_hp") = ten_lop_hp_default & " " & (k + 1).ToString("d2")
                                End If
                            Next
                        Next
                    End If
                End If
                ' Rebinding to the modified copy is what makes the renamed rows visible in the
                ' grid.
                grcDenDanhSach.DataSource = dtDenDanhSach
            End If
        Catch ex As Exception
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Applies the chosen start week. The lookup's data-source row for the selected key supplies
    ''' the year and start date, which go to the focused row. Every row whose Chon is checked also
    ''' gets the week, year and date. If no data row matches the key, row is Nothing, the first
    ''' access throws, and the swallowed exception leaves the rows unchanged.
    ''' </summary>
    Private Sub luDen_tu_tuan_EditValueChanged(sender As Object, e As EventArgs) Handles luDen_tu_tuan.EditValueChanged
        Try

            Dim lookup = DirectCast(sender, LookUpEdit)
            Dim row = lookup.Properties.GetDataSourceRowByKeyValue(lookup.EditValue)
            grvDenDanhSach.SetFocusedRowCellValue("Tu_nam", row("Nam"))
            grvDenDanhSach.SetFocusedRowCellValue("Tu_ngay", row("Tu_ngay"))

            Dim dtView = DirectCast(grvDenDanhSach.DataSource, System.Data.DataView)
            ' Writing through the DataView changes the bound rows directly, unlike the ToTable
            ' copy used by the name handler.
            For i As Integer = 0 To dtView.Count - 1
                If CBool(dtView(i)("Chon")) Then
                    dtView(i)("Tu_tuan") = lookup.EditValue
                    dtView(i)("Tu_nam") = row("Nam")
                    dtView(i)("Tu_ngay") = row("Tu_ngay")
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the start-week handler for the end week, taking Den_ngay instead of Tu_ngay from the
    ''' lookup row.
    ''' </summary>
    Private Sub luDen_den_tuan_EditValueChanged(sender As Object, e As EventArgs) Handles luDen_den_tuan.EditValueChanged
        Try
            Dim lookup = DirectCast(sender, LookUpEdit)
            Dim row = lookup.Properties.GetDataSourceRowByKeyValue(lookup.EditValue)
            grvDenDanhSach.SetFocusedRowCellValue("Den_nam", row("Nam"))
            grvDenDanhSach.SetFocusedRowCellValue("Den_ngay", row("Den_ngay"))

            Dim dtView = DirectCast(grvDenDanhSach.DataSource, System.Data.DataView)
            For i As Integer = 0 To dtView.Count - 1
                If CBool(dtView(i)("Chon")) Then
                    dtView(i)("Den_tuan") = lookup.EditValue
                    dtView(i)("Den_nam") = row("Nam")
                    dtView(i)("Den_ngay") = row("Den_ngay")
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Try
            If IsNothing(grvDenDanhSach.DataSource) Then
                Exit Sub
            End If
            ' The target registration term; every query and new course below is scoped to it.
            Dim Ky_dang_ky As Integer = luDen_ky_dang_ky.EditValue
            Dim dr1 As DataRow
            Dim dtTo = DirectCast(grvDenDanhSach.DataSource, System.Data.DataView).ToTable
            ' Validation stops at the first row whose start or end week is 0, and nothing is
            ' written.
            For Each dr1 In dtTo.Rows
                If dr1("Tu_tuan") = 0 Then
                    Thongbao("Từ tuần là thông tin bắt buộc, hãy kiểm tra và điền đầy đủ thông tin bị thiếu!!", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                    Exit Sub
                ElseIf dr1("Den_tuan") = 0 Then
                    Thongbao("Đến tuần là thông tin bắt buộc, hãy kiểm tra và điền đầy đủ thông tin bị thiếu!!", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
            Next

            ' The wait form is closed both after the loop and in Finally, so it also closes when
            ' an error interrupts the save.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Xử lý dữ liệu...")

            ' Existing courses of the term; ImportMonTc extends this table as new courses are
            ' created.
            Dim dtExits = Connect.SelectTable("SELECT ID_mon_tc, ID_mon, So_tin_chi, Ly_thuyet, Thuc_hanh, ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = " & Ky_dang_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Existing non-cancelled classes of the term with ID_lop_lt 0. They are matched by
            ' course, STT_lop and name to reuse a class instead of inserting it, and ImportLopTc
            ' extends the table.
            Dim dtLopTcExit = Connect.SelectTable("SELECT a.ID_lop_tc, a.STT_lop, a.Ten_lop_hp , b.ID_mon_tc FROM PLAN_LopTinChi_TC a JOIN PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc WHERE Huy_lop = 0 AND b.Ky_dang_ky = " & Ky_dang_ky & " AND a.ID_lop_lt = 0", False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' dtMon holds one row per distinct course and dtLop one per distinct class, collapsing
            ' the many session rows each class has in the grid.
            Dim dtMon = dtTo.DefaultView.ToTable(True, "ID_mon", "ID_mon_tc", "Ky_hieu", "Ky_hieu_lop_tc", "So_tin_chi", "Ly_thuyet", "Thuc_hanh")
            Dim dtLop = dtTo.DefaultView.ToTable(True, "ID_mon", "ID_mon_tc", "Ky_hieu_lop_tc", "So_tin_chi", "ID_lop_tc", "ID_lop_lt", "isThuc_hanh", "Ten_lop_hp", "STT_lop", "ID_lops", "So_sv_min", "So_sv_max")

            Dim obj As New ESS.Bussines.MonTinChi_Bussines
            Dim objdata As New ESS.Bussines.MonTinChi_DataAccess
            Dim objSuKien As New SuKien_TinChi_OISP

            ' These are declared outside the loop and reset to 0 for a course with no scope
            ' row.
            Dim ID_he As Integer = 0
            Dim ID_khoa As Integer = 0
            Dim Khoa_hoc As Integer = 0
            Dim ID_nganh As Integer = 0
            Dim ID_chuyen_nganh As Integer = 0
            Dim ID_co_so As Integer = 0

            For row As Integer = 0 To dtMon.Rows.Count - 1
                Dim dr = dtMon.Rows(row)
                Dim ID_mon As Integer = dr("ID_mon")
                Dim So_tin_chi As Double = dr("So_tin_chi")
                Dim ID_mon_tc As Integer = dr("ID_mon_tc")

                ' Only the newest scope row (highest ID) for the grid's ID_mon_tc is copied, and
                ' ID_nganh is the only field mapped from DBNull to 0.
                Dim dtPham_vi = Connect.SelectTable("SELECT TOP 1 a.*, b.ID_co_so_dao_tao FROM dbo.PLAN_PhamViDangKy_TC a JOIN PLAN_MonTinChi_TC b ON a.ID_mon_tc = b.ID_mon_tc WHERE a.ID_mon_tc = " & ID_mon_tc & " ORDER BY ID DESC", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                If dtPham_vi.Rows.Count = 1 Then
                    ID_he = dtPham_vi.Rows(0)("ID_he")
                    ID_khoa = dtPham_vi.Rows(0)("ID_khoa")
                    Khoa_hoc = dtPham_vi.Rows(0)("Khoa_hoc")
                    ID_nganh = IIf(IsDBNull(dtPham_vi.Rows(0)("ID_nganh")), 0, dtPham_vi.Rows(0)("ID_nganh"))
                    ID_chuyen_nganh = dtPham_vi.Rows(0)("ID_chuyen_nganh")
                    ID_co_so = dtPham_vi.Rows(0)("ID_co_so_dao_tao")
                Else
                    ID_he = 0
                    ID_khoa = 0
                    Khoa_hoc = 0
                    ID_nganh = 0
                    ID_chuyen_nganh = 0
                    ID_co_so = 0
                End If


                Dim r = dtExits.Select("ID_mon = '" & ID_mon & "' AND So_tin_chi = '" & So_tin_chi & "' AND ID_co_so_dao_tao = '" & ID_co_so & "'")
                Dim _add As New ESSMonTinChi
                _add.Ky_dang_ky = Ky_dang_ky
                _add.Ky_hieu_lop_tc = dr("Ky_hieu_lop_tc")
                _add.So_tien = 0

                _add.ID_mon = ID_mon
                _add.So_hoc_trinh = So_tin_chi
                _add.He_so = 1
                _add.Ly_thuyet = dr("Ly_thuyet")
                _add.Thuc_hanh = dr("Thuc_hanh")
                _add.ID_co_so = ID_co_so

                ' The returned ID replaces the local ID_mon_tc, so the scope, the class reuse
                ' lookup and the new classes refer to the newly created course. dtLop is still
                ' filtered by the grid's original value held in dr.
                ID_mon_tc = obj.ThemMoi_ESSMonTinChi_CoSo(_add)
                ImportMonTc(_add, dtExits)

                ' The IF NOT EXISTS guard means a repeated save adds no second identical scope
                ' row. Any failure here is ignored and the save goes on.
                Try
                    Connect.Execute("IF NOT EXISTS(SELECT * FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = " & ID_mon_tc & " AND ID_he = " & ID_he & " AND ID_khoa = " & ID_khoa & " AND Khoa_hoc = " & Khoa_hoc & " AND ID_nganh = " & ID_nganh & " AND ID_chuyen_nganh = " & ID_chuyen_nganh & ") " &
                                    "BEGIN " &
                                    "    INSERT INTO PLAN_PhamViDangKy_TC(ID_mon_tc, ID_he,ID_khoa,Khoa_hoc,ID_nganh,ID_chuyen_nganh) VALUES (" & ID_mon_tc & ", " & ID_he & "," & ID_khoa & "," & Khoa_hoc & "," & ID_nganh & "," & ID_chuyen_nganh & ")" &
                                    " END")
                Catch ex As Exception
                End Try

                ' Classes of this course, matched on the grid's original ID_mon_tc plus subject
                ' and credits.
                Dim dr_ltc = dtLop.Select("ID_mon_tc = '" & dr("ID_mon_tc") & "' AND ID_mon = '" & ID_mon & "' AND So_tin_chi = '" & So_tin_chi & "'")
                For Each dr2 As DataRow In dr_ltc
                    Dim _addLop As New ESSLopTinChi
                    ' All grid rows of the class, one per session. Together they give the week and
                    ' date span, and the first row supplies the teacher, room and practice flag.
                    Dim r1 = dtTo.Select("ID_lop_tc = " & dr2("ID_lop_tc"))
                    If r1.Length > 0 Then
                        _addLop.Tu_tuan = getMinFilter(r1, "Tu_tuan")
                        _addLop.Den_tuan = getMaxFilter(r1, "Den_tuan")
                        _addLop.Tu_ngay = getMinFilter(r1, "Tu_ngay")
                        _addLop.Den_ngay = getMaxFilter(r1, "Den_ngay")
                        _addLop.ID_mon_tc = ID_mon_tc
                        _addLop.ID_lop_lt = 0
                        _addLop.STT_lop = dr2("STT_lop")
                        _addLop.So_sv_min = dr2("So_sv_min")
                        _addLop.So_sv_max = dr2("So_sv_max")
                        _addLop.Ca_hoc = -1
                        _addLop.So_tiet_tuan = 5
                        _addLop.Ten_lop_hp = dr2("Ten_lop_hp")
                        _addLop.Nhom_nganh = ""
                        _addLop.Nhom_chuyen_nganh = ""
                        _addLop.ID_dts = String.Empty
                        _addLop.ID_lops = dr2("ID_lops").ToString
                        _addLop.ID_cb = r1(0)("ID_cb")
                        _addLop.ID_phong = r1(0)("ID_phong")
                        _addLop.isThuc_hanh = CBool(r1(0)("isThuc_hanh"))

                        ' Study-plan rows are added only for classes that list administrative
                        ' class IDs.
                        If Not String.IsNullOrEmpty(_addLop.ID_lops) Then
                            CheckKeHoachMon(_add, _addLop.ID_lops)
                        End If

                        ' A class with the same new course ID, STT_lop and name is reused instead
                        ' of inserted. Single quotes in the name are doubled so the Select filter
                        ' parses.
                        Dim _rTo = dtLopTcExit.Select("ID_mon_tc = " & _addLop.ID_mon_tc & " AND STT_lop = " & _addLop.STT_lop & " AND Ten_lop_hp = '" & _addLop.Ten_lop_hp.Replace("'", "''") & "'")
                        If _rTo.Length > 0 Then
                            _addLop.ID_lop_tc = _rTo(0)("ID_lop_tc")
                        Else
                            _addLop.ID_lop_tc = objdata.ThemMoi_ESSLopTinChiThucHanh(_addLop)
                            ' Recording the new class lets a later dtLop row with the same course,
                            ' number and name reuse this ID.
                            ImportLopTc(_addLop, dtLopTcExit)
                        End If

                        ' A practice class gets ID_lop_lt set to its own ID and is updated again,
                        ' because that ID exists only after the insert.
                        If CBool(dr2("isThuc_hanh")) Then
                            _addLop.ID_lop_lt = _addLop.ID_lop_tc
                            objdata.CapNhat_ESSLopTinChi(_addLop, _addLop.ID_lop_tc)
                        End If
                        ' One schedule event per session row, each with its own room, day, period,
                        ' teacher, weeks and dates. The practice-room fields stay empty.
                        For Each dr3 As DataRow In r1
                            Dim objModel As New Su_kienModel
                            objModel.ID_lop_tc = _addLop.ID_lop_tc
                            objModel.ID_phong = dr3("ID_phong")
                            objModel.ID_phong_th = 0
                            objModel.isXep = False
                            objModel.So_phong = String.Empty
                            objModel.So_phong_th = String.Empty
                            objModel.So_tiet = dr3("So_tiet")
                            objModel.Thu = dr3("Thu")
                            objModel.Tiet = dr3("Tiet")
                            objModel.ID_cb = dr3("ID_cb")
                            objModel.Tu_nam = dr3("Tu_nam")
                            objModel.Den_nam = dr3("Den_nam")
                            objModel.Tu_tuan = dr3("Tu_tuan")
                            objModel.Den_tuan = dr3("Den_tuan")
                            objModel.Tu_ngay = dr3("Tu_ngay")
                            objModel.Den_ngay = dr3("Den_ngay")
                            objModel.ID = objSuKien.InsertVALLALIN(objModel)
                        Next
                    End If
                Next
            Next

            SplashScreenManager.CloseForm(False)
            ' Tag becomes True only when every course has been processed without an error.
            Me.Tag = True
            If MessageBox.Show("Lưu lại hoàn tất! Bạn muốn thoát chức năng này?? Nhấn Yes để thoát, nhấn No để tiếp tục chức năng ", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Me.Close()
            Else
                ' Choosing No unbinds the target grid, so btnSave_Click exits at its first check
                ' until the grid is filled again.
                grcDenDanhSach.DataSource = Nothing
            End If
        Catch ex As Exception
            ' Any error, including one rethrown by CheckKeHoachMon, ends the save here. Rows
            ' written before the error stay in the database, since the loop runs its statements
            ' one by one.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Adds the created course to the in-memory table of existing courses. AcceptChanges leaves the
    ''' row Unchanged, so the table holds plain lookup data rather than pending edits.
    ''' </summary>
    Private Sub ImportMonTc(obj As ESS.Objects.ESSMonTinChi, dt As DataTable)
        Dim dr As DataRow = dt.NewRow
        dr("ID_mon_tc") = obj.ID_mon_tc
        dr("ID_mon") = obj.ID_mon
        dr("So_tin_chi") = obj.So_tin_chi
        dr("Ly_thuyet") = obj.Ly_thuyet
        dr("Thuc_hanh") = obj.Thuc_hanh
        dr("ID_co_so_dao_tao") = obj.ID_co_so
        dt.Rows.Add(dr)
        dt.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Same for classes. This row is what the reuse lookup in btnSave_Click matches on ID_mon_tc,
    ''' STT_lop and Ten_lop_hp.
    ''' </summary>
    Private Sub ImportLopTc(obj As ESS.Objects.ESSLopTinChi, dt As DataTable)
        Dim dr As DataRow = dt.NewRow
        dr("ID_lop_tc") = obj.ID_lop_tc
        dr("STT_lop") = obj.STT_lop
        dr("Ten_lop_hp") = obj.Ten_lop_hp
        dr("ID_mon_tc") = obj.ID_mon_tc
        dt.Rows.Add(dr)
        dt.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Ensures one study-plan row per administrative class in ID_lops, for the subject, semester
    ''' and school year from the target lookups. ID_lops is comma-separated: "12,15" checks ID_lop
    ''' 12 and 15. An entry CInt cannot parse, such as an empty one, raises an error that is
    ''' rethrown and aborts the save. Tong_so_tiet is Ly_thuyet + Thuc_hanh, for example 30 + 15 =
    ''' 45.
    ''' </summary>
    Private Sub CheckKeHoachMon(objMon As ESS.Objects.ESSMonTinChi, ID_lops As String)
        Try
            Dim Hoc_ky As Integer = luDen_hoc_ky.EditValue
            Dim Nam_hoc = luDen_nam_hoc.Text.Replace("'", "''")
            Dim dr() = ID_lops.Split(",")
            For i As Integer = 0 To dr.Length - 1
                Connect.Execute("IF NOT EXISTS(SELECT * FROM PLAN_KeHoachMon WHERE ID_mon = " & objMon.ID_mon & " AND ID_lop = " & CInt(dr(i)) & " AND Hoc_ky = " & Hoc_ky & " AND Nam_hoc = '" & Nam_hoc & "') " &
                    "BEGIN " &
                    "    INSERT INTO PLAN_KeHoachMon(Hoc_ky,Nam_hoc,ID_lop,ID_mon,Ly_thuyet,Tong_so_tiet,Thuc_hanh,So_hoc_trinh) VALUES (" & Hoc_ky & ",'" & Nam_hoc & "'," & CInt(dr(i)) & "," & objMon.ID_mon & "," & objMon.Ly_thuyet & "," & objMon.Ly_thuyet + objMon.Thuc_hanh & "," & objMon.Thuc_hanh & ",'" & objMon.So_hoc_trinh & "')" &
                    " END")
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Sets Chon on every row of the source grid's view to match the box. With no data bound, dt is
    ''' Nothing, dt.Count throws, and the error is swallowed.
    ''' </summary>
    Private Sub chkTu_chon_tat_ca_CheckedChanged(sender As Object, e As EventArgs) Handles chkTu_chon_tat_ca.CheckedChanged
        Try
            Dim dt As System.Data.DataView = grvTuDanhSach.DataSource
            For i As Integer = 0 To dt.Count - 1
                dt.Item(i)("Chon") = chkTu_chon_tat_ca.Checked
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same for the target grid; the rows checked here are the ones the week lookups update.
    ''' </summary>
    Private Sub chkDen_chon_tat_ca_CheckedChanged(sender As Object, e As EventArgs) Handles chkDen_chon_tat_ca.CheckedChanged
        Try
            Dim dt As System.Data.DataView = grvDenDanhSach.DataSource
            For i As Integer = 0 To dt.Count - 1
                dt.Item(i)("Chon") = chkDen_chon_tat_ca.Checked
            Next
        Catch ex As Exception
        End Try
    End Sub
End Class
