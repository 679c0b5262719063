' These handlers belong to a grid form listing subject-plan rows, each keyed by ID_kh_mon. Four
' single-row edit buttons prompt for a number, write it to PLAN_KehoachMon and then copy it into
' the focused grid cell. A second pair of buttons handles merged classes (lớp ghép): one exports a
' sample spreadsheet, and the other imports a filled sheet for a term and year. The import finds
' or creates plan rows and then records each group in Plan_LopGhep and Plan_LopGhepChiTiet. The
' last button recomputes So_hoc_trinh for every listed row from the class's training program.
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraSplashScreen
Imports ESSConnect

Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The prompt is prefilled with the focused row's current Ly_thuyet. The returned string is
    ''' converted implicitly to Integer. A non-numeric or cancelled (empty) entry throws during that
    ''' conversion, and the empty Catch then ends the handler without touching the database or the
    ''' grid.
    ''' </summary>
    Private Sub btnCapNhapSoLyThuyet_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnCapNhapSoLyThuyet.ItemClick
        Try
            Dim _ipNhom As Integer = InputBox("Nhập số tiết", "Nhập", grvDanhSach.GetFocusedDataRow("Ly_thuyet").ToString)
            ' The database is updated before the grid cell. The cell therefore only shows the new
            ' value once Execute has returned without an exception.
            Connect.Execute("UPDATE PLAN_KehoachMon SET Ly_thuyet = " & _ipNhom & " WHERE ID_kh_mon = " & grvDanhSach.GetFocusedDataRow("ID_kh_mon"))
            ' SetRowCellValue edits the bound row in place, so the list is not reloaded from the
            ' database.
            grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "Ly_thuyet", _ipNhom)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This follows the same prompt, update and mirror order as the Ly_thuyet button, but for the
    ''' Thuc_hanh column.
    ''' </summary>
    Private Sub btnCapNhapSoThucHanh_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnCapNhapSoThucHanh.ItemClick
        Try
            Dim _ipNhom As Integer = InputBox("Nhập số tiết", "Nhập", grvDanhSach.GetFocusedDataRow("Thuc_hanh").ToString)
            Connect.Execute("UPDATE PLAN_KehoachMon SET Thuc_hanh = " & _ipNhom & " WHERE ID_kh_mon = " & grvDanhSach.GetFocusedDataRow("ID_kh_mon"))
            grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "Thuc_hanh", _ipNhom)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds a one-row sample table whose column headers match the names the import reads. The
    ''' import reads Ten_lop, Ky_hieu and Lop_ghep, and ignores Ten_mon.
    ''' </summary>
    Private Sub barTaiMauCapNhatLopGhep_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barTaiMauCapNhatLopGhep.ItemClick
        Try
            ' Tạo bảng dữ liệu mẫu cho excel
            Dim dtExamplefileData As New DataTable
            dtExamplefileData.Columns.Add("Ten_lop")
            dtExamplefileData.Columns.Add("Ten_mon")
            dtExamplefileData.Columns.Add("Ky_hieu")
            dtExamplefileData.Columns.Add("Lop_ghep")
            Dim _nrRowDC As DataRow = dtExamplefileData.NewRow
            _nrRowDC("Ten_lop") = "Lớp A (Tên lớp phải là duy nhất, lớp không được trùng nhau)"
            _nrRowDC("Ten_mon") = "Môn A"
            _nrRowDC("Ky_hieu") = "Mã môn A (Mã môn phải là duy nhất, Mã môn không được trùng nhau)"
            ' The import splits this cell on '_', so a value such as "A_B_C" becomes three class
            ' names, each looked up by exact Ten_lop.
            _nrRowDC("Lop_ghep") = "Lớp A_Lớp B_Lớp C (Lớp ghép là chuỗi các tên lớp không có khoảng trắng thừa trước sau, nối với nhau bởi dấu '_')"
            dtExamplefileData.Rows.Add(_nrRowDC)
            ' Gọi hàm export
            ExportDataTableToExcel(dtExamplefileData)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' For each sheet row, this resolves the main class and subject, then finds or creates that
    ''' class's plan row for the chosen term and year. It then does the same for each merged class
    ''' and finally records the group. Rows that fail are collected and exported with a reason
    ''' instead of stopping the run.
    ''' </summary>
    Private Sub barCapNhatLopGhep_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barCapNhatLopGhep.ItemClick
        Try
            ' Answering No returns before any term, year or file is asked for.
            If MessageBox.Show("Xác nhận thao tác update lớp ghép. Bạn hãy xác nhận thao tác này! Nhấn Yes để xác nhận", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return
            ' The input is converted to Integer. A non-numeric entry throws, and the outer Catch
            ' shows the exception message.
            Dim _hk As Integer = InputBox("Nhập học kỳ", "Thông báo")
            Dim _nh As String = InputBox("Nhập năm học", "Thông báo")
            ' This is a string array {"1","2"}, and _hk is compared as text. Only terms 1 and 2
            ' pass; for example, 3 is rejected here.
            Dim lstHoccKy = "1,2".Split(",")
            If lstHoccKy.Contains(_hk) = False Then
                Thongbao("Học kỳ không hợp lệ", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The year is only checked for a '-'. Any value shaped like "X-Y" is accepted and
            ' later stored as text in Nam_hoc.
            If _nh.Contains("-") = False Then
                Thongbao("Năm học không hợp lệ", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim fr As New frmImport
            fr.StartPosition = FormStartPosition.CenterScreen
            fr.ShowDialog()
            ' The imported table fr.dt is read only when the dialog's Tag is True after it closes.
            If fr.Tag = True Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu ...")

                Dim _dt = fr.dt
                ' The error column must exist before the Clone below, so that the collected error
                ' rows carry the Ma_loi_import message into the exported sheet.
                If _dt.Columns.Contains("Ma_loi_import") = False Then
                    _dt.Columns.Add("Ma_loi_import")
                End If
                ' The lookup tables are loaded once, and every sheet row is resolved in memory
                ' with DataTable.Select. The plan rows are limited to the chosen term and year.
                Dim dtMon = Connect.SelectTable("SELECT ID_mon, Ky_hieu FROM dmMonHoc", False, 300)
                Dim dtLop = Connect.SelectTable("SELECT ID_lop, Ten_lop FROM STU_Lop", False, 300)
                Dim dtKeHoachMon = Connect.SelectTable("SELECT ID_kh_mon, Hoc_ky,Nam_hoc,ID_lop,ID_mon, ID_lop_ghep FROM PLAN_KeHoachMon WHERE Hoc_ky = " & _hk & " AND Nam_hoc = '" & _nh.Replace("'", "''") & "'", False, 300)
                ' Clone copies only the schema. It becomes the list of failed rows, filled by
                ' ImportRow.
                Dim dtLopLoi = _dt.Clone
                For i As Integer = 0 To _dt.Rows.Count - 1
                    SplashScreenManager.Default.SetWaitFormDescription("Tiến trình " & i + 1 & " / " & _dt.Rows.Count)
                    Dim dr = _dt.Rows(i)
                    Dim _ID_lop As Integer = 0, _ID_mon As Integer = 0, _ID_kh_mon As Integer = 0
                    ' Check để tìm lớp
                    Dim lstX = dtLop.Select("Convert(Ten_lop, 'System.String') ='" & FilterLiteral(dr("Ten_lop")) & "'")
                    If lstX.Length > 0 Then
                        _ID_lop = lstX(0)("ID_lop")
                    Else
                        dr("Ma_loi_import") = "Lớp: " & dr("Ten_lop") & " không tồn tại"
                        dtLopLoi.ImportRow(dr)
                        ' The jump goes to the label just before Next. The rest of this row is
                        ' skipped, the row stays in the error list, and the loop continues with
                        ' the next row.
                        GoTo RowError
                    End If
                    ' Check để tìm Môn học
                    lstX = dtMon.Select("Convert(Ky_hieu, 'System.String') ='" & FilterLiteral(dr("Ky_hieu")) & "'")
                    If lstX.Length > 0 Then
                        _ID_mon = lstX(0)("ID_mon")
                    Else
                        dr("Ma_loi_import") = "Môn: " & dr("Ky_hieu") & " không tồn tại"
                        dtLopLoi.ImportRow(dr)
                        GoTo RowError
                    End If
                    ' Looks for an existing plan row for this class and subject within the loaded
                    ' term and year.
                    lstX = dtKeHoachMon.Select("Convert(ID_lop, 'System.String') ='" & _ID_lop & "' AND Convert(ID_mon, 'System.String') ='" & _ID_mon & "'")
                    If lstX.Length > 0 Then
                        _ID_kh_mon = lstX(0)("ID_kh_mon")
                    Else
                        ' Nếu chưa có thì insert vào
                        Dim dtChuongTrinhDaoTaoMon As DataTable = Connect.SelectTable(" SELECT c.* FROM STU_Lop a JOIN " & _
                                                                " PLAN_ChuongTrinhDaoTao b ON b.ID_dt = a.ID_dt JOIN " & _
                                                                " PLAN_ChuongTrinhDaoTaoChiTiet c ON c.ID_dt = b.ID_dt " & _
                                                                " WHERE a.ID_lop = " & _ID_lop & " AND c.ID_mon =" & _ID_mon, False, 300)
                        If dtChuongTrinhDaoTaoMon.Rows.Count > 0 Then
                            ' An empty database value becomes 0, and anything else is converted
                            ' from text. Tong_so_tiet is inserted as Ly_thuyet plus Thuc_hanh; for
                            ' example, 30 and 15 give 45.
                            Dim _Ly_thuyet As Integer = IIf(dtChuongTrinhDaoTaoMon.Rows(0)("Ly_thuyet").ToString() = "", 0, dtChuongTrinhDaoTaoMon.Rows(0)("Ly_thuyet").ToString())
                            Dim _Thuc_hanh As Integer = IIf(dtChuongTrinhDaoTaoMon.Rows(0)("Thuc_hanh").ToString() = "", 0, dtChuongTrinhDaoTaoMon.Rows(0)("Thuc_hanh").ToString())
                            Dim _So_hoc_trinh As Integer = IIf(dtChuongTrinhDaoTaoMon.Rows(0)("So_hoc_trinh").ToString() = "", 0, dtChuongTrinhDaoTaoMon.Rows(0)("So_hoc_trinh").ToString())
                            ' The INSERT and SELECT @@IDENTITY run in one batch, so the first cell
                            ' of the result is the new ID_kh_mon.
                            _ID_kh_mon = Connect.SelectTable("INSERT INTO PLAN_KeHoachMon(Hoc_ky,Nam_hoc,ID_lop,ID_mon,Tong_so_tiet,Ly_thuyet,Thuc_hanh,So_hoc_trinh) VALUES (" & _hk & ",'" & _nh.Replace("'", "''") & "'," & _ID_lop & "," & _ID_mon & "," & (_Ly_thuyet + _Thuc_hanh) & "," & _Ly_thuyet & "," & _Thuc_hanh & "," & _So_hoc_trinh & ") SELECT @@IDENTITY", False, 300).Rows(0)(0)
                            ' add vào danh sách chính 
                            Dim nrRow As DataRow = dtKeHoachMon.NewRow
                            nrRow("ID_kh_mon") = _ID_kh_mon
                            nrRow("Hoc_ky") = _hk
                            nrRow("Nam_hoc") = _nh
                            nrRow("ID_lop") = _ID_lop
                            nrRow("ID_mon") = _ID_mon
                            nrRow("ID_lop_ghep") = 0

                            dtKeHoachMon.Rows.Add(nrRow)
                        Else
                            ' A subject outside the class's training program gets no plan row, and
                            ' this sheet row is reported.
                            dr("Ma_loi_import") = "Môn: " & dr("Ky_hieu") & " không có trong chương trình đào tạo lớp " & dr("Ten_lop")
                            dtLopLoi.ImportRow(dr)
                            GoTo RowError
                        End If
                    End If
                    ' Dữ liệu lớp ghép
                    Dim LopGhepStr As String = Convert.ToString(dr("Lop_ghep"))
                    If LopGhepStr.Length > 0 Then
                        Dim strListID_KH_MON = "", StrListID_LOP = ""
                        ' Splitting "A__B" or "A_B_" yields empty pieces, and these are skipped by
                        ' the check below.
                        Dim arrLopGhep = LopGhepStr.Split("_")
                        For j As Integer = 0 To arrLopGhep.Length - 1
                            If arrLopGhep(j).ToString = "" Then Continue For
                            Dim lstLopGhep = dtLop.Select("Convert(Ten_lop, 'System.String') ='" & FilterLiteral(arrLopGhep(j)) & "'")
                            If lstLopGhep.Length > 0 Then
                                ' The IDs are collected with a trailing comma and trimmed once the
                                ' loop ends.
                                StrListID_LOP = StrListID_LOP & lstLopGhep(0)("ID_lop") & ","
                                ' Kiểm tra ID_kh_mon đã có chưa
                                Dim lstID_kh_mon_lop_ghep = dtKeHoachMon.Select("Convert(ID_lop, 'System.String') ='" & lstLopGhep(0)("ID_lop") & "' AND Convert(ID_mon, 'System.String') ='" & _ID_mon & "'")
                                If lstID_kh_mon_lop_ghep.Length > 0 Then
                                    strListID_KH_MON = strListID_KH_MON & lstID_kh_mon_lop_ghep(0)("ID_kh_mon") & ","
                                Else
                                    ' Insert vào môn học của lớp
                                    Dim _ID_kh_mon_k_MaTa As Integer = Connect.SelectTable(" INSERT INTO PLAN_KeHoachMon(Hoc_ky,Nam_hoc,ID_lop,ID_mon,Tong_so_tiet,Ly_thuyet,Thuc_hanh,So_hoc_trinh) " & _
                                                                                " Select Hoc_ky, Nam_hoc, " & lstLopGhep(0)("ID_lop") & " AS ID_lop, ID_mon, Tong_so_tiet, Ly_thuyet, Thuc_hanh, So_hoc_trinh " & _
                                                                                " FROM PLAN_KeHoachMon " & _
                                                                                " WHERE ID_kh_mon = " & _ID_kh_mon & " SELECT @@IDENTITY", False, 300).Rows(0)(0)

                                    ' Insert thông tin chi tiết
                                    Connect.Execute(" INSERT INTO PLAN_KehoachMonChiTiet(ID_kh_tuan,ID_kh_mon,So_tiet,So_tiet_ly_thuyet,So_tiet_thuc_hanh) " & _
                                                    " Select b.ID_kh_tuan, " & _ID_kh_mon_k_MaTa & " AS ID_kh_mon, b.So_tiet, b.So_tiet_ly_thuyet, b.So_tiet_thuc_hanh " & _
                                                    " FROM PLAN_KeHoachMon a JOIN " & _
                                                    " PLAN_KehoachMonChiTiet b ON b.ID_kh_mon = a.ID_kh_mon " & _
                                                    " WHERE a.ID_kh_mon = " & _ID_kh_mon)
                                    ' Add vào danh sách key chính
                                    strListID_KH_MON = strListID_KH_MON & _ID_kh_mon_k_MaTa & ","

                                    ' Member rows are also cached, so a later sheet row naming
                                    ' this class and subject finds it.
                                    Dim nrRow As DataRow = dtKeHoachMon.NewRow
                                    nrRow("ID_kh_mon") = _ID_kh_mon_k_MaTa
                                    nrRow("Hoc_ky") = _hk
                                    nrRow("Nam_hoc") = _nh
                                    nrRow("ID_lop") = lstLopGhep(0)("ID_lop")
                                    nrRow("ID_mon") = _ID_mon
                                    nrRow("ID_lop_ghep") = 0

                                    dtKeHoachMon.Rows.Add(nrRow)
                                End If
                            Else
                                ' An unknown member name sends the row to the error list. Member
                                ' plan rows already inserted earlier in this loop remain in the
                                ' database and in the cache.
                                dr("Ma_loi_import") = "Lớp: " & arrLopGhep(j) & " không có trong dữ liệu"
                                dtLopLoi.ImportRow(dr)
                                GoTo RowError
                            End If
                        Next
                        ' The main class goes last. For example, members 12 and 15 with main plan
                        ' row 9 give "12,15,9".
                        strListID_KH_MON = strListID_KH_MON & _ID_kh_mon & ","
                        StrListID_LOP = StrListID_LOP & _ID_lop & ","
                        ' This always finds a comma because of the appends above, so exactly the
                        ' trailing comma is removed.
                        If strListID_KH_MON.Contains(",") Then strListID_KH_MON = strListID_KH_MON.Substring(0, strListID_KH_MON.Length - 1)
                        If StrListID_LOP.Contains(",") Then StrListID_LOP = StrListID_LOP.Substring(0, StrListID_LOP.Length - 1)
                        ' Insert vào lớp ghép tổng
                        Try
                            ' This inner Try turns a database failure into an error row, and the
                            ' loop carries on with the next sheet row.
                            Dim _ID_lop_ghep As Integer = Connect.SelectTable("INSERT INTO Plan_LopGhep(ID_kh_mons,ID_lops,Ten_lop_ghep) VALUES ('" & strListID_KH_MON & "','" & StrListID_LOP & "',N'" & LopGhepStr.Replace("'", "''") & "') SELECT @@IDENTITY", False, 300).Rows(0)(0)
                            If _ID_lop_ghep > 0 Then
                                ' All plan rows in the group, main and members, are pointed at the
                                ' new group ID in one IN update.
                                Connect.Execute("UPDATE PLAN_KeHoachMon SET ID_lop_ghep = " & _ID_lop_ghep & " WHERE ID_kh_mon IN (" & strListID_KH_MON & ")")
                                ' Update chi tiết lớp ghép
                                Dim arrID_kh_mons = strListID_KH_MON.Split(",")
                                For j As Integer = 0 To arrID_kh_mons.Length - 1
                                    Try
                                        ' The NOT EXISTS guard keeps each (group, plan row) pair
                                        ' from being inserted twice. The per-ID Try lets the
                                        ' remaining IDs proceed if one insert fails.
                                        Connect.Execute(" IF(NOT EXISTS(SELECT * FROM Plan_LopGhepChiTiet WHERE ID_lop_ghep = " & _ID_lop_ghep & " AND ID_kh_mon = " & arrID_kh_mons(j) & "))" & _
                                                        " BEGIN " & _
                                                        "     INSERT INTO PLAN_LopGhepChiTiet(ID_lop_ghep,ID_kh_mon) VALUES (" & _ID_lop_ghep & "," & arrID_kh_mons(j) & ")" & _
                                                        "  END")
                                    Catch ex As Exception

                                    End Try
                                Next
                            End If
                        Catch ex As Exception
                            dr("Ma_loi_import") = "Insert vào cơ sở dữ liệu lỗi: " & ex.Message
                            dtLopLoi.ImportRow(dr)
                        End Try
                    End If
' This is the target of every GoTo above. Control falls straight to Next.
RowError:
                Next
                ' The wait form is closed before the result is shown. Finally calls CloseForm
                ' again on every exit path.
                SplashScreenManager.CloseForm(False)
                ' Any failed row triggers an export of only the failed rows with their reasons.
                ' Success is reported only when no row failed.
                If dtLopLoi.Rows.Count > 0 Then
                    ExportDataTableToExcel(dtLopLoi)
                Else
                    Thongbao("Thành công", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Doubles single quotes so that a value can sit inside '...' in a DataTable.Select filter or a
    ''' SQL string. Nothing and DBNull become an empty string through Convert.ToString.
    ''' </summary>
    Private Shared Function FilterLiteral(value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Walks every row of the DataView bound to the grid. Each row's So_hoc_trinh is compared with
    ''' the value in its class's training program, and only differing rows are written back.
    ''' </summary>
    Private Sub btnCapNhatSoTc_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnCapNhatSoTc.ItemClick
        Try
            If MessageBox.Show("Cập nhật lại số tín chỉ cho môn học này theo chương trình đào tạo của lớp?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The grid's DataSource is cast to a DataView, and its Count bounds the loop.
                Dim dtData As DataView = grvDanhSach.DataSource
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu ...")
                Dim solop = 0
                For i As Integer = 0 To dtData.Count - 1
                    SplashScreenManager.Default.SetWaitFormDescription("Tiến độ: " & i + 1 & " / " & dtData.Count & vbNewLine & _
                                    "Số môn có sự thay đổi: " & solop)
                    Try
                        Dim _ID_lop As Integer = 0, _ID_mon As Integer = 0, _ID_kh_mon As Integer = 0, _SoHocTrinh As Integer = 0
                        _ID_lop = dtData(i)("ID_lop")
                        _ID_mon = dtData(i)("ID_mon")
                        _ID_kh_mon = dtData(i)("ID_kh_mon")
                        ' Update số học trình lại đây cho đồng bộ. Vì không biết đã sửa bao nhiêu record trong danh sách này
                        _SoHocTrinh = Connect.SelectTable(" SELECT ISNULL((SELECT TOP 1 a.So_hoc_trinh FROM PLAN_ChuongTrinhDaoTaoChiTiet a JOIN " & _
                                               " STU_Lop b ON b.ID_dt = a.ID_dt " & _
                                               " WHERE b.ID_lop = " & _ID_lop & " AND a.ID_mon = " & _ID_mon & "),0)", False, 300).Rows(0)(0)
                        ' Only differing rows are updated. For example, a row showing 3 against a
                        ' program value of 4 is written and adds 1 to the change count shown in
                        ' the progress text.
                        If dtData(i)("So_hoc_trinh") <> _SoHocTrinh Then
                            Connect.Execute("UPDATE PLAN_KeHoachMon SET So_hoc_trinh = " & _SoHocTrinh & " WHERE ID_kh_mon = " & _ID_kh_mon)
                            solop = solop + 1
                        End If
                    Catch ex As Exception

                    End Try

                Next
            End If
        Catch ex As Exception
        Finally
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub


    ''' <summary>
    ''' Writes the entered count to So_lop_LT of the focused row, then mirrors it into the grid
    ''' cell. A non-numeric or cancelled entry changes nothing.
    ''' </summary>
    Private Sub btnCapNhapSoLopLT_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnCapNhapSoLopLT.ItemClick
        Try
            Dim _ipNhom As Integer = InputBox("Nhập số lớp", "Nhập", grvDanhSach.GetFocusedDataRow("Ly_thuyet").ToString)
            Connect.Execute("UPDATE PLAN_KehoachMon SET So_lop_LT = " & _ipNhom & " WHERE ID_kh_mon = " & grvDanhSach.GetFocusedDataRow("ID_kh_mon"))
            grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "So_lop_LT", _ipNhom)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the button above, applied to the So_top column, which is both read for the
    ''' prefill and written back.
    ''' </summary>
    Private Sub btnCapNhapSoLopTH_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnCapNhapSoLopTH.ItemClick
        Try
            Dim _ipNhom As Integer = InputBox("Nhập số lớp", "Nhập", grvDanhSach.GetFocusedDataRow("So_top").ToString)
            Connect.Execute("UPDATE PLAN_KehoachMon SET So_top = " & _ipNhom & " WHERE ID_kh_mon = " & grvDanhSach.GetFocusedDataRow("ID_kh_mon"))
            grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "So_top", _ipNhom)
        Catch ex As Exception
        End Try
    End Sub
End Class
