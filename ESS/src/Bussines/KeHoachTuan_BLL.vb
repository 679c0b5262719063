' Models and loads the weeks of yearly plans. KeHoachTuanItem holds one week, and KeHoachTuan_BLL
' keeps an ordered list of them, loaded from one plan, a year text, or a span across years, all
' through the shared SelectWeeks query. Fill drops repeated week IDs and numbers the kept weeks
' from 1 in list order. Numbered gives the returned tables the same kind of running number plus a
' display label. The remaining members read the loaded list or format and parse the week labels
' that screens show.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Namespace ESS.Bussines
    ' One week of a yearly plan (PLAN_KeHoachTuan joined to PLAN_KeHoachNam; Nam = first year of Nam_hoc).
    Public Class KeHoachTuanItem
        Public Property ID_kh_tuan As Integer
        Public Property ID_kh As Integer
        Public Property Tuan_thu As Integer
        ''' <summary>
        ''' This is the position in the loaded list, starting at 1, not the week number within the
        ''' year.
        ''' </summary>
        Public Property Tuan_thu_trong_dot As Integer
        Public Property Tu_ngay As Date
        Public Property Den_ngay As Date
        Public Property Nam As Integer
        Public Property Nam_hoc As String = ""
        ''' <summary>
        ''' Hoc_ky is the smallest term whose week range covers this week; Hoc_kys holds the same
        ''' value as text.
        ''' </summary>
        Public Property Hoc_ky As Integer
        Public Property Hoc_kys As String = ""
    End Class

    ' The weeks of a yearly plan (or of a span of plans), kept in order, plus the week lists that screens show.
    Public Class KeHoachTuan_BLL
        ''' <summary>
        ''' The list is kept in query order, with each ID_kh_tuan appearing once.
        ''' </summary>
        Private ReadOnly mList As New List(Of KeHoachTuanItem)

        Private Const SelectWeeks As String =
            "SELECT c.ID_kh_tuan, c.ID_kh, CAST(LEFT(b.Nam_hoc,4) AS INT) AS Nam, b.Nam_hoc, MONTH(c.Tu_ngay) AS Thang, c.Tuan_thu, c.Tu_ngay, c.Den_ngay, " &
            "(SELECT MIN(k.Hoc_ky) FROM PLAN_KeHoachKy k WHERE k.Nam_hoc = b.Nam_hoc AND c.Tuan_thu BETWEEN k.Tu_tuan AND k.Den_tuan) AS Hoc_ky " &
            "FROM PLAN_KeHoachTuan c JOIN PLAN_KeHoachNam b ON b.ID_kh = c.ID_kh "

        Public Sub New()
        End Sub

        Public Sub New(ID_kh As Integer)
            Me.New(ID_kh, 0, 0)
        End Sub

        Public Sub New(Nam_hoc As String)
            ' This path does not go through Numbered; Fill does its own numbering.
            Fill(Q(SelectWeeks & "WHERE b.Nam_hoc = @Nam_hoc ORDER BY c.Tuan_thu", P("@Nam_hoc", Nam_hoc)))
        End Sub

        ' Tu_tuan/Den_tuan = 0 take every week of the plan.
        Public Sub New(ID_kh As Integer, Tu_tuan As Integer, Den_tuan As Integer)
            Fill(Load_KeHoachTuan_List(ID_kh.ToString, Tu_tuan, Den_tuan))
        End Sub

        Public Sub New(Tu_nam As Integer, Den_nam As Integer, Tu_tuan As Integer, Den_tuan As Integer)
            Fill(Load_KeHoachTuan_List(Tu_nam, Den_nam, Tu_tuan, Den_tuan))
        End Sub

        Private Sub Fill(dt As DataTable)
            ' Each Fill replaces the list instead of adding to it.
            mList.Clear()
            Dim seen As New HashSet(Of Integer)
            For Each r As DataRow In dt.Rows
                Dim id As Integer = N(r("ID_kh_tuan"))
                ' HashSet.Add returns False for an ID already seen, so only the first row of each
                ' week is kept.
                If Not seen.Add(id) Then Continue For
                mList.Add(New KeHoachTuanItem With {
                    .ID_kh_tuan = id, .ID_kh = N(r("ID_kh")), .Tuan_thu = N(r("Tuan_thu")),
                    .Tuan_thu_trong_dot = mList.Count + 1, .Tu_ngay = D(r("Tu_ngay")), .Den_ngay = D(r("Den_ngay")),
                    .Nam = N(r("Nam")), .Nam_hoc = Str(r("Nam_hoc")), .Hoc_ky = N(r("Hoc_ky")), .Hoc_kys = Str(r("Hoc_ky"))})
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(i As Integer) As KeHoachTuanItem
            Get
                Return mList(i)
            End Get
        End Property

        Public Function KeHoachTuan(i As Integer) As KeHoachTuanItem
            Return mList(i)
        End Function

        Public Function get_KeHoachTuan(i As Integer) As KeHoachTuanItem
            Return mList(i)
        End Function

        Public ReadOnly Property MinDate As Date
            Get
                ' An empty list reports today for both MinDate and MaxDate.
                Return If(mList.Count = 0, Date.Today, mList.Min(Function(x) x.Tu_ngay))
            End Get
        End Property

        Public ReadOnly Property MaxDate As Date
            Get
                Return If(mList.Count = 0, Date.Today, mList.Max(Function(x) x.Den_ngay))
            End Get
        End Property

        Public ReadOnly Property MinWeek As Integer
            Get
                ' MinWeek and MaxWeek read the first and last items, not the extremes. For a span
                ' from week 40 of one year to week 10 of the next, MinWeek is 40 and MaxWeek is
                ' 10.
                Return If(mList.Count = 0, 0, mList(0).Tuan_thu)
            End Get
        End Property

        Public ReadOnly Property MaxWeek As Integer
            Get
                Return If(mList.Count = 0, 0, mList(mList.Count - 1).Tuan_thu)
            End Get
        End Property

        Public Function ListNam() As List(Of Integer)
            ' The years come back in the order they first appear in the list.
            Return mList.Select(Function(x) x.Nam).Distinct.ToList
        End Function

        ' Weeks of one plan (or of several: "1,2"), in order; one row per week and term.
        Public Function Load_KeHoachTuan_List(ID_khs As String, Optional Tu_tuan As Integer = 0, Optional Den_tuan As Integer = 0) As DataTable
            Dim ps As New List(Of SqlParameter)
            Dim sql As String = SelectWeeks & "WHERE c.ID_kh IN (" & InList("kh", ID_khs, ps) & ")"
            ' The week bounds apply to every plan in ID_khs.
            If Tu_tuan > 0 Then sql &= " AND c.Tuan_thu >= @Tu_tuan" : ps.Add(P("@Tu_tuan", Tu_tuan))
            If Den_tuan > 0 Then sql &= " AND c.Tuan_thu <= @Den_tuan" : ps.Add(P("@Den_tuan", Den_tuan))
            Return Numbered(Q(sql & " ORDER BY b.Nam_hoc, c.Tuan_thu", ps.ToArray))
        End Function

        ' Weeks from week Tu_tuan of the plan starting in Tu_nam to week Den_tuan of the plan starting in Den_nam.
        Public Function Load_KeHoachTuan_List(Tu_nam As Integer, Den_nam As Integer, Tu_tuan As Integer, Den_tuan As Integer) As DataTable
            ' Year and week are encoded as year*100 + week. For example, a span from week 40 of
            ' year Y to week 10 of Y+1 covers Y*100+40 to (Y+1)*100+10, so week numbers must stay
            ' below 100.
            Dim sql As String = SelectWeeks &
                "WHERE CAST(LEFT(b.Nam_hoc,4) AS INT) * 100 + c.Tuan_thu BETWEEN @Tu AND @Den ORDER BY b.Nam_hoc, c.Tuan_thu"
            Return Numbered(Q(sql, P("@Tu", Tu_nam * 100 + Tu_tuan), P("@Den", Den_nam * 100 + Den_tuan)))
        End Function

        Private Function Numbered(dt As DataTable) As DataTable
            dt.Columns.Add("Tuan_thu_trong_dot", GetType(Integer)) : dt.Columns.Add("Hien_thi", GetType(String))
            Dim k As Integer = 0, last As Object = Nothing
            For Each r As DataRow In dt.Rows
                ' The counter rises only when the ID differs from the previous row, so adjacent
                ' rows of one week share a number.
                If Not Equals(last, r("ID_kh_tuan")) Then k += 1
                last = r("ID_kh_tuan")
                r("Tuan_thu_trong_dot") = k
                r("Hien_thi") = String.Format("Tuần {0} ({1:dd/MM/yyyy} - {2:dd/MM/yyyy})", k, r("Tu_ngay"), r("Den_ngay"))
            Next
            Return dt
        End Function

        ' Weeks of one term of the plan for a week picker: ID_kh_tuan, Ten_tuan ("Tuần n (dd/MM/yyyy - dd/MM/yyyy)").
        Public Function Load_KeHoachTuanChiTiet_List(ID_kh As Integer, Hoc_ky As Integer, Tu_tuan As Integer, Den_tuan As Integer) As DataTable
            Dim sql As String = "SELECT c.ID_kh_tuan, c.Tuan_thu, c.Tu_ngay, c.Den_ngay FROM PLAN_KeHoachTuan c JOIN PLAN_KeHoachNam b ON b.ID_kh = c.ID_kh " &
                "WHERE c.ID_kh = @ID_kh AND (@Hoc_ky <= 0 OR EXISTS (SELECT 1 FROM PLAN_KeHoachKy k WHERE k.Nam_hoc = b.Nam_hoc AND k.Hoc_ky = @Hoc_ky AND c.Tuan_thu BETWEEN k.Tu_tuan AND k.Den_tuan))"
            Dim ps As New List(Of SqlParameter) From {P("@ID_kh", ID_kh), P("@Hoc_ky", Hoc_ky)}
            If Tu_tuan > 0 Then sql &= " AND c.Tuan_thu >= @Tu_tuan" : ps.Add(P("@Tu_tuan", Tu_tuan))
            If Den_tuan > 0 Then sql &= " AND c.Tuan_thu <= @Den_tuan" : ps.Add(P("@Den_tuan", Den_tuan))
            Dim dt As DataTable = Q(sql & " ORDER BY c.Tuan_thu", ps.ToArray)
            dt.Columns.Add("Ten_tuan", GetType(String))
            For Each r As DataRow In dt.Rows
                ' The label uses the week number within the year, whereas Numbered's Hien_thi uses
                ' the running number.
                r("Ten_tuan") = String.Format("Tuần {0} ({1:dd/MM/yyyy} - {2:dd/MM/yyyy})", r("Tuan_thu"), D(r("Tu_ngay")), D(r("Den_ngay")))
            Next
            Return dt
        End Function

        ' Reads back a Ten_tuan text: week number and its first and last day.
        Public Sub Tach_Tuan_Ngay(Ten_tuan As String, ByRef Tuan As Integer, ByRef Tu_ngay As Date, ByRef Den_ngay As Date)
            ' The first number that is followed by the bracketed dates is taken as the week. The
            ' day and month may have one or two digits, and the spaces are optional.
            Dim m As Match = Regex.Match(If(Ten_tuan, ""), "(\d+)\s*\((\d{1,2}/\d{1,2}/\d{4})\s*-\s*(\d{1,2}/\d{1,2}/\d{4})\)")
            If Not m.Success Then Throw New FormatException("Tuần không hợp lệ: " & Ten_tuan)
            Dim vi As New Globalization.CultureInfo("vi-VN")
            Tuan = CInt(m.Groups(1).Value)
            ' The dates are parsed day first, matching the dd/MM/yyyy labels built above.
            Tu_ngay = Date.ParseExact(m.Groups(2).Value, "d/M/yyyy", vi)
            Den_ngay = Date.ParseExact(m.Groups(3).Value, "d/M/yyyy", vi)
        End Sub

        ' Weeks (and their plan years) of the loaded weeks that hold the two dates.
        Public Sub GetTuTuanDenTuanTuNamDenNam(Tu_ngay As Date, Den_ngay As Date, ByRef Tu_tuan As Integer, ByRef Den_tuan As Integer, ByRef Tu_nam As Integer, ByRef Den_nam As Integer)
            ' Only the date parts are compared. a is the first week containing Tu_ngay, and b is
            ' the first week containing Den_ngay.
            Dim a = mList.FirstOrDefault(Function(x) x.Tu_ngay.Date <= Tu_ngay.Date AndAlso Tu_ngay.Date <= x.Den_ngay.Date)
            Dim b = mList.FirstOrDefault(Function(x) x.Tu_ngay.Date <= Den_ngay.Date AndAlso Den_ngay.Date <= x.Den_ngay.Date)
            ' A date that falls in a gap between weeks moves to the next week for the start and to
            ' the previous week for the end.
            If a Is Nothing Then a = mList.FirstOrDefault(Function(x) x.Den_ngay.Date >= Tu_ngay.Date)
            If b Is Nothing Then b = mList.LastOrDefault(Function(x) x.Tu_ngay.Date <= Den_ngay.Date)
            ' This throws when Tu_ngay falls after every week or Den_ngay falls before every week,
            ' or when the list is empty.
            If a Is Nothing OrElse b Is Nothing Then Throw New ArgumentException("Ngày không thuộc kế hoạch tuần")
            Tu_tuan = a.Tuan_thu : Tu_nam = a.Nam
            Den_tuan = b.Tuan_thu : Den_nam = b.Nam
        End Sub
    End Class
End Namespace
