' Manages the planned invigilator assignments for the exam round selected in luDot. It summarises
' how many staff each unit has been given per exam slot, builds the columns of the per-unit
' quantity grid, deletes whole exam slots, tops detail rows up to each unit's quota, and lets
' users drag staff rows onto detail rows. Data is read through ESSConnect into DataTables bound to
' DevExpress grids, and every change is written straight back with SQL. Views are then refreshed
' by calling LoadDataSoLuongDuKien, LoadDataChiTietDuKien and LoadDataTongHop in that order. The
' mouse-down and mouse-move handlers share the downHitInfo field, so a drag starts only after the
' pointer leaves the system drag rectangle around a pressed data row.
Imports DevExpress.XtraSplashScreen

Partial Public Class lorlaVia_GanCanBoCoiThiDuKien
    Inherits System.Windows.Forms.Form

#Region "Declare constants and variables"
#End Region

#Region "Custom functions and procedures"

    ''' <summary>
    ''' Fills the summary grid with one row per unit per planned slot of the round. The Trang_thai
    ''' column compares the unit's quota (g.So_luong) with the number of its detail rows whose ID_cb
    ''' matches a PLAN_GiaoVien staff record. For example, a quota of 3 with 2 matching rows shows
    ''' "2/3", and 3 or more matching rows shows "Đã gán". Detail rows that match no staff record
    ''' are not counted.
    ''' </summary>
    Private Sub LoadDataTongHop()
        Try
            ' When no round is selected, nothing is queried and the grid keeps whatever it showed
            ' before.
            If IsNumeric(luDot.EditValue) Then
                Dim sSql As String
                ' The round id fills both {0} placeholders, once in the inner count and once in
                ' the outer filter. TietDisplay is the stored Tiet plus one, so a stored period 0
                ' is shown as 1.
                sSql = String.Format("Select d.ID_dv, d.Ten_dv, g.So_luong, (a.Tiet + 1) As TietDisplay, a.*, i.Ten_ca, H.Gio_bat_dau, 
CASE WHEN dg.So_luong_da_gan >= g.So_luong THEN N'Đã gán' ELSE CONCAT(ISNULL(dg.So_luong_da_gan,0),'/', g.So_luong) END AS Trang_thai 
FROM dbo.TCT_DotThi_CanBoCoiThiDuKien a JOIN 
dbo.TCT_DotThi_CanBoCoiThiDuKienDonVi g ON a.ID_gan_cb = g.ID_gan_cb JOIN 
dbo.HR_DM_DONVIQUANLY d ON d.ID_dv = g.ID_dv LEFT JOIN 
dbo.dmGioThi h ON h.Tiet = a.Tiet JOIN 
dbo.dmCaHoc i ON i.Ca =h.Ca LEFT JOIN 
( 
    SELECT DISTINCT dkk.ID_gan_du_kien, COUNT(*) AS So_luong_da_gan 
    FROM 
    dbo.TCT_DotThi_CanBoCoiThiDuKien dk JOIN 
    dbo.TCT_DotThi_CanBoCoiThiDuKienDonVi dkk ON dkk.ID_gan_cb = dk.ID_gan_cb JOIN 
    dbo.TCT_DotThi_CanBoCoiThiDuKienChiTiet ct ON ct.ID_gan_du_kien = dkk.ID_gan_du_kien JOIN 
    dbo.PLAN_GiaoVien gv ON gv.ID_cb = ct.ID_cb 
    WHERE dk.ID_dot_thi = {0} 
    GROUP BY dkk.ID_gan_du_kien 
) dg ON dg.ID_gan_du_kien = g.ID_gan_du_kien 
WHERE a.ID_dot_thi = {0} 
ORDER BY a.ID_he, a.ID_khoa, a.ID_bm, a.Ngay_thi, a.Tiet", luDot.EditValue)
                Dim dt As DataTable = ESSConnect.Connect.SelectTable(sSql, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                ' An empty result would leave a blank grid. A single placeholder row with
                ' ID_gan_cb 0 and a "no schedule" unit name is added instead, and the caption is
                ' changed to match.
                If dt.Rows.Count = 0 Then
                    Dim drNew As DataRow = dt.NewRow
                    drNew("ID_gan_cb") = 0
                    drNew("Ten_dv") = "Chưa có lịch"
                    dt.Rows.Add(drNew)
                    grvTongHopGanCanBo.ViewCaption = "Chưa có lịch dự kiến được tạo"
                Else
                    grvTongHopGanCanBo.ViewCaption = "Tổng hợp tình trạng gán cán bộ"
                End If
                grcTongHopGanCanBo.DataSource = dt
            End If

        Catch ex As Exception
            ' Any failure, from SQL or from data binding, is reported as an information message
            ' and the grid's data source is left unchanged.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds grvDanhSach from scratch. Four fixed-left time columns come first, then one column
    ''' per row of mdtDonVi bound to "DK." plus the unit id (unit 5 gives field "DK.5"), then a
    ''' fixed-right total column and a delete-button column. Exceptions are swallowed, so a failure
    ''' part-way leaves a partly built grid with no message.
    ''' </summary>
    Private Sub FormatGird()
        Try
            ' Clearing the data source and the columns first lets this run again without
            ' duplicating the unit columns.
            grcDanhSach.DataSource = Nothing
            grvDanhSach.Columns.Clear()
            grvDanhSach.OptionsView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleIfExpanded
            grvDanhSach.OptionsView.ShowFooter = True

            Dim colNgayThi = CreateGridColumn("Ngày thi", "Ngay_thi", grvDanhSach, DevExpress.Utils.HorzAlignment.Center, True, False)
            Dim colTenCa = CreateGridColumn("Buổi thi", "Ten_ca", grvDanhSach, DevExpress.Utils.HorzAlignment.Near, True, False)
            Dim colTiet = CreateGridColumn("Tiết", "TietDisplay", grvDanhSach, DevExpress.Utils.HorzAlignment.Center, True, False)
            Dim colGioBD = CreateGridColumn("Giờ bắt đầu", "Gio_bat_dau", grvDanhSach, DevExpress.Utils.HorzAlignment.Near, True, False)
            colNgayThi.OptionsColumn.FixedWidth = True
            colTenCa.OptionsColumn.FixedWidth = True
            colTiet.OptionsColumn.FixedWidth = True
            colGioBD.OptionsColumn.FixedWidth = True
            colNgayThi.Width = 70
            colTenCa.Width = 50
            colTiet.Width = 30
            colGioBD.Width = 70
            colNgayThi.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
            colTenCa.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
            colTiet.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
            colGioBD.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
            For Each dr As DataRow In mdtDonVi.Rows
                Dim col = CreateGridColumn(dr("Ten_dv"), "DK." & dr("ID_dv"), grvDanhSach, DevExpress.Utils.HorzAlignment.Center, True, True)
                col.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False
            Next
            Dim colTong = CreateGridColumn("Tổng", "Tong", grvDanhSach, DevExpress.Utils.HorzAlignment.Center, True, True)
            colTong.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False
            Dim colXoa = CreateGridColumn("Xóa", "Xoa", grvDanhSach, DevExpress.Utils.HorzAlignment.Center, True, False)
            colXoa.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False
            colXoa.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
            colTong.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
            ' The button editor hides its text box, so the cell shows only the glyph button.
            ' btnXoa_ButtonClick matches on Kind Glyph and the caption "Xóa", so changing that
            ' caption here stops deletion from firing.
            Dim rep As New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
            rep.Buttons.Clear()
            rep.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            Dim btn As New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph)
            btn.Caption = "Xóa"
            btn.Image = My.Resources.Remove
            rep.Buttons.Add(btn)
            ' A new repository item is created on each call, and the handler is attached to that
            ' new item only.
            AddHandler rep.ButtonClick, AddressOf btnXoa_ButtonClick
            colXoa.ColumnEdit = rep
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Deletes a whole planned slot: the slot row, then its detail rows, then its per-unit rows.
    ''' The grids are then reloaded in the same order btnTai_Click uses.
    ''' </summary>
    Private Sub btnXoa_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        Dim btnEdit As DevExpress.XtraEditors.ButtonEdit = TryCast(sender, DevExpress.XtraEditors.ButtonEdit)
        If e.Button.Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph Then
            If e.Button.Caption = "Xóa" Then
                Dim dr As DataRow = grvDanhSach.GetFocusedDataRow()
                If IsNothing(dr) Then
                    Exit Sub
                End If
                ' Only rows with a positive ID_gan_cb are deleted, so a placeholder row holding 0
                ' never triggers the confirmation or any SQL.
                If dr("ID_gan_cb") > 0 Then
                    Dim ls = MessageBox.Show("Xác nhận xóa ngày thi này khỏi phạm vi thiết lập gán cán bộ coi thi dự kiến??", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If ls <> Windows.Forms.DialogResult.Yes Then Exit Sub
                    ESSConnect.Connect.Execute(String.Format("DELETE TCT_DotThi_CanBoCoiThiDuKien WHERE ID_gan_cb = {0}", dr("ID_gan_cb")))
                    ' The detail rows are found through the per-unit table. That delete must
                    ' therefore run before the per-unit rows are removed on the next statement, or
                    ' those detail rows could no longer be reached by ID_gan_cb.
                    ESSConnect.Connect.Execute(String.Format("DELETE b 
FROM TCT_DotThi_CanBoCoiThiDuKienDonVi a JOIN 
dbo.TCT_DotThi_CanBoCoiThiDuKienChiTiet b ON b.ID_gan_du_kien = a.ID_gan_du_kien 
WHERE a.ID_gan_cb = {0}", dr("ID_gan_cb")))
                    ESSConnect.Connect.Execute(String.Format("DELETE TCT_DotThi_CanBoCoiThiDuKienDonVi WHERE ID_gan_cb = {0}", dr("ID_gan_cb")))
                    LoadDataSoLuongDuKien()
                    LoadDataChiTietDuKien()
                    LoadDataTongHop()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Synchronises the planned slots with the scheduled exam rooms of the round. Each distinct
    ''' exam date and period with no slot row gets a new slot. For each existing slot, every unit
    ''' row gets blank detail rows until it has as many detail rows as its quota. Surplus detail
    ''' rows are never removed.
    ''' </summary>
    Private Sub KiemTraDungDanDuLieu()
        Try
            If IsNumeric(luDot.EditValue) Then
                ' Rooms with no exam date or a negative Tu_tiet are excluded. A start period with
                ' no dmGioThi match becomes Tiet 0. DISTINCT over the selected columns collapses
                ' the grouped rows to one per date and period.
                Dim dtCaThi = ESSConnect.Connect.SelectTable(String.Format("SELECT DISTINCT a.ID_dot_thi, 0 ID_he, 0 ID_khoa, 0 ID_bm, 0 So_luong, a.Ngay_thi, ISNULL(tg.Tiet, 0) Tiet
FROM 
dbo.TCT_DotThi_Phong a JOIN 
dbo.dmMonHoc e On a.ID_mons = e.ID_mon JOIN 
dbo.TCT_DotThi_Mon f On a.ID_dot_thi = f.ID_dot_thi And a.ID_mons = f.ID_mon AND f.[Group] = a.[Group] AND f.ID_thanh_phan_thi = a.ID_thanh_phan_thi LEFT JOIN 
dbo.dmHinhThucThi g On f.ID_hinh_thuc = g.ID_hinh_thuc JOIN 
dbo.TCT_DotThi_DuKienMoPhong h On a.ID_dot_thi = h.ID_dot_thi And a.ID_mons = h.ID_mons AND h.[Group] = a.[Group] AND h.ID_thanh_phan_thi = a.ID_thanh_phan_thi LEFT JOIN 
dbo.dmGioThi tg On tg.Tiet = a.Tu_tiet LEFT JOIN 
dbo.dmThanhPhanThi tpt On a.ID_thanh_phan_thi = tpt.ID_thanh_phan_thi LEFT JOIN 
dbo.dmBoMon bm On bm.ID_bm = e.ID_bm LEFT JOIN 
dbo.dmKhoa khoa On khoa.ID_khoa = bm.ID_khoa 
WHERE a.Ngay_thi Is Not NULL And a.Tu_tiet >=0 And a.ID_dot_thi = {0} 
GROUP BY a.ID_dot_thi, a.ID_thanh_phan_thi, a.[Group], a.Ngay_thi, tg.Tiet
ORDER BY Ngay_thi, Tiet", luDot.EditValue), False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                ' The LEFT JOIN keeps slots that have no unit rows yet; for those, ID_gan_du_kien
                ' and So_luong come back null.
                Dim dtBang = ESSConnect.Connect.SelectTable(String.Format("SELECT a.ID_gan_cb, a.Ngay_thi, a.Tiet, b.ID_gan_du_kien, b.ID_dv, b.So_luong 
FROM TCT_DotThi_CanBoCoiThiDuKien a LEFT JOIN 
TCT_DotThi_CanBoCoiThiDuKienDonVi b ON a.ID_gan_cb = b.ID_gan_cb
WHERE a.ID_dot_thi = {0}", luDot.EditValue), False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim dtChiTiet = ESSConnect.Connect.SelectTable(String.Format("SELECT c.*
FROM TCT_DotThi_CanBoCoiThiDuKien a JOIN 
TCT_DotThi_CanBoCoiThiDuKienDonVi b ON a.ID_gan_cb = b.ID_gan_cb JOIN 
TCT_DotThi_CanBoCoiThiDuKienChiTiet c ON b.ID_gan_du_kien = c.ID_gan_du_kien 
WHERE a.ID_dot_thi = {0}", luDot.EditValue), False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

                For Each dr As DataRow In dtCaThi.Rows
                    ' The date is reformatted as yyyy-MM-dd between # marks because
                    ' DataTable.Select needs that literal form. The period is matched numerically
                    ' against the slot table.
                    Dim drBang = dtBang.Select(String.Format("Ngay_thi = #{0}# And Tiet = {1}", CDate(dr("Ngay_thi").ToString()).ToString("yyyy-MM-dd"), dr("Tiet")))
                    If drBang.Length = 0 Then
                        ' A new slot starts with zero system, faculty, department and quantity. No
                        ' unit rows are created here, so its detail rows can only be added on a
                        ' later run, once unit quotas exist.
                        Dim sSql = "INSERT INTO TCT_DotThi_CanBoCoiThiDuKien(ID_dot_thi, ID_he, ID_khoa, ID_bm, Ngay_thi, Tiet, So_luong) VALUES (@ID_dot_thi,@ID_he,@ID_khoa,@ID_bm,@Ngay_thi,@Tiet,@So_luong) Select @@IDENTITY"
                        Dim pas(6) As SqlClient.SqlParameter
                        pas(0) = New SqlClient.SqlParameter("@ID_dot_thi", luDot.EditValue)
                        pas(1) = New SqlClient.SqlParameter("@ID_he", 0)
                        pas(2) = New SqlClient.SqlParameter("@ID_khoa", 0)
                        pas(3) = New SqlClient.SqlParameter("@ID_bm", 0)
                        ' The parameter is typed DateTime but given the date's string form,
                        ' leaving the conversion to the SQL client.
                        pas(4) = New SqlClient.SqlParameter("@Ngay_thi", SqlDbType.DateTime)
                        pas(4).Value = dr("Ngay_thi").ToString()
                        pas(5) = New SqlClient.SqlParameter("@Tiet", dr("Tiet").ToString())
                        pas(6) = New SqlClient.SqlParameter("@So_luong", 0)
                        Dim obj As Integer = ESSConnect.Connect.ExecuteScalar(sSql, pas)
                    Else
                        For Each drb In drBang
                            ' Skips slot rows produced by the LEFT JOIN that have no unit row.
                            If String.IsNullOrEmpty(drb("ID_gan_du_kien").ToString()) Then
                                Continue For
                            End If
                            Dim ID_gan_du_kien = CInt(drb("ID_gan_du_kien").ToString())
                            Dim So_luong = CInt(drb("So_luong").ToString())
                            Dim drajk = dtChiTiet.Select("ID_gan_du_kien = " & ID_gan_du_kien)
                            ' Example: a quota of 4 with 1 existing detail row runs the loop from
                            ' 0 to 2, inserting 3 rows with an empty ID_cb.
                            If drajk.Length < So_luong Then
                                For index As Integer = 0 To So_luong - drajk.Length - 1
                                    ESSConnect.Connect.Execute(String.Format("INSERT INTO TCT_DotThi_CanBoCoiThiDuKienChiTiet(ID_gan_du_kien, ID_cb) VALUES({0},'')", ID_gan_du_kien))
                                Next
                            End If
                        Next
                    End If
                Next
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Remembers where a plain left click landed on a data row of either grid, so MouseMove can
    ''' decide whether to start a drag. Clicks with Shift, Ctrl or Alt held, and clicks on negative
    ''' row handles, leave downHitInfo empty.
    ''' </summary>
    Private Sub grvDanhSach_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grvDanhSachKhaiBao.MouseDown, grvGiaoVien.MouseDown
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        ' Reset on every press, so a stale hit from an earlier click can never start a drag.
        downHitInfo = Nothing

        Dim hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))

        If ModifierKeys <> Keys.None Then
            Return
        End If
        ' verify whether a mouse button is clicked on a data cell
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso Not (hitInfo.RowHandle < 0) Then
            downHitInfo = hitInfo
        End If
    End Sub

    ''' <summary>
    ''' Starts a drag once the pointer leaves a rectangle of SystemInformation.DragSize centred on
    ''' the press point. With a 4×4 drag size and a press at (100,50), the rectangle spans (98,48)
    ''' to (102,52), so moving to (103,50) starts the drag.
    ''' </summary>
    Private Sub grvDanhSach_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grvDanhSachKhaiBao.MouseMove, grvGiaoVien.MouseMove
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        ' Check whether a mouse button is pressed
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            Dim dragRect As New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - dragSize.Width / 2), CInt(downHitInfo.HitPoint.Y - dragSize.Height / 2)), dragSize)

            ' Check whether a mouse pointer leaves the drag rectangle 
            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim dr As DataRow = view.GetDataRow(downHitInfo.RowHandle)
                ' Begin dragging
                view.GridControl.DoDragDrop(dr, DragDropEffects.Move)
                ' Cleared so that one press starts at most one drag. Marking the mouse event
                ' handled keeps the grid from also processing the move.
                downHitInfo = Nothing
                DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only drops onto grcDanhSachKhaiBao do any work. A staff row carrying ID_cb, dropped onto the
    ''' Ho_ten or Ma_cb cell of a detail row, is saved to the database and copied into that row's
    ''' name and code cells. Drops onto grcGiaoVien only show and close the wait form.
    ''' </summary>
    Private Sub grcDanhSach_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grcDanhSachKhaiBao.DragDrop, grcGiaoVien.DragDrop
        Try
            Try
                If e.Data.GetDataPresent(GetType(DataRow)) Then
                    ' The outer Finally closes the wait form on every path, including exceptions
                    ' already caught by the inner handler.
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                    SplashScreenManager.Default.SetWaitFormDescription("Đang kiểm tra các điều kiện...")
                    Dim grc As DevExpress.XtraGrid.GridControl = TryCast(sender, DevExpress.XtraGrid.GridControl)
                    Dim dtGan As DataTable = TryCast(grc.DataSource, DataTable)
                    Dim drKhaiBao = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)

                    Dim grManHinh As String = grc.Name
                    Select Case grManHinh
                        Case "grcDanhSachKhaiBao"
                            ' Requiring the dragged row to come from a different table prevents
                            ' dropping a row back onto its own grid.
                            If drKhaiBao IsNot Nothing AndAlso dtGan IsNot Nothing AndAlso drKhaiBao.Table IsNot dtGan Then
                                Dim objInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
                                ' Drag coordinates are screen coordinates, so they are converted
                                ' to the grid's client space before the hit test.
                                objInfo = grvDanhSachKhaiBao.CalcHitInfo(grc.PointToClient(New Point(e.X, e.Y)))

                                If drKhaiBao.Table.Columns.Contains("ID_cb") AndAlso objInfo.Column IsNot Nothing AndAlso (objInfo.Column.FieldName.ToString = "Ho_ten" Or objInfo.Column.FieldName.ToString = "Ma_cb") Then
                                    Dim rHandle = objInfo.RowHandle
                                    Dim ID_gan_du_kien As Integer = grvDanhSachKhaiBao.GetRowCellValue(rHandle, "ID_gan_du_kien")
                                    Dim ID_gan_cb_ct As Integer = 0
                                    Dim pas(0) As SqlClient.SqlParameter
                                    pas(0) = New SqlClient.SqlParameter("@ID_cb", drKhaiBao("ID_cb").ToString())
                                    ' A detail row with no ID_gan_cb_ct has no database record
                                    ' yet, so one is inserted and its new identity is written back
                                    ' to the row. A later drop on the same row then takes the
                                    ' UPDATE branch instead of inserting again.
                                    If String.IsNullOrEmpty(grvDanhSachKhaiBao.GetRowCellValue(rHandle, "ID_gan_cb_ct").ToString()) Then
                                        ID_gan_cb_ct = ESSConnect.Connect.ExecuteScalar(String.Format("INSERT INTO dbo.TCT_DotThi_CanBoCoiThiDuKienChiTiet(ID_gan_du_kien, ID_cb) VALUES ({0},@ID_cb) SELECT @@IDENTITY", ID_gan_du_kien), pas)
                                        grvDanhSachKhaiBao.SetRowCellValue(rHandle, "ID_gan_cb_ct", ID_gan_cb_ct)
                                    Else
                                        ID_gan_cb_ct = grvDanhSachKhaiBao.GetRowCellValue(rHandle, "ID_gan_cb_ct")
                                        ESSConnect.Connect.ExecuteScalar("UPDATE TCT_DotThi_CanBoCoiThiDuKienChiTiet SET ID_cb = @ID_cb WHERE ID_gan_cb_ct = " & ID_gan_cb_ct, pas)
                                    End If
                                    grvDanhSachKhaiBao.SetRowCellValue(rHandle, "Ma_cb", drKhaiBao("Ma_cb"))
                                    grvDanhSachKhaiBao.SetRowCellValue(rHandle, "Ho_ten", drKhaiBao("Ho_ten"))
                                End If
                            End If
                    End Select
                End If
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Accepts only DataRow payloads, shown as a move. Anything else is refused with no drop
    ''' effect.
    ''' </summary>
    Private Sub grcDanhSach_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grcDanhSachKhaiBao.DragOver, grcGiaoVien.DragOver
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Adds an empty staff slot under the focused detail row's unit. It inserts a database detail
    ''' row with an empty ID_cb first, then adds a grid row with the same slot fields and the new
    ''' ID_gan_cb_ct, so a later drag onto it updates that record.
    ''' </summary>
    Private Sub btnAdd_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnAdd.ButtonClick
        Try
            Dim dr As DataRow = grvDanhSachKhaiBao.GetFocusedDataRow()
            If IsNothing(dr) Then
                Exit Sub
            End If
            ' A focused row with ID_gan_du_kien 0 has no unit assignment to attach a detail row
            ' to, so nothing is inserted.
            If dr("ID_gan_du_kien") = 0 Then
                Exit Sub
            End If
            Dim ID_gan_cb_ct As Integer = ESSConnect.Connect.ExecuteScalar(String.Format("INSERT INTO dbo.TCT_DotThi_CanBoCoiThiDuKienChiTiet(ID_gan_du_kien, ID_cb) VALUES ({0},'{1}') SELECT @@IDENTITY", dr("ID_gan_du_kien"), ""))
            ' AddNewRow opens the new-item row, and every following SetRowCellValue targets it
            ' through NewItemRowHandle until the grid commits it.
            grvDanhSachKhaiBao.AddNewRow()
            grvDanhSachKhaiBao.SetRowCellValue(DevExpress.XtraGrid.GridControl.NewItemRowHandle, grvDanhSachKhaiBao.Columns("ID_gan_cb"), dr("ID_gan_cb"))
            grvDanhSachKhaiBao.SetRowCellValue(DevExpress.XtraGrid.GridControl.NewItemRowHandle, grvDanhSachKhaiBao.Columns("ID_gan_du_kien"), dr("ID_gan_du_kien"))
            grvDanhSachKhaiBao.SetRowCellValue(DevExpress.XtraGrid.GridControl.NewItemRowHandle, grvDanhSachKhaiBao.Columns("ID_gan_cb_ct"), ID_gan_cb_ct)
            grvDanhSachKhaiBao.SetRowCellValue(DevExpress.XtraGrid.GridControl.NewItemRowHandle, grvDanhSachKhaiBao.Columns("Ten_dv"), dr("Ten_dv"))
            grvDanhSachKhaiBao.SetRowCellValue(DevExpress.XtraGrid.GridControl.NewItemRowHandle, grvDanhSachKhaiBao.Columns("Ngay_thi"), dr("Ngay_thi"))
            grvDanhSachKhaiBao.SetRowCellValue(DevExpress.XtraGrid.GridControl.NewItemRowHandle, grvDanhSachKhaiBao.Columns("TietDisplay"), dr("TietDisplay"))
            grvDanhSachKhaiBao.SetRowCellValue(DevExpress.XtraGrid.GridControl.NewItemRowHandle, grvDanhSachKhaiBao.Columns("Ten_ca"), dr("Ten_ca"))
            grvDanhSachKhaiBao.SetRowCellValue(DevExpress.XtraGrid.GridControl.NewItemRowHandle, grvDanhSachKhaiBao.Columns("Gio_bat_dau"), dr("Gio_bat_dau"))
            SaveLog(701037, LoaiSuKien.Them, gobjUser.FullName & " thêm cán bộ dự kiến")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the focused detail row from the database by ID_gan_cb_ct, then removes the selected
    ''' rows from the grid and logs the deletion.
    ''' </summary>
    Private Sub btnDelete_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnDelete.ButtonClick
        Try
            Dim dr As DataRow = grvDanhSachKhaiBao.GetFocusedDataRow()
            If IsNothing(dr) Then
                Exit Sub
            End If
            ' An ID_gan_cb_ct of 0 means no database record exists, so neither the database nor
            ' the grid is changed.
            If dr("ID_gan_cb_ct") = 0 Then
                Exit Sub
            End If
            ESSConnect.Connect.Execute(String.Format("DELETE TCT_DotThi_CanBoCoiThiDuKienChiTiet WHERE ID_gan_cb_ct = {0}", dr("ID_gan_cb_ct")))
            grvDanhSachKhaiBao.DeleteSelectedRows()
            SaveLog(701037, LoaiSuKien.Xoa, gobjUser.FullName & " xóa cán bộ dự kiến")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the quantity, detail and summary views behind a wait form. Errors are swallowed
    ''' silently, and the wait form is closed in Finally whether or not the loads succeed.
    ''' </summary>
    Private Sub btnTai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTai.Click
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Vui lòng chờ giây lát.")
            LoadDataSoLuongDuKien()
            LoadDataChiTietDuKien()
            LoadDataTongHop()
        Catch ex As Exception
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
#End Region

End Class
