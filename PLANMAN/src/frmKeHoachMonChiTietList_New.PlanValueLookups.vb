' Turns a table that has one column per plan week, named "T." followed by the week's ID_kh_tuan,
' into week figures for one subject. Only the first row matching the filter is read. A cell counts
' as scheduled when it is numeric or, as text, splits on "/" into exactly two parts. GetDenTuan
' finds the latest scheduled week. The two GetDanhSachGiaiDoan overloads walk the weeks in
' khTuan's stored order and fold runs of equal cell text into Giai_doan stages. Those stages get
' their start and end dates from GetTuNgay and GetDenNgay, which search the form's _khTuan field.
Imports API.Utility
Imports C1.Win.C1FlexGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraPrintingLinks

Partial Public Class frmKeHoachMonChiTietList_New
    Inherits Form

#Region "Column"

#End Region

#Region "Return Method"
    ''' <summary>
    ''' Scans the weeks from last to first, so the first scheduled cell found is the latest one. For
    ''' example, "2" in weeks 1 to 3 and an empty cell in week 4 gives 3. Weeks without a column are
    ''' passed over. Returns 0 when no row matches or no cell qualifies.
    ''' </summary>
    Private Function GetDenTuan(ID_mon As Integer, ID_lop As Integer, source As DataTable, khTuan As ESS.Bussines.KeHoachTuan_BLL) As Integer
        Dim rows As DataRow() = source.Select("ID_mon='" & ID_mon & "' AND ID_lop='" & ID_lop & "'")
        If rows.Length > 0 Then
            For i As Integer = khTuan.Count - 1 To 0 Step -1
                If source.Columns.Contains("T." & khTuan.KeHoachTuan(i).ID_kh_tuan) Then
                    ' A DBNull cell is not numeric and its empty text splits into one part, so it
                    ' never counts as scheduled.
                    If IsNumeric(rows(0)("T." & khTuan.KeHoachTuan(i).ID_kh_tuan)) Or rows(0)("T." & khTuan.KeHoachTuan(i).ID_kh_tuan).ToString.Split("/").Length = 2 Then
                        Return khTuan.KeHoachTuan(i).Tuan_thu
                    End If
                End If


            Next
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Each stage records the start and end years, the start and end weeks, the start and end
    ''' dates, and the cell text shared by the run. A week whose cell is not scheduled opens no
    ''' stage.
    ''' </summary>
    Private Function GetDanhSachGiaiDoan(ID_mon As Integer, ID_lop As Integer, source As DataTable, khTuan As ESS.Bussines.KeHoachTuan_BLL) As List(Of ESS.Objects.Giai_doan)
        Dim rows As DataRow() = source.Select("ID_mon='" & ID_mon & "' AND ID_lop='" & ID_lop & "'")
        Dim list As New List(Of ESS.Objects.Giai_doan)
        If rows.Length > 0 Then
            Dim tu As Integer = 0
            Dim den As Integer = 0
            Dim nam_tu As Integer = 0
            Dim nam_den As Integer = 0
            Dim ngay_tu, ngay_den As Date

            For i As Integer = 0 To khTuan.Count - 1
                If source.Columns.Contains("T." & khTuan.KeHoachTuan(i).ID_kh_tuan) Then
                    Dim tuan_thu As Integer = khTuan.KeHoachTuan(i).Tuan_thu
                    If IsNumeric(rows(0)("T." & khTuan.KeHoachTuan(i).ID_kh_tuan)) Or rows(0)("T." & khTuan.KeHoachTuan(i).ID_kh_tuan).ToString.Split("/").Length = 2 Then

                        tu = tuan_thu
                        nam_tu = khTuan.KeHoachTuan(i).Nam
                        ' Dates come from the _khTuan field, not from the khTuan argument, and are
                        ' looked up by week number alone.
                        ngay_tu = GetTuNgay(tu, _khTuan)
                        ' The last plan week has no later week for the inner loop, so it becomes a
                        ' one-week stage here. In the example below, this is how week 4 holding
                        ' "3" becomes a stage from week 4 to week 4.
                        If i = khTuan.Count - 1 Then
                            list.Add(New ESS.Objects.Giai_doan(nam_tu, nam_tu, tu, tu, ngay_tu, GetDenNgay(tu, _khTuan), (rows(0)("T." & khTuan.KeHoachTuan(i).ID_kh_tuan))))
                        End If
                        For j As Integer = i + 1 To khTuan.Count - 1
                            If source.Columns.Contains("T." & khTuan.KeHoachTuan(j).ID_kh_tuan) Then
                                Dim tuan_thu_den As Integer = khTuan.KeHoachTuan(j).Tuan_thu
                                Dim nam_tuan_thu_den As Integer = khTuan.KeHoachTuan(j).Nam
                                If Not (IsNumeric(rows(0)("T." & khTuan.KeHoachTuan(j).ID_kh_tuan)) Or rows(0)("T." & khTuan.KeHoachTuan(i).ID_kh_tuan).ToString.Split("/").Length = 2) Or j = khTuan.Count - 1 Or rows(0)("T." & khTuan.KeHoachTuan(j).ID_kh_tuan).ToString <> rows(0)("T." & khTuan.KeHoachTuan(i).ID_kh_tuan).ToString Then
                                    ' The stage ends the week before the one that broke the run,
                                    ' except at the final plan week holding the same value, which
                                    ' is kept; e.g. "2" in
                                    ' weeks 1-3 and "3" in week 4 gives a stage of weeks 1 to 3.
                                    Dim giu_cuoi As Boolean = j = khTuan.Count - 1 AndAlso rows(0)("T." & khTuan.KeHoachTuan(j).ID_kh_tuan).ToString = rows(0)("T." & khTuan.KeHoachTuan(i).ID_kh_tuan).ToString
                                    den = CInt(IIf(giu_cuoi, tuan_thu_den, khTuan.KeHoachTuan(j - 1).Tuan_thu))
                                    nam_den = CInt(IIf(giu_cuoi, nam_tuan_thu_den, khTuan.KeHoachTuan(j - 1).Nam))

                                    ngay_den = GetDenNgay(den, _khTuan)
                                    list.Add(New ESS.Objects.Giai_doan(nam_tu, nam_den, tu, den, ngay_tu, ngay_den, (rows(0)("T." & khTuan.KeHoachTuan(i).ID_kh_tuan))))
                                    tu = 0
                                    den = 0
                                    nam_tu = 0
                                    nam_den = 0
                                    ' Next then raises i to j, so the outer scan resumes at the
                                    ' week that ended this stage, and that week can open the next
                                    ' stage; a kept final week is passed over.
                                    i = CInt(IIf(giu_cuoi, j, j - 1))
                                    Exit For
                                End If
                            End If

                            ' Setting i to j - 1 on every pass keeps i on a week already inside
                            ' the current run. The comparison above and the stored value therefore
                            ' read a cell that matches the run's text. This happens even when week
                            ' j has no column.
                            i = j - 1
                        Next

                    End If
                End If
            Next

        End If
        Return list
    End Function
    ''' <summary>
    ''' Keyed by ID_kh_mon instead of subject and class. It uses the same run folding, but a stage
    ''' also ends where the year changes. Nothing is built when khTuan.ListNam() is empty.
    ''' </summary>
    Private Function GetDanhSachGiaiDoan(ID_kh_mon As Integer, source As DataTable, khTuan As ESS.Bussines.KeHoachTuan_BLL) As List(Of ESS.Objects.Giai_doan)
        Dim rows As DataRow() = source.Select("ID_kh_mon='" & ID_kh_mon & "'")
        Dim list As New List(Of ESS.Objects.Giai_doan)
        If rows.Length > 0 Then
            Dim tu As Integer = 0
            Dim den As Integer = 0
            Dim nam_tu As Integer = 0
            Dim nam_den As Integer = 0
            Dim ngay_tu, ngay_den As Date
            Dim existsNam As List(Of Integer) = khTuan.ListNam()
            If existsNam.Count > 0 Then
                For i As Integer = 0 To khTuan.Count - 1
                    If source.Columns.Contains("T." & khTuan.KeHoachTuan(i).ID_kh_tuan) Then
                        Dim tuan_thu As Integer = khTuan.KeHoachTuan(i).Tuan_thu
                        If IsNumeric(rows(0)("T." & khTuan.KeHoachTuan(i).ID_kh_tuan)) Or rows(0)("T." & khTuan.KeHoachTuan(i).ID_kh_tuan).ToString.Split("/").Length = 2 Then
                            tu = tuan_thu
                            nam_tu = khTuan.KeHoachTuan(i).Nam
                            ngay_tu = GetTuNgay(tu, _khTuan)
                            If i = khTuan.Count - 1 Then
                                list.Add(New ESS.Objects.Giai_doan(nam_tu, nam_tu, tu, tu, ngay_tu, GetDenNgay(tu, _khTuan), (rows(0)("T." & khTuan.KeHoachTuan(i).ID_kh_tuan))))
                            End If
                            For j As Integer = i + 1 To khTuan.Count - 1
                                If source.Columns.Contains("T." & khTuan.KeHoachTuan(j).ID_kh_tuan) Then
                                    Dim tuan_thu_den As Integer = khTuan.KeHoachTuan(j).Tuan_thu
                                    Dim nam_tuan_thu_den As Integer = khTuan.KeHoachTuan(j).Nam


                                    ' A year change closes the stage at week j - 1 whatever the
                                    ' cells hold. For example, "2" in the last two weeks of year Y
                                    ' and the first week of Y+1 gives one stage for Y and then a
                                    ' new stage opening in Y+1.
                                    If nam_tuan_thu_den <> nam_tu Then
                                        den = khTuan.KeHoachTuan(j - 1).Tuan_thu
                                        nam_den = khTuan.KeHoachTuan(j - 1).Nam
                                        ngay_den = GetDenNgay(den, _khTuan)
                                    Else
                                        If Not (IsNumeric(rows(0)("T." & khTuan.KeHoachTuan(j).ID_kh_tuan)) Or rows(0)("T." & khTuan.KeHoachTuan(i).ID_kh_tuan).ToString.Split("/").Length = 2) Or j = khTuan.Count - 1 Or rows(0)("T." & khTuan.KeHoachTuan(j).ID_kh_tuan).ToString <> rows(0)("T." & khTuan.KeHoachTuan(i).ID_kh_tuan).ToString Then
                                            ' Reaching the final plan week first sets the end to
                                            ' that week.
                                            If j = khTuan.Count - 1 Then
                                                den = khTuan.KeHoachTuan(j).Tuan_thu
                                                nam_den = khTuan.KeHoachTuan(j).Nam
                                            End If
                                            ' A different value then moves the end back to week j
                                            ' - 1. So a differing final week is never absorbed
                                            ' into the run, and it later gets its own one-week
                                            ' stage at the i = khTuan.Count - 1 check.
                                            If rows(0)("T." & khTuan.KeHoachTuan(j).ID_kh_tuan).ToString <> rows(0)("T." & khTuan.KeHoachTuan(i).ID_kh_tuan).ToString Then
                                                den = khTuan.KeHoachTuan(j - 1).Tuan_thu
                                                nam_den = khTuan.KeHoachTuan(j - 1).Nam
                                            End If
                                            ngay_den = GetDenNgay(den, _khTuan)
                                        Else
                                            'Cùng nhau thì không hiển thị
                                            i = j - 1
                                            Continue For
                                        End If


                                    End If

                                    ' Both branches reach this point with den, nam_den and
                                    ' ngay_den set for the closed stage.
                                    list.Add(New ESS.Objects.Giai_doan(nam_tu, nam_den, tu, den, ngay_tu, ngay_den, (rows(0)("T." & khTuan.KeHoachTuan(i).ID_kh_tuan))))
                                    ' A stage that kept week j leaves it out of the outer scan.
                                    i = CInt(IIf(den = tuan_thu_den AndAlso nam_den = nam_tuan_thu_den, j, j - 1))
                                    tu = 0
                                    den = 0
                                    nam_tu = 0
                                    nam_den = 0
                                    Exit For


                                End If
                                ' Same role as in the other overload: i stays one week behind j
                                ' while the run continues.
                                i = j - 1
                            Next

                        End If
                    End If
                Next
            End If

        End If
        Return list
    End Function


    ''' <summary>
    ''' Returns Tu_ngay of the first week in khTuan with this week number. If the same number
    ''' appears in more than one year, the earliest in stored order wins. When no week matches, the
    ''' default Date value is returned.
    ''' </summary>
    Private Function GetTuNgay(Tuan_thu As Integer, khTuan As ESS.Bussines.KeHoachTuan_BLL) As Date
        For i As Integer = 0 To khTuan.Count - 1
            If khTuan.KeHoachTuan(i).Tuan_thu = Tuan_thu Then
                Return khTuan.KeHoachTuan(i).Tu_ngay
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Same lookup as GetTuNgay, but it returns Den_ngay, so a stage's end date comes from its last
    ''' week.
    ''' </summary>
    Private Function GetDenNgay(Tuan_thu As Integer, khTuan As ESS.Bussines.KeHoachTuan_BLL) As Date
        For i As Integer = 0 To khTuan.Count - 1
            If khTuan.KeHoachTuan(i).Tuan_thu = Tuan_thu Then
                Return khTuan.KeHoachTuan(i).Den_ngay
            End If
        Next
        Return Nothing
    End Function

#End Region
End Class
