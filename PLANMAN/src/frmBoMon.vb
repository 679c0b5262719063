' Shows the departments in a read-only grid, one row per department with its faculty name beside
' it, read once when the form loads.
Imports ESSConnect

''' <summary>
''' Danh mục bộ môn: the departments (dmBoMon) with their faculty, shown as a dialog from the forecast statistics.
''' </summary>
Public Class frmBoMon
    Inherits System.Windows.Forms.Form

    Private ReadOnly grdBoMon As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
        .AllowUserToDeleteRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

    Public Sub New()
        Me.Text = "Danh mục bộ môn"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(560, 420)
        Me.Controls.Add(grdBoMon)
        AddHandler Me.Load, AddressOf frmBoMon_Load
    End Sub

    Private Sub frmBoMon_Load(sender As Object, e As EventArgs)
        Try
            ' The LEFT JOIN keeps departments with no matching faculty and shows an empty Khoa for
            ' them; rows sort by faculty, then by department.
            grdBoMon.DataSource = Connect.SelectTable("SELECT a.Ma_bo_mon AS [Mã bộ môn], a.Bo_mon AS [Bộ môn], b.Ten_khoa AS [Khoa] " &
                "FROM dmBoMon a LEFT JOIN dmKhoa b ON b.ID_khoa = a.ID_khoa ORDER BY b.Ten_khoa, a.Bo_mon")
        Catch ex As Exception
            ' When the query fails the message is shown and the grid stays empty.
            Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
End Class
