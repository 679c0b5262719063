' Bulk actions on the rows handled as ticked in grvDanhSach: splitting each course's student total
' into room rows by a typed capacity, locking and unlocking the course's row in
' TCT_DotThi_DuKienMoPhong, and running GenToChuThi for locked courses. Each handler gets its
' rows, stops on an empty set, asks for confirmation, then loops and sends SQL one statement at a
' time through Connect. If one course throws, the courses already handled keep their changes and
' the rest are skipped. The lock, unlock and gen handlers patch isLock or isGen and clear Chon in
' the grid's DataView in place instead of reloading it, while the split re-runs
' luDot_EditValueChanged.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports ESSConnect
Imports ESSUtility

Partial Public Class lorlaVia_ChiaSoLuongPhong
    Inherits System.Windows.Forms.Form

#Region "2. Chia số lượng phòng"

    ''' <summary>
    ''' For each ticked course, sets the room count to the ceiling of Tong_so over the typed
    ''' capacity. It then creates, trims or extends the course's TCT_DotThi_Phong rows so that every
    ''' room holds the capacity except the last, which takes the remainder. Finally it writes the
    ''' capacity and room count to the course's plan row.
    ''' </summary>
    Private Sub btnChiTheoSoLuongTichNhieu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnChiTheoSoLuongTichNhieu.ItemClick
        Try
            ' ToTable copies only the rows the DataView currently exposes under its filter, so
            ' rows hidden in the grid are never split; the cast throws if the grid is bound to
            ' anything other than a DataView.
            Dim tblChon As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable()
            ' Walks backwards so that removing a row does not shift the index of rows still to be
            ' checked.
            For i As Integer = tblChon.Rows.Count - 1 To 0 Step -1
                If tblChon.Rows(i)("Chon") = False Then
                    tblChon.Rows.Remove(tblChon.Rows(i))
                End If
            Next
            If tblChon.Rows.Count = 0 Then
                MessageBox.Show("Chưa chọn môn nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If MessageBox.Show("Xác nhận bạn muốn thực hiện thao tác chia phòng?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                Dim tblQRow As DataRow
                ' The string is converted implicitly, so Cancel or non-numeric text throws before
                ' any SQL runs; a value of 0 makes the integer division below throw.
                Dim sucChua_max As Integer = InputBox("Nhập sức chứa tối đa / phòng ", "Nhập", "50")
                For Each tblQRow In tblChon.Rows
                    Dim num_tong_so_sv As Integer = tblQRow("Tong_so")
                    ' So_tiet is only written on inserted rooms; the update loops below leave it
                    ' unchanged on rooms that already exist.
                    Dim SoTiet As Integer = getSoTietThi(tblQRow("ID_mons"))
                    Dim soPhong As Integer = 0
                    ' Ceiling division: 125 students at 50 gives 2.5 > 2, so 3 rooms; 100 at 50
                    ' gives 2 = 2, so 2 rooms; a total of 0 gives 0 rooms.
                    If (num_tong_so_sv / sucChua_max > num_tong_so_sv \ sucChua_max) Then
                        soPhong = (num_tong_so_sv \ sucChua_max) + 1
                    Else
                        soPhong = (num_tong_so_sv \ sucChua_max)
                    End If
                    ' A course's rooms are identified by the four keys ID_dot_thi, ID_mons,
                    ' ID_thanh_phan_thi and Group; the same filter is repeated after each insert
                    ' or delete.
                    Dim tblPhong As DataTable = Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & tblQRow("ID_dot_thi") & " AND ID_mons = " & tblQRow("ID_mons") & " AND ID_thanh_phan_thi = " & tblQRow("ID_thanh_phan_thi") & " AND [Group] = " & tblQRow("Group"), False, 300)
                    If tblPhong.Rows.Count = 0 Then
                        Dim Dem As Integer = 0
                        ' Dem counts the seats given out so far, so with 125 at 50 the rooms
                        ' become P 1 = 50, P 2 = 50 and P 3 = 125 - 100 = 25.
                        For i = 0 To soPhong - 1
                            If (i = soPhong - 1) Then
                                Connect.Execute("INSERT INTO TCT_DotThi_Phong(ID_dot_thi, ID_mons, Ten_phong, Si_so, ID_thanh_phan_thi, [Group], So_tiet) VALUES (" & tblQRow("ID_dot_thi") & ", " & tblQRow("ID_mons") & ", N'P " & (i + 1) & "'," & (num_tong_so_sv - Dem) & "," & tblQRow("ID_thanh_phan_thi") & "," & tblQRow("Group") & "," & SoTiet & ")")
                            Else
                                Connect.Execute("INSERT INTO TCT_DotThi_Phong(ID_dot_thi, ID_mons, Ten_phong, Si_so, ID_thanh_phan_thi, [Group], So_tiet) VALUES (" & tblQRow("ID_dot_thi") & ", " & tblQRow("ID_mons") & ", N'P " & i + 1 & "'," & sucChua_max & "," & tblQRow("ID_thanh_phan_thi") & "," & tblQRow("Group") & "," & SoTiet & ")")
                            End If
                            Dem = Dem + sucChua_max
                        Next
                        Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET Si_so_max = " & sucChua_max & ", So_luong_phong = " & soPhong & " WHERE ID_dot_thi_du_kien = " & tblQRow("ID_dot_thi_du_kien"))
                    Else
                        ' When the existing room count already equals the computed one, no room
                        ' is added or deleted, but the room sizes and the plan row are still
                        ' rewritten for the typed capacity and the current total.
                        If soPhong < tblPhong.Rows.Count Then
                            'Xóa
                            Dim so_phong_xoa As Integer = tblPhong.Rows.Count - soPhong
                            Dim Dem As Integer = 0
                            ' Deletes the last so_phong_xoa rows in the order the SELECT returned
                            ' them, which has no ORDER BY. If the new count is 0, every room is
                            ' deleted and the plan row gets 0 rooms.
                            For i = tblPhong.Rows.Count - 1 To 0 Step -1
                                If Dem < so_phong_xoa Then
                                    Connect.Execute("DELETE TCT_DotThi_Phong WHERE ID_dot_thi_phong = " & tblPhong.Rows(i)("ID_dot_thi_phong"))
                                    Dem = Dem + 1
                                End If
                            Next

                            ' Re-reads the rooms so that the renumbering loop only sees the
                            ' survivors. For example, 4 existing rooms with 125 students at 50
                            ' leaves 3 rooms sized 50, 50 and 25.
                            tblPhong = Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & tblQRow("ID_dot_thi") & " AND ID_mons = " & tblQRow("ID_mons") & " AND ID_thanh_phan_thi = " & tblQRow("ID_thanh_phan_thi") & " AND [Group] = " & tblQRow("Group"), False, 300)
                            Dim tong_sv As Integer = 0
                            Dim sucChua_Ko_Chia_Hetr As Integer = sucChua_max
                            For i = 0 To tblPhong.Rows.Count - 1
                                'Chia sl cho phòng
                                If (i = tblPhong.Rows.Count - 1) Then
                                    'Sức chứa cho phòng cuối được gán bằng sl còn lại
                                    Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & (i + 1) & "', Si_so = " & (num_tong_so_sv - tong_sv) & " WHERE ID_dot_thi_phong = " & tblPhong.Rows(i)("ID_dot_thi_phong"))
                                Else
                                    Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & i + 1 & "', Si_so = " & sucChua_Ko_Chia_Hetr & " WHERE ID_dot_thi_phong = " & tblPhong.Rows(i)("ID_dot_thi_phong"))
                                End If
                                ' The running total grows by the full capacity each time, so the
                                ' last room's size is Tong_so minus (count - 1) times the
                                ' capacity. A total below that product would give the last room a
                                ' negative Si_so.
                                tong_sv = tong_sv + sucChua_Ko_Chia_Hetr
                            Next
                            Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET Si_so_max = " & sucChua_Ko_Chia_Hetr & ", So_luong_phong = " & tblPhong.Rows.Count & " WHERE ID_dot_thi_du_kien = " & tblQRow("ID_dot_thi_du_kien"))
                        ElseIf soPhong >= tblPhong.Rows.Count Then
                            'Thêm vào
                            Dim so_phong_them As Integer = soPhong - tblPhong.Rows.Count
                            For i = 0 To so_phong_them - 1
                                ' New rows start with Si_so 1 and names from P 1 upward, which may
                                ' repeat existing names until the renumbering loop below
                                ' overwrites both. For example, 2 existing rooms with 260 students
                                ' at 50 gives 6 rooms: 4 are added, then sized as five rooms of 50
                                ' and one of 10.
                                Connect.Execute("INSERT INTO TCT_DotThi_Phong(ID_dot_thi, ID_mons, Ten_phong, Si_so, ID_thanh_phan_thi, [Group], So_tiet) VALUES (" & tblQRow("ID_dot_thi") & ", " & tblQRow("ID_mons") & ", N'P " & i + 1 & "'," & 1 & "," & tblQRow("ID_thanh_phan_thi") & "," & tblQRow("Group") & "," & SoTiet & ")")
                            Next
                            tblPhong = Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & tblQRow("ID_dot_thi") & " AND ID_mons = " & tblQRow("ID_mons") & " AND ID_thanh_phan_thi = " & tblQRow("ID_thanh_phan_thi") & " AND [Group] = " & tblQRow("Group"), False, 300)
                            Dim tong_sv As Integer = 0
                            Dim sucChua_Ko_Chia_Hetr As Integer = sucChua_max
                            For i = 0 To tblPhong.Rows.Count - 1
                                'Chia sl cho phòng
                                If (i = tblPhong.Rows.Count - 1) Then
                                    Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & (i + 1) & "', Si_so = " & (num_tong_so_sv - tong_sv) & " WHERE ID_dot_thi_phong = " & tblPhong.Rows(i)("ID_dot_thi_phong"))
                                Else
                                    Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & i + 1 & "', Si_so = " & sucChua_Ko_Chia_Hetr & " WHERE ID_dot_thi_phong = " & tblPhong.Rows(i)("ID_dot_thi_phong"))
                                End If
                                tong_sv = tong_sv + sucChua_Ko_Chia_Hetr
                            Next
                            ' So_luong_phong is taken from the re-read row count, not from
                            ' soPhong.
                            Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET Si_so_max = " & sucChua_Ko_Chia_Hetr & ", So_luong_phong = " & tblPhong.Rows.Count & " WHERE ID_dot_thi_du_kien = " & tblQRow("ID_dot_thi_du_kien"))
                        End If
                    End If
                Next
                MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Calls the handler directly with Nothing for both arguments, so that handler must
                ' not rely on sender or e.
                luDot_EditValueChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets isLock = 1 on the plan row of each chosen course that already has at least one
    ''' TCT_DotThi_Phong row. Courses without rooms are skipped silently, and the success message is
    ''' shown either way.
    ''' </summary>
    Private Sub btnKhoaNhieu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKhoaNhieu.ItemClick
        Try
            ' Rows from mdlCommon.GetChonGirdView are treated as the chosen courses; the DataView
            ' is kept separately so the grid can be patched afterwards.
            Dim tblChon As DataTable = mdlCommon.GetChonGirdView(grvDanhSach)
            Dim dvwDanhSach As DataView = grvDanhSach.DataSource
            If tblChon.Rows.Count = 0 Then
                MessageBox.Show("Chưa chọn môn nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If MessageBox.Show("Chỉ được khóa môn khi đã được phân phòng. Xác nhận bạn muốn khóa: " & tblChon.Rows.Count & " môn ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                Dim lstID As New List(Of Integer)
                For Each drChon As DataRow In tblChon.Rows
                    Dim ID_dot_thi As Integer = drChon("ID_dot_thi")
                    Dim ID_mon As String = drChon("ID_mons")
                    Dim qry As String
                    ' Only the row count of this joined query is used. It filters by period and
                    ' course alone, so rooms of any component or group count toward allowing the
                    ' lock.
                    qry = " SELECT CONVERT(BIT,0) AS Chon, a.*, b.So_phong, gv1.Ho_ten AS Giao_vien1, gv2.Ho_ten AS Giao_vien2, c.ID_phong_thi, " &
                           " CONVERT( bit, IIf(ISNULL(c.ID_phong_thi, 0) > 0, 1, 0)) As isGen " &
                           " FROM TCT_DotThi_Phong a" &
                           " LEFT JOIN  dmPhongHoc b ON b.ID_phong = a.ID_phong" &
                           " LEFT JOIN  PLAN_GiaoVien gv1 ON gv1.ID_cb = a.ID_cb_coi_thi1" &
                           " LEFT JOIN  PLAN_GiaoVien gv2 ON gv2.ID_cb = a.ID_cb_coi_thi2" &
                           " LEFT JOIN  MARK_ToChucThiPhong_TC c ON a.ID_dot_thi_phong = c.ID_dot_thi_phong" &
                           " WHERE a.ID_dot_thi = " & ID_dot_thi & " AND a.ID_mons = '" & ID_mon & "'"
                    Dim tblPhong As DataTable = Connect.SelectTable(qry, False, 300)
                    If tblPhong.Rows.Count > 0 Then
                        Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET isLock = 1 WHERE ID_dot_thi_du_kien = " & drChon("ID_dot_thi_du_kien"))
                        lstID.Add(drChon("ID_dot_thi_du_kien"))
                    End If
                Next
                MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The grid patch runs only if something was locked. It then clears Chon on every
                ' row of the view, not only on the locked ones.
                If lstID.Count > 0 Then
                    For i = 0 To dvwDanhSach.Count - 1
                        dvwDanhSach(i)("Chon") = False
                        Dim ID_dot_thi_du_kien As Integer = dvwDanhSach(i)("ID_dot_thi_du_kien")
                        If lstID.Contains(ID_dot_thi_du_kien) Then
                            dvwDanhSach(i)("isLock") = True
                        End If
                    Next
                    ' Cache keys are cleared only in the same case. Without this, later reads that
                    ' depend on the lock state or the room table might use stale entries.
                    CacheConnect.ClearCacheContainKey("Lock_level_1")
                    CacheConnect.ClearCacheContainKey("TCT_DotThi_Phong")
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears isLock on every chosen course's plan row with no room check. As a result, lstID holds
    ''' every chosen row, and the grid patch and cache clearing always run after a confirmed unlock.
    ''' </summary>
    Private Sub btnMoKhoaNhieu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnMoKhoaNhieu.ItemClick
        Try
            Dim tblChon As DataTable = mdlCommon.GetChonGirdView(grvDanhSach)
            Dim dvwDanhSach As DataView = grvDanhSach.DataSource
            If tblChon.Rows.Count = 0 Then
                MessageBox.Show("Chưa chọn môn nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If MessageBox.Show("Xác nhận bạn muốn mở khóa: " & tblChon.Rows.Count & " môn ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                Dim lstID As New List(Of Integer)
                For Each drChon As DataRow In tblChon.Rows
                    Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET isLock = 0 WHERE ID_dot_thi_du_kien = " & drChon("ID_dot_thi_du_kien"))
                    lstID.Add(drChon("ID_dot_thi_du_kien"))
                Next
                MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                If lstID.Count > 0 Then
                    For i = 0 To dvwDanhSach.Count - 1
                        dvwDanhSach(i)("Chon") = False
                        Dim ID_dot_thi_du_kien As Integer = dvwDanhSach(i)("ID_dot_thi_du_kien")
                        If lstID.Contains(ID_dot_thi_du_kien) Then
                            dvwDanhSach(i)("isLock") = False
                        End If
                    Next
                    CacheConnect.ClearCacheContainKey("Lock_level_1")
                    CacheConnect.ClearCacheContainKey("TCT_DotThi_Phong")
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs GenToChuThi for each chosen course that is locked, not yet generated, and has no room
    ''' missing Ngay_thi. It records a reason or result per course in a Trang_thai column and
    ''' exports the whole table to Excel at the end.
    ''' </summary>
    Private Sub btnGenNhieu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnGenNhieu.ItemClick
        Try
            Dim tblChon As DataTable = mdlCommon.GetChonGirdView(grvDanhSach)
            Dim dvwDanhSach As DataView = grvDanhSach.DataSource
            ' The column is added before the empty check so that every row can carry its status
            ' into the export.
            tblChon.Columns.Add("Trang_thai")
            If tblChon.Rows.Count = 0 Then
                MessageBox.Show("Chưa chọn môn nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If MessageBox.Show("Chỉ có các môn đã chia phòng, chia lịch, xếp giáo viên mới được gen tổ chức thi. Xác nhận bạn muốn gen: " & tblChon.Rows.Count & " môn ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                Dim lstID As New List(Of Integer)
                ' The wait form is shown only after confirmation, and the Finally block closes it
                ' on every path.
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                For i = 0 To tblChon.Rows.Count - 1
                    Dim drChon As DataRow = tblChon.Rows(i)
                    SplashScreenManager.Default.SetWaitFormDescription("Tiến độ: " & (i + 1) & " / " & tblChon.Rows.Count)
                    Dim ID_dot_thi As Integer = drChon("ID_dot_thi")
                    ' The values are converted to Integer here, so a DBNull in any of them throws.
                    ' That abandons the loop and skips the export.
                    Dim ID_mon As Integer = drChon("ID_mons")
                    Dim group_index As Integer = drChon("Group")
                    Dim ID_thanh_phan_thi As Integer = drChon("ID_thanh_phan_thi")
                    Dim ma_nguon As Integer = drChon("ID_nguon_du_lieu")
                    Dim ID_dot_du_kien As Integer = drChon("ID_dot_thi_du_kien")
                    ' Order matters: an unlocked course is reported as unlocked even if it is also
                    ' marked as generated.
                    If drChon("isLock") = False Then
                        drChon("Trang_thai") = "Môn này chưa khóa, chỉ những môn đã khóa lại mới có thể gen"
                    ElseIf drChon("isGen") Then
                        drChon("Trang_thai") = "Môn này đã gen, không thể gen đè"
                    Else
                        Dim tblPhong As DataTable = Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & ID_dot_thi & " AND ID_mons = '" & ID_mon & "' AND ID_thanh_phan_thi = " & ID_thanh_phan_thi & " AND [Group] = " & group_index, False, 300)
                        Dim ngay_thi_null As Boolean = False
                        ' DBNull.ToString() gives an empty string, so a null Ngay_thi stops the
                        ' generation. A course with no room rows at all passes this check and goes
                        ' on to GenToChuThi.
                        For Each tblQRow As DataRow In tblPhong.Rows
                            If tblQRow("Ngay_thi").ToString() = "" Then
                                ngay_thi_null = True
                                Exit For
                            End If
                        Next
                        If ngay_thi_null Then
                            drChon("Trang_thai") = "Các phòng thi chưa xếp phòng và ngày thi, chưa thể thực hiện gen"
                        Else
                            ' isGen is written to the database only when GenToChuThi returns True;
                            ' a False result just records "Thất bại".
                            If (GenToChuThi(ID_dot_thi, ID_mon, group_index, ID_thanh_phan_thi, ma_nguon)) Then
                                Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET isGen = 1 WHERE ID_dot_thi_du_kien = " & ID_dot_du_kien)
                                drChon("Trang_thai") = "Thành công"
                                lstID.Add(ID_dot_du_kien)
                            Else
                                drChon("Trang_thai") = "Thất bại"
                            End If
                        End If


                    End If
                Next
                If lstID.Count > 0 Then
                    For i = 0 To dvwDanhSach.Count - 1
                        dvwDanhSach(i)("Chon") = False
                        Dim ID_dot_thi_du_kien As Integer = dvwDanhSach(i)("ID_dot_thi_du_kien")
                        If lstID.Contains(ID_dot_thi_du_kien) Then
                            ' Generated courses are marked in the grid as the single gen marks its
                            ' course, so that a withdrawal of the ticked courses finds them.
                            dvwDanhSach(i)("isGen") = True
                        End If
                    Next
                End If
                MessageBox.Show("Hoàn thành, nhấn Ok để trích xuất kết quả", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The export holds every chosen row with its Trang_thai, including rows that were
                ' skipped. It is reached even when no course was generated.
                mdlCommon.ExportDataTableToExcel(tblChon)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Passing False to CloseForm keeps it from throwing when no wait form is open, as
            ' happens on the exits taken before ShowForm.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

#End Region


End Class
