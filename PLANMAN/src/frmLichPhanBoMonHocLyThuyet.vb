' Shows, for one registration term and teaching week, how many credit-class sections meet in each
' day-and-period band, and lists the sections behind a chosen cell. The constructor stores course,
' term and week. Changing the week spinner or pressing reload runs LoadData, which fetches that
' week's schedule events and counts distinct sections into a four-by-six summary grid. Moving
' focus in that grid runs LoadChiTiet, which refetches the events, narrows them to the focused
' cell's day and band, and fills the detail grid. Comma-separated text in TextBox1 drops rows
' whose Ky_hieu contains any entry.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient

Public Class frmLichPhanBoMonHocLyThuyet
    ''' <summary>
    ''' Zero means all courses of the term; any other value switches LoadData to the course query
    ''' and restricts LoadChiTiet to this course's sections.
    ''' </summary>
    Private _ID_mon As Integer
    Private _Ky_dang_ky As Integer
    Private _Tuan_thu As Integer
    Public Sub New(ByVal Ten_mon As String,
     ID_mon As Integer,
     Ky_dang_ky As Integer,
     Tuan_thu As Integer)

        ' This call is required by the designer.
        InitializeComponent()
        _ID_mon = ID_mon
        _Ky_dang_ky = Ky_dang_ky
        _Tuan_thu = Tuan_thu
        ' Setting the spinner raises ValueChanged only when the value actually changes, and that
        ' handler loads the grid; otherwise the grid stays empty until reload.
        NumericUpDown1.Value = Tuan_thu

    End Sub
    Private Sub LoadData(ByVal ID_mon As Integer, ByVal Ky_dang_ky As Integer, ByVal Tuan_thu As Integer)
        ' Keeps events whose week range contains the chosen week, e.g. week 5 matches an event
        ' running from week 3 to week 8.
        Dim String1 = "Select ltc.ID_lop_tc,ltc.Ten_lop_hp,sk.Thu,sk.Tiet,sk.So_tiet FROM PLAN_LopTinChi_TC ltc JOIN PLAN_MonTinChi_TC mtc ON mtc.ID_mon_tc = ltc.ID_mon_tc JOIN PLAN_SukiensTinChi_TC sk ON sk.ID_lop_tc = ltc.ID_lop_tc WHERE mtc.ID_mon = " & ID_mon & " AND mtc.Ky_dang_ky = " & Ky_dang_ky & " AND sk.Tu_tuan <= " & Tuan_thu & " AND sk.Den_tuan >=" & Tuan_thu
        Dim dtb As New DataTable()
        ' The zero branch reads the fields rather than the arguments; every caller passes the
        ' fields, so they agree. The TextBox1 exclusion runs only in this branch.
        If _ID_mon = 0 Then

            Dim Params(1) As SqlParameter
            Params(0) = New SqlParameter("@Ky_dang_ky", _Ky_dang_ky)
            Params(1) = New SqlParameter("@Tuan_thu", _Tuan_thu)
            dtb = ESSConnect.Connect.SelectTableSP("PLAN_SuKiensTinChi_TC_ThongKe", Params, False, ESSConnect.CacheConnect.CacheExpiryTime.Static)
            If Not TextBox1.Text.Trim = "" Then

                Dim Tam As String() = TextBox1.Text.Trim.Split(",")
                ' Walks backward so RemoveAt does not shift rows that are still to be checked.
                For I = dtb.Rows.Count - 1 To 0 Step -1
                    Dim Dong = dtb.Rows(I)
                    Dim Kq As Boolean = False
                    For J As Integer = 0 To Tam.Length - 1
                        ' An empty entry, as from a trailing comma, is skipped.
                        If Tam(J).Trim() <> "" AndAlso Dong("Ky_hieu").ToString().Trim().Contains(Tam(J).Trim()) Then
                            Kq = True
                            Exit For
                        End If
                    Next
                    ' A row is dropped when its Ky_hieu contains any entry, e.g. entry "AB"
                    ' removes "XAB1".
                    If Kq Then dtb.Rows.RemoveAt(I)
                Next
            End If
        Else
            dtb = ESSConnect.Connect.SelectTable(String1, False, ESSConnect.CacheConnect.CacheExpiryTime.Static)
        End If

        Dim Dvw As DataView
        Dvw = dtb.DefaultView
        Dim Ds As New DataTable()
        Ds.Columns.Add("Tiet", GetType(String))
        Ds.Columns.Add("Thu_0", GetType(String))
        Ds.Columns.Add("Thu_1", GetType(String))
        Ds.Columns.Add("Thu_2", GetType(String))
        Ds.Columns.Add("Thu_3", GetType(String))
        Ds.Columns.Add("Thu_4", GetType(String))
        Ds.Columns.Add("Thu_5", GetType(String))
        ' Four bands of three periods each; Tiet is zero-based, so band I=1 is labelled "4-6" and
        ' takes Tiet 3 to 5.
        For I As Integer = 0 To 3
            Dim Dr As DataRow
            Dr = Ds.NewRow()
            Dr("Tiet") = (I * 3 + 1).ToString & "-" & ((I + 1) * 3).ToString
            For J As Integer = 0 To 5
                ' An event is counted only in the band holding its starting period, whatever its
                ' So_tiet.
                Dvw.RowFilter = "Thu=" & J & " AND Tiet >= " & I * 3 & " AND Tiet < " & (I + 1) * 3
                ' Distinct ID_lop_tc, so a section with two events in one cell counts once; a
                ' count of zero leaves the cell blank.
                Dim Dem As Integer = Dvw.ToTable(True, "ID_lop_tc").Rows.Count
                If Dem > 0 Then Dr("Thu_" & J) = Dem
            Next
            Ds.Rows.Add(Dr)
        Next
        GridControl1.DataSource = Ds

    End Sub

    ''' <summary>
    ''' Value is Decimal and narrows into the Integer field; the new week reloads the summary at
    ''' once.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        _Tuan_thu = NumericUpDown1.Value
        LoadData(_ID_mon, _Ky_dang_ky, _Tuan_thu)
    End Sub

    Private Sub btnReload_Click(sender As Object, e As EventArgs) Handles btnReload.Click
        LoadData(_ID_mon, _Ky_dang_ky, _Tuan_thu)
    End Sub

    Private Sub btnChiTiet_Click(sender As Object, e As EventArgs)


    End Sub
    Private Sub LoadChiTiet()
        ' Any exception, e.g. no focused row when the summary grid is empty, is swallowed and the
        ' detail grid keeps its previous contents.
        Try
            Dim ColName As String = GridView1.FocusedColumn.FieldName
            ' The label column carries no day, so there is nothing to detail.
            If ColName = "Tiet" Then Exit Sub

            Dim Tiet As String = GridView1.GetFocusedDataRow()("Tiet").ToString()
            Dim Tu_tiet As Integer
            Dim Den_tiet As Integer
            Tu_tiet = CInt(Tiet.Split("-")(0))
            Den_tiet = CInt(Tiet.Split("-")(1))
            ' Back to the zero-based Tiet of the data: "4-6" becomes 3 to 5, the same band
            ' LoadData counted.
            Tu_tiet -= 1
            Den_tiet -= 1
            Dim Thu As Integer
            ' Relies on implicit string-to-Integer conversion: "Thu_2" gives 2.
            Thu = ColName.Replace("Thu_", "")
            Dim Params(1) As SqlParameter
            Params(0) = New SqlParameter("@Ky_dang_ky", _Ky_dang_ky)
            Params(1) = New SqlParameter("@Tuan_thu", _Tuan_thu)
            ' Queries all courses of the term; opened for one course, the filter keeps that course's
            ' sections only, as its counts do.
            Dim DtB As DataTable = ESSConnect.Connect.SelectTableSP("PLAN_SuKiensTinChi_TC_ThongKe", Params, False, ESSConnect.CacheConnect.CacheExpiryTime.Static)
            Dim Dvw As DataView
            Dvw = DtB.DefaultView
            Dvw.RowFilter = "Thu=" + Thu.ToString + " AND Tiet >=" + Tu_tiet.ToString + " AND Tiet <=" + Den_tiet.ToString
            If _ID_mon <> 0 Then
                Dim Lops As DataTable = ESSConnect.Connect.SelectTable("SELECT ltc.ID_lop_tc FROM PLAN_LopTinChi_TC ltc JOIN PLAN_MonTinChi_TC mtc ON mtc.ID_mon_tc = ltc.ID_mon_tc WHERE mtc.ID_mon = @ID_mon AND mtc.Ky_dang_ky = @Ky_dang_ky",
                                                                       {New SqlParameter("@ID_mon", _ID_mon), New SqlParameter("@Ky_dang_ky", _Ky_dang_ky)})
                ' The leading 0 keeps the IN list valid when the course has no sections, e.g. "IN
                ' (0)" or "IN (0,17,18)".
                Dvw.RowFilter += " AND ID_lop_tc IN (0" + String.Concat(Lops.Rows.Cast(Of DataRow)().Select(Function(r) "," + r("ID_lop_tc").ToString())) + ")"
            End If
            Dvw.Sort = "Ten_mon"
            ' ToTable yields a new table holding only the filtered rows in Ten_mon order, which
            ' the steps below edit.
            DtB = Dvw.ToTable()
            DtB.Columns.Add("Tiet_hoc", GetType(String))
            If Not TextBox1.Text.Trim = "" Then

                Dim Tam As String() = TextBox1.Text.Trim.Split(",")
                For I = DtB.Rows.Count - 1 To 0 Step -1

                    Dim Kq As Boolean = False
                    For J As Integer = 0 To Tam.Length - 1
                        ' Same Contains test as in LoadData; empty entries are skipped.
                        If Tam(J).Trim() <> "" AndAlso DtB.Rows(I)("Ky_hieu").ToString().Trim().Contains(Tam(J).Trim()) Then

                            Kq = True
                            Exit For
                        End If
                    Next
                    If Kq Then
                        DtB.Rows.RemoveAt(I)
                    Else
                        ' Builds a one-based range: & binds looser than +, so Tiet 3 and So_tiet 3
                        ' give "4-" followed by 3+3, i.e. "4-6".
                        DtB.Rows(I)("Tiet_hoc") = CStr(Convert.ToInt32(DtB.Rows(I)("Tiet")) + 1) + "-" & DtB.Rows(I)("Tiet") + DtB.Rows(I)("So_tiet")
                        ' Shifts day 0 to 2, matching the "Thứ" numbering used in the caption.
                        DtB.Rows(I)("Thu") = DtB.Rows(I)("Thu") + 2
                    End If
                Next
            Else
                ' Without a filter every row gets the same one-based range and day shift.
                For I = 0 To DtB.Rows.Count - 1

                    DtB.Rows(I)("Tiet_hoc") = CStr(Convert.ToInt32(DtB.Rows(I)("Tiet")) + 1) + "-" & DtB.Rows(I)("Tiet") + DtB.Rows(I)("So_tiet")
                    DtB.Rows(I)("Thu") = DtB.Rows(I)("Thu") + 2

                Next
            End If

            grcChiTiet.DataSource = DtB
            grvChiTiet.BestFitColumns()
            grvChiTiet.ViewCaption = "Thứ " & Thu + 2 & ", Từ tiết " & Tu_tiet + 1 & " đến tiết " & Den_tiet + 1
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Both focus events reload the details, so moving by column or by row shows the sections of
    ''' the newly focused cell.
    ''' </summary>
    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        LoadChiTiet()
    End Sub

    Private Sub GridView1_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        LoadChiTiet()
    End Sub

    Private Sub grvChiTiet_CustomDrawRowIndicator(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs) Handles grvChiTiet.CustomDrawRowIndicator
        Try
            If e.Info.IsRowIndicator Then

                ' Row handles are zero-based, so the indicator shows 1, 2, 3 and so on.
                e.Info.DisplayText = (e.RowHandle + 1).ToString()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmLichPhanBoMonHocLyThuyet_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
