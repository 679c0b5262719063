''' <summary>
''' Danh sách lớp: shows the classes (ID_lop, Ten_lop) that the forecast statistics pass to ReLoad
''' for the chosen subject; the caller then opens it with ShowDialog.
''' </summary>
Public Class frmDSLop
    Inherits System.Windows.Forms.Form

    Private ReadOnly grdLop As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
        .AllowUserToDeleteRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .RowHeadersVisible = False}

    Public Sub New()
        Me.Text = "Danh sách lớp"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(420, 360)
        Me.Controls.Add(grdLop)
    End Sub

    ''' <summary>Shows the given classes.</summary>
    Public Sub ReLoad(ByVal dt As DataTable)
        grdLop.DataSource = dt
        If grdLop.Columns.Contains("ID_lop") Then grdLop.Columns("ID_lop").Visible = False
        If grdLop.Columns.Contains("Ten_lop") Then grdLop.Columns("Ten_lop").HeaderText = "Tên lớp"
    End Sub
End Class
