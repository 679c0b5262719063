' Shows a caller-supplied DataTable in a grid with a Boolean "Chon" tick column, and on save
' returns only the ticked rows through Me.Tag before closing. The check-all box ticks or unticks
' just the rows the grid's current filter shows.
Imports DevExpress.XtraEditors.Repository
Public Class lorlaVia_LuaChonLopMonHanhChinh

    Dim mdt As DataTable
    Sub New(ByVal dt As DataTable)
        InitializeComponent()
        mdt = dt
    End Sub
    Private Sub lorlaVia_LuaChonLopTinChi_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The column is added only when missing, so ticks already in a reused table survive, and
        ' existing rows start as False.
        If mdt.Columns.Contains("Chon") = False Then
            Dim col As New DataColumn
            With col
                .DataType = GetType(Boolean)
                .ColumnName = "Chon"
                .DefaultValue = False
            End With
            mdt.Columns.Add(col)
        End If

        grcDanhSach.DataSource = mdt
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            Dim table As DataTable
            ' ToTable copies the view, so removing rows here leaves mdt untouched.
            table = DirectCast(grvDanhSach.DataSource, DataView).ToTable()
            ' Walks backward so each removal doesn't shift rows not yet visited.
            For i As Integer = table.Rows.Count - 1 To 0 Step -1
                If table.Rows(i)("Chon") = False Then
                    table.Rows.Remove(table.Rows(i))
                End If
            Next
            Me.Tag = table
            Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dv As DataView = grvDanhSach.DataSource
            Dim dt As DataTable = GetFilteredGirdView(grvDanhSach).ToTable()
            For i As Integer = 0 To dv.Count - 1
                Dim rowFilter() As DataRow
                ' A row is changed only if its ID_kh_mon is among the filtered rows, so with IDs 3
                ' and 5 shown, only those rows change.
                rowFilter = dt.Select("ID_kh_mon = " & dv(i)("ID_kh_mon")) ' co trong bang filtere
                If rowFilter.Length > 0 Then
                    dv(i)("Chon") = chkAll.Checked
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
