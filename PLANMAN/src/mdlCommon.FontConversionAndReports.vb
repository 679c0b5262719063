' Converts text through character lookup tables, pulls filtered, checked or unchecked rows out of
' a DevExpress grid view's DataView, and prepares and shows XtraReports. The multi-character
' conversion depends on EncodeVNI, which PopulateListBoxFromFile fills from a file, so that
' routine must run first. ConvertVNToUnicode applies either conversion to every cell of a
' DataTable. The report routines share one pattern: load a saved XML layout from gPath named after
' the report's type, do the same for each subreport, apply table heights from
' gOptionSettingReport, then show a preview or, when Ctrl alone is held or gAllowDesign is set,
' the designer. The remaining functions build the signature date line and term or year numbers
' within a course.
Option Strict Off
Option Explicit On

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports Newtonsoft.Json
Imports System.IO
Imports TorvoLor
Imports System.Windows.Forms
Imports System.Net.Mail
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraTreeList

Imports ADODB
Imports DevExpress.XtraPrinting

Partial Module mdlCommon
    ''' <summary>
    ''' Reads the whole file through a late-bound Scripting.FileSystemObject and closes the stream
    ''' before returning the text.
    ''' </summary>
    Private Function ReadTextFile(ByRef FileName) As String
        Dim fs As Scripting.FileSystemObject, f As Scripting.TextStream
        fs = CreateObject("Scripting.FileSystemObject")
        f = fs.OpenTextFile(FileName, Scripting.IOMode.ForReading, False, Scripting.Tristate.TristateUseDefault)
        ReadTextFile = f.ReadAll
        f.Close()
        fs = Nothing
    End Function
    ''' <summary>
    ''' Loads one EncodeVNI entry per line. If the file is missing, EncodeVNI is left as it was, and
    ''' an empty file also leaves it untouched.
    ''' </summary>
    Private Sub PopulateListBoxFromFile(ByVal FileName As String)
        Dim fn As Object
        Dim s As Object
        Dim i As Integer
        ' Kiem tra file co ton tai hay khong
        If Dir(FileName) = "" Then Exit Sub
        ' File có tồn tại - Read each line
        fn = FreeFile()
        FileOpen(fn, FileName, OpenMode.Input)
        Do Until EOF(fn)
            s = LineInput(fn)
            ' Grows the array by one slot per line, so at the end its length equals the number of
            ' lines read.
            ReDim Preserve EncodeVNI(i)
            EncodeVNI(i) = s
            i = i + 1
        Loop
        FileClose(fn)
    End Sub
    ''' <summary>
    ''' Maps each character found in Vowel1 to a character of Vowel2. CR and LF are copied
    ''' unchanged, and characters not in Vowel1 pass through as they are.
    ''' </summary>
    Private Function StringToString(ByVal Vowel1 As String, ByVal Vowel2 As String, ByVal Str As String) As String
        Dim id As String = ""
        Dim s As String = ""
        Dim i, j As Object
        Dim str2 As String = ""
        If IsDBNull(Str) Then Exit Function
        s = Str
        For j = 0 To s.Length - 1
            id = s.Substring(j, 1)
            If id = vbCr Then
                str2 = str2 + vbCr
            ElseIf id = vbLf Then
                str2 = str2 + vbLf
            Else
                ' InStr is 1-based and returns 0 when the character is absent.
                i = InStr(Vowel1, id)
                If i <= 0 Then
                    str2 = str2 & id
                Else
                    ' For a character at 1-based position p in Vowel1, this takes Vowel2's
                    ' zero-based index p+1. For example, the first character of Vowel1 (p=1)
                    ' becomes Vowel2's character at index 2.
                    str2 = str2 + Vowel2.Substring(i + 1, 1)
                End If
            End If
        Next j
        StringToString = str2
    End Function
    ''' <summary>
    ''' Works in two passes. First, each EncodeVNI entry's multi-character sequence is replaced by a
    ''' "|nnn" marker. Second, each marker is replaced by a character of UVowels. EncodeVNI must
    ''' already be filled, since its Length is read.
    ''' </summary>
    Private Function MulticharToUnicode(ByVal UVowels As String, ByVal Str As String) As String
        Dim id As String = ""
        Dim res As String = ""
        Dim s As Object
        Dim i, j, k As Object
        Dim str1 As Object
        Dim str2 As String = ""
        str2 = Str
        ' Each entry holds the sequence in its first three characters, right-trimmed, and the code
        ' in its last three. Replacements run in array order, so a sequence containing a shorter
        ' one must come earlier in the array to be matched whole.
        For j = 0 To EncodeVNI.Length - 1
            i = EncodeVNI(j)
            id = RTrim(Left(i, 3))
            s = "|" + Right(i, 3)
            str2 = Replace(str2, id, s)
        Next j
        j = 1
        k = Len(str2)
        ' Walks the string by 1-based position. Ordinary characters advance by one, and a decoded
        ' marker advances by four.
        While j <= k
            id = Mid(str2, j, 1)
            If id = vbCr Then
                res = res + vbCr
                j = j + 1
            ElseIf id = vbLf Then
                res = res + vbLf
                j = j + 1
            ElseIf id <> "|" Then
                res = res + id
                j = j + 1
            Else
                ' Val reads the three characters after "|". A result of 0 means this is not a
                ' marker, so the "|" is kept literally.
                str1 = Val(Mid(str2, j + 1, 3))
                If str1 = 0 Then
                    res = res + id
                    j = j + 1
                Else
                    ' Code n selects UVowels at zero-based index n+1. For example, "|007" gives
                    ' Val 7 and the character at index 8.
                    res = res + UVowels.Substring(str1 + 1, 1)
                    j = j + 4
                End If
            End If
        End While

        MulticharToUnicode = res
    End Function
    ''' <summary>
    ''' With an active, enabled, non-empty filter, returns a new DataView over the whole underlying
    ''' table with the filter rewritten. Otherwise it returns the grid's own DataView, or Nothing
    ''' when the source is not a DataView.
    ''' </summary>
    Public Function GetFilteredGirdView(ByVal view As ColumnView) As System.Data.DataView
        If view Is Nothing Then Return Nothing

        If view.ActiveFilter IsNot Nothing AndAlso view.ActiveFilterEnabled AndAlso Not view.ActiveFilter.Expression = "" Then
            Dim dt = CType(view.DataSource, System.Data.DataView).Table
            Dim result = New System.Data.DataView(dt)
            ' Translates the grid's filter criteria into a DataView RowFilter expression.
            Dim filter = DevExpress.Data.Filtering.CriteriaToWhereClauseHelper.GetDataSetWhere(view.ActiveFilterCriteria)

            Dim opColumns As List(Of String) = New List(Of String)
            For i As Integer = 0 To view.Columns.Count - 1
                opColumns.Add(String.Format("[{0}]", view.Columns(i).FieldName))
            Next

            ' Wraps every bracketed column reference in the filter in a CONVERT to System.String,
            ' so each column is compared as text. For example, [Ten] becomes CONVERT([Ten],
            ' System.String).
            For i As Integer = 0 To opColumns.Count - 1
                If filter.Contains(opColumns(i)) Then
                    filter = filter.Replace(opColumns(i), String.Format("CONVERT({0}, System.String)", opColumns(i)))
                End If
            Next

            result.RowFilter = filter

            Return result
        Else
            Return TryCast(view.DataSource, System.Data.DataView)
        End If
    End Function
    ''' <summary>
    ''' Returns a copy of the view's rows whose "Chon" value converts to True. The grid's own data
    ''' is not changed. With no "Chon" column, all rows are returned.
    ''' </summary>
    Public Function GetChonGirdView(ByVal view As ColumnView) As System.Data.DataTable
        If view Is Nothing Then Return Nothing
        Dim rTable As System.Data.DataTable
        rTable = CType(view.DataSource, System.Data.DataView).ToTable

        ' ToTable copies only the rows the DataView currently exposes, so its filter already
        ' applies.
        If Not rTable.Columns.Contains("Chon") Then
            Return TryCast(view.DataSource, System.Data.DataView).ToTable
        End If

        ' Iterates backwards so that removing a row does not shift the indices still to be
        ' visited.
        For i = rTable.Rows.Count - 1 To 0 Step -1
            If String.IsNullOrEmpty(rTable.Rows(i).Item("Chon").ToString()) Then
                rTable.Rows.Remove(rTable.Rows(i))
            Else
                If Not CBool(rTable.Rows(i).Item("Chon").ToString()) Then
                    rTable.Rows.Remove(rTable.Rows(i))
                End If
            End If
        Next
        Return rTable
    End Function
    ''' <summary>
    ''' Mirror of GetChonGirdView that keeps rows whose "Chon" is False. Rows with an empty or
    ''' DBNull "Chon" are dropped by both functions, so they appear in neither result.
    ''' </summary>
    Public Function GetUnCheckGirdView(ByVal view As ColumnView) As System.Data.DataTable
        If view Is Nothing Then Return Nothing
        Dim rTable As System.Data.DataTable
        rTable = CType(view.DataSource, System.Data.DataView).ToTable

        If Not rTable.Columns.Contains("Chon") Then
            Return TryCast(view.DataSource, System.Data.DataView).ToTable
        End If

        ' A "Chon" text that CBool cannot convert raises an exception here.
        For i = rTable.Rows.Count - 1 To 0 Step -1
            If String.IsNullOrEmpty(rTable.Rows(i).Item("Chon").ToString()) Then
                rTable.Rows.Remove(rTable.Rows(i))
            Else
                If CBool(rTable.Rows(i).Item("Chon").ToString()) Then
                    rTable.Rows.Remove(rTable.Rows(i))
                End If
            End If
        Next
        Return rTable
    End Function
    ''' <summary>
    ''' kt = 1 applies the single-character mapping, but only to cells holding a String. Any other
    ''' kt applies the multi-character decoding to every non-null cell, whatever its type.
    ''' </summary>
    Private Sub ConvertVNToUnicode(ByVal Vowels As String, ByVal UVowels As String, ByVal kt As Integer, ByRef dt As System.Data.DataTable)
        Dim Row As Integer
        Dim col As Integer
        If dt Is Nothing Then
            Thongbao("Không có dữ liệu để chuyển đổi", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        If dt.Rows.Count > 0 Then
            For Row = 0 To dt.Rows.Count - 1
                For col = 0 To dt.Columns.Count - 1
                    If kt = 1 Then
                        If Not IsDBNull(dt.Rows(Row).Item(col)) And dt.Rows(Row).Item(col).GetType.ToString = "System.String" Then
                            dt.Rows(Row).Item(col) = StringToString(Vowels, UVowels, dt.Rows(Row).Item(col))
                        End If
                    Else
                        If Not IsDBNull(dt.Rows(Row).Item(col)) Then
                            dt.Rows(Row).Item(col) = MulticharToUnicode(UVowels, dt.Rows(Row).Item(col))
                        End If
                    End If
                Next
            Next
            ' Accepting changes leaves the converted rows Unchanged, so later change tracking does
            ' not see the conversion as edits.
            dt.AcceptChanges()
        End If
    End Sub
    ''' <summary>
    ''' Blank FieldName returns at once. A column missing from dt raises an exception on the first
    ''' row.
    ''' </summary>
    Public Sub Replace_FieldValue(ByVal FieldName As String, ByVal Value1 As String, ByVal Value2 As String, ByRef dt As System.Data.DataTable)
        Dim Row As Integer
        If FieldName.Trim = "" Then Exit Sub
        If dt.Rows.Count > 0 Then
            For Row = 0 To dt.Rows.Count - 1
                With dt.Rows(Row)
                    ' DBNull cells are read through ToString, so they are treated as empty text.
                    .Item(FieldName) = Replace(.Item(FieldName).ToString, Value1, Value2)
                End With
            Next
            dt.AcceptChanges()
        End If
    End Sub
    ''' <summary>
    ''' Shows a preview without loading saved layouts or adjusting heights.
    ''' </summary>
    Public Sub PrintXtraReport_v2(rpt As XtraReport)
        GetReportHeader()
        Dim reportPrintTool1 As ReportPrintTool = New ReportPrintTool(rpt)
        ' The localizer is set before ShowPreview so that the preview window opens with it.
        DevExpress.XtraPrinting.Localization.PreviewLocalizer.Active = New VietnameseReportPreview()
        reportPrintTool1.ShowPreview()
    End Sub
    ''' <summary>
    ''' Errors anywhere in preparation are reported, and the preview is still shown with whatever
    ''' layout was applied.
    ''' </summary>
    Public Sub PrintXtraReport(ByVal report As XtraReport)
        Try
            GetReportHeader()
            ' The layout file name is gPath followed by the report's type name and ".xml". When
            ' the file is absent, the built-in layout stays.
            If System.IO.File.Exists(gPath + TypeName(report) + ".xml") Then report.LoadLayoutFromXml(gPath + TypeName(report) + ".xml")
            For Each band As Band In report.Bands
                For Each ctrl As XRControl In band.Controls
                    If ctrl.[GetType]().Name = "XRSubreport" Then
                        Dim _childReport As XtraReport = TryCast(DirectCast(ctrl, XRSubreport).ReportSource, XtraReport)
                        If Not _childReport Is Nothing Then
                            If System.IO.File.Exists(gPath + TypeName(_childReport) + ".xml") Then _childReport.LoadLayoutFromXml(gPath + TypeName(_childReport) + ".xml")
                        End If
                    End If
                    ' Only tables placed directly in a band are resized. Tables nested inside
                    ' other controls are not reached.
                    If band.ControlType.ToString() = "ReportHeaderBand" And ctrl.GetType().Name = "XRTable" Then
                        Dim table As XRTable = DirectCast(ctrl, XRTable)
                        If gOptionSettingReport.ActiveHeader And table.HeightF <> gOptionSettingReport.HighHeader Then
                            table.HeightF = gOptionSettingReport.HighHeader
                        End If
                    End If

                    ' For detail tables the band height is set to the same value, so the rows do
                    ' not keep the old band height.
                    If band.ControlType.ToString() = "DetailBand" And ctrl.GetType().Name = "XRTable" Then
                        Dim table As XRTable = DirectCast(ctrl, XRTable)
                        If gOptionSettingReport.ActiveDetail And table.HeightF <> gOptionSettingReport.HighDetail Then
                            table.HeightF = gOptionSettingReport.HighDetail
                            band.Band.HeightF = gOptionSettingReport.HighDetail
                        End If
                    End If
                Next
            Next
            ' ModifierKeys gives "Control" only when Ctrl is held alone. Ctrl with Shift gives a
            ' different string and shows the preview instead.
            If Control.ModifierKeys.ToString().Equals("Control") Or gAllowDesign Then
                For Each band As Band In report.Bands
                    For Each ctrl As XRControl In band.Controls
                        If ctrl.[GetType]().Name = "XRSubreport" Then
                            Dim _childReport As XtraReport = TryCast(DirectCast(ctrl, XRSubreport).ReportSource, XtraReport)
                            If Not _childReport Is Nothing Then
                                ' The recursive call handles each subreport's own layout and
                                ' heights. While the condition still holds, it opens the
                                ' subreport's designer before the parent's.
                                PrintXtraReport(_childReport)
                            End If
                        End If
                    Next
                Next
                Dim rpt = New lorlaVia_ReportDesigner(report, "")
                rpt.ShowDialog()
            Else
                report.ShowPreview()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' The preview is still shown after an error, so the user gets output even when layout
            ' or height steps fail.
            report.ShowPreview()
        End Try
    End Sub
    ''' <summary>
    ''' Performs the same layout loading and height adjustments as PrintXtraReport, but shows
    ''' nothing. GetReportHeader is not called here.
    ''' </summary>
    Public Sub CheckDesingReport(report As XtraReport)
        Try
            If System.IO.File.Exists(gPath + TypeName(report) + ".xml") Then report.LoadLayoutFromXml(gPath + TypeName(report) + ".xml")
            For Each band As Band In report.Bands
                For Each ctrl As XRControl In band.Controls
                    If ctrl.[GetType]().Name = "XRSubreport" Then
                        Dim _childReport As XtraReport = TryCast(DirectCast(ctrl, XRSubreport).ReportSource, XtraReport)
                        If Not _childReport Is Nothing Then
                            If System.IO.File.Exists(gPath + TypeName(_childReport) + ".xml") Then _childReport.LoadLayoutFromXml(gPath + TypeName(_childReport) + ".xml")
                        End If
                    End If
                    If band.ControlType.ToString() = "ReportHeaderBand" And ctrl.GetType().Name = "XRTable" Then
                        Dim table As XRTable = DirectCast(ctrl, XRTable)
                        If gOptionSettingReport.ActiveHeader And table.HeightF <> gOptionSettingReport.HighHeader Then
                            table.HeightF = gOptionSettingReport.HighHeader
                        End If
                    End If


                    If band.ControlType.ToString() = "DetailBand" And ctrl.GetType().Name = "XRTable" Then
                        Dim table As XRTable = DirectCast(ctrl, XRTable)
                        If gOptionSettingReport.ActiveDetail And table.HeightF <> gOptionSettingReport.HighDetail Then
                            table.HeightF = gOptionSettingReport.HighDetail
                            band.Band.HeightF = gOptionSettingReport.HighDetail
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Loads layouts without changing any heights. Nothing is shown unless design mode applies, and
    ''' exceptions are discarded without a message.
    ''' </summary>
    Public Sub DesignXtraReport(ByVal report As XtraReport)
        Try
            GetReportHeader()
            If System.IO.File.Exists(gPath + TypeName(report) + ".xml") Then report.LoadLayoutFromXml(gPath + TypeName(report) + ".xml")
            For Each band As Band In report.Bands
                For Each ctrl As XRControl In band.Controls
                    If ctrl.[GetType]().Name = "XRSubreport" Then
                        Dim _childReport As XtraReport = TryCast(DirectCast(ctrl, XRSubreport).ReportSource, XtraReport)
                        If Not _childReport Is Nothing Then
                            If System.IO.File.Exists(gPath + TypeName(_childReport) + ".xml") Then _childReport.LoadLayoutFromXml(gPath + TypeName(_childReport) + ".xml")
                        End If
                    End If
                Next
            Next
            If Control.ModifierKeys.ToString().Equals("Control") Or gAllowDesign Then
                For Each band As Band In report.Bands
                    For Each ctrl As XRControl In band.Controls
                        If ctrl.[GetType]().Name = "XRSubreport" Then
                            Dim _childReport As XtraReport = TryCast(DirectCast(ctrl, XRSubreport).ReportSource, XtraReport)
                            If Not _childReport Is Nothing Then
                                ' Subreports go through PrintXtraReport, so they also get the
                                ' height adjustments and, if the design condition has ended, a
                                ' preview instead of a designer.
                                PrintXtraReport(_childReport)
                            End If
                        End If
                    Next
                Next
                Dim rpt = New lorlaVia_ReportDesigner(report, "")
                rpt.ShowDialog()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Public Sub AddPageRange(rptMain As XtraReport, rpt As XtraReport)
        Try
            ' The saved layout must be loaded before the document is built, or the copied pages
            ' would use the built-in layout.
            If System.IO.File.Exists(gPath + TypeName(rpt) + ".xml") Then rpt.LoadLayoutFromXml(gPath + TypeName(rpt) + ".xml")
            ' The document must be built before it has pages to copy. On an error the message is
            ' shown, and a failing report adds no pages.
            rpt.CreateDocument()
            ' The pages are appended after rptMain's existing pages, in their original order.
            rptMain.Pages.AddRange(rpt.Pages)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the signature line with today's day and month as two digits, so day 5 is written
    ''' "05". When gisTieu_de_ngay_ky is off, it returns the blank template instead.
    ''' </summary>
    Public Function GetReportDate() As String
        If gisTieu_de_ngay_ky Then
            Return ", ngày " + (Date.Now.Day.ToString("d2") + " tháng " + Date.Now.Month.ToString("d2") + " năm " + CStr(Date.Now.Year))
        Else
            Return GetReportDateNone()
        End If

    End Function
    Public Function GetReportDateNone() As String
        Return ", ngày .... tháng .... năm 20...."
    End Function

    ''' <summary>
    ''' Numbers terms across a course, two per school year, using the first four characters of each
    ''' value as the starting year. For example, a school year starting two years after the course
    ''' with Hoc_ky 1 gives 2*2+1 = 5. Invalid inputs give -1.
    ''' </summary>
    Public Function Ky2to10(ByVal Hoc_ky As Byte, ByVal Nam_hoc As String, ByVal Nien_khoa As String) As Integer
        Try
            If IsNienKhoa(Nien_khoa) And IsNienKhoa(Nam_hoc) Then
                Ky2to10 = (CInt(Left(Nam_hoc, 4)) - CInt(Left(Nien_khoa, 4))) * 2 + Hoc_ky
            Else
                Ky2to10 = -1
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns the year's position within the course, counting the course's first year as 1. For
    ''' example, a school year starting two years after the course gives 3. Invalid inputs give -1.
    ''' </summary>
    Public Function getNamThu(ByVal Nam_hoc As String, ByVal Nien_khoa As String) As Integer
        Try
            If IsNienKhoa(Nien_khoa) And IsNienKhoa(Nam_hoc) Then
                getNamThu = (CInt(Left(Nam_hoc, 4)) - CInt(Left(Nien_khoa, 4))) + 1
            Else
                getNamThu = -1
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function


End Module
