' Shows, for one subject in a registration term and a chosen week, how many distinct class
' sections meet in each weekday column and each three-period block. The constructor stores the
' subject, term and week, then sets the week spinner. Each change of the spinner value rebuilds
' the grid through LoadData, which queries the scheduled events active in that week and counts
' them per cell.
Imports ESSConnect
Imports ESSConnect.CacheConnect

Public Class frmLichPhanBoMonHoc
    Dim _ID_mon As Integer
    Dim _Ky_dang_ky As Integer
    Dim _Tuan_thu As Integer

    Public Sub New(Ten_mon As String, ID_mon As Integer, Ky_dang_ky As Integer, Tuan_thu As Integer)
        InitializeComponent()
        ' The fields are set before NumericUpDown1.Value because changing that value raises
        ' ValueChanged, which reloads the grid from these fields.
        _ID_mon = ID_mon
        _Ky_dang_ky = Ky_dang_ky
        _Tuan_thu = Tuan_thu
        NumericUpDown1.Value = Tuan_thu
        lbTenMon.Text = Ten_mon
    End Sub

    Private Sub LoadData(ID_mon As Integer, Ky_dang_ky As Integer, Tuan_thu As Integer)
        Dim strSQL As String = "Select ltc.ID_lop_tc,ltc.Ten_lop_hp,sk.Thu,sk.Tiet,sk.So_tiet " +
                               "FROM PLAN_LopTinChi_TC ltc " +
                               "JOIN PLAN_MonTinChi_TC mtc ON mtc.ID_mon_tc = ltc.ID_mon_tc " +
                               "JOIN PLAN_SukiensTinChi_TC sk ON sk.ID_lop_tc = ltc.ID_lop_tc " +
                               "WHERE mtc.ID_mon = " & ID_mon & " " +
                               "AND mtc.Ky_dang_ky = " & Ky_dang_ky & " " +
                               "AND sk.Tu_tuan <= " & Tuan_thu & " AND sk.Den_tuan >=" & Tuan_thu
        Dim _dt As New DataTable
        ' With no subject, an empty table with the filtered columns is used so RowFilter below
        ' still finds Thu, Tiet and ID_lop_tc.
        If _ID_mon = 0 Then
            _dt.Columns.Add("ID_lop_tc", GetType(Integer))
            _dt.Columns.Add("Thu", GetType(Integer))
            _dt.Columns.Add("Tiet", GetType(Integer))
        Else
            _dt = Connect.SelectTable(strSQL, False, CacheExpiryTime.Medium)
        End If
        Dim _dtView As DataView = _dt.DefaultView
        Dim _dtNew As New DataTable
        _dtNew.Columns.Add("Tiet", GetType(String))
        _dtNew.Columns.Add("Thu_0", GetType(String))
        _dtNew.Columns.Add("Thu_1", GetType(String))
        _dtNew.Columns.Add("Thu_2", GetType(String))
        _dtNew.Columns.Add("Thu_3", GetType(String))
        _dtNew.Columns.Add("Thu_4", GetType(String))
        _dtNew.Columns.Add("Thu_5", GetType(String))
        ' Four blocks of three periods, with Tiet filtered zero-based but labelled one-based: for
        ' i = 1 the filter keeps Tiet 3 to 5 and the label reads "4-6".
        For i As Integer = 0 To 3
            Dim _row As DataRow = _dtNew.NewRow
            _row("Tiet") = (i * 3 + 1).ToString + "-" + ((i + 1) * 3).ToString
            For j As Integer = 0 To 5
                _dtView.RowFilter = "Thu=" & j & " AND Tiet >= " & i * 3 & " AND Tiet < " & (i + 1) * 3
                ' Distinct ID_lop_tc, so a section with several events in the same cell counts
                ' once.
                Dim _tbl As DataTable = _dtView.ToTable(True, "ID_lop_tc")
                Dim _count As Integer = _tbl.Rows.Count
                ' A zero count leaves the cell DBNull, so it shows blank.
                If _count > 0 Then
                    _row("Thu_" & j) = _count
                End If
            Next
            _dtNew.Rows.Add(_row)
        Next
        GridControl1.DataSource = _dtNew

    End Sub
    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        _Tuan_thu = Convert.ToInt32(NumericUpDown1.Value)
        LoadData(_ID_mon, _Ky_dang_ky, _Tuan_thu)
    End Sub
End Class
