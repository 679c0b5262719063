' Loads every subject at form load into a table that the grid shows through its default view. The
' search box only narrows that view, while Chọn gathers the ticked rows from the whole table. The
' caller reads MonHoc and Thoat after the dialog closes.
Imports ESSConnect
''' <summary>
''' Picks the subjects (dmMonHoc) that a lecturer teaches: the user ticks rows (a text box filters by code or
''' name) and presses Chọn. Thoat is True when the dialog is left without choosing; MonHoc holds the ticked
''' subjects (frmGiaoVienList adds them to the lecturer's subjects).
''' </summary>
Public Class frmBoMonChonMonHoc
    Inherits Form

    Public Class MonChon
        Public Property ID_mon As Integer
        Public Property Ky_hieu As String
        Public Property Ten_mon As String
    End Class

    Public Thoat As Boolean = True
    Public MonHoc As New List(Of MonChon)
    Private ReadOnly grd As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Private ReadOnly txtTim As New TextBox With {.Dock = DockStyle.Top}
    Private mdt As DataTable

    Public Sub New()
        Text = "Chọn môn học"
        Size = New Size(600, 450)
        StartPosition = FormStartPosition.CenterParent
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
        Dim btnThoat As New Button With {.Text = "Thoát", .DialogResult = DialogResult.Cancel}
        Dim btnChon As New Button With {.Text = "Chọn"}
        pnl.Controls.AddRange({btnThoat, btnChon})
        Controls.Add(grd)
        Controls.Add(txtTim)
        Controls.Add(pnl)
        CancelButton = btnThoat
        AddHandler btnChon.Click, AddressOf btnChon_Click
        ' Quotes are doubled, and [ and % are wrapped in brackets, so the typed text matches
        ' literally; for example, typing 50% filters with LIKE '%50[%]%'.
        AddHandler txtTim.TextChanged, Sub() mdt.DefaultView.RowFilter = String.Format("Ky_hieu LIKE '%{0}%' OR Ten_mon LIKE '%{0}%'", txtTim.Text.Replace("'", "''").Replace("[", "[[]").Replace("%", "[%]"))
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' The constant BIT column gives the grid an editable check-box column, with every row
        ' unticked.
        mdt = Connect.SelectTable("SELECT CONVERT(BIT, 0) AS Chon, ID_mon, Ky_hieu, Ten_mon FROM dmMonHoc ORDER BY Ten_mon")
        grd.DataSource = mdt.DefaultView
        grd.Columns("ID_mon").Visible = False
        grd.Columns("Ky_hieu").ReadOnly = True
        grd.Columns("Ten_mon").ReadOnly = True
        grd.Columns("Chon").HeaderText = "Chọn"
        grd.Columns("Ky_hieu").HeaderText = "Ký hiệu"
        grd.Columns("Ten_mon").HeaderText = "Tên môn"
    End Sub

    Private Sub btnChon_Click(sender As Object, e As EventArgs)
        ' Commits a tick still being edited in the current cell; without this the last click would
        ' not reach the table.
        grd.EndEdit()
        MonHoc.Clear()
        ' Walks the table rather than the view, so ticked rows hidden by the current filter are
        ' still chosen.
        For Each r As DataRow In mdt.Rows
            If Not IsDBNull(r("Chon")) AndAlso CBool(r("Chon")) Then MonHoc.Add(New MonChon With {.ID_mon = CInt(r("ID_mon")), .Ky_hieu = r("Ky_hieu").ToString(), .Ten_mon = r("Ten_mon").ToString()})
        Next
        ' When nothing is ticked the dialog stays open and Thoat stays True.
        If MonHoc.Count = 0 Then
            Thongbao("Chưa chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        Thoat = False
        Close()
    End Sub
End Class
