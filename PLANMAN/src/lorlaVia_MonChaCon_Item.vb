' A form for linking child courses to a parent course. The user picks a parent in a lookup, sees
' its existing children in grcDanhSach, and drags catalog rows from grcDanhSachMon into that grid
' to add children. Changing the lookup reloads both grids: the child list comes from
' MARK_MonChaCon, and the catalog shows only courses not yet linked to that parent. MouseDown and
' MouseMove share downHitInfo to start a drag. The insert, delete and cell-edit handlers each
' write to the database, and the insert and delete handlers then reload both grids; all three set
' Me.Tag to True.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports ESSConnect
Public Class lorlaVia_MonChaCon_Item
    ''' <summary>
    ''' Row passed in by the creator; only its ID_mon_cha column is read, to preselect the parent
    ''' course.
    ''' </summary>
    Dim mdr As DataRow
    Public Sub New(dr As DataRow)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mdr = dr
    End Sub
    Private Sub lorlaVia_MonTuongDuong_Item_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        LoadCombobox()
        If Not IsNothing(mdr) Then
            ' Only a positive ID preselects the parent; setting EditValue raises EditValueChanged,
            ' which fills both grids.
            If CInt(mdr("ID_mon_cha").ToString) > 0 Then
                luID_mon_cha.EditValue = CInt(mdr("ID_mon_cha").ToString)
            End If
        End If
        ' Tag acts as a change flag: it stays False until an insert, delete or update succeeds.
        Me.Tag = False
    End Sub
    Private Sub LoadCombobox()

        'Load body
        Dim dt = Connect.SelectTable("SELECT ID_mon, Ky_hieu, Ten_mon, So_hoc_trinh FROM dbo.dmMonHoc", False, CacheConnect.CacheExpiryTime.HalfHour)
        ' ToTable gives the lookup and the grid separate copies, so the two controls never share
        ' one table.
        luID_mon_cha.Properties.DataSource = dt.DefaultView.ToTable
        ' Until a parent is chosen, the drag source lists the whole catalog.
        grcDanhSachMon.DataSource = dt.DefaultView.ToTable
    End Sub
    Private Sub luID_mon_cha_EditValueChanged(sender As Object, e As EventArgs) Handles luID_mon_cha.EditValueChanged
        Try
            ' Joins dmMonHoc twice, once for the parent's code and name and once for the child's,
            ' ordered by parent name and then by ratio.
            Dim dt_ = Connect.SelectTable("SELECT a.*, b.Ky_hieu AS Ky_hieu_mon_cha, b.Ten_mon AS Ten_mon_cha, c.Ky_hieu AS Ky_hieu_mon_con, c.Ten_mon AS Ten_mon_con FROM dbo.MARK_MonChaCon a JOIN 
dbo.dmMonHoc b ON a.ID_mon_cha = b.ID_mon JOIN 
dbo.dmMonHoc c ON a.ID_mon_con = c.ID_mon 
WHERE a.ID_mon_cha = " & luID_mon_cha.EditValue & vbCrLf &
"ORDER BY b.Ten_mon, a.Ty_le", False, CacheConnect.CacheExpiryTime.HalfHour)

            ' With no children, a placeholder row is added, and its ID is left null; the delete
            ' and cell-edit handlers skip rows whose ID is null.
            If dt_.Rows.Count = 0 Then
                Dim dr_ = dt_.NewRow
                dr_("ID_mon_con") = 0
                dr_("Ten_mon_con") = "Chưa có môn nào, hãy kéo thả dòng từ danh mục môn sang"
                dr_("Ty_le") = 0
                dt_.Rows.Add(dr_)
                grvDanhSach.ViewCaption = "Môn này chưa thiết lập môn con"
            Else
                grvDanhSach.ViewCaption = "Có " & dt_.Rows.Count & " môn con"
            End If
            ' DragDrop reads this table back from DataSource to tell drops from this grid apart
            ' from drops from the catalog.
            grcDanhSach.DataSource = dt_

            ' The catalog is narrowed to courses that are not yet children of this parent, so an
            ' already linked course can't be dragged in again.
            Dim dt = Connect.SelectTable("SELECT ID_mon, Ky_hieu, Ten_mon, So_hoc_trinh FROM dbo.dmMonHoc 
WHERE Not EXISTS
(
    SELECT * FROM MARK_MonChaCon WHERE ID_mon_con = ID_mon And ID_mon_cha = " & luID_mon_cha.EditValue & vbCrLf &
")", False, CacheConnect.CacheExpiryTime.HalfHour)
            grcDanhSachMon.DataSource = dt

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub btnThoat_Click(sender As Object, e As EventArgs)
        Close()
    End Sub

    ''' <summary>
    ''' Shared by both grids: records a left press on a data row with no modifier keys; any other
    ''' press clears downHitInfo, so MouseMove won't start a drag.
    ''' </summary>
    Private Sub grvDanhSach_MouseDown(sender As Object, e As MouseEventArgs) Handles grvDanhSach.MouseDown, grvDanhSachMon.MouseDown
        Dim View As GridView = TryCast(sender, GridView)
        downHitInfo = Nothing

        Dim hitInfo As GridHitInfo = View.CalcHitInfo(New Point(e.X, e.Y))
        If Control.ModifierKeys <> Keys.None Then Return
        If e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then
            downHitInfo = hitInfo
        End If
    End Sub
    Private Sub grvDanhSach_MouseMove(sender As Object, e As MouseEventArgs) Handles grvDanhSach.MouseMove, grvDanhSachMon.MouseMove
        Dim view As GridView = TryCast(sender, GridView)
        If e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            ' A drag-threshold box centred on the press point; for example, with a 4x4 DragSize
            ' and a press at (100,50), the box spans 98–102 by 48–52, and the drag begins once the
            ' pointer leaves it.
            Dim dragRect As New Rectangle(New Point(CInt((downHitInfo.HitPoint.X - dragSize.Width / 2)), CInt((downHitInfo.HitPoint.Y - dragSize.Height / 2))), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                ' Retrieve the datasource row corresponding to the dragged row.
                Dim dr_ As DataRow = view.GetDataRow(downHitInfo.RowHandle)

                ' The DataRow itself is the drag payload, which DragOver and DragDrop look for by
                ' type.
                view.GridControl.DoDragDrop(dr_, DragDropEffects.Move)

                ' Clean up.
                downHitInfo = Nothing
                ' Marking the move as handled stops the grid from also treating it as a selection
                ' gesture.
                DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both grids show the Move cursor for any DataRow, but only grcDanhSach handles DragDrop, so a
    ''' drop on the catalog changes nothing.
    ''' </summary>
    Private Sub grcDanhSach_DragOver(sender As Object, e As DragEventArgs) Handles grcDanhSach.DragOver, grcDanhSachMon.DragOver
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            ' Enable dropping in the current grid.
            e.Effect = DragDropEffects.Move
        Else
            ' Do not enable dropping in the current grid.
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub grcDanhSach_DragDrop(sender As Object, e As DragEventArgs) Handles grcDanhSach.DragDrop
        Try
            If e.Data.GetDataPresent(GetType(DataRow)) Then
                ' The wait form opens before the database work; the Finally block closes it even
                ' when an exception is shown.
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang kiểm tra càng điều kiện...")

                Dim grc As GridControl = TryCast(sender, GridControl)
                Dim dt As DataTable = TryCast(grc.DataSource, DataTable)
                Dim drSource As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)

                Select Case grc.Name
                    Case "grcDanhSach"
                        ' A row dragged from the same table is rejected, so dragging within the
                        ' child list inserts nothing.
                        If drSource IsNot Nothing AndAlso dt IsNot Nothing AndAlso drSource.Table IsNot dt Then
                            Dim rowdrop As GridHitInfo = grvDanhSach.CalcHitInfo(grc.PointToClient(New Point(e.X, e.Y)))

                            ' Catalog rows carry ID_mon and So_hoc_trinh from the catalog query,
                            ' which supply the child's ID and credits.
                            If drSource.Table.Columns.Contains("ID_mon") Then

                                Dim pc_(4) As SqlClient.SqlParameter
                                pc_(0) = New SqlClient.SqlParameter("@ID_mon_cha", luID_mon_cha.EditValue)
                                ' The parent's credit count comes from the lookup's selected row,
                                ' and each new link starts with a ratio of 0.
                                pc_(1) = New SqlClient.SqlParameter("@So_tin_chi_mon_cha", luID_mon_cha.GetSelectedDataRow()("So_hoc_trinh"))
                                pc_(2) = New SqlClient.SqlParameter("@ID_mon_con", drSource("ID_mon"))
                                pc_(3) = New SqlClient.SqlParameter("@So_tin_chi_mon_con", drSource("So_hoc_trinh"))
                                pc_(4) = New SqlClient.SqlParameter("@Ty_le", 0)

                                Connect.ExecuteSP("TKB_MARK_MonChaCon_Insert", pc_)
                                ' Calling the change handler directly reloads both grids, so the
                                ' new child appears in the list and leaves the catalog.
                                luID_mon_cha_EditValueChanged(Nothing, Nothing)
                                Me.Tag = True
                            End If

                        End If
                End Select


            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub btnXoa_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnXoa.ButtonClick
        Try
            Dim drSource As DataRow = grvDanhSach.GetFocusedDataRow
            If IsNothing(drSource) Then Exit Sub
            ' A positive ID marks a saved link; the placeholder row with its null ID is ignored.
            If Not IsDBNull(drSource("ID")) AndAlso drSource("ID") > 0 Then

                If MessageBox.Show("Xác nhận xoá môn con này khỏi danh mục??", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Connect.Execute("DELETE MARK_MonChaCon WHERE ID = " & drSource("ID"))
                    ' The reload also brings the removed course back into the catalog grid.
                    luID_mon_cha_EditValueChanged(Nothing, Nothing)
                    Me.Tag = True
                End If

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Set by MouseDown and cleared once a drag starts; it carries the press position and row
    ''' handle between the two mouse handlers.
    ''' </summary>
    Dim downHitInfo As GridHitInfo = Nothing
    Private Sub grvDanhSach_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles grvDanhSach.CellValueChanged
        Try
            ' Only edits to the ratio or the child's credits are saved, and the whole row is sent
            ' to the update procedure, unchanged fields included; the grid is not reloaded
            ' afterwards.
            If "Ty_le,So_tin_chi_mon_con".Split(",").Contains(e.Column.FieldName) Then
                Dim dr_ As DataRow = grvDanhSach.GetDataRow(e.RowHandle)
                ' The placeholder row has a null ID, so edits to it are never written.
                If Not IsDBNull(dr_("ID")) AndAlso dr_("ID") > 0 Then
                    Dim pc_(5) As SqlClient.SqlParameter
                    pc_(0) = New SqlClient.SqlParameter("@ID", dr_("ID"))
                    pc_(1) = New SqlClient.SqlParameter("@ID_mon_cha", dr_("ID_mon_cha"))
                    pc_(2) = New SqlClient.SqlParameter("@So_tin_chi_mon_cha", dr_("So_tin_chi_mon_cha"))
                    pc_(3) = New SqlClient.SqlParameter("@ID_mon_con", dr_("ID_mon_con"))
                    pc_(4) = New SqlClient.SqlParameter("@So_tin_chi_mon_con", dr_("So_tin_chi_mon_con"))
                    pc_(5) = New SqlClient.SqlParameter("@Ty_le", dr_("Ty_le"))
                    Connect.ExecuteSP("TKB_MARK_MonChaCon_Update", pc_)
                    Me.Tag = True
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
