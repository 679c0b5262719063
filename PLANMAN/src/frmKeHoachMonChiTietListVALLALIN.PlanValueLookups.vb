' Derives plan values for a subject from data tables held by the form. It reads a per-subject
' attribute from the _dtSouce table, or otherwise from a cached copy of the dmMonHoc catalogue,
' and it reads schedule facts from week columns named "T." followed by a week's ID_kh_tuan. A week
' counts as scheduled when its cell is numeric or splits into exactly two parts on "/". From the
' scheduled weeks, the helpers give the start and end week numbers and years and a weekly period
' count, and the two GetDanhSachGiaiDoan overloads cut those weeks into Giai_doan phases of equal
' cell values. Each lookup reads only the first matching row, and phase dates come from GetTuNgay
' and GetDenNgay searching the form's _khTuan list.
Imports API.Logger
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraReports.UI
Imports ESS.Objects
Imports ESSConnect
Imports TorvoLor.rptKeHoachMonHoc
Imports ESS.Utilities
Imports ESS.Bussines
Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form

#Region "Private Method"
    ''' <summary>
    ''' Returns column fileName of the catalogue row for ID_mon as text, or an empty string when no
    ''' row matches. The catalogue is queried only while _dtMon is Nothing and is then reused, with
    ''' the query's cache expiry set to five minutes. Only the five selected columns can be asked
    ''' for.
    ''' </summary>
    Private Function GetValueFromMon(ID_mon As Integer, fileName As String) As String
        If IsNothing(_dtMon) Then
            _dtMon = Connect.SelectTable("Select ID_mon,Ky_hieu,So_hoc_trinh,Ly_thuyet,Thuc_hanh FROM dmMonHoc", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        End If
        Dim rows() As DataRow = _dtMon.Select("ID_mon='" & ID_mon & "'")
        If rows.Length > 0 Then
            ' Only the first match is read, and a null cell comes back as an empty string through
            ' ToString.
            Return rows(0).Item(fileName).ToString
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Prefers the _dtSouce row matching both the plan entry and the subject. It falls back to
    ''' GetValueFromMon when there is no source table, no matching row, or no such column in the
    ''' source. So a value held in the source, such as an edited Ly_thuyet, wins over the
    ''' catalogue's value.
    ''' </summary>
    Private Function GetValueFromSource(ID_kh_mon As Integer, ID_mon As Integer, fileName As String) As String
        If IsNothing(_dtSouce) Then
            Return GetValueFromMon(ID_mon, fileName)
        End If
        Dim rows() As DataRow = _dtSouce.Select("ID_kh_mon = '" & ID_kh_mon & "' AND ID_mon='" & ID_mon & "'")
        If rows.Length > 0 Then
            If _dtSouce.Columns.Contains(fileName) Then
                Return rows(0).Item(fileName).ToString
            Else
                Return GetValueFromMon(ID_mon, fileName)
            End If
        Else
            Return GetValueFromMon(ID_mon, fileName)
        End If
    End Function

    ''' <summary>
    ''' Reads only the first scheduled week of the subject and class and returns its period count,
    ''' never less than 5. Only an "a/b" cell is summed: "4/3" gives 7 and is returned, "2/2" gives
    ''' 4 and yields 5, and a plain number such as "6" leaves the sum at 0 and also yields 5. No
    ''' matching row or no scheduled week also gives 5.
    ''' </summary>
    Private Function GetFirstSoTietTuan(ID_mon As Integer, ID_lop As Integer, source As DataTable, khTuan As KeHoachTuan_BLL) As Integer
        Dim rows() As DataRow = source.Select("ID_mon='" & ID_mon & "' AND ID_lop='" & ID_lop & "'")
        Dim retVal As Integer = 5
        If rows.Length > 0 Then
            For i As Integer = 0 To khTuan.Count - 1
                If source.Columns.Contains("T." & khTuan(i).ID_kh_tuan) Then
                    ' This is the scheduled-week test used by every method here: the cell is
                    ' numeric, or it has exactly two parts on "/" whatever they hold. So "a/b"
                    ' counts, while "1/2/3" and an empty cell do not.
                    If (IsNumeric(rows(0).Item("T." & khTuan(i).ID_kh_tuan)) Or rows(0).Item("T." & khTuan(i).ID_kh_tuan).ToString.Split("/").Length = 2) Then
                        Dim soTietTuan As Integer = 0
                        If rows(0).Item("T." & khTuan(i).ID_kh_tuan).ToString.Split("/").Length = 2 Then
                            Dim arr() As String = rows(0).Item("T." & khTuan(i).ID_kh_tuan).ToString.Split("/")
                            ' A non-numeric half counts as 0, so "4/x" sums to 4.
                            soTietTuan += IIf(IsNumeric(arr(0)), arr(0), 0)
                            soTietTuan += IIf(IsNumeric(arr(1)), arr(1), 0)
                        End If
                        If soTietTuan > 5 Then
                            Return soTietTuan
                        End If
                        Return retVal
                    End If
                End If
            Next
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' Returns the week number of the first scheduled week in khTuan's stored order, or 0 when the
    ''' subject and class have no row or no scheduled week.
    ''' </summary>
    Private Function GetTu_tuan(ID_mon As Integer, ID_lop As Integer, source As DataTable, khTuan As KeHoachTuan_BLL) As Integer
        Dim rows() As DataRow = source.Select("ID_mon='" & ID_mon & "' AND ID_lop='" & ID_lop & "'")
        If rows.Length > 0 Then
            For i As Integer = 0 To khTuan.Count - 1
                If source.Columns.Contains("T." & khTuan(i).ID_kh_tuan) Then
                    If (IsNumeric(rows(0).Item("T." & khTuan(i).ID_kh_tuan)) Or rows(0).Item("T." & khTuan(i).ID_kh_tuan).ToString.Split("/").Length = 2) Then
                        Return khTuan(i).Tuan_thu
                    End If
                End If
            Next
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Uses the same test as GetTu_tuan but scans backwards, so it returns the last scheduled
    ''' week's number, or 0.
    ''' </summary>
    Private Function GetDen_tuan(ID_mon As Integer, ID_lop As Integer, source As DataTable, khTuan As KeHoachTuan_BLL) As Integer
        Dim rows() As DataRow = source.Select("ID_mon='" & ID_mon & "' AND ID_lop='" & ID_lop & "'")
        If rows.Length > 0 Then
            For i As Integer = khTuan.Count - 1 To 0 Step -1
                If source.Columns.Contains("T." & khTuan(i).ID_kh_tuan) Then
                    If (IsNumeric(rows(0).Item("T." & khTuan(i).ID_kh_tuan)) Or rows(0).Item("T." & khTuan(i).ID_kh_tuan).ToString.Split("/").Length = 2) Then
                        Return khTuan(i).Tuan_thu
                    End If
                End If
            Next
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Year of the first scheduled week, the counterpart of GetTu_tuan; it returns 0 when nothing
    ''' is scheduled.
    ''' </summary>
    Private Function GetTu_nam(ID_mon As Integer, ID_lop As Integer, source As DataTable, khTuan As KeHoachTuan_BLL) As Integer
        Dim rows() As DataRow = source.Select("ID_mon='" & ID_mon & "' AND ID_lop='" & ID_lop & "'")
        If rows.Length > 0 Then
            For i As Integer = 0 To khTuan.Count - 1
                If source.Columns.Contains("T." & khTuan(i).ID_kh_tuan) Then
                    If (IsNumeric(rows(0).Item("T." & khTuan(i).ID_kh_tuan)) Or rows(0).Item("T." & khTuan(i).ID_kh_tuan).ToString.Split("/").Length = 2) Then
                        Return khTuan(i).Nam
                    End If
                End If
            Next
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Year of the last scheduled week, matching GetDen_tuan's backward scan; it returns 0 when
    ''' nothing is scheduled.
    ''' </summary>
    Private Function GetDen_nam(ID_mon As Integer, ID_lop As Integer, source As DataTable, khTuan As KeHoachTuan_BLL) As Integer
        Dim rows() As DataRow = source.Select("ID_mon='" & ID_mon & "' AND ID_lop='" & ID_lop & "'")
        If rows.Length > 0 Then
            For i As Integer = khTuan.Count - 1 To 0 Step -1
                If source.Columns.Contains("T." & khTuan(i).ID_kh_tuan) Then
                    If (IsNumeric(rows(0).Item("T." & khTuan(i).ID_kh_tuan)) Or rows(0).Item("T." & khTuan(i).ID_kh_tuan).ToString.Split("/").Length = 2) Then
                        Return khTuan(i).Nam
                    End If
                End If
            Next
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Splits the scheduled weeks of the subject and class into phases. Each phase is a run of
    ''' consecutive weeks whose cells hold the same text, stored with its start and end weeks,
    ''' years, dates and the shared cell value. Trace with cells "3","3","2/1","2/1": the run breaks
    ''' at week 3, giving weeks 1-2 with "3". The last week then closes weeks 3-4 with "2/1".
    ''' </summary>
    Private Function GetDanhSachGiaiDoan(ID_mon As Integer, ID_lop As Integer, source As DataTable, khTuan As KeHoachTuan_BLL) As List(Of Giai_doan)
        Dim rows() As DataRow = source.Select("ID_mon='" & ID_mon & "' AND ID_lop='" & ID_lop & "'")
        Dim dsGiaidoan As New List(Of Giai_doan)
        If rows.Length > 0 Then
            Dim firstTuanThu As Integer = 0
            Dim firstTuanDen As Integer = 0
            Dim Tu_nam As Integer = 0
            Dim den_nam As Integer = 0

            Dim Tu_ngay As Date
            Dim Den_ngay As Date

            For j As Integer = 0 To khTuan.Count - 1
                If source.Columns.Contains("T." & khTuan(j).ID_kh_tuan) Then
                    Dim Tuan_thu As Integer = khTuan(j).Tuan_thu
                    If (IsNumeric(rows(0).Item("T." & khTuan(j).ID_kh_tuan)) Or (rows(0).Item("T." & khTuan(j).ID_kh_tuan).ToString.Split("/").Length = 2)) Then
                        firstTuanThu = Tuan_thu
                        Tu_nam = khTuan(j).Nam
                        ' Dates are looked up in the form's _khTuan, not in the khTuan argument,
                        ' and are DateTime.MinValue when the week is absent there.
                        Tu_ngay = GetTuNgay(Tu_nam, firstTuanThu, _khTuan)
                        ' The inner loop has no later week to close a run started on the final
                        ' week, so that week is added here as a one-week phase. For example, cells
                        ' "3","3","2" end with the one-week phase "2".
                        If j = khTuan.Count - 1 Then
                            dsGiaidoan.Add(New Giai_doan(Tu_nam, Tu_nam, firstTuanThu, firstTuanThu, Tu_ngay, GetDenNgay(Tu_nam, firstTuanThu, _khTuan), rows(0).Item("T." & khTuan(j).ID_kh_tuan)))
                        End If
                        For i As Integer = j + 1 To khTuan.Count - 1
                            If source.Columns.Contains("T." & khTuan(i).ID_kh_tuan) Then
                                Dim Tuan_den As Integer = khTuan(i).Tuan_thu
                                Dim Nam_den As Integer = khTuan(i).Nam

                                ' Because j trails i by one, each week is compared with the week
                                ' just before it. Reaching the final week always closes the phase,
                                ' and includes that week when it holds the same value.
                                If Not (IsNumeric(rows(0).Item("T." & khTuan(i).ID_kh_tuan)) Or rows(0).Item("T." & khTuan(j).ID_kh_tuan).ToString.Split("/").Length = 2) Or i = khTuan.Count - 1 Or rows(0).Item("T." & khTuan(i).ID_kh_tuan).ToString <> rows(0).Item("T." & khTuan(j).ID_kh_tuan).ToString Then
                                    ' Except at a kept final week, the phase ends at the entry just
                                    ' before week i.
                                    Dim giu_cuoi As Boolean = i = khTuan.Count - 1 AndAlso rows(0).Item("T." & khTuan(i).ID_kh_tuan).ToString = rows(0).Item("T." & khTuan(j).ID_kh_tuan).ToString
                                    ' IIf evaluates both arms, so khTuan(i - 1) is read even for a
                                    ' kept final week; i is at least 1 here because it starts at j
                                    ' + 1.
                                    firstTuanDen = IIf(giu_cuoi, Tuan_den, khTuan(i - 1).Tuan_thu)
                                    den_nam = IIf(giu_cuoi, Nam_den, khTuan(i - 1).Nam)
                                    Den_ngay = GetDenNgay(den_nam, firstTuanDen, _khTuan)
                                    dsGiaidoan.Add(New Giai_doan(Tu_nam, den_nam, firstTuanThu, firstTuanDen, Tu_ngay, Den_ngay, rows(0).Item("T." & khTuan(j).ID_kh_tuan)))
                                    firstTuanThu = 0
                                    firstTuanDen = 0
                                    Tu_nam = 0
                                    den_nam = 0
                                    ' The outer Next adds one, so scanning resumes at week i and
                                    ' the week that broke the run can start the next phase; a kept
                                    ' final week is passed over.
                                    j = IIf(giu_cuoi, i, i - 1)
                                    Exit For
                                End If
                            End If
                            ' Reached when week i continues the run or has no column. Moving j up
                            ' keeps each comparison between neighbouring weeks, while Tu_nam and
                            ' firstTuanThu still hold the phase start.
                            j = i - 1
                        Next
                    End If
                End If
            Next
        End If
        Return dsGiaidoan
    End Function
    ''' <summary>
    ''' Applies the same phase split for one plan entry chosen by ID_kh_mon, but also breaks at each
    ''' change of year. A run over the last two weeks of one year and the first week of the next
    ''' gives two phases even when all three cells are equal. When khTuan.ListNam is empty, it
    ''' returns an empty list.
    ''' </summary>
    Private Function GetDanhSachGiaiDoan(ID_kh_mon As Integer, source As DataTable, khTuan As KeHoachTuan_BLL) As List(Of Giai_doan)
        Dim rows() As DataRow = source.Select("ID_kh_mon='" & ID_kh_mon & "'")
        Dim dsGiaidoan As New List(Of Giai_doan)
        If rows.Length > 0 Then
            Dim firstTuanThu As Integer = 0
            Dim firstTuanDen As Integer = 0
            Dim Tu_nam As Integer = 0
            Dim den_nam As Integer = 0

            Dim Tu_ngay As Date
            Dim Den_ngay As Date

            Dim listYear As List(Of Integer) = khTuan.ListNam
            If listYear.Count > 0 Then
                For j As Integer = 0 To khTuan.Count - 1
                    If source.Columns.Contains("T." & khTuan(j).ID_kh_tuan) Then
                        Dim Tuan_thu As Integer = khTuan(j).Tuan_thu
                        If (IsNumeric(rows(0).Item("T." & khTuan(j).ID_kh_tuan)) Or (rows(0).Item("T." & khTuan(j).ID_kh_tuan).ToString.Split("/").Length = 2)) Then
                            firstTuanThu = Tuan_thu
                            Tu_nam = khTuan(j).Nam
                            Tu_ngay = GetTuNgay(Tu_nam, firstTuanThu, _khTuan)
                            If j = khTuan.Count - 1 Then
                                dsGiaidoan.Add(New Giai_doan(Tu_nam, Tu_nam, firstTuanThu, firstTuanThu, Tu_ngay, GetDenNgay(Tu_nam, firstTuanThu, _khTuan), rows(0).Item("T." & khTuan(j).ID_kh_tuan)))
                            End If
                            For i As Integer = j + 1 To khTuan.Count - 1
                                If source.Columns.Contains("T." & khTuan(i).ID_kh_tuan) Then
                                    Dim Tuan_den As Integer = khTuan(i).Tuan_thu
                                    Dim Nam_den As Integer = khTuan(i).Nam

                                    ' Week i falls in a different year from the phase start, so
                                    ' the phase closes at week i - 1 whatever the cells hold.
                                    ' Because den_nam then differs from Nam_den, the outer scan
                                    ' resumes at week i, which starts the next phase.
                                    If Nam_den <> Tu_nam Then
                                        firstTuanDen = khTuan(i - 1).Tuan_thu
                                        den_nam = khTuan(i - 1).Nam

                                        Den_ngay = GetDenNgay(den_nam, firstTuanDen, _khTuan)
                                    Else
                                        ' Within one year, this is the same closing test as the
                                        ' other overload, including keeping an equal final week.
                                        If Not (IsNumeric(rows(0).Item("T." & khTuan(i).ID_kh_tuan)) Or rows(0).Item("T." & khTuan(j).ID_kh_tuan).ToString.Split("/").Length = 2) Or i = khTuan.Count - 1 Or rows(0).Item("T." & khTuan(i).ID_kh_tuan).ToString <> rows(0).Item("T." & khTuan(j).ID_kh_tuan).ToString Then
                                            firstTuanDen = IIf(i = khTuan.Count - 1 AndAlso rows(0).Item("T." & khTuan(i).ID_kh_tuan).ToString = rows(0).Item("T." & khTuan(j).ID_kh_tuan).ToString, Tuan_den, khTuan(i - 1).Tuan_thu)
                                            ' On this branch week i shares the start year, so
                                            ' taking its year gives the same result as taking week
                                            ' i - 1's year.
                                            den_nam = khTuan(i).Nam
                                            Den_ngay = GetDenNgay(den_nam, firstTuanDen, _khTuan)
                                        Else
                                            ' The run continues: j moves up behind i and the inner
                                            ' loop goes on without adding a phase.
                                            j = i - 1
                                            Continue For
                                        End If
                                    End If
                                    dsGiaidoan.Add(New Giai_doan(Tu_nam, den_nam, firstTuanThu, firstTuanDen, Tu_ngay, Den_ngay, rows(0).Item("T." & khTuan(j).ID_kh_tuan)))
                                    ' A phase that kept week i leaves it out of the outer scan.
                                    j = IIf(firstTuanDen = Tuan_den AndAlso den_nam = Nam_den, i, i - 1)
                                    firstTuanThu = 0
                                    firstTuanDen = 0
                                    Tu_nam = 0
                                    den_nam = 0
                                    Exit For
                                End If
                                ' Only a week without a column reaches this line, since every
                                ' other path either continues or exits the inner loop.
                                j = i - 1
                            Next
                        End If
                    End If

                Next
            End If
        End If
        Return dsGiaidoan
    End Function

    ''' <summary>
    ''' Linear search of khTuan for the entry with this week number and year. The first match wins
    ''' if the pair repeats, and DateTime.MinValue means no match.
    ''' </summary>
    Private Function GetTuNgay(Nam As Integer, Tuan_thu As Integer, khTuan As KeHoachTuan_BLL) As Date
        For i As Integer = 0 To khTuan.Count - 1
            If khTuan(i).Tuan_thu = Tuan_thu And khTuan(i).Nam = Nam Then
                Return khTuan(i).Tu_ngay
            End If
        Next
        Return DateTime.MinValue
    End Function

    ''' <summary>
    ''' Counterpart of GetTuNgay that returns the matching entry's end date, with the same
    ''' DateTime.MinValue result when nothing matches.
    ''' </summary>
    Private Function GetDenNgay(Nam As Integer, Tuan_thu As Integer, khTuan As KeHoachTuan_BLL) As Date
        For i As Integer = 0 To khTuan.Count - 1
            If khTuan(i).Tuan_thu = Tuan_thu And khTuan(i).Nam = Nam Then
                Return khTuan(i).Den_ngay
            End If
        Next
        Return DateTime.MinValue

    End Function
#End Region

End Class
