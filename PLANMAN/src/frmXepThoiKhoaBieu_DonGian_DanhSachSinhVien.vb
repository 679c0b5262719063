' Shows the students registered in one credit class (mID_lop_tc) in a grid and lets staff change
' their registrations in STU_DanhSachLopTinChi. LoadDuLieu fetches the list through
' DanhSachLopTinChi_Bussines, filters it in memory by three check boxes and binds the grid.
' Approve, unapprove, cancel, move, copy and delete act on the rows returned by GetChonGirdView,
' write through Connect and then call LoadDuLieu again so the grid matches the database. Import,
' move and copy also call SaveLogDangKyAndUpdateDonGia and fill a per-row Trang_thai that is
' exported to Excel when some rows fail, and move and copy recompute Cho_trong with
' CapNhatChoTrong. The print buttons merge per-class reports into one document with continuous
' page numbers.
Imports ESS.Bussines
Imports ESSConnect
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraReports.UI

Public Class frmXepThoiKhoaBieu_DonGian_DanhSachSinhVien
    Private mKy_dang_ky As Integer
    ''' <summary>
    ''' Must be greater than zero for LoadDuLieu to load anything, and is passed to the business
    ''' object.
    ''' </summary>
    Private mID_mon_tc As Integer
    ''' <summary>
    ''' The class this form works on; it is the import target and the source of the printed reports.
    ''' </summary>
    Private mID_lop_tc As Integer
    Private mTen_lop_tc As String
    ''' <summary>
    ''' Recreated on every LoadDuLieu call, so it always holds the ids given to the constructor.
    ''' </summary>
    Private clsLopTC As DanhSachLopTinChi_Bussines
    ''' <summary>
    ''' Read only by the multi-delete action, where Xoa = 0 blocks the delete.
    ''' </summary>
    Private objQuyen As ESS.Objects.ESSUsersQuyen
    ''' <summary>
    ''' The permission code passed to CheckQuyen is the same one every SaveLog call in this form
    ''' uses. The four values are only stored here, and the grid is filled later by the Load event.
    ''' </summary>
    Public Sub New(ByVal Ky_dang_ky As Integer, ByVal ID_mon_tc As Integer, ByVal ID_lop_tc As Integer, ByVal Ten_lop_tc As String)
        objQuyen = CheckQuyen(70109)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mID_mon_tc = ID_mon_tc
        mID_lop_tc = ID_lop_tc
        mTen_lop_tc = Ten_lop_tc
        mKy_dang_ky = Ky_dang_ky

    End Sub
    ''' <summary>
    ''' The first load happens here rather than in the constructor, so the check boxes already hold
    ''' their designer states when LoadDuLieu reads them.
    ''' </summary>
    Private Sub frmXepThoiKhoaBieu_DonGian_DanhSachSinhVien_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call LoadDuLieu()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the database and applies the check-box filters. Every action that
    ''' changes registrations calls it afterwards, and so do the three check-box handlers.
    ''' </summary>
    Public Sub LoadDuLieu()
        Try
            ' The wait form is closed in Finally, so it also goes away when the load throws.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption("Loading ...")


            ' With no subject offering id the grid keeps its old content and the caption is not
            ' updated.
            If mID_mon_tc > 0 Then
                Dim ID_dv As String = gobjUser.ID_dv
                Dim ID_nhomquyen As String = ""

                clsLopTC = New DanhSachLopTinChi_Bussines(mID_mon_tc, mID_lop_tc, gobjUser.UserName, gobjUser.ID_phong)
                Dim dt_dshv As DataTable = clsLopTC.Danh_sach_sinh_vien()

                ' Walks backwards because RemoveAt shifts later rows up. Going forward would skip
                ' the row after each removed one.
                For i = dt_dshv.Rows.Count - 1 To 0 Step -1
                    ' When this box is ticked, rows whose Da_nop_tien converts to False are
                    ' dropped. Continue For stops the later tests from reading a row that is
                    ' already gone.
                    If chkHienThiSinhVienNopTien.Checked = True Then
                        If dt_dshv.Rows(i)("Da_nop_tien").ToString = False Then
                            dt_dshv.Rows.RemoveAt(i)
                            Continue For
                        End If
                    End If
                    ' The same rule applies to Duyet when its box is ticked.
                    If chkHienThiSinhVienDuyet.Checked = True Then
                        If dt_dshv.Rows(i)("Duyet").ToString = False Then
                            dt_dshv.Rows.RemoveAt(i)
                            Continue For
                        End If
                    End If
                    ' Unlike the first two filters, this one works in reverse: leaving the box
                    ' unticked hides every row with a non-zero ID_tt, and ticking it shows them.
                    ' It is the last test, so no Continue For is needed after the removal.
                    If chkHienThiSinhVienQuyetDinh.Checked = False Then
                        If CInt(dt_dshv.Rows(i)("ID_tt").ToString) <> 0 Then
                            dt_dshv.Rows.RemoveAt(i)
                        Else

                        End If
                    Else

                    End If
                Next

                ' The grid is bound to a DataView. optAll_CheckedChanged casts
                ' grvDanhSach.DataSource back to DataView, so changing this binding type would
                ' break select-all.
                grcDanhSach.DataSource = dt_dshv.DefaultView
                grvDanhSach.BestFitColumns()
                ' The caption counts the rows left after filtering, e.g. 40 fetched with 5 removed
                ' shows 35.
                grvDanhSach.ViewCaption = "TỔNG SỐ SINH VIÊN: " & dt_dshv.Rows.Count
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Chon on the rows the user can currently see. It compares every row of the bound view
    ''' with the grid's filtered rows, so rows hidden by a grid filter keep their tick.
    ''' </summary>
    Private Sub optAll_CheckedChanged(sender As Object, e As EventArgs) Handles optAll.CheckedChanged
        Try

            Dim mDataView As DataView = grvDanhSach.DataSource
            ' A snapshot of the rows passing the grid's current filter, used only for the ID_sv
            ' lookup below.
            Dim dv_data As DataTable = GetFilteredGirdView(grvDanhSach).ToTable

            For i = 0 To mDataView.Count - 1
                ' Matches by ID_sv as a quoted literal. A view row with ID_sv 123 is ticked only
                ' if the filtered table holds a row with ID_sv '123'.
                Dim rows_Found() As DataRow = dv_data.Select("ID_sv = '" & mDataView(i)("ID_sv") & "'")
                If rows_Found.Length > 0 Then
                    ' Writing through the DataView row changes the bound table directly, so the
                    ' grid shows the new ticks without a reload.
                    mDataView(i)("Chon") = optAll.Checked
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' This handler and the two after it reload from the database, because rows removed by an
    ''' earlier filter pass are no longer in the bound table.
    ''' </summary>
    Private Sub chkHienThiSinhVienQuyetDinh_CheckedChanged(sender As Object, e As EventArgs) Handles chkHienThiSinhVienQuyetDinh.CheckedChanged
        Call LoadDuLieu()
    End Sub

    Private Sub optView_DKDThi_CheckedChanged(sender As Object, e As EventArgs) Handles chkHienThiSinhVienNopTien.CheckedChanged
        Call LoadDuLieu()
    End Sub

    Private Sub chkHienThiSinhVienDuyet_CheckedChanged(sender As Object, e As EventArgs) Handles chkHienThiSinhVienDuyet.CheckedChanged
        Call LoadDuLieu()
    End Sub


    Private Sub btnCapNhatMienHoc_Click(sender As Object, e As EventArgs) Handles btnCapNhatMienHoc.Click
    End Sub


    ''' <summary>
    ''' Reads student codes from an Excel file chosen in frmImport and registers each valid student
    ''' in this class as approved. Rows that cannot be imported are copied, with a reason in
    ''' Trang_thai, to a table that is exported at the end.
    ''' </summary>
    Private Sub btnImportExcel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnImportExcel.ItemClick
        Try
            Dim ListID_sv As New List(Of String)
            Dim f As New frmImport
            f.StartPosition = FormStartPosition.CenterScreen
            f.ShowDialog()

            ' frmImport signals a confirmed file through Tag = True. Any other outcome ends the
            ' handler without changes.
            If f.Tag = True Then
                Dim data_dt = f.dt
                ' Ma_sv is the only required column. Trang_thai is added when it is missing so
                ' every row can carry its result.
                If data_dt.Columns.Contains("Ma_sv") = True Then
                    If data_dt.Columns.Contains("Trang_thai") = False Then
                        data_dt.Columns.Add("Trang_thai")
                    End If
                    ' Clone copies only the schema, so data_dt_return starts empty and collects
                    ' just the failed rows.
                    Dim data_dt_return As DataTable = data_dt.Clone

                    ' The reply is converted to Integer. Text that is not numeric throws, and the
                    ' outer Catch shows the message before any row is processed.
                    Dim ChuyenNganh2 As Integer = InputBox("Xác định đối tượng sinh viên" & vbCrLf & "Nhập 0 nếu là sinh viên ngành chính " & vbCrLf & "Nhập 1 nếu là sinh viên ngành hai", "Nhập", "0")

                    ' The STU_DanhSach.Trang_thai values allowed to import: 0 always, plus 4 when
                    ' the reply was 1.
                    Dim list_trangthai As New List(Of Integer)
                    list_trangthai.Add(0)
                    If ChuyenNganh2 = 1 Then
                        list_trangthai.Add(4)
                    End If

                    ' Finds the theory-class id of this class, which decides the duplicate check
                    ' below. If the class row is missing, Rows(0) throws and the outer Catch
                    ' reports it.
                    Dim ID_lop_lt As Integer = Connect.SelectTable("SELECT ID_lop_lt FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & mID_lop_tc, False, CacheConnect.CacheExpiryTime.Default).Rows(0)(0)

                    ' The wait form is shown only after the InputBox, so it does not cover that
                    ' prompt.
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                    SplashScreenManager.Default.SetWaitFormCaption("Xử lý ...")

                    For index As Integer = 0 To data_dt.Rows.Count - 1
                        ' Progress is 1-based, e.g. the third row of 120 shows "3 / 120".
                        SplashScreenManager.Default.SetWaitFormDescription("Tiến độ: " & index + 1 & " / " & data_dt.Rows.Count)
                        Dim dr As DataRow = data_dt.Rows(index)
                        If dr("Ma_sv").ToString <> "" Then
                            ' Looks the student up by code, doubling any apostrophe so the code
                            ' stays inside the N'...' literal. Only the first matching row is used
                            ' below.
                            Dim dt_data_sv As DataTable = Connect.SelectTable(" SELECT a.ID_sv, a.Ma_sv, b.Trang_thai FROM STU_HoSoSinhVien a JOIN " & _
                                                                              " STU_DanhSach b ON b.ID_sv = a.ID_sv " & _
                                                                              " WHERE a.Ma_sv = N'" & dr("Ma_sv").ToString.Trim.Replace("'", "''") & "'", False, CacheConnect.CacheExpiryTime.Default
                                                                              )
                            If dt_data_sv.Rows.Count = 0 Then
                                dr("Trang_thai") = "Mã sinh viên không tồn tại trong danh sách"
                                data_dt_return.Rows.Add(dr.ItemArray)

                            Else
                                ' The Trang_thai text is converted for the lookup. A student with
                                ' status 4 passes only when the reply was 1.
                                If list_trangthai.Contains(dt_data_sv.Rows(0)("Trang_thai").ToString) = False Then
                                    dr("Trang_thai") = "Sinh viên này có trạng thái quyết định, không thể import"
                                    data_dt_return.Rows.Add(dr.ItemArray)
                                Else
                                    Dim ID_sv As String = dt_data_sv.Rows(0)("ID_sv").ToString
                                    'kiem tra cong no
                                    If CheckCongNoTaiChinhSinhVien(ID_sv, 0, "") = False Then
                                        dr("Trang_thai") = "Công nợ sinh viên vượt ngưỡng được phép đăng ký môn học"
                                        data_dt_return.Rows.Add(dr.ItemArray)
                                        Continue For
                                    End If
                                    Dim dt_check As DataTable
                                    ' When the class has a theory class, any active registration
                                    ' in a class sharing that ID_lop_lt counts as a duplicate;
                                    ' otherwise only this class is checked. Active means
                                    ' Huy_dang_ky = 0 on the registration and Huy_lop = 0 on the
                                    ' class.
                                    If ID_lop_lt > 0 Then
                                        dt_check = Connect.SelectTable(" SELECT a.*, b.Ten_lop_hp FROM " & _
                                                                                   " STU_DanhSachLopTinChi a JOIN  " & _
                                                                                   " PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc " & _
                                                                                   " WHERE a.Huy_dang_ky = 0 AND b.Huy_lop =0 AND ID_sv = '" & ID_sv & "' AND b.ID_lop_lt = " & ID_lop_lt, False, CacheConnect.CacheExpiryTime.Default
                                                                                   )
                                    Else
                                        dt_check = Connect.SelectTable(" SELECT a.*, b.Ten_lop_hp FROM " & _
                                                                                  " STU_DanhSachLopTinChi a JOIN  " & _
                                                                                  " PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc " & _
                                                                                  " WHERE a.Huy_dang_ky = 0 AND b.Huy_lop =0 AND ID_sv = '" & ID_sv & "' And a.ID_lop_tc = " & mID_lop_tc, False, CacheConnect.CacheExpiryTime.Default
                                                                                  )
                                    End If


                                    If dt_check.Rows.Count > 0 Then
                                        ' The message takes the class name, Duyet and Huy_dang_ky
                                        ' from the first duplicate found.
                                        dr("Trang_thai") = "Sinh viên đã tồn tại trong lớp: " & dt_check.Rows(0)("Ten_lop_hp") & " trạng thái duyệt: " & dt_check.Rows(0)("Duyet") & ", hủy đăng ký: " & dt_check.Rows(0)("Huy_dang_ky")
                                        data_dt_return.Rows.Add(dr.ItemArray)
                                    Else
                                        Try
                                            ' The duplicate check ignores cancelled rows, so a
                                            ' cancelled registration in this class can still
                                            ' exist. The IF EXISTS branch revives it (Duyet = 1,
                                            ' Huy_dang_ky = 0, Ly_do cleared), and otherwise a new
                                            ' approved row is inserted; both store ChuyenNganh2.
                                            Connect.Execute("IF EXISTS(SELECT * FROM STU_DanhSachLopTinChi WHERE ID_sv = '" & ID_sv & "' AND ID_lop_tc = " & mID_lop_tc & ") " & vbCrLf & _
                                            "    BEGIN " & vbCrLf & _
                                            "        UPDATE STU_DanhSachLopTinChi SET Duyet = 1, Huy_dang_ky = 0, Ly_do = '', Chuyen_nganh2 = " & ChuyenNganh2 & " WHERE ID_sv = '" & ID_sv & "' AND ID_lop_tc = " & mID_lop_tc & vbCrLf & _
                                            "    END " & vbCrLf & _
                                            "ELSE " & vbCrLf & _
                                            "    BEGIN " & vbCrLf & _
                                            "        INSERT INTO STU_DanhSachLopTinChi(ID_lop_tc,ID_sv,Hoc_lai,Duyet,Huy_dang_ky,Chuyen_nganh2) VALUES (" & mID_lop_tc & ",'" & ID_sv & "',0,1,0," & ChuyenNganh2 & ")" & vbCrLf & _
                                            "    END"
                                                    )

                                            ListID_sv.Add(ID_sv) 'Chia sinh vien tu dong vao lop ly thuyet 
                                            ' Logs the registration as an addition (True) for this
                                            ' class.
                                            SaveLogDangKyAndUpdateDonGia(ID_sv, mID_lop_tc, True)

                                            ' Successful rows are not added to data_dt_return, so
                                            ' an empty return table means every row was imported.
                                            dr("Trang_thai") = "Thành công"

                                        Catch ex As Exception
                                            ' A failed write records the full exception text on
                                            ' that row, and the loop goes on with the next one.
                                            dr("Trang_thai") = ex.ToString
                                            data_dt_return.Rows.Add(dr.ItemArray)
                                        End Try
                                    End If
                                End If
                            End If

                        Else
                            dr("Trang_thai") = "Giá trị cột mã sinh viên phải khác trống"
                            data_dt_return.Rows.Add(dr.ItemArray)

                        End If

                    Next

                    ' Runs once after the loop with every student written in this run, including
                    ' when the list is empty.
                    ChiaSinhVienTuDongChoLopLyThuyet(ListID_sv, mID_lop_tc)
                    ' One log entry covers the whole import. The grid is not reloaded here.
                    SaveLog(70109, LoaiSuKien.Them, gobjUser.UserName & " import sinh viên vào lớp " & mTen_lop_tc & " - ID_lop_tc " & mID_lop_tc)

                    'thong bao
                    If data_dt_return.Rows.Count = 0 Then
                        MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Else
                        Thongbao("Có dữ liệu lỗi, nhấn Ok để kết xuất excel kết quả", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        ' Only the failed rows are exported, each with its Trang_thai reason.
                        ExportDataTableToExcel(data_dt_return)
                    End If

                Else
                    Thongbao("File excel không chưa cột bắt buộc: Ma_sv", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub btnXuatExcel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXuatExcel.ItemClick
        Try
            ' Exports the grid as currently shown, so the check-box and grid filters apply.
            Call ExportGirdControlToFile(grcDanhSach)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Duyet = 1 for each selected row. Each row's own ID_lop_tc is used, not mID_lop_tc, and
    ''' one log entry is written per student.
    ''' </summary>
    Private Sub mnDuyet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnDuyet.ItemClick
        Try
            Dim dt_sinhvien As DataTable = GetChonGirdView(grvDanhSach)
            If dt_sinhvien.Rows.Count = 0 Then
                Thongbao("Chưa tích chọn sinh viên cần thao tác", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            For Each row As DataRow In dt_sinhvien.Rows
                Dim ID_sv As String = row("ID_sv")
                Dim ID_lop_tc As Integer = row("ID_lop_tc")

                Dim cmd As String = "UPDATE STU_DanhSachLopTinChi SET Duyet=1 WHERE ID_sv = '" & ID_sv & "' AND ID_lop_tc = " & ID_lop_tc
                Connect.Execute(cmd)

                'ghi log
                SaveLog(70109, LoaiSuKien.Sua, "Duyệt sinh viên " & row("Ma_sv"))
            Next

            Call LoadDuLieu()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same as approving, but sets Duyet = 0.
    ''' </summary>
    Private Sub mnHuyDuyet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnHuyDuyet.ItemClick
        Try
            Dim dt_sinhvien As DataTable = GetChonGirdView(grvDanhSach)
            If dt_sinhvien.Rows.Count = 0 Then
                Thongbao("Chưa tích chọn sinh viên cần thao tác", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            For Each row As DataRow In dt_sinhvien.Rows
                Dim ID_sv As String = row("ID_sv")
                Dim ID_lop_tc As Integer = row("ID_lop_tc")

                Dim cmd As String = "UPDATE STU_DanhSachLopTinChi SET Duyet=0 WHERE ID_sv = '" & ID_sv & "' AND ID_lop_tc = " & ID_lop_tc
                Connect.Execute(cmd)

                'ghi log
                SaveLog(70109, LoaiSuKien.Sua, "Hủy duyệt sinh viên " & row("Ma_sv"))
            Next

            Call LoadDuLieu()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Marks the selected registrations as cancelled with a reason the user types. Registrations
    ''' with both Locked_DuocThu = 1 and Chot_hp = 1 are left unchanged and are not logged, and the
    ''' user is not told which rows were skipped.
    ''' </summary>
    Private Sub mnHuyDangKy_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnHuyDangKy.ItemClick
        Try
            Dim dt_sinhvien As DataTable = GetChonGirdView(grvDanhSach)
            If dt_sinhvien.Rows.Count = 0 Then
                Thongbao("Chưa tích chọn sinh viên cần thao tác", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' The reply is prefilled with the current user name. A blank reply stops the action
            ' before any update.
            Dim Ly_do As String = InputBox("Nhập lý do hủy", "Nhập", "Mã cb:" & gobjUser.UserName & " hủy do ....")

            If Ly_do.Length = 0 Then
                Thongbao("Lý do không được để trống", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If


            For Each row As DataRow In dt_sinhvien.Rows
                'KIem tra xem neu hoc phan nay da thu tien
                Dim ID_sv As String = row("ID_sv")
                Dim ID_lop_tc As Integer = row("ID_lop_tc")
                ' A row returned by this query means the registration is locked, so the update
                ' below is skipped.
                Dim dt_check As DataTable = Connect.SelectTable("SELECT a.* FROM STU_DanhSachLopTinChi a WHERE Locked_DuocThu = 1 AND Chot_hp = 1 AND ID_sv='" & ID_sv & "' AND ID_lop_tc=" & ID_lop_tc, False, CacheConnect.CacheExpiryTime.Default)
                If dt_check.Rows.Count = 0 Then
                    ' Apostrophes in the reason are doubled so it stays inside the N'...' literal.
                    ' The row is kept and flagged rather than deleted.
                    Dim cmd As String = "UPDATE STU_DanhSachLopTinChi SET Huy_dang_ky=1,Ly_do=N'" & Ly_do.Replace("'", "''") & "' WHERE ID_sv = '" & ID_sv & "' AND ID_lop_tc = " & ID_lop_tc
                    Connect.Execute(cmd)
                    'ghi log
                    SaveLog(70109, LoaiSuKien.Sua, "Hủy đăng kí sinh viên " & row("Ma_sv"))
                End If
            Next

            Call LoadDuLieu()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Moves the selected students from their one source class to a class picked in
    ''' lorlaVia_ChonLopTinChi, with an optional clash check. Results per student are exported when
    ''' any are refused.
    ''' </summary>
    Private Sub mnChuyenLop_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnChuyenLop.ItemClick
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim dt_sinhvien As DataTable = GetChonGirdView(grvDanhSach)
            ' Trang_thai is added before anything else so the exported table can show a result for
            ' every student.
            If Not dt_sinhvien.Columns.Contains("Trang_thai") Then dt_sinhvien.Columns.Add("Trang_thai")
            If dt_sinhvien.Rows.Count = 0 Then
                Thongbao("Bạn chưa chọn sinh viên nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            'kiem tra sinh vien phai cung 1 lop
            Dim dt_check_lop As DataTable = dt_sinhvien.DefaultView.ToTable(True, "ID_lop_tc")
            If dt_check_lop.Rows.Count > 1 Then
                Thongbao("Bạn vui lòng chọn sinh viên trong cùng 1 lớp", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The selection was checked non-empty above, so this table has exactly one row here.
            Dim ID_lop_tc As Integer = dt_check_lop.Rows(0)("ID_lop_tc")

            ' The reply chooses how target classes are found: 1 for same subject, term and
            ' credits, 2 for same subject within mKy_dang_ky. A reply matching neither case leaves
            ' the query text empty.
            Dim ID_lop_cha As String = InputBox("1. Các lớp tín chỉ cùng tính chất môn tín chỉ trong đợt" + vbNewLine + _
                    "2. Các lớp tín chỉ cùng tính chất môn trong đợt", "Nhập theo các tính chất dưới đây", 1)
            Dim cmd_load_lop_moi As String = ""
            Select Case ID_lop_cha
                Case 1
                    ' Lists every other class whose subject offering shares ID_mon, Ky_dang_ky and
                    ' So_tin_chi with the source class's offering. Cho_trong is So_sv_max minus
                    ' the count of active registrations (Rut_bot_hoc_phan = 0, Huy_dang_ky = 0),
                    ' e.g. 60 - 55 = 5. The join with PLAN_SukiensTinChi_TC gives one row per
                    ' schedule entry, with Thu shifted by 2 and Tiet written as a range, e.g. Tiet
                    ' 0 and So_tiet 3 give "1-3".
                    cmd_load_lop_moi = "Select mh.Ten_mon,(ISNULL(ltc.So_sv_max,0) -ISNULL(ss.Cho_trong,0)) AS Cho_trong,ltc.ID_lop_tc,ltc.Ten_lop_hp AS Ten_lop_tc, " & _
                           " (sk.Thu +2) AS Thu,(CONVERT(nvarchar(2),(sk.Tiet+1)) + '-'+ (CONVERT(nvarchar(2),(sk.Tiet+ sk.So_tiet))) ) AS Tiet " & _
                           " FROM PLAN_SukiensTinChi_TC sk " & _
                           " JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_lop_tc = sk.ID_lop_tc " & _
                           " LEFT JOIN (Select COUNT(ID_sv) AS Cho_trong, ID_lop_tc FROM STU_DanhSachLopTinChi WHERE Rut_bot_hoc_phan =0 AND Huy_dang_ky=0 GROUP BY ID_lop_tc)ss ON ss.ID_lop_tc = ltc.ID_lop_tc" & _
                           " JOIN PLAN_MonTinChi_TC mtc ON mtc.ID_mon_tc = ltc.ID_mon_tc " & _
                           " JOIN dmMonHoc mh ON mh.ID_mon = mtc.ID_mon " & _
                           " WHERE ltc.ID_lop_tc <> " & ID_lop_tc & _
                           " AND ltc.ID_mon_tc IN " & _
                           " (Select c.ID_mon_tc FROM PLAN_LopTinChi_TC a JOIN PLAN_MonTinChi_TC b ON a.ID_mon_tc = b.ID_mon_tc " & _
                           " JOIN PLAN_MonTinChi_TC c ON b.ID_mon = c.ID_mon AND b.Ky_dang_ky = c.Ky_dang_ky AND b.So_tin_chi= c.So_tin_chi" & _
                           " WHERE a.ID_lop_tc=" & ID_lop_tc & ")"
                Case 2
                    ' Same columns, but the target's offering must be in mKy_dang_ky and have the
                    ' same ID_mon as the source class's offering in that term. The subquery is
                    ' used with =, so it must return a single ID_mon.
                    cmd_load_lop_moi = "Select mh.Ten_mon,(ISNULL(ltc.So_sv_max,0) -ISNULL(ss.Cho_trong,0)) AS Cho_trong,ltc.ID_lop_tc,ltc.Ten_lop_hp AS Ten_lop_tc, " & _
                           " (sk.Thu +2) AS Thu,(CONVERT(nvarchar(2),(sk.Tiet+1)) + '-'+ (CONVERT(nvarchar(2),(sk.Tiet+ sk.So_tiet))) ) AS Tiet " & _
                           " FROM PLAN_SukiensTinChi_TC sk " & _
                           " JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_lop_tc = sk.ID_lop_tc " & _
                           " LEFT JOIN (Select COUNT(ID_sv) AS Cho_trong, ID_lop_tc FROM STU_DanhSachLopTinChi WHERE Rut_bot_hoc_phan =0 AND Huy_dang_ky=0 GROUP BY ID_lop_tc)ss ON ss.ID_lop_tc = ltc.ID_lop_tc" & _
                           " JOIN PLAN_MonTinChi_TC mtc ON mtc.ID_mon_tc = ltc.ID_mon_tc " & _
                           " JOIN dmMonHoc mh ON mh.ID_mon = mtc.ID_mon " & _
                           " WHERE ltc.ID_lop_tc <> " & ID_lop_tc & _
                           " AND mtc.Ky_dang_ky = " & mKy_dang_ky & " AND mtc.ID_mon = " & _
                           " (SELECT a.ID_mon FROM PLAN_MonTinChi_TC a JOIN " & _
                           " PLAN_LopTinChi_TC b On b.ID_mon_tc = a.ID_mon_tc " & _
                           " WHERE a.Ky_dang_ky = " & mKy_dang_ky & " AND b.ID_lop_tc = " & ID_lop_tc & ")"
            End Select

            Dim dt_lop As DataTable = Connect.SelectTable(cmd_load_lop_moi, False, CacheConnect.CacheExpiryTime.Default)
            ' The two columns read by lorlaVia_ChonLopTinChi are added on the client, since the
            ' query does not return them.
            If Not dt_lop.Columns.Contains("So_sv_trung_lich") Then
                dt_lop.Columns.Add("So_sv_trung_lich")
            End If
            If Not dt_lop.Columns.Contains("Chon") Then
                dt_lop.Columns.Add("Chon", GetType(Boolean))
            End If
            ' A class appears once per schedule entry, so the clash count is computed once per
            ' ID_lop_tc and copied to all of that class's rows.
            Dim list_lop_tc As New List(Of Integer)
            For i = 0 To dt_lop.Rows.Count - 1
                Dim id_lop_tc_new As Integer = dt_lop.Rows(i)("ID_lop_tc")

                If Not list_lop_tc.Contains(id_lop_tc_new) Then
                    list_lop_tc.Add(id_lop_tc_new)

                    'BỔ SUNG THÊM SỐ SINH VIÊN TRÙNG LỊCH
                    'thong tin lich
                    Dim dem_sotrunglich As Integer = 0
                    For Each row As DataRow In dt_sinhvien.Rows
                        ' parameter(2) declares three elements (indexes 0 to 2), one for each
                        ' procedure parameter.
                        Dim parameter(2) As SqlClient.SqlParameter
                        parameter(0) = New SqlClient.SqlParameter("@ID_sv", row.Item("ID_sv"))
                        parameter(1) = New SqlClient.SqlParameter("@ID_lop_tc_dk", id_lop_tc_new)
                        parameter(2) = New SqlClient.SqlParameter("@Ky_dang_ky", mKy_dang_ky)
                        ' A student counts as clashing if the procedure returns any row. Rows for
                        ' the source class are counted here, unlike in the move check below, which
                        ' filters them out.
                        Dim dt_lichtrung As DataTable = Connect.SelectTableSP("PLAN_ThoiKhoaBieu_LoadLichTrung", parameter, False, CacheConnect.CacheExpiryTime.Default)
                        If dt_lichtrung.Rows.Count > 0 Then
                            dem_sotrunglich += 1
                        End If
                    Next

                    'END
                    Dim dr_lop() As DataRow = dt_lop.Select("ID_lop_tc='" & id_lop_tc_new & "'")
                    For nn = 0 To dr_lop.Length - 1
                        dr_lop(nn)("So_sv_trung_lich") = dem_sotrunglich
                    Next
                End If
                ' Every row starts unticked for the picker dialog, including repeated rows of the
                ' same class.
                dt_lop.Rows(i)("Chon") = False
            Next

            ' After the dialog, Tag = True confirms a choice, and the form exposes the chosen
            ' ID_lop_tc, its Cho_trong and whether to skip the clash check (BoCheckTrungLich).
            Dim f As New lorlaVia_ChonLopTinChi(dt_lop)
            f.ShowDialog()
            If f.Tag = True Then
                Dim ID_lop_tc_new As Integer = f.ID_lop_tc

                Dim cho_trong As Integer = f.Cho_trong
                ' Answering Yes caps the moves at cho_trong, and Cho_trong is recomputed
                ' afterwards.
                If cho_trong < dt_sinhvien.Rows.Count Then
                    If Windows.Forms.DialogResult.No = MessageBox.Show("Chỉ còn " & cho_trong & " chỗ trống, bạn có muốn chuyển " & cho_trong & "/" & dt_sinhvien.Rows.Count & " sang lớp mới ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                        Exit Sub
                    End If
                End If

                Dim dem_trunglich As Integer = 0
                Dim dem_success As Integer = 0
                For Each row As DataRow In dt_sinhvien.Rows
                    ' Applies only when seats are short. With Cho_trong = 3 and 5 students, the
                    ' loop stops after the third success, and the remaining rows keep an empty
                    ' Trang_thai. With Cho_trong of 0 or less, nothing is moved.
                    If cho_trong < dt_sinhvien.Rows.Count AndAlso dem_success >= cho_trong Then Exit For

                    ' When the dialog asks to skip the clash check, control jumps straight to the
                    ' move.
                    If f.BoCheckTrungLich = True Then
                        GoTo CHUYENLOP
                    End If

                    'Kiem tra trung lich
                    Dim parameter(2) As SqlClient.SqlParameter
                    parameter(0) = New SqlClient.SqlParameter("@ID_sv", row.Item("ID_sv"))
                    parameter(1) = New SqlClient.SqlParameter("@ID_lop_tc_dk", ID_lop_tc_new)
                    parameter(2) = New SqlClient.SqlParameter("@Ky_dang_ky", mKy_dang_ky)
                    Dim dt_lichtrung As DataTable = Connect.SelectTableSP("PLAN_ThoiKhoaBieu_LoadLichTrung", parameter, False, CacheConnect.CacheExpiryTime.Default)

                    ' Clashes with the source class are ignored because the student leaves it. If
                    ' the procedure returns two rows, one of them for the source class, the
                    ' student counts as one clash.
                    Dim dr_check_lich() As DataRow = dt_lichtrung.Select("ID_lop_tc <> " & ID_lop_tc)
                    If dr_check_lich.Length > 0 Then
                        dem_trunglich += 1
                        row("Trang_thai") = "Trùng " & dr_check_lich.Length & " lịch với lớp cần chuyển"
                        Continue For
                    End If
CHUYENLOP:
                    ' Moves the existing registration row by changing its ID_lop_tc, so the
                    ' student's other columns on that row are kept.
                    Dim cmdChuyenLop As String = "UPDATE STU_DanhSachLopTinChi SET ID_lop_tc=" & ID_lop_tc_new & " WHERE ID_sv='" & row("ID_sv") & "' AND ID_lop_tc=" & ID_lop_tc
                    Connect.Execute(cmdChuyenLop)
                    ' Logs the removal from the old class (False) before the addition to the new
                    ' one (True).
                    SaveLogDangKyAndUpdateDonGia(row("ID_sv"), ID_lop_tc, False)
                    SaveLogDangKyAndUpdateDonGia(row("ID_sv"), ID_lop_tc_new, True)


                    ' Moves this student's receipt detail lines from the old class's ID_mon_tc to
                    ' the new class's. When both classes belong to the same subject offering, the
                    ' values written are unchanged.
                    Connect.Execute(" DECLARE @ID_mon_tc_cu INT " & _
                    " DECLARE @ID_mon_tc_moi INT " & _
                    " SET @ID_mon_tc_cu = (SELECT TOP 1 ID_mon_tc FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & ID_lop_tc & ") " & _
                    " SET @ID_mon_tc_moi = (SELECT TOP 1 ID_mon_tc FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & ID_lop_tc_new & ") " & _
                    " IF EXISTS(SELECT * FROM ACC_BienLaiThu a JOIN " & _
                    " ACC_BienLaiThuChiTiet b ON b.ID_bien_lai = a.ID_bien_lai " & _
                    " WHERE a.ID_sv = '" & row("ID_sv") & "' AND b.ID_mon_tc = @ID_mon_tc_cu) " & _
                    " BEGIN " & _
                    "     UPDATE ACC_BienLaiThuChiTiet SET ACC_BienLaiThuChiTiet.ID_mon_tc = @ID_mon_tc_moi " & _
                    "     FROM ACC_BienLaiThu a JOIN " & _
                    "     ACC_BienLaiThuChiTiet b ON b.ID_bien_lai = a.ID_bien_lai " & _
                    "     WHERE a.ID_sv = '" & row("ID_sv") & "' And b.ID_mon_tc = @ID_mon_tc_cu " & _
                    " END")

                    SaveLog(70109, LoaiSuKien.Sua, "Chuyển lớp sinh viên ID_sv " & row("ID_sv"))
                    dem_success += 1
                    row("Trang_thai") = "Thành công"
                Next

                ' Both classes change size, so both stored Cho_trong values are recomputed from
                ' the registrations.
                CapNhatChoTrong(ID_lop_tc)
                CapNhatChoTrong(ID_lop_tc_new)

                ' The grid is reloaded before the message, so the moved students are already gone
                ' from it.
                Call LoadDuLieu()
                'chuyen xong data
                If dem_trunglich > 0 Then
                    Thongbao("Có " & dem_trunglich & " bạn không thực hiện được, nhấn OK để trích xuất file excel", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    ExportDataTableToExcel(dt_sinhvien)
                Else
                    Thongbao("Bạn vừa chuyển lớp cho " & dem_success & " sinh viên", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Registers the selected students in an extra class while keeping their current one. The steps
    ''' mirror the move action: pick a target, check seats and clashes, then insert.
    ''' </summary>
    Private Sub mnSaoChep_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnSaoChep.ItemClick
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim dt_sinhvien As DataTable = GetChonGirdView(grvDanhSach)
            If Not dt_sinhvien.Columns.Contains("Trang_thai") Then dt_sinhvien.Columns.Add("Trang_thai")
            If dt_sinhvien.Rows.Count = 0 Then
                Thongbao("Bạn chưa chọn sinh viên nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            'kiem tra sinh vien phai cung 1 lop
            Dim dt_check_lop As DataTable = dt_sinhvien.DefaultView.ToTable(True, "ID_lop_tc")
            If dt_check_lop.Rows.Count > 1 Then
                Thongbao("Bạn vui lòng chọn sinh viên trong cùng 1 lớp", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim ID_lop_tc As Integer = dt_check_lop.Rows(0)("ID_lop_tc")

            ' Lists classes in mKy_dang_ky whose subject appears in the curriculum
            ' (PLAN_ChuongTrinhDaoTaoChiTiet) of the administrative classes of the source class's
            ' students. A subject is left out if any student of the source class has any
            ' registration row for it, cancelled ones included. There is no schedule join, so Tiet
            ' is blank and each class appears once.
            Dim cmd_load_lopmoi = "Select mh.Ten_mon,(ISNULL(ltc.So_sv_max,0) -ISNULL(ss.Cho_trong,0)) AS Cho_trong,ltc.ID_lop_tc,ltc.Ten_lop_hp AS Ten_lop_tc, " & _
                                  " '' AS Tiet " & _
                                  " FROM PLAN_LopTinChi_TC ltc " & _
                                  " LEFT JOIN (Select COUNT(ID_sv) AS Cho_trong, ID_lop_tc FROM STU_DanhSachLopTinChi WHERE Rut_bot_hoc_phan =0 AND Huy_dang_ky=0 GROUP BY ID_lop_tc)ss ON ss.ID_lop_tc = ltc.ID_lop_tc" & _
                                  " JOIN PLAN_MonTinChi_TC mtc ON mtc.ID_mon_tc = ltc.ID_mon_tc " & _
                                  " JOIN dmMonHoc mh ON mh.ID_mon = mtc.ID_mon " & _
                                  " WHERE mh.ID_mon NOT IN " & _
                                  " (Select b.ID_mon FROM PLAN_LopTinChi_TC a JOIN PLAN_MonTinChi_TC b ON a.ID_mon_tc = b.ID_mon_tc " & _
                                  " JOIN STU_DanhSachLopTinChi c ON c.ID_lop_tc = a.ID_lop_tc WHERE c.ID_sv IN (SELECT ID_sv FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = " & ID_lop_tc & "))" & _
                                  " AND mtc.Ky_dang_ky = " & mKy_dang_ky & _
                                  " AND mh.ID_mon IN (SELECT d.ID_mon FROM STU_DanhSachLopTinChi a JOIN STU_DanhSach b ON a.ID_sv = b.ID_sv" & _
                                  " JOIN STU_Lop c ON c.ID_lop = b.ID_lop " & _
                                  " JOIN PLAN_ChuongTrinhDaoTaoChiTiet d ON d.ID_dt = c.ID_dt " & _
                                  " WHERE a.ID_lop_tc=" & ID_lop_tc & ") ORDER BY mh.Ten_mon, ltc.ID_lop_tc"

            ' The columns added and the clash counting that follow match the move action, so the
            ' same picker dialog can display this table.
            Dim dt_lop As DataTable = Connect.SelectTable(cmd_load_lopmoi, False, CacheConnect.CacheExpiryTime.Default)
            If Not dt_lop.Columns.Contains("So_sv_trung_lich") Then
                dt_lop.Columns.Add("So_sv_trung_lich")
            End If
            If Not dt_lop.Columns.Contains("Chon") Then
                dt_lop.Columns.Add("Chon", GetType(Boolean))
            End If
            Dim list_lop_tc As New List(Of Integer)
            For i = 0 To dt_lop.Rows.Count - 1
                Dim id_lop_tc_new As Integer = dt_lop.Rows(i)("ID_lop_tc")

                If Not list_lop_tc.Contains(id_lop_tc_new) Then
                    list_lop_tc.Add(id_lop_tc_new)

                    'BỔ SUNG THÊM SỐ SINH VIÊN TRÙNG LỊCH
                    'thong tin lich
                    Dim dem_sotrunglich As Integer = 0
                    For Each row As DataRow In dt_sinhvien.Rows
                        Dim parameter(2) As SqlClient.SqlParameter
                        parameter(0) = New SqlClient.SqlParameter("@ID_sv", row.Item("ID_sv"))
                        parameter(1) = New SqlClient.SqlParameter("@ID_lop_tc_dk", id_lop_tc_new)
                        parameter(2) = New SqlClient.SqlParameter("@Ky_dang_ky", mKy_dang_ky)
                        Dim dt_lichtrung As DataTable = Connect.SelectTableSP("PLAN_ThoiKhoaBieu_LoadLichTrung", parameter, False, CacheConnect.CacheExpiryTime.Default)
                        If dt_lichtrung.Rows.Count > 0 Then
                            dem_sotrunglich += 1
                        End If
                    Next

                    'END
                    Dim dr_lop() As DataRow = dt_lop.Select("ID_lop_tc='" & id_lop_tc_new & "'")
                    For nn = 0 To dr_lop.Length - 1
                        dr_lop(nn)("So_sv_trung_lich") = dem_sotrunglich
                    Next
                End If
                dt_lop.Rows(i)("Chon") = False
            Next


            Dim f As New lorlaVia_ChonLopTinChi(dt_lop)
            f.ShowDialog()
            If f.Tag = True Then
                Dim ID_lop_tc_new As Integer = f.ID_lop_tc

                Dim cho_trong As Integer = f.Cho_trong
                If cho_trong < dt_sinhvien.Rows.Count Then
                    If Windows.Forms.DialogResult.No = MessageBox.Show("Chỉ còn " & cho_trong & " chỗ trống, bạn có muốn sao chép " & cho_trong & "/" & dt_sinhvien.Rows.Count & " sang lớp mới ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                        Exit Sub
                    End If
                End If

                Dim dem_trunglich As Integer = 0
                Dim dem_success As Integer = 0
                For Each row As DataRow In dt_sinhvien.Rows
                    If cho_trong < dt_sinhvien.Rows.Count AndAlso dem_success >= cho_trong Then Exit For

                    If f.BoCheckTrungLich = True Then
                        GoTo CHUYENLOP
                    End If

                    'Kiem tra trung lich
                    Dim parameter(2) As SqlClient.SqlParameter
                    parameter(0) = New SqlClient.SqlParameter("@ID_sv", row.Item("ID_sv"))
                    parameter(1) = New SqlClient.SqlParameter("@ID_lop_tc_dk", ID_lop_tc_new)
                    parameter(2) = New SqlClient.SqlParameter("@Ky_dang_ky", mKy_dang_ky)
                    Dim dt_lichtrung As DataTable = Connect.SelectTableSP("PLAN_ThoiKhoaBieu_LoadLichTrung", parameter, False, CacheConnect.CacheExpiryTime.Default)

                    ' Any returned row counts as a clash here, including one for the source class,
                    ' because the student stays enrolled there.
                    If dt_lichtrung.Rows.Count > 0 Then
                        dem_trunglich += 1
                        row("Trang_thai") = "Trùng " & dt_lichtrung.Rows.Count & " lịch với lớp copy sang"
                        Continue For
                    End If
CHUYENLOP:
                    'them sinh vien vao lop moi
                    Dim parameterTH(1) As SqlClient.SqlParameter
                    parameterTH(0) = New SqlClient.SqlParameter("@ID_sv", row.Item("ID_sv"))
                    parameterTH(1) = New SqlClient.SqlParameter("@ID_lop_Tc", ID_lop_tc_new)
                    ' The insert is done by the STU_DanhSachLopTinChi_Insert_Auto procedure, and
                    ' the addition is then logged for the target class.
                    Connect.ExecuteSP("STU_DanhSachLopTinChi_Insert_Auto", parameterTH)
                    SaveLogDangKyAndUpdateDonGia(row("ID_sv"), ID_lop_tc_new, True)
                    dem_success += 1
                    row("Trang_thai") = "Thành công"
                Next

                ' Only the target class gains students, so only its Cho_trong is recomputed.
                CapNhatChoTrong(ID_lop_tc_new)

                Call LoadDuLieu()
                'chuyen xong data
                If dem_trunglich > 0 Then
                    Thongbao("Có " & dem_trunglich & " bạn không thực hiện được, nhấn OK để trích xuất file excel", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    ExportDataTableToExcel(dt_sinhvien)
                Else
                    Thongbao("Bạn vừa sáo c cho " & dem_success & " sinh viên", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected registration rows outright rather than flagging them. The checks run in
    ''' order: a non-empty selection, then the Xoa permission, then a Yes/No confirmation.
    ''' </summary>
    Private Sub btnXoaNhieuSinhVien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXoaNhieuSinhVien.ItemClick
        Try
            Dim dt_sinhvien As DataTable = GetChonGirdView(grvDanhSach)
            If dt_sinhvien.Rows.Count = 0 Then
                Thongbao("Chưa tích chọn sinh viên cần thao tác", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If objQuyen.Xoa = 0 Then
                Thongbao("Tài khoản của bạn không có quyền thao tác chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If Thongbao("Bạn chắc chắn muốn xóa các sinh viên đã chọn ra khỏi lớp tín chỉ này không?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then
                Exit Sub
            End If

            For Each row As DataRow In dt_sinhvien.Rows
                Dim ID_sv As String = row("ID_sv")
                Dim ID_lop_tc As Integer = row("ID_lop_tc")

                ' Each row's own ID_lop_tc is used, and each deletion is logged with the student
                ' code and class id.
                Dim cmd As String = "DELETE STU_DanhSachLopTinChi WHERE ID_sv = '" & ID_sv & "' AND ID_lop_tc = " & ID_lop_tc
                Connect.Execute(cmd)

                'ghi log
                SaveLog(70109, LoaiSuKien.Xoa, gobjUser.UserName & " xóa sinh viên " & row("Ma_sv") & "| ID_lop_tc " & ID_lop_tc)
            Next

            Call LoadDuLieu()

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    'Them 17/02/2017
    Private Sub CapNhatChoTrong(ByVal ID_lop_tc As Integer)
        Dim cmd As String = "update PLAN_LopTinChi_TC " & _
                            " set Cho_trong = So_sv_max - " & _
                            " (Select COUNT(ID_sv) FROM STU_DanhSachLopTinChi  " & _
                            " where  STU_DanhSachLopTinChi.Rut_bot_hoc_phan =0 AND Huy_dang_ky=0" & _
                            " AND STU_DanhSachLopTinChi.ID_lop_tc = " & ID_lop_tc & " )" & _
                            " WHERE PLAN_LopTinChi_TC.ID_lop_tc = " & ID_lop_tc

        Connect.Execute(cmd)
    End Sub
    ''' <summary>
    ''' Prints the class list report for a table of class ids. mID_lop_tc is an Integer, so the
    ''' comma split yields a single entry, e.g. 1234 gives one row. A value of 0 or less gives an
    ''' empty table.
    ''' </summary>
    Private Sub btnDanhSachLopTinChi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDanhSachLopTinChi.ItemClick
        Try
            Dim strID_lop_tc As String = mID_lop_tc
            Dim arr() As String = strID_lop_tc.Split(",")
            Dim dt As New DataTable
            dt.Columns.Add("ID_lop_tc", GetType(Integer))
            For i = 0 To arr.Length - 1
                Dim dr As DataRow = dt.NewRow
                dr("ID_lop_tc") = arr(i)
                If arr(i) > 0 Then
                    dt.Rows.Add(dr)
                End If
            Next

            Dim f As New rptDanhSachLopTinChi_ALL(dt)
            PrintXtraReport(f)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one report from the per-class attendance lists. It starts with an empty document,
    ''' appends the pages of each class's report, and then numbers the pages continuously.
    ''' </summary>
    Private Sub btnDanhSachDiemDanh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDanhSachDiemDanh.ItemClick
        Try
            Dim strID_lop_tc As String = mID_lop_tc
            If strID_lop_tc = "" Then
                Thongbao("Chưa tích chọn lớp tín chỉ cần in", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption("Loading ...")

            ' CreateDocument on the empty report gives it a page collection that the class reports
            ' can append to.
            Dim report As New XtraReport : report.CreateDocument()

            Dim arr() As String = strID_lop_tc.Split(",")
            For index As Integer = 0 To arr.Length - 1
                ' Lists active registrations (not cancelled, not withdrawn) of one class, ordered
                ' by student code.
                Dim dt As DataTable = Connect.SelectTable("SELECT f.Hoc_ky, f.Nam_hoc, d.Ten_mon, b.Ten_lop_hp, e.Ma_sv, e.Ho_ten, e.Ngay_sinh " & vbCrLf & _
                                                          "FROM STU_DanhSachLopTinChi a JOIN " & vbCrLf & _
                                                          "PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " & vbCrLf & _
                                                          "PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN " & vbCrLf & _
                                                          "dmMonHoc d ON d.ID_mon = c.ID_mon JOIN " & vbCrLf & _
                                                          "STU_HoSoSinhVien e ON e.ID_sv = a.ID_sv JOIN " & vbCrLf & _
                                                          "PLAN_HocKyDangKy_TC f ON f.Ky_dang_ky = c.Ky_dang_ky " & vbCrLf & _
                                                          "WHERE a.Huy_dang_ky = 0 And a.Rut_bot_hoc_phan = 0 And a.ID_lop_tc = " & arr(index) & _
                                                          "ORDER BY e.Ma_sv", False, CacheConnect.CacheExpiryTime.Default)

                Dim day As New rptDanhSachDiemDanhTN(dt) : day.CreateDocument()
                report.Pages.AddRange(day.Pages)
            Next
            ' The wait form is closed before the preview opens so it does not cover the preview.
            ' The Finally block closes it on the error path.
            SplashScreenManager.CloseForm(False)
            report.PrintingSystem.ContinuousPageNumbering = True
            PrintXtraReport(report)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Same page merging as the attendance print, but each class's title carries that class's
    ''' Khoa_hoc.
    ''' </summary>
    Private Sub btnDanhSachTheoDoiThuongXuyen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDanhSachTheoDoiThuongXuyen.ItemClick
        Try
            Dim strID_lop_tc As String = mID_lop_tc
            If strID_lop_tc = "" Then
                Thongbao("Chưa tích chọn lớp tín chỉ cần in", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption("Loading ...")

            Dim report As New XtraReport : report.CreateDocument()

            Dim arr() As String = strID_lop_tc.Split(",")
            For index As Integer = 0 To arr.Length - 1
                ' Picks the Khoa_hoc with the most registration rows in the class (TOP 1 ordered
                ' by count, descending). For example, 30 rows from one intake and 4 from another
                ' give the first.
                Dim dt_khoahoc As DataTable = Connect.SelectTable("SELECT DISTINCT TOP 1 Khoa_hoc, COUNT(tctct.ID_sv) FROM STU_DanhSach ds JOIN STU_Lop lop ON lop.ID_lop = ds.ID_lop JOIN STU_DanhSachLopTinChi tctct ON tctct.ID_sv = ds.ID_sv WHERE tctct.ID_lop_tc = " & arr(index) & "GROUP BY lop.Khoa_hoc ORDER BY COUNT(tctct.ID_sv) DESC", False, CacheConnect.CacheExpiryTime.Default)
                ' Used in the title when no registration row joins to a class.
                Dim Khoa_hoc As String = "....."
                If dt_khoahoc.Rows.Count > 0 Then
                    Khoa_hoc = dt_khoahoc.Rows(0)("Khoa_hoc")
                End If
                Dim dt_report As DataTable = Connect.SelectTable("SELECT f.Hoc_ky, f.Nam_hoc, d.Ten_mon, b.Ten_lop_hp, e.Ma_sv, e.Ho_ten, e.Ngay_sinh FROM STU_DanhSachLopTinChi a JOIN PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN dmMonHoc d ON d.ID_mon = c.ID_mon JOIN STU_HoSoSinhVien e ON e.ID_sv = a.ID_sv JOIN PLAN_HocKyDangKy_TC f ON f.Ky_dang_ky = c.Ky_dang_ky WHERE a.Huy_dang_ky = 0 And a.Rut_bot_hoc_phan = 0 And a.ID_lop_tc = " & arr(index) & "ORDER BY e.Ma_sv", False, CacheConnect.CacheExpiryTime.Default)
                Dim strTieuLuan As String = "BẢNG GHI ĐIỂM CC, KT KHÓA " & Khoa_hoc
                Dim day As New rptDanhSachDiemThuongXuyen(dt_report, strTieuLuan) : day.CreateDocument()
                report.Pages.AddRange(day.Pages)
            Next
            SplashScreenManager.CloseForm(False)
            report.PrintingSystem.ContinuousPageNumbering = True
            PrintXtraReport(report)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the previous print, but uses the end-of-course score sheet report and title.
    ''' </summary>
    Private Sub btnDanhSachGhiDiemKetThuc_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDanhSachGhiDiemKetThuc.ItemClick
        Try
            Dim strID_lop_tc As String = mID_lop_tc
            If strID_lop_tc = "" Then
                Thongbao("Chưa tích chọn lớp tín chỉ cần in", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption("Loading ...")

            Dim report As New XtraReport : report.CreateDocument()

            Dim arr() As String = strID_lop_tc.Split(",")
            For index As Integer = 0 To arr.Length - 1
                ' The same Khoa_hoc choice as above, by the largest number of registration rows in
                ' the class.
                Dim dt_khoahoc As DataTable = Connect.SelectTable("SELECT DISTINCT TOP 1 Khoa_hoc, COUNT(tctct.ID_sv) FROM STU_DanhSach ds JOIN STU_Lop lop ON lop.ID_lop = ds.ID_lop JOIN STU_DanhSachLopTinChi tctct ON tctct.ID_sv = ds.ID_sv WHERE tctct.ID_lop_tc = " & arr(index) & "GROUP BY lop.Khoa_hoc ORDER BY COUNT(tctct.ID_sv) DESC", False, CacheConnect.CacheExpiryTime.Default)
                Dim Khoa_hoc As String = "....."
                If dt_khoahoc.Rows.Count > 0 Then
                    Khoa_hoc = dt_khoahoc.Rows(0)("Khoa_hoc")
                End If
                Dim dt_report As DataTable = Connect.SelectTable("SELECT f.Hoc_ky, f.Nam_hoc, d.Ten_mon, b.Ten_lop_hp, e.Ma_sv, e.Ho_ten, e.Ngay_sinh FROM STU_DanhSachLopTinChi a JOIN PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN dmMonHoc d ON d.ID_mon = c.ID_mon JOIN STU_HoSoSinhVien e ON e.ID_sv = a.ID_sv JOIN PLAN_HocKyDangKy_TC f ON f.Ky_dang_ky = c.Ky_dang_ky WHERE a.Huy_dang_ky = 0 And a.Rut_bot_hoc_phan = 0 And a.ID_lop_tc = " & arr(index) & "ORDER BY e.Ma_sv", False, CacheConnect.CacheExpiryTime.Default)
                Dim strTieuLuan As String = "BẢNG GHI ĐIỂM THI KẾT THÚC HỌC PHẦN KHÓA " & Khoa_hoc
                Dim day As New rptDanhSachDiemCuoiKy(dt_report, strTieuLuan) : day.CreateDocument()
                report.Pages.AddRange(day.Pages)
            Next
            SplashScreenManager.CloseForm(False)
            report.PrintingSystem.ContinuousPageNumbering = True
            PrintXtraReport(report)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
