' Builds its grid and buttons in code, then loads every symbol row into mdt, which the grid edits
' directly. Colour cells are painted with their stored ARGB value and changed only through a
' colour dialog that writes the new integer back into the row. Saving walks mdt.GetChanges and
' sends a DELETE, INSERT or UPDATE for each row according to its RowState, then reloads so the
' table starts clean again.
Imports ESSConnect
Imports System.Data.SqlClient
''' <summary>
''' Catalogue of the symbols of the year plan (dmKeHoachKyHieu: symbol, name, kind, background and text
''' colour as ARGB numbers). Rows are added, edited and deleted in the grid; a colour cell opens a colour
''' dialog. Tag is True once a change is saved, and the callers then reload the symbols.
''' </summary>
Public Class lorlaVia_DMKeHoach_KyHieu
    Inherits Form

    Private ReadOnly grd As New DataGridView With {.Dock = DockStyle.Fill, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    ''' <summary>
    ''' Row states in this table decide which command each row gets on save.
    ''' </summary>
    Private mdt As DataTable

    Public Sub New()
        Text = "Danh mục ký hiệu kế hoạch"
        Size = New Size(640, 400)
        StartPosition = FormStartPosition.CenterParent
        Tag = False
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
        Dim btnThoat As New Button With {.Text = "Thoát", .DialogResult = DialogResult.Cancel}
        Dim btnLuu As New Button With {.Text = "Lưu"}
        pnl.Controls.AddRange({btnThoat, btnLuu})
        ' The grid is added before the panel, so the panel docks to the bottom first and the grid
        ' fills the space left.
        Controls.Add(grd)
        Controls.Add(pnl)
        CancelButton = btnThoat
        AddHandler btnLuu.Click, AddressOf btnLuu_Click
        AddHandler grd.CellDoubleClick, AddressOf grd_CellDoubleClick
        AddHandler grd.CellFormatting, AddressOf grd_CellFormatting
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        mdt = Connect.SelectTable("SELECT ID_ky_hieu, Ky_hieu, Ten_ky_hieu, ID_loai_ke_hoach, bgColor, txtColor FROM dmKeHoachKyHieu ORDER BY Ky_hieu")
        grd.DataSource = mdt
        ' The colour columns are read-only so they change only through the double-click dialog.
        grd.Columns("ID_ky_hieu").Visible = False
        grd.Columns("bgColor").ReadOnly = True
        grd.Columns("txtColor").ReadOnly = True
        For Each c In {"Ky_hieu:Ký hiệu", "Ten_ky_hieu:Tên ký hiệu", "ID_loai_ke_hoach:Loại kế hoạch", "bgColor:Màu nền", "txtColor:Màu chữ"}
            ' Each entry is "column:header", split on the colon.
            grd.Columns(c.Split(":"c)(0)).HeaderText = c.Split(":"c)(1)
        Next
    End Sub

    Private Sub grd_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
        Dim name As String = grd.Columns(e.ColumnIndex).Name
        If (name = "bgColor" OrElse name = "txtColor") AndAlso IsNumeric(e.Value) Then
            e.CellStyle.BackColor = Color.FromArgb(CInt(e.Value))
            ' Text colour equal to the background hides the number, so the cell shows only the
            ' colour.
            e.CellStyle.ForeColor = e.CellStyle.BackColor
        End If
    End Sub

    Private Sub grd_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
        ' Header clicks report index -1 and are ignored.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim name As String = grd.Columns(e.ColumnIndex).Name
        If name <> "bgColor" AndAlso name <> "txtColor" Then Exit Sub
        ' The blank new-row line has no data row behind it yet.
        If grd.Rows(e.RowIndex).IsNewRow Then Exit Sub
        Using dlg As New ColorDialog
            If IsNumeric(grd.Rows(e.RowIndex).Cells(name).Value) Then dlg.Color = Color.FromArgb(CInt(grd.Rows(e.RowIndex).Cells(name).Value))
            ' Stored as a signed ARGB Integer, the same form CellFormatting reads back.
            If dlg.ShowDialog(Me) = DialogResult.OK Then grd.Rows(e.RowIndex).Cells(name).Value = dlg.Color.ToArgb()
        End Using
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs)
        Try
            grd.EndEdit()
            ' Both end-edit calls commit the cell and row being edited, or GetChanges would miss
            ' them.
            BindingContext(mdt).EndCurrentEdit()
            Dim changes As DataTable = mdt.GetChanges()
            ' With no changes nothing is sent, no message appears and Tag keeps its value.
            If changes Is Nothing Then Exit Sub
            For Each r As DataRow In changes.Rows
                If r.RowState = DataRowState.Deleted Then
                    ' A deleted row only keeps its Original version, so the ID is read from there.
                    Connect.Execute("DELETE FROM dmKeHoachKyHieu WHERE ID_ky_hieu = @ID", New SqlParameter("@ID", r("ID_ky_hieu", DataRowVersion.Original)))
                    Continue For
                End If
                Dim p = {New SqlParameter("@Ky_hieu", r("Ky_hieu")), New SqlParameter("@Ten_ky_hieu", r("Ten_ky_hieu")),
                         New SqlParameter("@ID_loai_ke_hoach", r("ID_loai_ke_hoach")), New SqlParameter("@bgColor", r("bgColor")),
                         New SqlParameter("@txtColor", r("txtColor")), New SqlParameter("@ID", r("ID_ky_hieu"))}
                If r.RowState = DataRowState.Added Then
                    ' Take(5) leaves out @ID, because the insert lets the database assign the ID.
                    Connect.Execute("INSERT INTO dmKeHoachKyHieu (Ky_hieu, Ten_ky_hieu, ID_loai_ke_hoach, bgColor, txtColor) VALUES (@Ky_hieu, @Ten_ky_hieu, @ID_loai_ke_hoach, @bgColor, @txtColor)", p.Take(5).ToArray())
                Else
                    Connect.Execute("UPDATE dmKeHoachKyHieu SET Ky_hieu = @Ky_hieu, Ten_ky_hieu = @Ten_ky_hieu, ID_loai_ke_hoach = @ID_loai_ke_hoach, bgColor = @bgColor, txtColor = @txtColor WHERE ID_ky_hieu = @ID", p)
                End If
            Next
            Tag = True
            ' Reloading replaces mdt with fresh rows holding the database IDs, so the same rows
            ' are not sent again on the next save.
            OnLoad(EventArgs.Empty)
            Thongbao("Đã lưu", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            ' When one command fails, the commands before it have already run and mdt still holds
            ' its pending changes.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
