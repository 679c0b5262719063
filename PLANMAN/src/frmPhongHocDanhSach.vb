' Lists classrooms from dmPhongHoc, filtered by the place picked in the TrvPhongHoc tree, and lets
' the user add, edit, delete, export, set up grid columns, and attach scope and subject settings
' to rooms. Load fills the tree, applies the current user's column settings, then hooks tree
' selection and sets mLoad, so the grid is only queried after setup. The add and edit handlers
' pass a PhongHoc object into frmPhongHoc with setValueToUI and read it back with getValueFromUI
' when Thoat is true. They then run a stored procedure and either reselect the tree node, which
' reloads the grid, or rebuild the tree. Delete and lock scheduling act on the rows returned by
' GetChonGirdView, while the other button handlers act on the focused row.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports Newtonsoft.Json
Imports ThamSoHocThuatThoiKhoaBieus

Public Class frmPhongHocDanhSach
    ''' <summary>
    ''' Gate flag that stays False until Load has built the tree and the column settings; both the
    ''' tree handler and LoadPhongHoc return at once while it is False.
    ''' </summary>
    Private mLoad As Boolean = False
    Private mNode As TreeNode
    ''' <summary>
    ''' Field names whose settings row has isEdit set to false; SetColInGridView clears and refills
    ''' it on every call and uses it to lock those grid columns.
    ''' </summary>
    Private mliColNotEdit As List(Of String) = New List(Of String)
    ''' <summary>
    ''' Name of the per-user column settings table, keyed by UserID and FieldName; it is spliced
    ''' into the SELECT and INSERT text and passed to frmThietLapThongTinFieldName.
    ''' </summary>
    Private mTableFileName As String = "dmPhongHocFieldName"
    ''' <summary>
    ''' Order matters: the tree is filled and the columns configured before the selection handler is
    ''' attached and mLoad is set, so the grid is first filled by a later node selection and not
    ''' during tree construction.
    ''' </summary>
    Private Sub frmPhongHocDanhSach_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TrvPhongHoc.HienThi_ESSTreeView()
        Me.SetColInGridView()
        AddHandler Me.TrvPhongHoc.TreeNodeSelected_, AddressOf TrvPhongHoc_TreeNodeSelected_
        mLoad = True
    End Sub

    ''' <summary>
    ''' Handler for the tree's own selection event; an exception here is swallowed, while
    ''' LoadPhongHoc already reports its own errors.
    ''' </summary>
    Private Sub TrvPhongHoc_TreeNodeSelected_()
        Try
            If Not mLoad Then Exit Sub
            LoadPhongHoc()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the tree's current selection. A room-ID list other than "0" takes
    ''' priority: "3,7" yields "AND a.ID_phong IN (3,7)" and the site, building and floor IDs are
    ''' ignored. Otherwise each positive ID adds one filter and 0 means no filter at that level, so
    ''' ID_co_so 2 with building and floor 0 lists every room of site 2. Rows are sorted by site,
    ''' floor, building and room number.
    ''' </summary>
    Private Sub LoadPhongHoc()
        Try
            If Not mLoad Then Exit Sub

            Dim iID_co_so As Integer = Me.TrvPhongHoc.ID_co_so
            Dim iID_nha As Integer = Me.TrvPhongHoc.ID_nha
            Dim iID_tang As Integer = Me.TrvPhongHoc.ID_tang
            Dim iID_phongs As String = Me.TrvPhongHoc.ID_phongs
            ' Site, floor and building use inner joins, so a room missing any of them is not
            ' listed; room type and exam form use left joins, so their names can be null. Chon is
            ' added as a bit column that starts at 0 for every row.
            Dim sSQL As String = "SELECT CONVERT(BIT,0) AS Chon, a.*, e.Ten_loai_phong, f.Ten_hinh_thuc, b.Ten_co_so, c.Ten_tang, d.Ten_nha FROM dbo.dmPhongHoc a JOIN " & vbCrLf &
                            "dbo.dmCoSoDaoTao b On b.ID_co_so = a.ID_co_so JOIN " & vbCrLf &
                            "dbo.dmTang c ON c.ID_TANG = a.ID_tang JOIN " & vbCrLf &
                            "dbo.dmToaNha d ON d.ID_nha = a.ID_nha LEFT JOIN " & vbCrLf &
                            "dbo.dmLoaiPhong e ON e.ID_loai_phong = a.ID_loai_phong LEFT JOIN " & vbCrLf &
                            "dbo.dmHinhThucThi f ON f.ID_hinh_thuc = a.ID_hinh_thuc " & vbCrLf &
                            "WHERE 1=1 "
            ' The room IDs are concatenated into the SQL text as given by the tree.
            If iID_phongs <> "0" Then
                sSQL &= " AND a.ID_phong IN (" & iID_phongs & ")"
            Else
                If iID_co_so > 0 Then sSQL &= String.Format(" AND a.ID_co_so = {0}", iID_co_so)
                If iID_nha > 0 Then sSQL &= String.Format(" AND a.ID_nha = {0}", iID_nha)
                If iID_tang > 0 Then sSQL &= String.Format(" AND a.ID_tang = {0}", iID_tang)
            End If
            sSQL &= vbCrLf & "ORDER BY b.Ten_co_so, c.Ten_tang, d.Ten_nha, a.So_phong"
            Dim data As DataTable = ESSConnect.Connect.SelectTable(sSQL)
            ' With no rows, a placeholder row with all location IDs and ID_phong set to 0 is added
            ' so the grid shows a message line, and the view caption changes; otherwise the
            ' caption shows the row count.
            If data.Rows.Count = 0 Then
                Dim dr As DataRow = data.NewRow
                dr("ID_co_so") = 0
                dr("ID_nha") = 0
                dr("ID_tang") = 0
                dr("ID_phong") = 0
                dr("So_phong") = "Chưa có phòng nào"
                data.Rows.Add(dr)
                grvDanhSach.ViewCaption = "Chưa có phòng nào được tạo ./."
            Else
                grvDanhSach.ViewCaption = String.Format("Danh sách có {0} phòng", data.Rows.Count)
            End If
            ' Binding replaces the whole previous table, so grid edits and Chon ticks not saved
            ' elsewhere are discarded on reload.
            grcDanhSach.DataSource = data
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        Finally

        End Try
    End Sub
    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the focused row into a PhongHoc object column by column, but only for columns that
    ''' exist and are not empty. A DBNull value gives "" from ToString, so null fields keep the
    ''' object's defaults. isNgoai_tinh goes through CBool on its text, so the cell must read as a
    ''' boolean, for example "True".
    ''' </summary>
    Private Sub btnSuaPhong_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnSua.ButtonClick
        Try
            If IsNothing(grvDanhSach.GetFocusedDataRow) Then Exit Sub
            Dim row As DataRow = grvDanhSach.GetFocusedDataRow
            Dim objPhongHoc As New ESS.Objects.PhongHoc
            If row.Table.Columns.Contains("ID_phong") Then If Not String.IsNullOrEmpty(row("ID_phong").ToString) Then objPhongHoc.ID_phong = row("ID_phong")
            If row.Table.Columns.Contains("ID_nha") Then If Not String.IsNullOrEmpty(row("ID_nha").ToString) Then objPhongHoc.ID_nha = row("ID_nha")
            If row.Table.Columns.Contains("ID_tang") Then If Not String.IsNullOrEmpty(row("ID_tang").ToString) Then objPhongHoc.ID_tang = row("ID_tang")
            If row.Table.Columns.Contains("So_phong") Then If Not String.IsNullOrEmpty(row("So_phong").ToString) Then objPhongHoc.So_phong = row("So_phong")
            If row.Table.Columns.Contains("Suc_chua") Then If Not String.IsNullOrEmpty(row("Suc_chua").ToString) Then objPhongHoc.Suc_chua = row("Suc_chua")
            If row.Table.Columns.Contains("Suc_chua_thi") Then If Not String.IsNullOrEmpty(row("Suc_chua_thi").ToString) Then objPhongHoc.Suc_chua_thi = row("Suc_chua_thi")
            If row.Table.Columns.Contains("So_sv") Then If Not String.IsNullOrEmpty(row("So_sv").ToString) Then objPhongHoc.So_sv = row("So_sv")
            If row.Table.Columns.Contains("ID_loai_phong") Then If Not String.IsNullOrEmpty(row("ID_loai_phong").ToString) Then objPhongHoc.ID_loai_phong = row("ID_loai_phong")
            If row.Table.Columns.Contains("Thiet_bi") Then If Not String.IsNullOrEmpty(row("Thiet_bi").ToString) Then objPhongHoc.Thiet_bi = row("Thiet_bi")
            If row.Table.Columns.Contains("ID_co_so") Then If Not String.IsNullOrEmpty(row("ID_co_so").ToString) Then objPhongHoc.ID_co_so = row("ID_co_so")
            If row.Table.Columns.Contains("ID_hinh_thuc") Then If Not String.IsNullOrEmpty(row("ID_hinh_thuc").ToString) Then objPhongHoc.ID_hinh_thuc = row("ID_hinh_thuc")
            If row.Table.Columns.Contains("Khong_ToChucThi") Then If Not String.IsNullOrEmpty(row("Khong_ToChucThi").ToString) Then objPhongHoc.Khong_ToChucThi = row("Khong_ToChucThi")
            If row.Table.Columns.Contains("Khong_XepLichHoc") Then If Not String.IsNullOrEmpty(row("Khong_XepLichHoc").ToString) Then objPhongHoc.Khong_XepLichHoc = row("Khong_XepLichHoc")
            If row.Table.Columns.Contains("Ghi_chu") Then If Not String.IsNullOrEmpty(row("Ghi_chu").ToString) Then objPhongHoc.Ghi_chu = row("Ghi_chu").ToString
            If row.Table.Columns.Contains("isCo_so_thuc_hanh_thuc_tap") Then If Not String.IsNullOrEmpty(row("isCo_so_thuc_hanh_thuc_tap").ToString) Then objPhongHoc.isCo_so_thuc_hanh_thuc_tap = row("isCo_so_thuc_hanh_thuc_tap")
            If row.Table.Columns.Contains("Mo_ta_co_so_thuc_tap") Then If Not String.IsNullOrEmpty(row("Mo_ta_co_so_thuc_tap").ToString) Then objPhongHoc.Mo_ta_co_so_thuc_tap = row("Mo_ta_co_so_thuc_tap").ToString
            If row.Table.Columns.Contains("isNgoai_tinh") Then If Not String.IsNullOrEmpty(row("isNgoai_tinh").ToString) Then objPhongHoc.isNgoai_tinh = CBool(row("isNgoai_tinh").ToString)
            ' frmPhongHoc is shown modally; Thoat being true is taken as confirmation, and
            ' getValueFromUI then supplies a new object holding the edited values.
            Dim frmGetPhongHoc As New frmPhongHoc
            frmGetPhongHoc.setValueToUI(objPhongHoc)
            frmGetPhongHoc.ShowDialog()
            If frmGetPhongHoc.Thoat Then
                objPhongHoc = frmGetPhongHoc.getValueFromUI
                ' Seventeen parameters (indexes 0 to 16). ID_phong comes from the original grid
                ' row, not from the dialog's object, so the update always targets the room that
                ' was focused.
                Dim pars(16) As SqlClient.SqlParameter
                pars(0) = New SqlClient.SqlParameter("@ID_co_so", objPhongHoc.ID_co_so)
                pars(1) = New SqlClient.SqlParameter("@ID_phong", row("ID_phong"))
                pars(2) = New SqlClient.SqlParameter("@ID_nha", objPhongHoc.ID_nha)
                pars(3) = New SqlClient.SqlParameter("@ID_tang", objPhongHoc.ID_tang)
                pars(4) = New SqlClient.SqlParameter("@So_phong", objPhongHoc.So_phong)
                pars(5) = New SqlClient.SqlParameter("@Suc_chua", objPhongHoc.Suc_chua)
                pars(6) = New SqlClient.SqlParameter("@So_sv", objPhongHoc.So_sv)
                pars(7) = New SqlClient.SqlParameter("@ID_loai_phong", objPhongHoc.ID_loai_phong)
                pars(8) = New SqlClient.SqlParameter("@Thiet_bi", objPhongHoc.Thiet_bi)
                pars(9) = New SqlClient.SqlParameter("@Ghi_chu", objPhongHoc.Ghi_chu)
                pars(10) = New SqlClient.SqlParameter("@Khong_ToChucThi", objPhongHoc.Khong_ToChucThi)
                pars(11) = New SqlClient.SqlParameter("@ID_hinh_thuc", objPhongHoc.ID_hinh_thuc)
                pars(12) = New SqlClient.SqlParameter("@Khong_XepLichHoc", objPhongHoc.Khong_XepLichHoc)
                pars(13) = New SqlClient.SqlParameter("@Suc_chua_thi", objPhongHoc.Suc_chua_thi)
                pars(14) = New SqlClient.SqlParameter("@isCo_so_thuc_hanh_thuc_tap", objPhongHoc.isCo_so_thuc_hanh_thuc_tap)
                pars(15) = New SqlClient.SqlParameter("@Mo_ta_co_so_thuc_tap", objPhongHoc.Mo_ta_co_so_thuc_tap)
                pars(16) = New SqlClient.SqlParameter("@isNgoai_tinh", objPhongHoc.isNgoai_tinh)
                ESSConnect.Connect.ExecuteSP("PLAN_PhongHoc_Update", pars)
                MessageBox.Show("Đã cập nhật thành công !", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The room may now belong to another site, building or floor. SetNodeSelect tries
                ' to select the matching node; if it succeeds the grid is reloaded directly,
                ' otherwise the whole tree is redrawn.
                If Me.TrvPhongHoc.SetNodeSelect(objPhongHoc.ID_co_so, objPhongHoc.ID_nha, objPhongHoc.ID_tang) Then
                    LoadPhongHoc()
                Else
                    Me.TrvPhongHoc.HienThi_ESSTreeView()
                End If
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a room. When a row is focused, its site, building and floor seed the new room so it
    ''' defaults to the same place; with the empty-list placeholder focused these seeds are 0.
    ''' </summary>
    Private Sub btnThemPhong_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnThemPhong.ItemClick
        Try
            Dim objPhongHoc As New ESS.Objects.PhongHoc
            If Not IsNothing(grvDanhSach.GetFocusedDataRow) Then
                objPhongHoc.ID_co_so = grvDanhSach.GetFocusedDataRow("ID_co_so")
                objPhongHoc.ID_nha = grvDanhSach.GetFocusedDataRow("ID_nha")
                objPhongHoc.ID_tang = grvDanhSach.GetFocusedDataRow("ID_tang")
            End If
            Dim frmGetPhongHoc As New frmPhongHoc
            frmGetPhongHoc.setValueToUI(objPhongHoc)
            frmGetPhongHoc.ShowDialog()
            If frmGetPhongHoc.Thoat Then
                objPhongHoc = frmGetPhongHoc.getValueFromUI
                ' Sixteen parameters with no ID_phong, because the insert procedure receives no
                ' room key; the rest match the update fields.
                Dim pars(15) As SqlClient.SqlParameter
                pars(0) = New SqlClient.SqlParameter("@ID_co_so", objPhongHoc.ID_co_so)
                pars(1) = New SqlClient.SqlParameter("@ID_nha", objPhongHoc.ID_nha)
                pars(2) = New SqlClient.SqlParameter("@ID_tang", objPhongHoc.ID_tang)
                pars(3) = New SqlClient.SqlParameter("@So_phong", objPhongHoc.So_phong)
                pars(4) = New SqlClient.SqlParameter("@Suc_chua", objPhongHoc.Suc_chua)
                pars(5) = New SqlClient.SqlParameter("@So_sv", objPhongHoc.So_sv)
                pars(6) = New SqlClient.SqlParameter("@ID_loai_phong", objPhongHoc.ID_loai_phong)
                pars(7) = New SqlClient.SqlParameter("@Thiet_bi", objPhongHoc.Thiet_bi)
                pars(8) = New SqlClient.SqlParameter("@Khong_ToChucThi", objPhongHoc.Khong_ToChucThi)
                pars(9) = New SqlClient.SqlParameter("@ID_hinh_thuc", objPhongHoc.ID_hinh_thuc)
                pars(10) = New SqlClient.SqlParameter("@Khong_XepLichHoc", objPhongHoc.Khong_XepLichHoc)
                pars(11) = New SqlClient.SqlParameter("@Suc_chua_thi", objPhongHoc.Suc_chua_thi)
                pars(12) = New SqlClient.SqlParameter("@Ghi_chu", objPhongHoc.Ghi_chu)
                pars(13) = New SqlClient.SqlParameter("@isCo_so_thuc_hanh_thuc_tap", objPhongHoc.isCo_so_thuc_hanh_thuc_tap)
                pars(14) = New SqlClient.SqlParameter("@Mo_ta_co_so_thuc_tap", objPhongHoc.Mo_ta_co_so_thuc_tap)
                pars(15) = New SqlClient.SqlParameter("@isNgoai_tinh", objPhongHoc.isNgoai_tinh)
                ESSConnect.Connect.ExecuteSP("PLAN_PhongHoc_Insert", pars)
                MessageBox.Show("Đã thêm thành công !", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Same refresh rule as after an edit: select the new room's node and reload, or
                ' redraw the tree if no node matches.
                If Me.TrvPhongHoc.SetNodeSelect(objPhongHoc.ID_co_so, objPhongHoc.ID_nha, objPhongHoc.ID_tang) Then
                    LoadPhongHoc()
                Else
                    Me.TrvPhongHoc.HienThi_ESSTreeView()
                End If
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every room returned by GetChonGirdView after one Yes/No prompt that shows the count,
    ''' with one procedure call per room and a single reload at the end. If a call throws midway,
    ''' the rooms already deleted stay deleted and the grid is not reloaded, because control jumps
    ''' to the Catch.
    ''' </summary>
    Private Sub btnXoaPhong_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnXoaPhong.ItemClick
        Try
            Dim dt As DataTable = GetChonGirdView(grvDanhSach)
            If dt.Rows.Count > 0 Then
                If MessageBox.Show(String.Format("Xác nhận cho thao tác xoá {0} phòng này ??", dt.Rows.Count), "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    For Each dr As DataRow In dt.Rows
                        Dim pars As New SqlClient.SqlParameter("@ID_phong", dr("ID_phong"))
                        ESSConnect.Connect.ExecuteSP("PLAN_PhongHoc_Delete", pars)
                    Next
                    LoadPhongHoc()
                End If
            Else
                MessageBox.Show("Bạn chưa chọn những phòng cần xoá", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub btnThongTinPhongBan_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnDangKyPhongBan.ButtonClick
        Try
            Dim dr As DataRow = grvDanhSach.GetFocusedDataRow
            If IsNothing(dr) Then Exit Sub
            Dim dt As DataTable = ESSConnect.Connect.SelectTable("SELECT * FROM ML_ThamSoPhongBans WHERE ID_phong = " & dr("ID_phong"))
            If dt.Rows.Count = 0 Then
                Dim objThamSoPhamVi As New ThamSoPhamVi
                Dim frm As New lorlaVia_XacDinhPhamVi(JsonConvert.SerializeObject(objThamSoPhamVi))
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
                ' CBool(frm.Tag) treats the Tag as the dialog's confirm flag; a Tag that cannot
                ' convert raises an exception that the Catch reports.
                If CBool(frm.Tag) Then
                    Dim objR As ThamSoPhamVi = JsonConvert.DeserializeObject(Of ThamSoPhamVi)(frm.mobjRe)
                    Dim pars(6) As SqlClient.SqlParameter
                    pars(0) = New SqlClient.SqlParameter("@TT", 1)
                    pars(1) = New SqlClient.SqlParameter("@ID_phong", dr("ID_phong"))
                    pars(2) = New SqlClient.SqlParameter("@isGiai_doan", objR.isGiai_doan)
                    pars(3) = New SqlClient.SqlParameter("@Tu_ngay", objR.Tu_ngay)
                    pars(4) = New SqlClient.SqlParameter("@Den_ngay", objR.Den_ngay)
                    pars(5) = New SqlClient.SqlParameter("@Json", JsonConvert.SerializeObject(objR.liPham_vi))
                    pars(6) = New SqlClient.SqlParameter("@Ghi_chu", objR.Ghi_chu)
                    ESSConnect.Connect.ExecuteSP("ML_ThamSoPhongBans_Insert", pars)
                    mdlMsg.Thongbao("Thành công")
                End If
            Else
                Dim frm As New lorlaVia_ThamSoPhongBans(dr("ID_phong"))
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Exports whatever the grid currently shows, including any placeholder row.
    ''' </summary>
    Private Sub btnXuatExcel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnXuatExcel.ItemClick
        ExportGirdControlToFile(grcDanhSach)
    End Sub

    ''' <summary>
    ''' Before the settings form opens, every grid column whose FieldName does not contain "T." gets
    ''' a settings row for the current user if it has none. New rows get TT 0, isEdit 1 and isActive
    ''' taken from the column's current visibility, with single quotes doubled inside the N''
    ''' literals. When the form's Tag is true, the settings are applied again; any exception in this
    ''' handler is ignored.
    ''' </summary>
    Private Sub btnCaiDatTruongSuDung_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnCaiDatTruongSuDung.ItemClick
        Try
            Dim dt As DataTable = ESSConnect.Connect.SelectTable($"SELECT * FROM {mTableFileName} WHERE UserID = '{gobjUser.UserID}'")
            For Each col As DevExpress.XtraGrid.Columns.GridColumn In grvDanhSach.Columns
                If Not col.FieldName.Contains("T.") Then
                    ' The lookup against the user's existing rows is done in memory on the table
                    ' loaded above, so only missing FieldNames are inserted.
                    Dim foundRows As DataRow() = dt.Select("FieldName = '" & col.FieldName & "'")
                    If foundRows.Length = 0 Then
                        Dim iActive As Integer = 1
                        Dim iEdit As Integer = 1
                        If Not col.Visible Then iActive = 0
                        ESSConnect.Connect.Execute($"INSERT INTO {mTableFileName}(FieldName,Caption,TT,isActive,isEdit,UserID) VALUES (N'{col.FieldName.Replace("'", "''")}',N'{col.Caption.Replace("'", "''")}',0,{iActive},{iEdit},'{gobjUser.UserID}')")
                    End If
                End If
            Next
            Dim frm As New frmThietLapThongTinFieldName(mTableFileName)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If CBool(frm.Tag) Then
                Me.SetColInGridView()
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Applies the user's stored settings to the grid. It first rebuilds mliColNotEdit from rows
    ''' whose isEdit is false, treating an empty isEdit as not locked. Each column with a matching
    ''' row then takes the first row's Caption and its isActive as visibility. A column with no
    ''' settings row keeps its designer caption, visibility and edit state unless the "T." rule
    ''' locks it. Exceptions are ignored, leaving the grid as it was.
    ''' </summary>
    Private Sub SetColInGridView()
        Try
            Dim dt As DataTable = ESSConnect.Connect.SelectTable($"SELECT * FROM {mTableFileName} WHERE UserID = '{gobjUser.UserID}'")
            mliColNotEdit.Clear()
            For Each dr As DataRow In dt.Rows
                If Not String.IsNullOrEmpty(dr("isEdit").ToString) Then
                    ' isEdit is compared with False through late binding, so bit columns and
                    ' values that convert to booleans both work.
                    If dr("isEdit") = False Then
                        mliColNotEdit.Add(dr("FieldName").ToString)
                    End If
                End If
            Next
            For Each col As DevExpress.XtraGrid.Columns.GridColumn In grvDanhSach.Columns
                Dim foundRows As DataRow() = dt.Select("FieldName = '" & col.FieldName & "'")
                If foundRows.Length > 0 Then
                    col.Caption = foundRows(0)("Caption").ToString
                    col.Visible = CBool(foundRows(0)("isActive"))
                End If
                ' Columns listed as not editable, and any FieldName containing "T.", are made
                ' read-only; a column whose settings row marks it editable again is unlocked.
                If mliColNotEdit.Contains(col.FieldName.ToString) Or col.FieldName.Contains("T.") Then
                    col.OptionsColumn.AllowEdit = False
                ElseIf foundRows.Length > 0 Then
                    col.OptionsColumn.AllowEdit = True
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds one lock-schedule entry with the same scope to every selected room. It aborts with a
    ''' warning when nothing is selected, and does nothing if the scope dialog is cancelled.
    ''' </summary>
    Private Sub btnDatLichKhoaPhong_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnDatLichKhoaPhong.ItemClick
        Try
            Dim dt As DataTable = GetChonGirdView(grvDanhSach)
            If dt.Rows.Count = 0 Then
                MessageBox.Show("Bạn chưa chọn phòng học nào./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Dim objThamSoPhamVi As New ThamSoPhamVi
            Dim frm As New lorlaVia_XacDinhPhamVi(JsonConvert.SerializeObject(objThamSoPhamVi))
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If CBool(frm.Tag) Then
                Dim objR As ThamSoPhamVi = JsonConvert.DeserializeObject(Of ThamSoPhamVi)(frm.mobjRe)
                ' Existing entries for all selected rooms are loaded once with an IN list built by
                ' GetTableList, and the next TT per room is counted from this snapshot.
                Dim dtTS As DataTable = ESSConnect.Connect.SelectTable($"SELECT * FROM ML_ThamSoPhongBans WHERE ID_phong IN ({GetTableList(dt, "ID_phong")})")
                For Each dr As DataRow In dt.Rows
                    Dim iTT As Integer = 1
                    ' TT is one more than the room's existing entry count: a room with two entries
                    ' gets TT 3, a room with none gets TT 1.
                    Dim foundRows As DataRow() = dtTS.Select("ID_phong = " & dr("ID_phong"))
                    If foundRows.Length > 0 Then
                        iTT = foundRows.Length + 1
                    End If
                    Dim pars(6) As SqlClient.SqlParameter
                    pars(0) = New SqlClient.SqlParameter("@TT", iTT)
                    pars(1) = New SqlClient.SqlParameter("@ID_phong", dr("ID_phong"))
                    pars(2) = New SqlClient.SqlParameter("@isGiai_doan", objR.isGiai_doan)
                    pars(3) = New SqlClient.SqlParameter("@Tu_ngay", objR.Tu_ngay)
                    pars(4) = New SqlClient.SqlParameter("@Den_ngay", objR.Den_ngay)
                    pars(5) = New SqlClient.SqlParameter("@Json", JsonConvert.SerializeObject(objR.liPham_vi))
                    pars(6) = New SqlClient.SqlParameter("@Ghi_chu", objR.Ghi_chu)
                    ESSConnect.Connect.ExecuteSP("ML_ThamSoPhongBans_Insert", pars)
                Next
                MessageBox.Show("Thành công./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Edits the subjects linked to the focused room. The current ID_mon values are passed to
    ''' lorlaVia_ChonMonHocs as a comma list, and the dialog returns its choice in mID_mon_chons.
    ''' </summary>
    Private Sub btnPhamViMon_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnPhamViMon.ButtonClick
        Try
            Dim dr As DataRow = grvDanhSach.GetFocusedDataRow
            If IsNothing(dr) Then Exit Sub
            Dim dt As DataTable = ESSConnect.Connect.SelectTable("SELECT * FROM dbo.ML_ThamSoPhongHocMonHoc WHERE ID_phong = " & dr("ID_phong"))
            Dim filter As String = GetTableList(dt, "ID_mon")
            Dim frm As New lorlaVia_ChonMonHocs(filter)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If CBool(frm.Tag) Then
                Dim ID_mon_chons As String = frm.mID_mon_chons
                ' An empty choice removes every subject link for the room.
                If ID_mon_chons = "" Then
                    'Xoá hết 
                    ESSConnect.Connect.Execute("DELETE ML_ThamSoPhongHocMonHoc WHERE ID_phong = " & dr("ID_phong"))
                Else
                    ' Syncs the room's links to the chosen list: links not in the list are
                    ' deleted, and missing ones are inserted behind IF NOT EXISTS so pairs already
                    ' stored are not doubled. With existing 4 and 5 and a choice of "5,9", link 4
                    ' is deleted, 5 is kept and 9 is inserted.
                    Dim values As String() = ID_mon_chons.Split(",")
                    For Each mon As DataRow In dt.Rows
                        ' Each stored ID_mon is compared as text with the split pieces, so a piece
                        ' with extra spaces would not match and its row would be deleted.
                        If Not values.Contains(mon("ID_mon")) Then
                            ESSConnect.Connect.Execute("DELETE ML_ThamSoPhongHocMonHoc WHERE ID_phong = " & dr("ID_phong") & " AND ID_mon = " & mon("ID_mon"))
                        End If
                    Next
                    For i As Integer = 0 To values.Length - 1
                        ' Each insert has its own Try, so one bad ID, for example a piece CInt
                        ' cannot parse, is skipped and the remaining subjects are still linked.
                        Try
                            ESSConnect.Connect.Execute("IF NOT EXISTS(SELECT * FROM dbo.ML_ThamSoPhongHocMonHoc WHERE ID_phong = " & dr("ID_phong") & " AND ID_mon = " & CInt(values(i)) & " ) " & vbCrLf &
                                                      "BEGIN " & vbCrLf &
                                                      "    INSERT INTO ML_ThamSoPhongHocMonHoc(ID_phong,ID_mon,Ghi_chu) VALUES(" & dr("ID_phong") & "," & CInt(values(i)) & ",N'') " & vbCrLf &
                                                      "END")
                        Catch ex As Exception
                        End Try
                    Next
                End If
                ' Shown once after all deletes and inserts, whether or not any single insert was
                ' skipped.
                mdlMsg.Thongbao("Hoàn thành!!", MsgBoxStyle.Information)
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
