' Adds, deletes and splits calendar events for credit classes, all driven by the row focused in
' grvDanhSachLopSuKien. The two event handlers keep the grid in step with the store: the add
' handler builds a Su_kienModel from the focused row and inserts it, and the delete handler
' removes one by ID; each then either rewrites cells on the focused row or rebuilds the table
' through SetIndexSk. The split handler copies a credit class and all its events with SQL, adds
' the new ID to _ID_lop_tcs, and then reloads through btnTai_Click. Every handler first checks the
' row's lock flags, and only when CheckDangKyMoKhoa(_Ky_dang_ky) returns False.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Linq
Imports System.Net.Http
Imports DevExpress.XtraPivotGrid

Partial Public Class lorlaVia_XemNhanhThoiKhoaBieu
    Inherits System.Windows.Forms.Form

#Region "Căn chỉnh phòng thực hành sự kiện"

    ''' <summary>
    ''' Adds an event for the focused class. If the focused row already holds an event (ID &gt; 0),
    ''' its schedule is copied into a second event; otherwise placeholder and range defaults are
    ''' used.
    ''' </summary>
    Private Sub btnThemSk_Click(sender As Object, e As EventArgs) Handles btnThemSk.Click
        Try
            ' ToTable gives a detached copy, so adding rows to dt does not touch the grid until it
            ' is rebound below.
            Dim dt As DataTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable() 'thoi khoa bieu
            Dim itemsk As DataRow = grvDanhSachLopSuKien.GetFocusedDataRow()


            ' When registration is reported open (True), the lock flags are not checked at all. An
            ' empty flag counts as unlocked, while text that CBool cannot parse throws and lands
            ' in the outer Catch.
            If mdlCommon.CheckDangKyMoKhoa(_Ky_dang_ky) = False Then
                If String.IsNullOrEmpty(itemsk("Lock_dot").ToString()) = False Then
                    If CBool(itemsk("Lock_dot").ToString) = True Then
                        MessageBox.Show("Đợt học này đã khóa, bạn không thể chỉnh sửa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
                If String.IsNullOrEmpty(itemsk("Lock_lop_tc").ToString()) = False Then
                    If CBool(itemsk("Lock_lop_tc").ToString) = True Then
                        MessageBox.Show("Lớp tín chỉ này đã khóa, bạn không thể chỉnh sửa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
            End If

            'Map lich cho lop tin chi
            Dim _sk_id As Integer = itemsk("ID_lop_tc")
            ' The business object that persists the model; the insert below is its only use in
            ' this handler.
            Dim sk As New ESS.Bussines.SuKien_TinChi_OISP


            Dim ss_sk As New ESS.Bussines.Su_kienModel
            ss_sk.ID_lop_tc = _sk_id
            ' A new event starts with no practice room and isXep False, whichever branch below
            ' fills the rest.
            ss_sk.ID_phong_th = 0
            ss_sk.isXep = False
            ss_sk.So_phong = itemsk("So_phong").ToString()
            ss_sk.Ma_cb = itemsk("Ma_cb").ToString()
            ss_sk.Ho_ten = itemsk("Ho_ten").ToString()
            ss_sk.So_phong_th = String.Empty
            ' A positive ID means the focused row is an existing event, so its values are copied
            ' as they stand; missing years become 0, and missing dates leave the model's own
            ' defaults.
            If itemsk("ID") > 0 Then
                ss_sk.ID_phong = itemsk("ID_phong")
                ss_sk.So_tiet = itemsk("So_tiet")
                ss_sk.Thu = itemsk("Thu")
                ss_sk.Tiet = itemsk("Tiet")
                ss_sk.ID_cb = itemsk("ID_cb").ToString
                ' IIf evaluates both branches, but only the returned value matters here; for an
                ' empty Tu_nam the result is 0.
                ss_sk.Tu_nam = IIf(String.IsNullOrEmpty(itemsk("Tu_nam").ToString), 0, itemsk("Tu_nam"))
                ss_sk.Den_nam = IIf(String.IsNullOrEmpty(itemsk("Den_nam").ToString), 0, itemsk("Den_nam"))
                ss_sk.Tu_tuan = itemsk("Tu_tuan")
                ss_sk.Den_tuan = itemsk("Den_tuan")
                If Not String.IsNullOrEmpty(itemsk("Tu_ngay").ToString) Then
                    ss_sk.Tu_ngay = itemsk("Tu_ngay")
                End If
                If Not String.IsNullOrEmpty(itemsk("Den_ngay").ToString) Then
                    ss_sk.Den_ngay = itemsk("Den_ngay")
                End If
            Else
                ss_sk.ID_phong = IIf(String.IsNullOrEmpty(itemsk("ID_phong").ToString()), 0, itemsk("ID_phong"))
                ' A new event is given 5 periods regardless of the row.
                ss_sk.So_tiet = 5
                ss_sk.Thu = IIf(String.IsNullOrEmpty(itemsk("Thu").ToString()), -2, itemsk("Thu"))
                ss_sk.Tiet = IIf(String.IsNullOrEmpty(itemsk("Tiet").ToString()), -1, itemsk("Tiet"))
                ss_sk.ID_cb = IIf(String.IsNullOrEmpty(itemsk("ID_cb").ToString), 0, itemsk("ID_cb").ToString)
                'Tu_nam
                If IsNumeric(itemsk("Tu_nam").ToString) Then
                    If itemsk("ID") > 0 Then
                        ss_sk.Tu_nam = itemsk("Tu_nam")
                    Else
                        ss_sk.Tu_nam = mdlCommon.getMinFilter(mdtTuan, "Nam")
                    End If
                Else
                    ss_sk.Tu_nam = mdlCommon.getMinFilter(mdtTuan, "Nam")
                End If

                'Den_nam
                If IsNumeric(itemsk("Den_nam").ToString) Then
                    If itemsk("ID") > 0 Then
                        ss_sk.Den_nam = itemsk("Den_nam")
                    Else
                        ss_sk.Den_nam = mdlCommon.getMaxFilter(mdtTuan, "Nam")
                    End If
                Else
                    ss_sk.Den_nam = mdlCommon.getMaxFilter(mdtTuan, "Nam")
                End If

                'Tu_tuan
                If IsNumeric(itemsk("Tu_tuan").ToString) Then
                    If itemsk("ID") > 0 Then
                        ss_sk.Tu_tuan = itemsk("Tu_tuan")
                    Else
                        ss_sk.Tu_tuan = mdlCommon.getMinFilter(mdtTuan, "Tuan_thu")
                    End If
                Else
                    ss_sk.Tu_tuan = mdlCommon.getMinFilter(mdtTuan, "Tuan_thu")
                End If

                'Den_tuan
                If IsNumeric(itemsk("Den_tuan").ToString) Then
                    If itemsk("ID") > 0 Then
                        ss_sk.Den_tuan = itemsk("Den_tuan")
                    Else
                        ss_sk.Den_tuan = mdlCommon.getMaxFilter(mdtTuan, "Tuan_thu")
                    End If
                Else
                    ss_sk.Den_tuan = mdlCommon.getMaxFilter(mdtTuan, "Tuan_thu")
                End If

                'Tu_ngay 
                If IsDate(itemsk("Tu_ngay").ToString) Then
                    If CDate(itemsk("Tu_ngay").ToString) <> CDate("01/01/0001") Then
                        ss_sk.Tu_ngay = itemsk("Tu_ngay")
                    Else
                        ss_sk.Tu_ngay = mdlCommon.getMinFilter(mdtTuan, "Tu_ngay")
                    End If
                Else
                    ss_sk.Tu_ngay = mdlCommon.getMinFilter(mdtTuan, "Tu_ngay")
                End If

                'Den_ngay
                If IsDate(itemsk("Den_ngay").ToString) Then
                    If CDate(itemsk("Den_ngay").ToString) <> CDate("01/01/0001") Then
                        ss_sk.Den_ngay = itemsk("Den_ngay")
                    Else
                        ss_sk.Den_ngay = mdlCommon.getMaxFilter(mdtTuan, "Den_ngay")
                    End If
                Else
                    ss_sk.Den_ngay = mdlCommon.getMaxFilter(mdtTuan, "Den_ngay")
                End If

            End If

            ' InsertVALLALIN's return value becomes the event ID that is written into the grid below.
            ss_sk.ID = sk.InsertVALLALIN(ss_sk)

            ''update lại bảng
            If itemsk("ID") > 0 Then
                Dim dts() As DataRow = dt.Select("ID_lop_tc = " & _sk_id)
                ' ItemArray copies every column value, so the new row keeps the class, teacher and
                ' room text of the focused row and differs only in ID.
                Dim r = dt.NewRow
                r.ItemArray = grvDanhSachLopSuKien.GetFocusedDataRow().ItemArray
                r("ID") = ss_sk.ID
                dt.Rows.Add(r)
                grcDanhSachLopSuKien.DataSource = SetIndexSk(dt)
            Else
                ' loader is held False only while the focused row's cells are overwritten with the
                ' saved model, and is set back to True right after.
                loader = False
                ' Sk "#1" marks the class's first event; the delete handler resets this cell to
                ' "None".
                grvDanhSachLopSuKien.SetFocusedRowCellValue("Sk", "#1")
                grvDanhSachLopSuKien.SetFocusedRowCellValue("ID", ss_sk.ID)
                grvDanhSachLopSuKien.SetFocusedRowCellValue("ID_cb", ss_sk.ID_cb)
                grvDanhSachLopSuKien.SetFocusedRowCellValue("Ma_cb", ss_sk.Ma_cb)
                grvDanhSachLopSuKien.SetFocusedRowCellValue("Ho_ten", ss_sk.Ho_ten)
                grvDanhSachLopSuKien.SetFocusedRowCellValue("ID_phong", ss_sk.ID_phong)
                grvDanhSachLopSuKien.SetFocusedRowCellValue("So_phong", ss_sk.So_phong)
                grvDanhSachLopSuKien.SetFocusedRowCellValue("Thu", ss_sk.Thu)
                grvDanhSachLopSuKien.SetFocusedRowCellValue("Tiet", ss_sk.Tiet)
                grvDanhSachLopSuKien.SetFocusedRowCellValue("Tu_nam", ss_sk.Tu_nam)
                grvDanhSachLopSuKien.SetFocusedRowCellValue("Den_nam", ss_sk.Den_nam)
                grvDanhSachLopSuKien.SetFocusedRowCellValue("Tu_tuan", ss_sk.Tu_tuan)
                grvDanhSachLopSuKien.SetFocusedRowCellValue("Den_tuan", ss_sk.Den_tuan)
                grvDanhSachLopSuKien.SetFocusedRowCellValue("Tu_ngay", ss_sk.Tu_ngay)
                grvDanhSachLopSuKien.SetFocusedRowCellValue("Den_ngay", ss_sk.Den_ngay)
                loader = True

                Dim cdataTableSk As DataView = grvDanhSachLopSuKien.DataSource
                For i As Integer = 0 To cdataTableSk.Count - 1
                    If cdataTableSk(i)("ID") = ss_sk.ID Then
                    End If
                Next
            End If


        Catch ex As Exception
            ' Any failure in the handler, including an unparsable lock flag or a failed insert,
            ' ends here with a message and no grid change after the failing step.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the focused event. It adds two checks to those of the add handler: the event's own
    ''' lock, and the result of CheckNhatKyTheoDoiLop for the event ID.
    ''' </summary>
    Private Sub btnXoaSk_Click(sender As Object, e As EventArgs) Handles btnXoaSk.Click
        Try
            ' Copied before anything is deleted, so the count taken from dt below still includes
            ' the focused row.
            Dim dt As DataTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable() 'thoi khoa bieu
            Dim cdata As DataView = grvDanhSachLopSuKien.DataSource
            Dim itemsk As DataRow = grvDanhSachLopSuKien.GetFocusedDataRow()

            If mdlCommon.CheckDangKyMoKhoa(_Ky_dang_ky) = False Then
                If String.IsNullOrEmpty(itemsk("Lock_dot").ToString()) = False Then
                    If CBool(itemsk("Lock_dot").ToString) = True Then
                        MessageBox.Show("Đợt học này đã khóa, bạn không thể chỉnh sửa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If

                If String.IsNullOrEmpty(itemsk("Lock_lop_tc").ToString()) = False Then
                    If CBool(itemsk("Lock_lop_tc").ToString) = True Then
                        MessageBox.Show("Lớp tín chỉ này đã khóa, bạn không thể chỉnh sửa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If

                If String.IsNullOrEmpty(itemsk("Lock_sk").ToString()) = False Then
                    If CBool(itemsk("Lock_sk").ToString) = True Then
                        MessageBox.Show("Sự kiện này đã khóa, bạn không thể chỉnh sửa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If

                ' A False result blocks the delete; the message shown treats it as the event
                ' already having a check-in.
                Dim chk_gv_ok = mdlCommon.CheckNhatKyTheoDoiLop(itemsk("ID"))
                If chk_gv_ok = False Then
                    MessageBox.Show("Sự kiện này đã checkin trên cổng, bạn không thể chỉnh sửa nó nữa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
            'Map lich cho lop tin chi
            Dim _lop_tcid As Integer = itemsk("ID_lop_tc")
            Dim _sk_id As Integer = itemsk("ID")
            ' Only a real event (ID > 0) asks for a Yes/No confirmation; choosing No stops here.
            If _sk_id > 0 Then
                If MessageBox.Show("Xác nhận muốn xóa sự kiện này không??", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            Else
                ' A shown OK box never returns None, so a row without an event always stops after
                ' this message.
                If MessageBox.Show("Lớp này chưa có sự kiện, bạn không thể xóa dòng này", "Xác nhận", MessageBoxButtons.OK, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.None Then
                    Exit Sub
                End If
            End If

            Dim sk As New ESS.Bussines.SuKien_TinChi_OISP
            Dim ss_sk As New ESS.Bussines.Su_kienModel
            ss_sk.ID = _sk_id
            ' The model carries only the ID, which is all this call is given to identify the
            ' event.
            sk.Delete(ss_sk)

            ''update lại bảng
            Dim dts() As DataRow = dt.Select("ID_lop_tc = " & _lop_tcid)
            ' Exactly one row means the deleted event was the class's only one, so the row stays
            ' as an empty placeholder; for example, with two event rows the focused row is removed
            ' instead.
            If _sk_id > 0 And dts.Length = 1 Then
                grvDanhSachLopSuKien.SetFocusedRowCellValue("Sk", "None")
                grvDanhSachLopSuKien.SetFocusedRowCellValue("ID", 0)
                grvDanhSachLopSuKien.SetFocusedRowCellValue("Ma_cb", "")
                grvDanhSachLopSuKien.SetFocusedRowCellValue("Ho_ten", "")
                grvDanhSachLopSuKien.SetFocusedRowCellValue("So_phong", "")
                ' These placeholder values match what the add handler treats as no event: Thu -2
                ' and Tiet -1, with weeks and years set to -1 and dates cleared.
                grvDanhSachLopSuKien.SetFocusedRowCellValue("Thu", -2)
                grvDanhSachLopSuKien.SetFocusedRowCellValue("Tiet", -1)
                grvDanhSachLopSuKien.SetFocusedRowCellValue("Tu_tuan", -1)
                grvDanhSachLopSuKien.SetFocusedRowCellValue("Den_tuan", -1)
                grvDanhSachLopSuKien.SetFocusedRowCellValue("Tu_nam", -1)
                grvDanhSachLopSuKien.SetFocusedRowCellValue("Den_nam", -1)
                grvDanhSachLopSuKien.SetFocusedRowCellValue("Tu_ngay", String.Empty)
                grvDanhSachLopSuKien.SetFocusedRowCellValue("Den_ngay", String.Empty)
            Else
                ' With other events left, the grid row is removed and the table is copied again
                ' after the removal and rebound through SetIndexSk.
                grvDanhSachLopSuKien.DeleteSelectedRows()
                dt = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable()
                grcDanhSachLopSuKien.DataSource = SetIndexSk(dt)
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

#Region "Phân tách lớp"
    ''' <summary>
    ''' Splits the focused credit class: it creates a sibling class with a new name and the next
    ''' STT_lop, then copies every event of the source class to it.
    ''' </summary>
    Private Sub btnThemLop_Click(sender As Object, e As EventArgs) Handles btnThemLop.Click

        Try
            Dim itemsk As DataRow = grvDanhSachLopSuKien.GetFocusedDataRow()

            If mdlCommon.CheckDangKyMoKhoa(_Ky_dang_ky) = False Then
                If String.IsNullOrEmpty(itemsk("Lock_dot").ToString()) = False Then
                    If CBool(itemsk("Lock_dot").ToString) = True Then
                        MessageBox.Show("Đợt học này đã khóa, bạn không thể chỉnh sửa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
                If String.IsNullOrEmpty(itemsk("Lock_lop_tc").ToString()) = False Then
                    If CBool(itemsk("Lock_lop_tc").ToString) = True Then
                        MessageBox.Show("Lớp tín chỉ này đã khóa, bạn không thể chỉnh sửa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
            End If

            ' Unlike the event handlers, this one also needs the Them permission.
            If mQuyen.Them = False Then
                MessageBox.Show("Bạn không được phân quyền thêm mới cho chức năng này./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim ch As DialogResult = MessageBox.Show("Xác nhận bạn muốn tạo thêm một lớp tín chỉ của môn học này?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If ch = Windows.Forms.DialogResult.Yes Then
                'Tên lớp tín chỉ mới
                Dim _tenlop As String = InputBox("Nhập tên lớp tín chỉ mới", "Nhập", itemsk("Ten_lop_hp"))
                If _tenlop.Trim() = "" = True Or _tenlop.Length = 0 Then
                    MessageBox.Show("Tên lớp tín chỉ không được để trống", "Thông báo", MessageBoxButtons.OK)
                    Exit Sub
                End If

                ' The INSERT…SELECT copies the source class row with STT_lop + 1 and the typed
                ' name, doubling any single quote so the name stays one N'' literal; SELECT
                ' @@IDENTITY in the same batch returns the new ID as the first cell of the result.
                Dim _idlstc_me As Integer = ESSConnect.Connect.SelectTable(" INSERT INTO PLAN_LopTinChi_TC (ID_lop_lt,ID_mon_tc, STT_lop, So_sv_min,So_sv_max,Tu_tuan,Den_tuan,ID_dts, ID_lops, Si_so, is_MienHoc,Ten_lop_hp,Tu_ngay, Den_ngay, So_tiet_tuan, ID_phong,ID_cb) " & vbCrLf &
                                                                " SELECT ID_lop_lt,ID_mon_tc, (STT_lop +1), So_sv_min,So_sv_max,Tu_tuan,Den_tuan,ID_dts, ID_lops, Si_so, is_MienHoc,N'" & _tenlop.Replace("'", "''") & "',Tu_ngay, Den_ngay, So_tiet_tuan, ID_phong,ID_cb " & vbCrLf &
                                                                " FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & itemsk("ID_lop_tc") & vbCrLf & " SELECT @@IDENTITY", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                ' Events are copied only when a positive new ID came back.
                If _idlstc_me > 0 Then
                    'Insert into bảng sự kiện cho lop pha
                    Try
                        ' Copies every event row of the source class to the new class unchanged
                        ' except for ID_lop_tc.
                        ESSConnect.Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC ([ID_lop_tc],[ID_phong],[ID_cb],[Thu],[Tiet],[So_tiet],[Loai_tiet],[Da_xep_lich],[Ghi_chu],[Tu_ngay],[Den_ngay],[Tu_tuan],[Den_tuan],[Ca_hoc],[Tu_ngay_dk],[Den_ngay_dk],[ID_cb_2]) " & vbCrLf &
                                               "SELECT " & _idlstc_me & ",[ID_phong],[ID_cb],[Thu],[Tiet],[So_tiet],[Loai_tiet],[Da_xep_lich],[Ghi_chu],[Tu_ngay],[Den_ngay],[Tu_tuan],[Den_tuan],[Ca_hoc],[Tu_ngay_dk],[Den_ngay_dk],[ID_cb_2] FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & itemsk("ID_lop_tc"))
                    Catch ex As Exception
                        ' A failed event copy is reported but not rolled back: the new class
                        ' remains, without events, and the steps below still run.
                        mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                    End Try

                    ' _ID_lop_tcs is a comma-joined list, so for example "12" becomes "12,57"
                    ' after adding class 57.
                    _ID_lop_tcs = _ID_lop_tcs & "," & _idlstc_me

                    ' The reload through btnTai_Click runs only after the list above includes the
                    ' new class.
                    btnTai_Click(Nothing, Nothing)
                End If

            End If
        Catch ex As Exception
            ' Errors from the validation, the class insert or the reload are all reported here.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region
End Class
