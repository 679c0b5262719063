' Stand-in for the automatic-timetable web service that frmKeHoachMonChiTietList_New and
' frmKeHoachMonChiTietListVALLALIN call (POST api/schedule/start with {ID_lop_tcs, Ky_dang_ky}; the reply's
' Data is the run's ID_tham_so_hoc_hoi, whose rows in Plan_ThamSoHocHoiChiTiet frmThoiKhoaBieu_TuDong_View shows).
' It places each credit class of the term (or of the listed classes) plainly: one session per five periods a
' week, in the first free half-day (Monday to Saturday, period 1 or 6: Tiet 0 or 5) where its lecturer, room and
' administrative classes are all free; a session with no free half-day gets Thu = -1.
' It also answers lorlaVia_XepTkbTheoDotXep's GET api/1.0/schedule/<Ky_dang_ky> (setting SchedulingPeriodApi): a new
' scheduling run of that registration period in ML_XepTKB_Lan (its creator left empty for the caller to set) with the
' period's credit classes (ML_XepTKB_LopTinChi) and their sessions (ML_XepTKB_SuKien, from PLAN_SukiensTinChi_TC), each
' placed the same way (there Thu is zero-based, 0 = Monday, and Tiet 0 or 5); the reply's Data is the run's ID_xep_tkb.
Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Data.Common
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Text.RegularExpressions

Namespace SchedulingStandIn
    Public Class SchedulingServer
        Private ReadOnly mListener As New HttpListener
        Private ReadOnly mConnectionString As String

        Public Sub New(prefix As String, connectionString As String)
            mListener.Prefixes.Add(prefix)
            mConnectionString = connectionString
        End Sub

        Public Sub Start()
            mListener.Start()
            Threading.Tasks.Task.Run(AddressOf Serve)
        End Sub

        Public Sub [Stop]()
            mListener.Close()
        End Sub

        Private Sub Serve()
            Do While mListener.IsListening
                Dim ctx As HttpListenerContext
                Try
                    ctx = mListener.GetContext()
                Catch ex As Exception
                    Exit Do
                End Try
                Dim status As Integer = 200
                Dim answer As String
                Try
                    Dim body As String = New StreamReader(ctx.Request.InputStream, Encoding.UTF8).ReadToEnd()
                    Dim period As Match = Regex.Match(ctx.Request.Url.AbsolutePath, "/api/1\.0/schedule/(\d+)$")
                    If ctx.Request.HttpMethod = "GET" AndAlso period.Success Then
                        answer = JsonConvert.SerializeObject(New With {.Data = ScheduleRun(CInt(period.Groups(1).Value)).ToString()})
                    ElseIf ctx.Request.HttpMethod <> "POST" OrElse Not ctx.Request.Url.AbsolutePath.EndsWith("/api/schedule/start") Then
                        status = 404
                        answer = ""
                    Else
                        Dim req As JObject = JObject.Parse(body)
                        answer = JsonConvert.SerializeObject(New With {.Data = Schedule(CStr(req("ID_lop_tcs")), CInt(req("Ky_dang_ky"))).ToString()})
                    End If
                Catch ex As Exception
                    status = 500
                    answer = JsonConvert.SerializeObject(New With {.Data = "", .Message = ex.Message})
                End Try
                Dim bytes = Encoding.UTF8.GetBytes(answer)
                ctx.Response.StatusCode = status
                ctx.Response.ContentType = "application/json"
                ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
                ctx.Response.Close()
            Loop
        End Sub

        Private Function Query(cn As DbConnection, sql As String, ParamArray p As Object()) As DataTable
            Using cmd As DbCommand = cn.CreateCommand()
                cmd.CommandText = sql
                For i As Integer = 0 To p.Length - 1 Step 2
                    Dim prm As DbParameter = cmd.CreateParameter()
                    prm.ParameterName = CStr(p(i))
                    prm.Value = If(p(i + 1), DBNull.Value)
                    cmd.Parameters.Add(prm)
                Next
                Dim dt As New DataTable
                Using rd As DbDataReader = cmd.ExecuteReader()
                    dt.Load(rd)
                End Using
                Return dt
            End Using
        End Function

        ''' <summary>Places the classes and writes the run; returns its ID_tham_so_hoc_hoi.</summary>
        Public Function Schedule(idLopTcs As String, kyDangKy As Integer) As Integer
            Dim ids As HashSet(Of Integer) = New HashSet(Of Integer)((If(idLopTcs, "")).Split(","c).Where(Function(s) IsNumeric(s)).Select(Function(s) CInt(s)))
            Using cn As DbConnection = SqlServerStandIn.SqlServerFactory.Instance.CreateConnection()
                cn.ConnectionString = mConnectionString
                cn.Open()
                Dim lop As DataTable = Query(cn, "SELECT l.ID_lop_tc, l.Ten_lop_hp, l.ID_lops, l.ID_cb, l.ID_phong, l.So_tiet_tuan, l.Tu_tuan, l.Den_tuan, m.ID_mon, mh.Ten_mon " &
                                                 "FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc LEFT JOIN dmMonHoc mh ON mh.ID_mon = m.ID_mon " &
                                                 "WHERE m.Ky_dang_ky = @Ky_dang_ky AND ISNULL(l.Huy_lop, 0) = 0 ORDER BY l.ID_lop_tc",
                                             "@Ky_dang_ky", kyDangKy)
                Dim run As Integer = CInt(Query(cn, "SELECT ISNULL(MAX(ID_tham_so_hoc_hoi), 0) + 1 AS ID FROM Plan_ThamSoHocHoiChiTiet").Rows(0)(0))
                ' The run's columns that the table has (the optional ones are left out where it lacks them).
                Dim cols As List(Of String) = Query(cn, "SELECT TOP 0 * FROM Plan_ThamSoHocHoiChiTiet").Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName.ToLower()).ToList()
                Dim busy As New HashSet(Of String)
                For Each r As DataRow In lop.Rows
                    If ids.Count > 0 AndAlso Not ids.Contains(CInt(r("ID_lop_tc"))) Then Continue For
                    Dim owners As List(Of String) = OwnersOf(r)
                    Dim tiet As Integer = If(IsDBNull(r("So_tiet_tuan")), 0, CInt(r("So_tiet_tuan")))
                    Dim sessions As Integer = Math.Max(1, CInt(Math.Ceiling(tiet / 5.0)))
                    For buoi As Integer = 1 To sessions
                        ' Tiet is zero-based (0 = first morning period, 5 = first afternoon period).
                        Dim thu As Integer = -1, tietBatDau As Integer = 0
                        Place(owners, busy, thu, tietBatDau)
                        Dim v As New Dictionary(Of String, Object) From {
                            {"ID_tham_so_hoc_hoi", run}, {"ID_lop_tc", r("ID_lop_tc")}, {"ten_lop_tc", r("Ten_lop_hp")}, {"id_lops", r("ID_lops")},
                            {"ID_cb", r("ID_cb")}, {"ID_phong", r("ID_phong")}, {"ID_mon", r("ID_mon")}, {"Ten_mon", r("Ten_mon")}, {"Buoi_hoc", buoi},
                            {"Thu", thu}, {"Tiet", tietBatDau}, {"So_tiet", If(tiet > 0, Math.Min(5, tiet - 5 * (buoi - 1)), 5)},
                            {"Tu_tuan", r("Tu_tuan")}, {"Den_tuan", r("Den_tuan")}, {"isLocked", False}}
                        Dim names = v.Keys.Where(Function(k) cols.Contains(k.ToLower())).ToList()
                        Query(cn, "INSERT INTO Plan_ThamSoHocHoiChiTiet (" & String.Join(", ", names) & ") VALUES (" & String.Join(", ", names.Select(Function(k) "@" & k)) & ")",
                              names.SelectMany(Function(k) New Object() {"@" & k, v(k)}).ToArray())
                    Next
                Next
                Return run
            End Using
        End Function

        ' Who a session keeps busy: its credit class, its lecturer, its room and its administrative classes.
        Private Shared Function OwnersOf(r As DataRow) As List(Of String)
            Dim owners As New List(Of String) From {"tc" & r("ID_lop_tc").ToString()}
            If r("ID_cb").ToString().Trim() <> "" Then owners.Add("cb" & r("ID_cb").ToString().Trim())
            If Not IsDBNull(r("ID_phong")) AndAlso CInt(r("ID_phong")) > 0 Then owners.Add("ph" & r("ID_phong").ToString())
            owners.AddRange(r("ID_lops").ToString().Split(","c).Where(Function(s) s.Trim() <> "").Select(Function(s) "lop" & s.Trim()))
            Return owners
        End Function

        ' The first half-day (day 2-7, period 0 or 5) where all owners are free, which they then hold; thu stays -1 without one.
        Private Shared Sub Place(owners As List(Of String), busy As HashSet(Of String), ByRef thu As Integer, ByRef tiet As Integer)
            For Each slot In From t In Enumerable.Range(2, 6) From p In {0, 5} Select t, p
                If owners.All(Function(o) Not busy.Contains(o & "|" & slot.t & "|" & slot.p)) Then
                    thu = slot.t : tiet = slot.p
                    owners.ForEach(Sub(o) busy.Add(o & "|" & slot.t & "|" & slot.p))
                    Return
                End If
            Next
        End Sub

        ''' <summary>Writes a new run of the period with its classes and their sessions placed; returns its ID_xep_tkb.</summary>
        Public Function ScheduleRun(kyDangKy As Integer) As Integer
            Using cn As DbConnection = SqlServerStandIn.SqlServerFactory.Instance.CreateConnection()
                cn.ConnectionString = mConnectionString
                cn.Open()
                Dim run As Integer = CInt(Query(cn, "INSERT INTO ML_XepTKB_Lan (Ky_dang_ky, TT, Mo_ta) VALUES (@Ky_dang_ky, " &
                                                    "(SELECT ISNULL(MAX(TT), 0) + 1 FROM ML_XepTKB_Lan WHERE Ky_dang_ky = @Ky_dang_ky), N'Xếp tự động API'); SELECT SCOPE_IDENTITY() AS ID",
                                                "@Ky_dang_ky", kyDangKy).Rows(0)(0))
                Query(cn, "INSERT INTO ML_XepTKB_LopTinChi (ID_xep_tkb, ID_lop_tc, ID_lops) SELECT @run, l.ID_lop_tc, l.ID_lops FROM PLAN_LopTinChi_TC l " &
                          "JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc WHERE m.Ky_dang_ky = @Ky_dang_ky AND ISNULL(l.Huy_lop, 0) = 0", "@run", run, "@Ky_dang_ky", kyDangKy)
                Dim sk As DataTable = Query(cn, "SELECT s.*, l.ID_lops FROM PLAN_SukiensTinChi_TC s JOIN ML_XepTKB_LopTinChi l ON l.ID_lop_tc = s.ID_lop_tc " &
                                                "WHERE l.ID_xep_tkb = @run ORDER BY s.ID_lop_tc, s.ID", "@run", run)
                Dim busy As New HashSet(Of String)
                For Each s As DataRow In sk.Rows
                    Dim thu As Integer = -1, tiet As Integer = -1
                    Place(OwnersOf(s), busy, thu, tiet)
                    If thu >= 0 Then thu -= 2 Else tiet = -1
                    Query(cn, "INSERT INTO ML_XepTKB_SuKien (ID_xep_tkb, ID_lop_tc, ID_su_kien, ID_cb, ID_phong, Thu, Tiet, So_tiet, Tu_ngay, Den_ngay, Tu_tuan, Den_tuan, Tu_nam, Den_nam, " &
                              "isDa_xep_lich, isDa_xep_gv, isDa_xep_phong) VALUES (@run, @l, @s, @cb, @ph, @Thu, @Tiet, @So_tiet, @Tu_ngay, @Den_ngay, @Tu_tuan, @Den_tuan, @Tu_nam, @Den_nam, @lich, @gv, @phong)",
                          "@run", run, "@l", s("ID_lop_tc"), "@s", s("ID"), "@cb", s("ID_cb"), "@ph", s("ID_phong"), "@Thu", thu, "@Tiet", tiet, "@So_tiet", s("So_tiet"),
                          "@Tu_ngay", s("Tu_ngay"), "@Den_ngay", s("Den_ngay"), "@Tu_tuan", s("Tu_tuan"), "@Den_tuan", s("Den_tuan"), "@Tu_nam", s("Tu_nam"), "@Den_nam", s("Den_nam"),
                          "@lich", thu >= 0, "@gv", s("ID_cb").ToString().Length = 36, "@phong", thu >= 0 AndAlso Not IsDBNull(s("ID_phong")))
                Next
                Return run
            End Using
        End Function

        Public Shared Sub Main(args As String())
            Dim server As New SchedulingServer(If(args.Length > 0, args(0), "http://127.0.0.1:55490/"),
                                               If(args.Length > 1, args(1), "Host=127.0.0.1;Port=55432;Database=planman;Username=planman;Password=planman"))
            server.Start()
            Console.WriteLine("Scheduling stand-in listening")
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
        End Sub
    End Class
End Namespace
