' Builds a timetable grid from a schedule table. Scheduled rows (Thu and Tiet both non-negative)
' are split into week ranges, and inside each range the set of active IDs stays the same. Each
' range becomes a morning row and an afternoon row, with one text column per weekday. The
' constructor keeps the table and caption, and Load renders them through ReloadTKB. Rows with a
' negative Thu or Tiet go to a second grid instead.
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Utils
Public Class lorlaVia_ViewTkbLop
    Dim dtSk As DataTable
    Dim Tieu_de As String
    Public Sub New(dt As DataTable, Tieu_de As String)

        ' This call is required by the designer.
        InitializeComponent()
        dtSk = dt
        Me.Tieu_de = Tieu_de

    End Sub

    Private Sub lorlaVia_ViewTkbLop_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ReloadTKB(dtSk)
        bgrvDanhSach.ViewCaption = Tieu_de
    End Sub

    Private Sub ReloadTKB(dt As DataTable)
        Dim listIDs = New List(Of Integer)
        ' Sentinel bounds: with no scheduled rows, TuanMin stays above TuanMax, the week loop is
        ' skipped and only TuanMax (0) is listed.
        Dim TuanMin As Integer = 99999
        Dim TuanMax As Integer = 0
        For Ij As Integer = 0 To dt.Rows.Count - 1
            If dt.Rows(Ij)("Thu") >= 0 And dt.Rows(Ij)("Tiet") >= 0 Then
                Dim Tu_tuan As Integer = dt.Rows(Ij)("Tu_tuan")
                Dim Den_tuan As Integer = dt.Rows(Ij)("Den_tuan")
                If (Tu_tuan < TuanMin) Then TuanMin = Tu_tuan
                If (Den_tuan > TuanMax) Then TuanMax = Den_tuan
            End If
        Next
        Dim listIDBefore As String = ""
        ' A week starts a new range when its sorted, joined ID list differs from the previous
        ' week's. Example: A covers weeks 1-4 and B covers 3-6, so starts are 1, 3 and 5, giving
        ' ranges 1-2, 3-4 and 5-6.
        For j = TuanMin To TuanMax
            Dim listID = New List(Of Integer)
            Dim dr() As DataRow = dt.Select("Thu >= 0 AND Tiet >= 0 AND Tu_tuan <=" & j & " AND Den_tuan >=" & j)
            For i = 0 To dr.Length - 1
                listID.Add(dr(i)("ID"))
            Next
            ' Sorting makes the joined string independent of the order Select returns rows in.
            listID = listID.OrderBy(Function(x) x).ToList()
            Dim listCurrent As String = String.Join(",", listID)
            If listCurrent <> listIDBefore Then
                listIDs.Add(j)
                listIDBefore = listCurrent
            End If
        Next
        ' TuanMax is always added as the end boundary; if it is also a start, the duplicate gives a
        ' one-week final range.
        listIDs.Add(TuanMax)
        listIDs = listIDs.OrderBy(Function(x) x).ToList()
        Dim ListMoLop As New List(Of GiaiDoan)
        ' Happens only when the week loop added no start, so the range is just that one week.
        If listIDs.Count = 1 Then
            ListMoLop.Add(New GiaiDoan(listIDs(0), listIDs(0), "Tuần " & listIDs(0) & " - " & listIDs(0)))
        End If
        For K = 0 To listIDs.Count - 2
            ' The last range ends at TuanMax inclusive; earlier ones stop one week before the next
            ' start.
            If K = listIDs.Count - 2 Then
                ListMoLop.Add(New GiaiDoan(listIDs(K), listIDs(K + 1), "Tuần " & listIDs(K) & " - " & listIDs(K + 1)))
            Else
                ListMoLop.Add(New GiaiDoan(listIDs(K), listIDs(K + 1) - 1, "Tuần " & listIDs(K) & " - " & listIDs(K + 1) - 1))
            End If
        Next
        Dim dtHienThi As DataTable = New DataTable
        dtHienThi.Columns.Add("Nhip")
        dtHienThi.Columns.Add("Ca")
        For i As Integer = 0 To 6
            dtHienThi.Columns.Add("T_" & i)
        Next
        Dim dvSK As DataView = dt.DefaultView
        dvSK.Sort = "Thu, Tiet"
        For j As Integer = 0 To ListMoLop.Count - 1
            Dim tu_tuan = ListMoLop(j).Tu_tuan
            Dim Den_Tuan As Integer = ListMoLop(j).Den_tuan
            ' Keeps rows overlapping the range, not only rows lying wholly inside it.
            dvSK.RowFilter = "Thu >= 0 AND Tiet >= 0 AND Tu_tuan <=" & Den_Tuan & " AND Den_tuan >=" & tu_tuan
            Dim dtSKTuan = dvSK.ToTable
            Dim r1, r2 As DataRow
            r1 = dtHienThi.NewRow
            r2 = dtHienThi.NewRow
            r1("Nhip") = ListMoLop(j).Text
            r2("Nhip") = ListMoLop(j).Text
            r1("Ca") = "Sáng"
            r2("Ca") = "Chiều"
            ' Stays false when no weekday has a row, and then the range's two rows are dropped
            ' below.
            Dim all As Boolean = False
            For i As Integer = 0 To 6
                Dim listID = New List(Of Integer)
                Dim dr() As DataRow = dtSKTuan.Select("Thu='" & i & "'")
                For j1 As Integer = 0 To dr.Count - 1
                    ' Rows already merged into an earlier block of this weekday are skipped;
                    ' listID restarts per weekday.
                    If listID.Contains(dr(j1)("ID")) Then Continue For
                    all = True
                    Dim startTiet As Integer = dr(j1)("Tiet") + 1
                    Dim endTiet As Integer = dr(j1)("Tiet") + dr(j1)("So_tiet")
                    Dim isLocked As Boolean = dr(j1)("isLocked")
                    ' Chains rows of the same ID_mon that begin where the block ends. Example:
                    ' Tiet 0 with So_tiet 3 shows periods 1-3, and a following Tiet 3 with So_tiet
                    ' 2 extends it to 1-5.
                    For k As Integer = 0 To dr.Count - 1
                        If dr(k)("ID_mon") = dr(j1)("ID_mon") And k <> j1 Then
                            If dr(k)("Tiet") = endTiet Then
                                endTiet = dr(k)("Tiet") + dr(k)("So_tiet")
                                listID.Add(dr(k)("ID"))
                            End If
                        End If
                    Next
                    Dim tmp = dr(j1)("Ten_mon") & vbCrLf & "Phòng: " & dr(j1)("So_phong") & vbCrLf & "Tiết: " & startTiet & "-" & endTiet &
                                    vbCrLf & "Tuần : " & tu_tuan & "-" & Den_Tuan &
                                    vbCrLf & "GV: " & dr(j1)("Ho_ten")
                    If isLocked = True Then tmp += vbCrLf & "--ĐÃ XẾP--"
                    ' Tiet up to 5 goes to the morning row, higher values to the afternoon row;
                    ' several blocks in one cell are joined by line breaks.
                    If dr(j1)("Tiet") <= 5 Then
                        If r1("T_" & i).ToString = "" Then
                            r1("T_" & i) = tmp
                        Else
                            r1("T_" & i) += vbCrLf & tmp
                        End If
                    Else
                        If r2("T_" & i).ToString = "" Then
                            r2("T_" & i) = tmp
                        Else
                            r2("T_" & i) += vbCrLf & tmp
                        End If
                    End If
                Next
            Next
            If Not all Then Continue For
            dtHienThi.Rows.Add(r1)
            dtHienThi.Rows.Add(r2)
        Next
        grcDanhSach.DataSource = dtHienThi
        ' Clone copies only the schema, so the second grid gets just the unscheduled rows imported
        ' below.
        Dim dtSkNew As DataTable = dtSk.Clone
        Dim drC() As DataRow = dtSk.Select("Thu < 0 OR Tiet <0")
        For i As Integer = 0 To drC.Length - 1
            ' These edits are made on dtSk's own rows before the copy. Example: Thu -1 with Tiet 3
            ' becomes Thu 0 with Tiet 4.
            If drC(i)("Thu") > 0 Then drC(i)("Thu") += 2 Else drC(i)("Thu") = 0
            If drC(i)("Tiet") > 0 Then drC(i)("Tiet") += 1 Else drC(i)("Tiet") = 0
            dtSkNew.ImportRow(drC(i))
        Next
        grcDanhSachChuXepLich.DataSource = dtSkNew
    End Sub
End Class
