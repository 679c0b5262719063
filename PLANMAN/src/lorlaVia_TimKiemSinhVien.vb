' Finds a student by code or name; the chosen student's ID_sv is left in mID_sv and Tag becomes True.
Imports System.Data.SqlClient

Public Class lorlaVia_TimKiemSinhVien
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds an empty string until a row is chosen.
    ''' </summary>
    Public mID_sv As String = ""
    Private ReadOnly txtTuKhoa As New TextBox With {.Dock = DockStyle.Fill}
    Private ReadOnly cmdTim As New Button With {.Text = "Tìm", .Dock = DockStyle.Right, .Width = 80}
    Private ReadOnly cmdChon As New Button With {.Text = "Chọn", .Dock = DockStyle.Bottom, .Height = 30}
    Private ReadOnly grdSinhVien As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

    Public Sub New()
        Text = "Tìm kiếm sinh viên"
        Size = New System.Drawing.Size(720, 480)
        StartPosition = FormStartPosition.CenterParent
        ' Tag starts False, so a window closed without a choice reports no selection, and only
        ' cmdChon_Click sets it True.
        Tag = False
        Dim pnl As New Panel With {.Dock = DockStyle.Top, .Height = 28}
        ' In both the panel and the form, the Fill control is added first, so it docks last and
        ' takes only the space the other docked controls leave.
        pnl.Controls.Add(txtTuKhoa)
        pnl.Controls.Add(cmdTim)
        Controls.Add(grdSinhVien)
        Controls.Add(pnl)
        Controls.Add(cmdChon)
        ' Pressing Enter in the keyword box runs the search.
        AcceptButton = cmdTim
        AddHandler cmdTim.Click, AddressOf cmdTim_Click
        AddHandler cmdChon.Click, AddressOf cmdChon_Click
        ' Double-clicking a cell picks the row exactly as the Chọn button does.
        AddHandler grdSinhVien.CellDoubleClick, AddressOf cmdChon_Click
    End Sub

    ''' <summary>Students whose code or name contains the text.</summary>
    Private Sub cmdTim_Click(sender As Object, e As EventArgs)
        Try
            ' A blank box, after trimming, matches every student, up to 500 rows. The LEFT JOINs
            ' keep students with no class and repeat a student once per class-list row. A % or _
            ' typed by the user acts as a LIKE wildcard.
            grdSinhVien.DataSource = ESSConnect.Connect.SelectTable(
                "SELECT TOP 500 hs.ID_sv, hs.Ma_sv, hs.Ho_ten, hs.Ngay_sinh, l.Ten_lop FROM STU_HoSoSinhVien hs " &
                "LEFT JOIN STU_DanhSach ds ON ds.ID_sv = hs.ID_sv LEFT JOIN STU_Lop l ON l.ID_lop = ds.ID_lop " &
                "WHERE hs.Ma_sv LIKE @k OR hs.Ho_ten LIKE @k ORDER BY hs.Ma_sv",
                {New SqlParameter("@k", "%" & txtTuKhoa.Text.Trim() & "%")})
            ' ID_sv stays in the data source, hidden, so cmdChon_Click can read it by name.
            If grdSinhVien.Columns.Contains("ID_sv") Then grdSinhVien.Columns("ID_sv").Visible = False
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdChon_Click(sender As Object, e As EventArgs)
        ' There is no current row before a search or when the search returns nothing.
        If grdSinhVien.CurrentRow Is Nothing Then Return
        mID_sv = grdSinhVien.CurrentRow.Cells("ID_sv").Value.ToString()
        Tag = True
        Close()
    End Sub
End Class
