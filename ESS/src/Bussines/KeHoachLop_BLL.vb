' Keeps a symbol for each class and week of a yearly plan, and provides the year and term lists
' used to choose that plan. Baocao_KeHoachLop builds the editing grid from the week list inherited
' from KeHoachTuan_BLL and from the class rows that Lop_BLL returns. XepKeHoach and XoaKeHoach
' only record edits in the pending map, keyed by class and week. Nothing reaches PLAN_KeHoachLop
' until LuuKeHoach runs. It replaces each touched cell by deleting it and then inserting it again
' if needed, and then empties the map.
Imports System.Data.SqlClient

Namespace ESS.Bussines
    ' The year plan of the classes: a symbol (dmKeHoachKyHieu) per class and week in PLAN_KeHoachLop, plus the year/term lists.
    Public Class KeHoachLop_BLL
        Inherits KeHoachTuan_BLL
        ' (ID_lop, ID_kh_tuan) -> ID_ky_hieu (0 removes), written by LuuKeHoach.
        Private ReadOnly mPending As New Dictionary(Of Tuple(Of Integer, Integer), Integer)

        Public Sub New()
        End Sub

        Public Sub New(ID_kh As Integer)
            ' Passing zero bounds to the base constructor loads every week of plan ID_kh into the
            ' inherited list.
            MyBase.New(ID_kh, 0, 0)
        End Sub

        Public Function Load_KeHoachNam_List() As DataTable
            ' Hoc_ky: the year's first term (0 without terms); Tu_ngay/Den_ngay: its weeks' span, as dd/MM/yyyy text.
            Return Q("SELECT n.ID_kh, n.Nam_hoc, CAST(LEFT(n.Nam_hoc,4) AS INT) AS Nam, ISNULL((SELECT MIN(k.Hoc_ky) FROM PLAN_KeHoachKy k WHERE k.Nam_hoc = n.Nam_hoc), 0) AS Hoc_ky, " &
                "ISNULL(CONVERT(NVARCHAR(10), (SELECT MIN(w.Tu_ngay) FROM PLAN_KeHoachTuan w WHERE w.ID_kh = n.ID_kh), 103), '') AS Tu_ngay, " &
                "ISNULL(CONVERT(NVARCHAR(10), (SELECT MAX(w.Den_ngay) FROM PLAN_KeHoachTuan w WHERE w.ID_kh = n.ID_kh), 103), '') AS Den_ngay FROM PLAN_KeHoachNam n ORDER BY n.Nam_hoc DESC")
        End Function

        ' Terms with their plan year and week range; Value = "Hoc_ky;Nam_hoc", Display = "Học kỳ n năm học ...".
        Public Function Load_KeHoachKy_List() As DataTable
            ' The inner join on the Nam_hoc text drops any term whose year has no PLAN_KeHoachNam
            ' row, so every row carries a plan ID_kh.
            Dim dt As DataTable = Q("SELECT n.ID_kh, k.Hoc_ky, k.Nam_hoc, k.Tu_tuan, k.Den_tuan FROM PLAN_KeHoachKy k JOIN PLAN_KeHoachNam n ON n.Nam_hoc = k.Nam_hoc ORDER BY k.Nam_hoc DESC, k.Hoc_ky DESC")
            dt.Columns.Add("Display", GetType(String))
            dt.Columns.Add("Value", GetType(String))
            For Each r As DataRow In dt.Rows
                r("Display") = "Học kỳ " & r("Hoc_ky").ToString & " năm học " & r("Nam_hoc").ToString
                ' Value packs term and year into one combo value that can be split on ';'. For
                ' example, term 2 of year text Y gives "2;Y".
                r("Value") = r("Hoc_ky").ToString & ";" & r("Nam_hoc").ToString
            Next
            Return dt
        End Function

        Public Function DanhmucKyHieu() As DataTable
            Return Q("SELECT ID_ky_hieu, Ky_hieu, Ten_ky_hieu, bgColor, txtColor, ID_loai_ke_hoach FROM dmKeHoachKyHieu ORDER BY Ky_hieu")
        End Function

        ' One row per class, one column T.<ID_kh_tuan> per week holding the week's symbol. Tu_tuan/Den_tuan 0 = all weeks.
        Public Function Baocao_KeHoachLop(ID_kh As Integer, dsID_lops As String, Tu_tuan As Integer, Den_tuan As Integer, Nam_hoc As String) As DataTable
            ' The week range limits which T. columns exist, and that in turn limits which stored
            ' symbols can show.
            Dim weeks As DataTable = Load_KeHoachTuan_List(ID_kh.ToString, Tu_tuan, Den_tuan)
            Dim dt As DataTable = New Lop_BLL(Nam_hoc, dsID_lops).Lop1()
            dt.Columns.Add("Chon", GetType(Boolean))
            For Each w As DataRow In weeks.Rows
                ' The Contains check stops a week that appears in more than one row from adding a
                ' second column with the same name.
                If Not dt.Columns.Contains("T." & w("ID_kh_tuan").ToString) Then dt.Columns.Add("T." & w("ID_kh_tuan").ToString, GetType(String))
            Next
            ' The rows are keyed by ID_lop, so the class rows must not repeat an ID_lop, because
            ' ToDictionary throws on a duplicate key.
            Dim rows = dt.Rows.Cast(Of DataRow).ToDictionary(Function(r) N(r("ID_lop")))
            ' This reads every symbol of the whole plan, not only the chosen weeks. The check
            ' below drops entries whose class is not in the grid or whose week has no column.
            For Each r As DataRow In Q("SELECT a.ID_lop, a.ID_kh_tuan, b.Ky_hieu FROM PLAN_KeHoachLop a JOIN dmKeHoachKyHieu b ON b.ID_ky_hieu = a.ID_ky_hieu " &
                                       "JOIN PLAN_KeHoachTuan t ON t.ID_kh_tuan = a.ID_kh_tuan WHERE t.ID_kh = @kh", P("@kh", ID_kh)).Rows
                Dim lr As DataRow = Nothing
                Dim col As String = "T." & r("ID_kh_tuan").ToString
                If rows.TryGetValue(N(r("ID_lop")), lr) AndAlso dt.Columns.Contains(col) Then lr(col) = r("Ky_hieu").ToString
            Next
            ' After AcceptChanges the filled cells count as unchanged, so only the user's later
            ' edits show up as modified rows.
            dt.AcceptChanges()
            Return dt
        End Function

        Public Sub XepKeHoach(ID_kh_tuan As Integer, ID_lop As Integer, ID_ky_hieu As Integer)
            ' The parameters come in the order week, class, but the key stores the class first. A
            ' later call for the same cell overwrites the earlier value.
            mPending(Tuple.Create(ID_lop, ID_kh_tuan)) = ID_ky_hieu
        End Sub

        Public Sub XoaKeHoach(ID_lop As Integer, ID_kh_tuan As Integer)
            ' Zero marks the cell for removal, so LuuKeHoach deletes the row and skips the insert.
            mPending(Tuple.Create(ID_lop, ID_kh_tuan)) = 0
        End Sub

        Public Sub LuuKeHoach()
            For Each kv In mPending
                ' Deleting first leaves at most one row per class and week after the save. Item1
                ' is the class and Item2 is the week.
                X("DELETE FROM PLAN_KeHoachLop WHERE ID_lop = @l AND ID_kh_tuan = @t", P("@l", kv.Key.Item1), P("@t", kv.Key.Item2))
                If kv.Value > 0 Then X("INSERT INTO PLAN_KeHoachLop (ID_lop, ID_kh_tuan, ID_ky_hieu) VALUES (@l, @t, @k)", P("@l", kv.Key.Item1), P("@t", kv.Key.Item2), P("@k", kv.Value))
            Next
            ' The map is cleared only after every write succeeds. If a write throws, all entries
            ' stay, and a retry simply deletes and rewrites them again.
            mPending.Clear()
        End Sub

        Public Sub Load_PLAN_KeHoachKy(Hoc_ky As Integer, Nam_hoc As String, ByRef Tu_tuan As Integer, ByRef Den_tuan As Integer)
            ' A new KehoachMonChiTiet_BLL is created on each call, and the ByRef bounds pass
            ' straight through, so the caller receives whatever that call sets.
            Call New KehoachMonChiTiet_BLL().Load_PLAN_KeHoachKy(Hoc_ky, Nam_hoc, Tu_tuan, Den_tuan)
        End Sub
    End Class
End Namespace
