' Handles the drag-and-drop editing and the saving of a grid of class sessions on a form that adds
' credit classes. Lecturer, room and week rows dropped onto the session grid fill its cells, and a
' week drop also spreads to every ticked row. Saving copies the grid and checks that each row has
' start and end weeks. It then creates, for each distinct subject, the subject record, its
' registration scope, its classes and their timetable events. In-memory copies of existing
' subjects and classes are extended as records are written, so later rows reuse an ID instead of
' inserting again. A date box filters the week-plan grid to the week that contains that date.
Imports System.Runtime.Remoting.Messaging
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraSplashScreen
Imports ESS
Imports ESS.Bussines
Imports ESS.Business
Imports ESS.DataAccess
Imports ESS.Objects
Imports ESSConnect
Imports TorvoLor
Imports ESSUtility


Partial Public Class lorlaVia_ThemLopTinChi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves all four grids, but only a drop onto the session grid changes anything.
    ''' The kind of dragged row is recognised by which key column its table holds, and the cell hit
    ''' under the mouse decides which fields are written.
    ''' </summary>
    Private Sub grc_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles _
        grcGiaoVien.DragDrop, grcPhongHoc.DragDrop, _
        grcDanhSachLopSuKien.DragDrop, grcKeHoachTuan.DragDrop
        ' Drags that carry anything other than a DataRow are ignored.
        If Not e.Data.GetDataPresent(GetType(DataRow)) Then
            Exit Sub
        End If
        Dim view As DataView = grvDanhSachLopSuKien.DataSource
        Dim gridControl As GridControl = TryCast(sender, GridControl)
        Dim dtTableDroptarget As DataTable
        dtTableDroptarget = TryCast(gridControl.DataSource, DataTable)
        Dim tableDragSource As DataRow
        tableDragSource = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
        Dim gridName As String = gridControl.Name
        Select Case gridName
            Case "grcDanhSachLopSuKien"
                ' A row dragged from the session grid's own table is ignored, so rows cannot be
                ' dropped onto themselves.
                If tableDragSource IsNot Nothing AndAlso dtTableDroptarget IsNot Nothing AndAlso Not tableDragSource.Table Is dtTableDroptarget Then
                    Dim info As GridHitInfo = grvDanhSachLopSuKien.CalcHitInfo(gridControl.PointToClient(New Point(e.X, e.Y)))
                    ' A drop outside any column, such as onto empty space or a header area, has no
                    ' target cell and does nothing.
                    If info.Column Is Nothing Then Exit Sub
                    ' The three checks are independent, so a source table holding more than one of
                    ' these key columns is handled by each matching block in turn.
                    If tableDragSource.Table.Columns.Contains("ID_cb") Then
                        Dim id_gv As String = tableDragSource("ID_cb").ToString
                        Dim ho_ten As String = tableDragSource("Ho_ten")
                        Dim ma_cb As String = tableDragSource("Ma_cb").ToString
                        Dim row_index As Integer = info.RowHandle
                        Dim fieldName As String = info.Column.FieldName
                        ' A lecturer may land on either the code or the name column, and both
                        ' cases write ID, name and code together. The comparison ignores case.
                        If fieldName.ToLower = "ma_cb" Or fieldName.ToLower = "ho_ten" Then
                            grvDanhSachLopSuKien.SetRowCellValue(row_index, "ID_cb", id_gv)
                            grvDanhSachLopSuKien.SetRowCellValue(row_index, "Ho_ten", ho_ten)
                            grvDanhSachLopSuKien.SetRowCellValue(row_index, "Ma_cb", ma_cb)
                        Else
                            Thongbao("Bạn kéo sai cột", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            Exit Sub
                        End If
                    End If
                    If tableDragSource.Table.Columns.Contains("ID_phong") Then
                        Dim id_phong As Integer = tableDragSource("ID_phong")
                        Dim so_phong As String = tableDragSource("So_phong")
                        Dim row_index As Integer = info.RowHandle
                        Dim fieldName As String = info.Column.FieldName
                        ' A room drop writes both the room ID and its displayed number, and only
                        ' onto the So_phong column.
                        If fieldName.ToLower = "so_phong" Then
                            grvDanhSachLopSuKien.SetRowCellValue(row_index, "ID_phong", id_phong)
                            grvDanhSachLopSuKien.SetRowCellValue(row_index, fieldName, so_phong)
                        Else
                            Thongbao("Bạn kéo sai cột", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            Exit Sub
                        End If
                    End If
                    If tableDragSource.Table.Columns.Contains("Tuan_thu") Then
                        Dim id_tuan As Integer = tableDragSource("Tuan_thu")
                        Dim row_index As Integer = info.RowHandle
                        Dim fieldName As String = info.Column.FieldName
                        ' Unlike the lecturer and room checks, the week column names are compared
                        ' with exact case.
                        If fieldName = "Tu_tuan" Then
                            grvDanhSachLopSuKien.SetRowCellValue(row_index, fieldName, id_tuan)
                            grvDanhSachLopSuKien.SetRowCellValue(row_index, "Tu_ngay", tableDragSource("Tu_ngay"))
                            ' Besides the hit row, every row in the session view whose Chon box is
                            ' ticked gets the same start week and date. One drop can therefore set
                            ' the weeks for a whole selection.
                            For i As Integer = 0 To view.Count - 1
                                If view(i).Item("Chon") Then
                                    view(i).Item("Tu_tuan") = id_tuan
                                    view(i).Item("Tu_ngay") = tableDragSource("Tu_ngay")
                                End If
                            Next
                            ' Totals are recomputed only for the class of the hit row, even when
                            ' ticked rows of other classes were also changed.
                            TinhTongTiet(grvDanhSachLopSuKien.GetRowCellValue(row_index, "ID_lop_tc"))
                        ElseIf fieldName = "Den_tuan" Then
                            grvDanhSachLopSuKien.SetRowCellValue(row_index, fieldName, id_tuan)
                            grvDanhSachLopSuKien.SetRowCellValue(row_index, "Den_ngay", tableDragSource("Den_ngay"))
                            For i As Integer = 0 To view.Count - 1
                                If view(i).Item("Chon") Then
                                    view(i).Item("Den_tuan") = id_tuan
                                    view(i).Item("Den_ngay") = tableDragSource("Den_ngay")
                                End If
                            Next
                            TinhTongTiet(grvDanhSachLopSuKien.GetRowCellValue(row_index, "ID_lop_tc"))
                        Else
                            Thongbao("Bạn kéo sai cột", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        End If
                    Else

                    End If
                Else

                End If
            ' Drops onto the lecturer, room or week grids are accepted but change nothing.
            Case Else

        End Select
    End Sub
    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            ' DataView.ToTable copies only the rows the view currently exposes, so rows hidden by
            ' its filter are neither checked nor saved.
            Dim dtLopTc As DataTable = DirectCast(grvDanhSachLopSuKien.DataSource, DataView).ToTable

            For Each row As DataRow In dtLopTc.Rows
                ' The save stops at the first row with a zero start or end week, before anything
                ' is written.
                If row("Tu_tuan") = 0 Then
                    Thongbao("Từ tuần là thông tin bắt buộc, hãy kiểm tra và điền đầy đủ thông tin bị thiếu!!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If

                If row("Den_tuan") = 0 Then
                    Thongbao("Đến tuần là thông tin bắt buộc, hãy kiểm tra và điền đầy đủ thông tin bị thiếu!!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
            Next

            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Xử lý dữ liệu...")
            ' Existing subjects and non-cancelled classes of this registration term are loaded
            ' once. They act as lookup caches that the loop below extends.
            Dim dtMonInStom As DataTable = Connect.SelectTable($"SELECT ID_mon_tc, ID_mon, So_tin_chi, Ly_thuyet, Thuc_hanh, ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = {_Ky_dang_ky}", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Only non-cancelled classes are loaded as candidates for reuse.
            Dim dtlopTcInStom As DataTable = Connect.SelectTable($"SELECT a.ID_lop_tc, a.STT_lop, a.Ten_lop_hp , b.ID_mon_tc 
FROM PLAN_LopTinChi_TC a JOIN 
PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc 
WHERE a.Huy_lop = 0 AND b.Ky_dang_ky = {_Ky_dang_ky}", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Distinct subject rows: several sessions of the same subject with identical credits
            ' and hours collapse into one entry.
            Dim dtCopyMonDistinct As DataTable = dtLopTc.DefaultView.ToTable(True, "ID_mon", "Ky_hieu", "So_tin_chi", "Ly_thuyet", "Thuc_hanh")
            ' Distinct class rows. These are copies, so values written to their _insert columns
            ' persist while the loop works through one subject.
            Dim dtCopyLopTc As DataTable = dtLopTc.DefaultView.ToTable(True, "ID_mon", "So_tin_chi", "ID_lop_tc", "ID_lop_tc_insert", "ID_lop_lt", "ID_lop_lt_insert", "isThuc_hanh", "Ten_lop_hp", "STT_lop", "ID_lops", "So_sv_min", "So_sv_max")

            Dim objMonBuss As New MonTinChi_Bussines
            Dim objMonDa As New MonTinChi_DataAccess
            Dim objSkBuss As New SuKien_TinChi_OISP
            ' Lookups with no numeric selection leave their value at 0. ID_nganh is never read
            ' from a control, so scope rows are always written with 0 for it.
            Dim ID_he, ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh, ID_co_so As Integer
            ID_he = 0
            ID_khoa = 0
            Khoa_hoc = 0
            ID_nganh = 0
            ID_chuyen_nganh = 0
            ID_co_so = 0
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
            For i As Integer = 0 To dtCopyMonDistinct.Rows.Count - 1
                Dim drMon As DataRow = dtCopyMonDistinct.Rows(i)
                Dim ID_mon As Integer = drMon("ID_mon")
                Dim So_tin_chi As Double = drMon("So_tin_chi")
                Dim ID_mon_tc As Integer = 0

                Dim drMonTcDest() As DataRow = dtMonInStom.Select($"ID_mon = '{ID_mon}' AND So_tin_chi = '{So_tin_chi}' AND ID_co_so_dao_tao = '{ID_co_so}'")
                Dim objMonTc As New ESSMonTinChi
                With objMonTc
                    .Ky_dang_ky = _Ky_dang_ky
                    .Ky_hieu_lop_tc = drMon("Ky_hieu")
                    .So_tien = 0
                    .ID_mon = ID_mon
                    .So_hoc_trinh = So_tin_chi
                    .He_so = 1
                    .Ly_thuyet = drMon("Ly_thuyet")
                    .Thuc_hanh = drMon("Thuc_hanh")
                    .ID_co_so = ID_co_so
                    ' The ID returned here links the scope row and every class of this subject
                    ' created below.
                    ID_mon_tc = objMonBuss.ThemMoi_ESSMonTinChi_CoSo(objMonTc)
                    ' The new subject is added to the cached subject table.
                    ImportMonTc(objMonTc, dtMonInStom)
                End With

                Try
                    ' IF NOT EXISTS keeps repeated saves from duplicating the scope row. A failure
                    ' here stops the save and is reported to the user.
                    Connect.Execute("IF NOT EXISTS(SELECT * FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = " & ID_mon_tc & " AND ID_he = " & ID_he & " AND ID_khoa = " & ID_khoa & " AND Khoa_hoc = " & Khoa_hoc & " AND ID_nganh = " & ID_nganh & " AND ID_chuyen_nganh = " & ID_chuyen_nganh & ") BEGIN " & "    INSERT INTO PLAN_PhamViDangKy_TC(ID_mon_tc, ID_he,ID_khoa,Khoa_hoc,ID_nganh,ID_chuyen_nganh) VALUES (" & ID_mon_tc & ", " & ID_he & "," & ID_khoa & "," & Khoa_hoc & "," & ID_nganh & "," & ID_chuyen_nganh & ")" & " END")
                Catch ex As Exception
                    Throw
                End Try

                ' Classes are matched to the subject on both ID_mon and So_tin_chi, so the same
                ' subject with different credits is handled as a separate group.
                Dim drLopTcDests() As DataRow = dtCopyLopTc.Select($"ID_mon = '{ID_mon}' AND So_tin_chi = '{So_tin_chi}'")
                For Each drLopTcDest As DataRow In drLopTcDests
                    Dim objLopTc As New ESSLopTinChi

                    ' All grid sessions of one class; a class taught on several weekdays has
                    ' several rows here.
                    Dim drLopTcsRefer() As DataRow = dtLopTc.Select("ID_lop_tc = " & drLopTcDest("ID_lop_tc"))
                    If drLopTcsRefer.Length > 0 Then

                        ' Week and date range come from getMinFilter and getMaxFilter over all
                        ' sessions of the class, while lecturer, room and practical flag are taken
                        ' from its first session.
                        objLopTc.Tu_tuan = getMinFilter(drLopTcsRefer, "Tu_tuan")
                        objLopTc.Den_tuan = getMaxFilter(drLopTcsRefer, "Den_tuan")
                        objLopTc.Tu_ngay = getMinFilter(drLopTcsRefer, "Tu_ngay")
                        objLopTc.Den_ngay = getMaxFilter(drLopTcsRefer, "Den_ngay")
                        objLopTc.ID_mon_tc = ID_mon_tc
                        objLopTc.ID_lop_lt = drLopTcDest("ID_lop_lt_insert")
                        objLopTc.STT_lop = drLopTcDest("STT_lop")
                        objLopTc.So_sv_min = drLopTcDest("So_sv_min")
                        objLopTc.So_sv_max = drLopTcDest("So_sv_max")
                        ' Period, weekly hours and the group fields are fixed defaults on every
                        ' created class.
                        objLopTc.Ca_hoc = -1
                        objLopTc.So_tiet_tuan = 5
                        objLopTc.Ten_lop_hp = drLopTcDest("Ten_lop_hp")
                        objLopTc.Nhom_nganh = ""
                        objLopTc.Nhom_chuyen_nganh = ""
                        objLopTc.ID_dts = String.Empty
                        objLopTc.ID_lops = drLopTcDest("ID_lops").ToString
                        objLopTc.ID_cb = drLopTcsRefer(0)("ID_cb")
                        objLopTc.ID_phong = drLopTcsRefer(0)("ID_phong")
                        objLopTc.isThuc_hanh = drLopTcsRefer(0)("isThuc_hanh")
                        ' Each administrative class listed in ID_lops gets a course-plan row for
                        ' this subject.
                        If Not String.IsNullOrEmpty(objLopTc.ID_lops) Then
                            CheckKeHoachMon(objMonTc, objLopTc.ID_lops)
                        End If

                        ' An existing class is reused when subject, sequence number and section
                        ' name all match.
                        Dim drLopTcInStoms() As DataRow = dtlopTcInStom.Select("ID_mon_tc = " & objLopTc.ID_mon_tc & " AND STT_lop = " & objLopTc.STT_lop & " AND Ten_lop_hp = '" & objLopTc.Ten_lop_hp & "'")
                        If drLopTcInStoms.Length > 0 Then
                            objLopTc.ID_lop_tc = drLopTcInStoms(0)("ID_lop_tc")
                        Else
                            ' A newly inserted class is added to the cache, so a later grid class
                            ' with the same key reuses it.
                            objLopTc.ID_lop_tc = objMonDa.ThemMoi_ESSLopTinChiThucHanh(objLopTc)
                            ImportLopTc(objLopTc, dtlopTcInStom)
                        End If

                        ' The new or reused ID is recorded on the grid copies. Practical classes
                        ' whose ID_lop_lt points at this class read that ID from ID_lop_lt_insert
                        ' when their turn comes, which only works if the parent class is processed
                        ' first.
                        For Each drlopLt As DataRow In drLopTcDests
                            If drlopLt("ID_lop_tc") = drLopTcDest("ID_lop_tc") Then
                                drlopLt("ID_lop_tc_insert") = objLopTc.ID_lop_tc
                            End If
                            If drlopLt("ID_lop_lt") = drLopTcDest("ID_lop_tc") Then
                                drlopLt("ID_lop_lt_insert") = objLopTc.ID_lop_tc
                            End If
                        Next

                        ' A practical class that still has no parent in ID_lop_lt_insert is made
                        ' its own parent and updated.
                        If drLopTcDest("isThuc_hanh") And drLopTcDest("ID_lop_lt_insert") = 0 Then
                            objLopTc.ID_lop_lt = objLopTc.ID_lop_tc
                            objMonDa.CapNhat_ESSLopTinChi(objLopTc, objLopTc.ID_lop_tc)
                        End If

                        ' One timetable event is written per session row, each with its own
                        ' weekday, period, lecturer, room and weeks. A reused class gets only the
                        ' sessions it does not hold yet.
                        Dim dtSkInStom As DataTable = If(drLopTcInStoms.Length = 0, Nothing, Connect.SelectTable("SELECT Thu, Tiet, Tu_tuan, Den_tuan FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = @ID_lop_tc", New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@ID_lop_tc", objLopTc.ID_lop_tc)}))
                        For Each dr As DataRow In drLopTcsRefer
                            ' A session already stored for a reused class, with the same weekday,
                            ' period, start and end week, is skipped.
                            If dtSkInStom IsNot Nothing AndAlso dtSkInStom.Select($"Thu = {dr("Thu")} AND Tiet = {dr("Tiet")} AND Tu_tuan = {dr("Tu_tuan")} AND Den_tuan = {dr("Den_tuan")}").Length > 0 Then Continue For
                            Dim objlichhoc As New Su_kienModel
                            objlichhoc.ID_lop_tc = objLopTc.ID_lop_tc
                            objlichhoc.ID_phong = dr("ID_phong")
                            objlichhoc.ID_phong_th = 0
                            objlichhoc.isXep = False
                            objlichhoc.So_phong = String.Empty
                            objlichhoc.So_phong_th = String.Empty
                            objlichhoc.So_tiet = dr("So_tiet")
                            objlichhoc.Thu = dr("Thu")
                            objlichhoc.Tiet = dr("Tiet")
                            objlichhoc.ID_cb = dr("ID_cb")
                            objlichhoc.Tu_tuan = dr("Tu_tuan")
                            objlichhoc.Den_tuan = dr("Den_tuan")
                            objlichhoc.Tu_ngay = dr("Tu_ngay")
                            objlichhoc.Den_ngay = dr("Den_ngay")
                            objlichhoc.ID = objSkBuss.InsertV2(objlichhoc)
                        Next
                    End If
                Next
            Next


            ' Tag is set to True only after every subject, class and session has been written.
            SplashScreenManager.CloseForm(False)
            Me.Tag = True
            MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs on the error path too, so the wait form also closes when a step fails.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Appends a created class to the cached class table. AcceptChanges leaves the row unchanged,
    ''' and later Select calls in the save loop find it.
    ''' </summary>
    Private Sub ImportLopTc(obj As ESSLopTinChi, dt As DataTable)
        Dim dr As DataRow = dt.NewRow
        dr("ID_lop_tc") = obj.ID_lop_tc
        dr("STT_lop") = obj.STT_lop
        dr("Ten_lop_hp") = obj.Ten_lop_hp
        dr("ID_mon_tc") = obj.ID_mon_tc
        dt.Rows.Add(dr)
        dt.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Appends a created subject to the cached subject table in the same way as for classes.
    ''' </summary>
    Private Sub ImportMonTc(obj As ESSMonTinChi, dt As DataTable)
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
    ''' A click on the scope tab re-runs the focused-row handler to refresh it, but only when a
    ''' session row is focused. Any error is silently ignored.
    ''' </summary>
    Private Sub tabThongTin_Click(sender As Object, e As EventArgs) Handles tabThongTin.Click
        Try
            If IsNothing(grvDanhSachLopSuKien.GetFocusedDataRow) Then Exit Sub
            If tabThongTin.SelectedPage.Name = "tab_phamvi" Then
                grvDanhSachLopSuKien_FocusedRowChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Adds a course-plan row for the subject in each administrative class of the comma-separated
    ''' list, for the current term and school year, unless one already exists.
    ''' </summary>
    Private Sub CheckKeHoachMon(objMon As ESSMonTinChi, ID_lops As String)
        Try
            Dim arr As String() = ID_lops.Split(",")
            ' Single quotes in the school year are doubled, so the value stays one SQL string
            ' literal.
            Dim nam_hoc As String = Replace(_Nam_hoc, "'", "''")
            For i As Integer = 0 To arr.Length() - 1
                ' CInt fails on an empty or non-numeric piece, such as the empty piece left by a
                ' trailing comma. The exception is rethrown and ends the whole save in the caller.
                Dim id_lop As Integer = CInt(arr(i))
                ' The total is theory plus practice hours, added before concatenation; for example
                ' 30 and 15 give 45.
                Connect.Execute("IF NOT EXISTS(SELECT * FROM PLAN_KeHoachMon WHERE ID_mon = " & objMon.ID_mon & " AND ID_lop = " & id_lop & " AND Hoc_ky = " & _Hoc_ky & " AND Nam_hoc = '" & nam_hoc & "') BEGIN " & "    INSERT INTO PLAN_KeHoachMon(Hoc_ky,Nam_hoc,ID_lop,ID_mon,Ly_thuyet,Tong_so_tiet,Thuc_hanh,So_hoc_trinh) VALUES (" & _Hoc_ky & ",'" & nam_hoc & "'," & id_lop & "," & objMon.ID_mon & "," & objMon.Ly_thuyet & "," & objMon.Ly_thuyet + objMon.Thuc_hanh & "," & objMon.Thuc_hanh & ",'" & objMon.So_hoc_trinh & "')" & " END")

            Next
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#Region "Tuần"

    ''' <summary>
    ''' Limits the week-plan grid to the week whose date range contains the typed date.
    ''' </summary>
    Private Sub txtFilterNgay_TextChanged(sender As Object, e As EventArgs) Handles txtFilterNgay.TextChanged
        Try
            Dim view As DataView = grvKeHoachTuan.DataSource
            Dim ngay = txtFilterNgay.Text.Trim
            If IsDate(ngay) Then
                Dim dtNgay As Date = CDate(ngay)
                ' Dates are written as yyyy-MM-dd inside # literals, so the filter does not depend
                ' on the current culture. A date of 15 March shows only the week where Tu_ngay <=
                ' 15 March <= Den_ngay.
                view.RowFilter = "Tu_ngay <= #" & dtNgay.ToString("yyyy-MM-dd") & "# AND #" & dtNgay.ToString("yyyy-MM-dd") & "# <= Den_ngay"
            Else
                ' Text that is not a date clears the filter and shows every week again.
                view.RowFilter = "1=1"
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region
End Class
