' Shows a table that a check produced (e.g. the credit classes without a free slot) in a read-only grid.
Public Class lorlaVia_XemDataTable
    Inherits System.Windows.Forms.Form

    Private ReadOnly grdDanhSach As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
        .AllowUserToDeleteRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}

    Public Sub New(ByVal dt As DataTable)
        Text = "Danh sách"
        Size = New System.Drawing.Size(900, 500)
        grdDanhSach.DataSource = dt
        Controls.Add(grdDanhSach)
    End Sub
End Class
