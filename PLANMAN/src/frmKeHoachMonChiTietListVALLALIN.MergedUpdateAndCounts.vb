' Event handlers on the per-class subject planning form, which keep the plan tables in sync with
' imported files, the training programme and manual edits. The merged-class import takes rows of
' class name, subject code and merged-class names from frmImport and resolves them to IDs against
' lookup tables read once. It creates any missing PLAN_KeHoachMon rows, then writes a Plan_LopGhep
' group and links every member plan to it. Rows that fail are collected and exported to Excel. The
' other handlers recompute So_hoc_trinh for the grid rows, set class counts on the focused row,
' copy one subject's plan to other classes and reload, or open a log viewer.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraSplashScreen
Imports ESSConnect
Imports ESS.Bussines
Imports DevExpress.XtraGrid.Views.BandedGrid
Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Steps run in a fixed order: confirm, ask for term and year, check both, run the import
    ''' dialog, then process each imported row on its own. A row that fails any check gets a message
    ''' in Ma_loi_import, is copied to the error table, and the loop moves to the next row.
    ''' </summary>
    Private Sub btnUpdateLopGhep_Click(sender As Object, e As EventArgs) Handles btnUpdateLopGhep.Click
        Try
            If MessageBox.Show("Xác nhận thao tác update lớp ghép. Bạn hãy xác nhận thao tác này! Nhấn Yes để xác nhận", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Return
            End If
            ' InputBox returns text, and assigning it to an Integer converts it, so input that is
            ' not a number throws and ends up in the outer Catch.
            Dim HK As Integer = InputBox("Nhập học kỳ", "Thông báo")
            Dim NH As String = InputBox("Nhập năm học", "Thông báo")
            Dim listHK As String() = "1,2".Split(",")
            ' HK is compared as text against "1" and "2", so only terms 1 and 2 pass; entering 3
            ' becomes "3", which is not in the list, and the method stops.
            If Not listHK.Contains(HK) Then
                Thongbao("Học kỳ không hợp lệ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            ' The year is only checked for containing a hyphen; any text with a hyphen passes and
            ' is used as is in the queries below.
            If Not NH.Contains("-") Then
                Thongbao("Năm học không hợp lệ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            Dim fImport As New frmImport With {.StartPosition = FormStartPosition.CenterScreen}
            fImport.ShowDialog()
            ' frmImport reports success through Tag; CBool of an unset Tag is False, so closing
            ' the dialog without importing skips all processing.
            If CBool(fImport.Tag) Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu ...")
                Dim dtLogDuPhong As DataTable = fImport.dt
                ' The error column must exist before the Clone below, so the error table has the
                ' same columns as the import and can receive its rows with their messages.
                If Not dtLogDuPhong.Columns.Contains("Ma_loi_import") Then
                    dtLogDuPhong.Columns.Add("Ma_loi_import")
                End If
                ' The three lookups are read once, and all matching inside the loop is done in
                ' memory with DataTable.Select instead of one query per row.
                Dim dtMon As DataTable = Connect.SelectTable("SELECT ID_mon, Ky_hieu FROM dmMonHoc", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim dtLop As DataTable = Connect.SelectTable("SELECT ID_lop, Ten_lop FROM STU_Lop", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' Only plans for the chosen term and year are loaded; rows inserted during the
                ' loop are also added to this table, so a later row with the same class and
                ' subject finds them and does not insert a second plan.
                Dim dtKeHoachMon As DataTable = Connect.SelectTable("SELECT ID_kh_mon, Hoc_ky,Nam_hoc,ID_lop,ID_mon, ID_lop_ghep FROM PLAN_KeHoachMon WHERE Hoc_ky = " & HK & " AND Nam_hoc = '" & NH.Replace("'", "''") & "'", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim dtLogLoi As DataTable = dtLogDuPhong.Clone()
                For i As Integer = 0 To dtLogDuPhong.Rows.Count - 1
                    SplashScreenManager.Default.SetWaitFormDescription("Tiến trình " & i + 1 & " / " & dtLogDuPhong.Rows.Count)
                    Dim dr As DataRow = dtLogDuPhong.Rows(i)
                    Dim ID_lop As Integer = 0
                    Dim ID_mon As Integer = 0
                    Dim ID_kh_mon As Integer = 0
                    'kiểm tra có ID lớp hay không
                    Dim drLop() As DataRow = dtLop.Select("Convert(Ten_lop, 'System.String') ='" & dr("Ten_lop").ToString().Replace("'", "''") & "'")
                    If drLop.Length > 0 Then
                        ID_lop = drLop(0)("ID_lop")
                    Else
                        dr("Ma_loi_import") = "Lớp: " & dr("Ten_lop") & " không tồn tại"
                        dtLogLoi.ImportRow(dr)
                        Continue For
                    End If
                    'kiểm tra có ID môn hay không
                    Dim drMon() As DataRow = dtMon.Select("Convert(Ky_hieu, 'System.String') ='" & dr("Ky_hieu").ToString().Replace("'", "''") & "'")
                    If drMon.Length > 0 Then
                        ID_mon = drMon(0)("ID_mon")
                    Else
                        dr("Ma_loi_import") = "Môn: " & dr("Ky_hieu") & " không tồn tại"
                        dtLogLoi.ImportRow(dr)
                        Continue For
                    End If
                    ' The plan is looked up by class and subject IDs compared as text, for example
                    ' '12' and '5'.
                    Dim drKeHoachMon() As DataRow = dtKeHoachMon.Select("Convert(ID_lop, 'System.String') ='" & ID_lop & "' AND Convert(ID_mon, 'System.String') ='" & ID_mon & "'")
                    If drKeHoachMon.Length > 0 Then
                        ID_kh_mon = drKeHoachMon(0)("ID_kh_mon")
                    Else
                        'đi kiếm trong chương trình đào tạo
                        Dim dtDaoTao As DataTable = Connect.SelectTable(" SELECT c.* FROM STU_Lop a JOIN 
	                                                                                    PLAN_ChuongTrinhDaoTao b ON b.ID_dt = a.ID_dt JOIN 
	                                                                                    PLAN_ChuongTrinhDaoTaoChiTiet c ON c.ID_dt = b.ID_dt 
                                                                                    WHERE a.ID_lop = " & ID_lop & " AND c.ID_mon =" & ID_mon, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                        If dtDaoTao.Rows.Count > 0 Then
                            'tìm thấy môn này trong chương trình đào tạo của lớp thì insert vào bảng kế hoạch môn mới
                            Dim SoTietLT As Integer = IIf(dtDaoTao.Rows(0)("Ly_thuyet").ToString = "", 0, dtDaoTao.Rows(0)("Ly_thuyet").ToString)
                            Dim SoTietTH As Integer = IIf(dtDaoTao.Rows(0)("Thuc_hanh").ToString = "", 0, dtDaoTao.Rows(0)("Thuc_hanh").ToString)
                            Dim SoHocTrinh As Integer = IIf(dtDaoTao.Rows(0)("So_hoc_trinh").ToString = "", 0, dtDaoTao.Rows(0)("So_hoc_trinh").ToString)
                            ' The INSERT is followed by SELECT @@IDENTITY, so the first cell of
                            ' the result is the new plan's key.
                            ID_kh_mon = Connect.SelectTable("INSERT INTO PLAN_KeHoachMon(Hoc_ky,Nam_hoc,ID_lop,ID_mon,Tong_so_tiet,Ly_thuyet,Thuc_hanh,So_hoc_trinh) VALUES (" & HK & ",'" & NH.Replace("'", "''") & "'," & ID_lop & "," & ID_mon & "," & SoTietLT + SoTietTH & "," & SoTietLT & "," & SoTietTH & "," & SoHocTrinh & ") SELECT @@IDENTITY", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                            'Thêm vào datatable mới
                            Dim drThem As DataRow = dtKeHoachMon.NewRow()
                            drThem("ID_kh_mon") = ID_kh_mon
                            drThem("Hoc_ky") = HK
                            drThem("Nam_hoc") = NH
                            drThem("ID_lop") = ID_lop
                            drThem("ID_mon") = ID_mon
                            drThem("ID_lop_ghep") = 0
                            dtKeHoachMon.Rows.Add(drThem)
                        Else
                            dr("Ma_loi_import") = "Môn: " & dr("Ky_hieu") & " không có trong chương trình đào tạo lớp " & dr("Ten_lop")
                            dtLogLoi.ImportRow(dr)
                            Continue For
                        End If
                    End If
                    ' Lop_ghep holds member class names joined by underscores; "A_B" is split into
                    ' "A" and "B", and empty pieces such as those from "A__B" are skipped.
                    Dim strLopGhep As String = dr("Lop_ghep").ToString()
                    If strLopGhep.Length > 0 Then
                        Dim strID_kh_mons As String = ""
                        Dim strLopGheps As String = ""
                        ' Set when a member class is unknown, because Continue For inside the
                        ' inner loop would only skip to the next member, not to the next imported
                        ' row.
                        Dim boQuaDong As Boolean = False
                        'kiểm tra lớp ghép
                        Dim listLopGhep As String() = strLopGhep.Split("_")
                        For j As Integer = 0 To listLopGhep.Length - 1
                            If listLopGhep(j).ToString = "" Then
                                Continue For
                            End If

                            Dim drLopGhep() As DataRow = dtLop.Select("Convert(Ten_lop, 'System.String') ='" & listLopGhep(j).Replace("'", "''") & "'")
                            If drLopGhep.Length > 0 Then
                                ' Each resolved member class ID is collected with a trailing
                                ' comma; the list is trimmed after the loop.
                                strLopGheps &= drLopGhep(0)("ID_lop") & ","
                                'kiểm tra lớp ghép có môn học này chưa?
                                Dim drKeHoachMonGhep() As DataRow = dtKeHoachMon.Select("Convert(ID_lop, 'System.String') ='" & drLopGhep(0)("ID_lop") & "' AND Convert(ID_mon, 'System.String') ='" & ID_mon & "'")
                                If drKeHoachMonGhep.Length > 0 Then
                                    strID_kh_mons &= drKeHoachMonGhep(0)("ID_kh_mon") & ","
                                Else
                                    'Nếu chưa có môn bên lớp ghép thì insert bản ghi vào bảng kế hoạch môn
                                    Dim ID_kh_mon_ghep As Integer = Connect.SelectTable(" INSERT INTO PLAN_KeHoachMon(Hoc_ky,Nam_hoc,ID_lop,ID_mon,Tong_so_tiet,Ly_thuyet,Thuc_hanh,So_hoc_trinh) 
                                                                                 Select Hoc_ky, Nam_hoc, " & drLopGhep(0)("ID_lop") & " AS ID_lop, ID_mon, Tong_so_tiet, Ly_thuyet, Thuc_hanh, So_hoc_trinh " &
                                                                                " FROM PLAN_KeHoachMon " &
                                                                                " WHERE ID_kh_mon = " & ID_kh_mon & " SELECT @@IDENTITY", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                                    'Insert kế hoạch môn chi tiết
                                    Connect.Execute(" INSERT INTO PLAN_KehoachMonChiTiet(ID_kh_tuan,ID_kh_mon,So_tiet,So_tiet_ly_thuyet,So_tiet_thuc_hanh) 
                                                        Select b.ID_kh_tuan, " & ID_kh_mon_ghep & " AS ID_kh_mon, b.So_tiet, b.So_tiet_ly_thuyet, b.So_tiet_thuc_hanh 
                                                         FROM PLAN_KeHoachMon a JOIN 
	                                                          PLAN_KehoachMonChiTiet b ON b.ID_kh_mon = a.ID_kh_mon 
                                                         WHERE a.ID_kh_mon = " & ID_kh_mon)
                                    strID_kh_mons &= ID_kh_mon_ghep & ","
                                    'Thêm vào datatable mới
                                    Dim drThem As DataRow = dtKeHoachMon.NewRow()
                                    drThem("ID_kh_mon") = ID_kh_mon_ghep
                                    drThem("Hoc_ky") = HK
                                    drThem("Nam_hoc") = NH
                                    drThem("ID_lop") = drLopGhep(0)("ID_lop")
                                    drThem("ID_mon") = ID_mon
                                    drThem("ID_lop_ghep") = 0
                                    dtKeHoachMon.Rows.Add(drThem)
                                End If
                            Else
                                'Lớp này không có trong dữ liệu
                                dr("Ma_loi_import") = "Lớp: " & listLopGhep(j) & " không có trong dữ liệu"
                                dtLogLoi.ImportRow(dr)
                                boQuaDong = True
                                Exit For
                            End If
                        Next
                        If boQuaDong Then
                            Continue For
                        End If
                        ' The current class comes last; with member A (class 7, plan 70) and the
                        ' current class 3 with plan 30, the lists become "70,30," and "7,3,".
                        strID_kh_mons &= ID_kh_mon & ","                        'Thêm môn của lớp đang duyệt vào danh sách
                        strLopGheps &= ID_lop & ","                        'Thêm lớp đang duyệt vào danh sách lớp ghép
                        'Tạo lớp ghép trên hệ thống
                        If strID_kh_mons.Contains(",") Then strID_kh_mons = strID_kh_mons.Substring(0, strID_kh_mons.Length - 1)
                        If strLopGheps.Contains(",") Then strLopGheps = strLopGheps.Substring(0, strLopGheps.Length - 1)
                        Try

                            ' The group row stores both comma lists and the raw Lop_ghep text as
                            ' its name, and returns its new key through @@IDENTITY.
                            Dim ID_lop_ghep As Integer = Connect.SelectTable("INSERT INTO Plan_LopGhep(ID_kh_mons,ID_lops,Ten_lop_ghep) VALUES ('" & strID_kh_mons & "','" & strLopGheps & "',N'" & strLopGhep.Replace("'", "''") & "') SELECT @@IDENTITY", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                            'Cap nhat ID_lop_ghep vao bang PLAN_KeHoachMon
                            If ID_lop_ghep > 0 Then
                                ' Every plan in the list, including the current class's own plan,
                                ' is pointed at the new group in one UPDATE using an IN list.
                                Connect.Execute("UPDATE PLAN_KeHoachMon SET ID_lop_ghep = " & ID_lop_ghep & " WHERE ID_kh_mon IN (" & strID_kh_mons & ")")
                                'Cap nhat chi tiet lop ghep
                                Dim dsID_Kh_mons() As String = strID_kh_mons.Split(",")
                                For k As Integer = 0 To dsID_Kh_mons.Length - 1
                                    Try
                                        ' IF NOT EXISTS keeps one detail row for each pair of
                                        ' group and plan; a failure for a single plan is ignored
                                        ' and the rest still run.
                                        Connect.Execute(" IF(NOT EXISTS(SELECT * FROM Plan_LopGhepChiTiet WHERE ID_lop_ghep = " & ID_lop_ghep & " AND ID_kh_mon = " & dsID_Kh_mons(k) & "))  " &
                                                        " BEGIN " &
                                                        "     INSERT INTO PLAN_LopGhepChiTiet(ID_lop_ghep,ID_kh_mon) VALUES (" & ID_lop_ghep & "," & dsID_Kh_mons(k) & ") " &
                                                        " END")
                                    Catch ex As Exception

                                    End Try
                                Next
                            End If
                        Catch ex As Exception
                            ' A failed group insert or update logs the row with the database
                            ' message and moves on to the next imported row.
                            dr("Ma_loi_import") = "Insert vào cơ sở dữ liệu lỗi: " & ex.Message
                            dtLogLoi.ImportRow(dr)
                            Continue For
                        End Try
                    End If
                Next

                ' Any rejected rows are exported to Excel for correction; a success message
                ' appears only when every row went through.
                If dtLogLoi.Rows.Count > 0 Then
                    ExportDataTableToExcel(dtLogLoi)
                Else
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If

            End If
        Catch ex As Exception
            ' Reached on bad term input or an unexpected failure; processing stops at that row,
            ' and database changes made for earlier rows are kept.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' For each row of the DataView behind grvDanhSach, the credit count is read from the class's
    ''' training programme and written back when it differs from the row's value.
    ''' </summary>
    Private Sub btnCapNhatSoTc_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnCapNhatSoTc.ItemClick
        Try
            If MessageBox.Show("Cập nhật lại số tín chỉ cho môn học này theo chương trình đào tạo của lớp?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim dv As DataView = grvDanhSach.DataSource
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu ...")
                Dim soThaydoi As Integer = 0
                For i As Integer = 0 To dv.Count - 1
                    ' The progress text also shows how many plans have been changed so far.
                    SplashScreenManager.Default.SetWaitFormDescription("Tiến độ: " & i + 1 & " / " & dv.Count & vbCrLf & "Số môn có sự thay đổi: " & soThaydoi)
                    Try
                        Dim ID_lop As Integer = 0
                        Dim ID_mon As Integer = 0
                        Dim ID_kh_mon As Integer = 0
                        Dim So_hoc_trinh As Integer = 0
                        ID_lop = dv.Item(i)("ID_lop")
                        ID_mon = dv.Item(i)("ID_mon")
                        ID_kh_mon = dv.Item(i)("ID_kh_mon")
                        ' TOP 1 with ISNULL returns 0 when the subject is not in the class's
                        ' programme, so such a row is set to 0 if its value is not 0 already.
                        So_hoc_trinh = Connect.SelectTable(" SELECT ISNULL((SELECT TOP 1 a.So_hoc_trinh FROM PLAN_ChuongTrinhDaoTaoChiTiet a JOIN 
                                                                                                             STU_Lop b ON b.ID_dt = a.ID_dt 
                                                                                                             WHERE b.ID_lop = " & ID_lop & " AND a.ID_mon = " & ID_mon & "),0)", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                        ' For example, a grid value of 3 and a programme value of 4 update the
                        ' plan to 4 and raise the counter by one; the grid's own values are not
                        ' changed here.
                        If dv.Item(i)("So_hoc_trinh") <> So_hoc_trinh Then
                            'thực hiện update lại số học trình
                            Connect.Execute("UPDATE PLAN_KeHoachMon SET So_hoc_trinh = " & So_hoc_trinh & " WHERE ID_kh_mon = " & ID_kh_mon)
                            soThaydoi += 1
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

    Private Sub btnCapNhapSoLopLT_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnCapNhapSoLopLT.ItemClick
        Try
            ' The prompt is prefilled with the focused row's Ly_thuyet value; cancelling returns
            ' empty text, which fails conversion, so nothing is saved.
            Dim soLopLT As Integer = InputBox("Nhập số lớp", "Nhập", grvDanhSach.GetFocusedDataRow()("Ly_thuyet").ToString)
            Connect.Execute("UPDATE PLAN_KehoachMon SET So_lop_LT = " & soLopLT & " WHERE ID_kh_mon = " & grvDanhSach.GetFocusedDataRow()("ID_kh_mon"))
            ' The database is updated first, and then the grid cell is set to the same value so
            ' the change shows without a reload.
            grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "So_lop_LT", soLopLT)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnCapNhapSoLopTH_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnCapNhapSoLopTH.ItemClick
        Try
            ' Works like the theory count above, but reads and writes So_top for the focused row.
            Dim soLopTH As Integer = InputBox("Nhập số lớp", "Nhập", grvDanhSach.GetFocusedDataRow()("So_top").ToString)
            Connect.Execute("UPDATE PLAN_KehoachMon SET So_top = " & soLopTH & " WHERE ID_kh_mon = " & grvDanhSach.GetFocusedDataRow()("ID_kh_mon"))
            grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "So_top", soLopTH)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnSaoChepKeHoachMon_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnSaoChepKeHoachMon.ItemClick
        Try
            ' The focused row supplies the subject to copy and the class whose plan is the source.
            Dim ID_mon As Integer = grvDanhSach.GetFocusedDataRow()("ID_mon")
            Dim ID_lop_hien_tai As Integer = grvDanhSach.GetFocusedDataRow()("ID_lop")
            Dim dt As DataTable = CType(grcDanhSach.DataSource, DataTable).Copy()
            ' Works on a copy of the grid table reduced to rows of the focused subject; the loop
            ' runs backwards so removing a row does not shift rows that have not been checked yet.
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                If dt.Rows(i)("ID_mon") <> ID_mon Then
                    dt.Rows.Remove(dt.Rows(i))
                End If
            Next
            Dim f As New lorlaVia_LuaChonLopMonHanhChinh(dt) With {.StartPosition = FormStartPosition.CenterScreen}

            f.ShowDialog()
            ' The selection form returns the chosen classes as a DataTable in Tag; no table, or an
            ' empty one, means nothing to copy.
            If f.Tag Is Nothing Then
                Return
            End If
            Dim dtReturn As DataTable = f.Tag
            If dtReturn.Rows.Count = 0 Then
                Return
            End If
            ' The confirmation lists the chosen classes' Ten_lop values, built by GetTableList.
            If MessageBox.Show("Xác nhận muốn sao chép tiến độ môn " & grvDanhSach.GetFocusedDataRow()("Ten_mon") & " cho các lớp: " & GetTableList(dtReturn, "Ten_lop"), "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                For i As Integer = 0 To dtReturn.Rows.Count - 1
                    ' SaoChepKeHoachLopMon is called once per chosen class, with the source class,
                    ' the target class and the subject.
                    SaoChepKeHoachLopMon(ID_lop_hien_tai, dtReturn.Rows(i)("ID_lop"), ID_mon)
                Next
                MessageBox.Show("Đã sao chép kế hoạch xong, nhấn OK để nạp lại dữ liệu", "Thành công", MessageBoxButtons.OK, MessageBoxIcon.Information)
                'đi nạp lại dữ liệu

                LuuKeHoach("Lưu kế hoạch thành công")
                mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
                HienThiKeHoach()
                MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnTraLog_Click(sender As Object, e As EventArgs) Handles btnTraLog.Click
        Try
            ' Opens the log viewer modelessly with a fixed argument; any failure to open it is
            ' ignored.
            Dim frmLog As New lorlaVia_TraLog(733)
            frmLog.Show()
        Catch ex As Exception

        End Try
    End Sub
End Class
