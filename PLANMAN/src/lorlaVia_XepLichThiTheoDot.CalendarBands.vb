' Builds the column layout of a banded grid for an exam schedule covering a list of dates. A fixed
' left band holds shift, period and time columns, and a second band holds one child band per date,
' each with one visible day column. Each date also gets five hidden flag columns whose field names
' share a "T_day.month.year_" prefix, so a data source must expose fields with exactly those
' names. ConvertDayToVietnamese supplies the weekday caption for each date band. Calling the build
' method again rebuilds the layout rather than adding to it, because it clears the main view's
' bands and columns first.
Imports System.Windows.Forms
Imports DevExpress.Utils.Serializing
Imports DevExpress.XtraExport.Helpers
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Collections.Generic
Imports DevExpress.XtraReports.Parameters

Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the layout in three steps: the fixed info band with its columns, then the per-date
    ''' bands and columns, then both top bands are attached to the passed view. Columns go into the
    ''' passed view's Columns collection and into a band, and a column needs both to show up. An
    ''' empty date list still yields the outer date band, with the caption count 0 and no children.
    ''' </summary>
    Public Sub CreateBandGridViewDayOfMonth(ByVal bandedGridView As BandedGridView, ByVal listDateOfMonth As List(Of DateTime))
        Dim grvMainView As BandedGridView
        ' Clears the grid control's main view, not the passed view, so stale bands and columns
        ' from an earlier call are gone only when the caller passes that main view.
        grvMainView = CType(grcDanhSach.MainView, BandedGridView)
        grvMainView.Bands.Clear()
        grvMainView.Columns.Clear()

        Dim ThongTinCoBan As DevExpress.XtraGrid.Views.BandedGrid.GridBand = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        ThongTinCoBan.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ThongTinCoBan.AppearanceHeader.Options.UseFont = True
        ThongTinCoBan.AppearanceHeader.Options.UseTextOptions = True
        ThongTinCoBan.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
        ' FixedWidth and Fixed = Left keep the shift, period and time columns pinned at 150 pixels
        ' while the date columns scroll horizontally.
        ThongTinCoBan.OptionsBand.FixedWidth = True
        ThongTinCoBan.Caption = "Thông tin"
        ThongTinCoBan.Name = "ThongTinCoBan"
        ThongTinCoBan.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        ThongTinCoBan.Width = 150


        ' Because this variable is typed As Object, the member accesses below are late-bound and
        ' resolved at run time, unlike the strongly typed columns that follow.
        Dim bandCa As Object = New BandedGridColumn()
        bandCa.AppearanceCell.Options.UseTextOptions = True
        bandCa.AppearanceCell.TextOptions.HAlignment = HorzAlignment.Center
        bandCa.AppearanceHeader.Options.UseTextOptions = True
        bandCa.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center

        bandCa.Caption = "Ca"
        bandCa.FieldName = "Ca"
        bandCa.Name = "bandCa"
        bandCa.Visible = True
        bandCa.BestFit()
        ' Lets adjacent rows with the same Ca value show as one merged cell when cell merging is
        ' enabled on the view.
        bandCa.OptionsColumn.AllowMerge = DefaultBoolean.True
        bandedGridView.Columns.Add(bandCa)
        ThongTinCoBan.Columns.Add(bandCa)

        ' bandTiet
        Dim bandTiet As New BandedGridColumn()
        bandTiet.AppearanceCell.Options.UseTextOptions = True
        bandTiet.AppearanceCell.TextOptions.HAlignment = HorzAlignment.Center

        bandTiet.AppearanceHeader.Options.UseTextOptions = True
        bandTiet.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
        bandTiet.Caption = "Tiết"
        bandTiet.FieldName = "Tiet"
        bandTiet.Name = "bandTiet"
        bandTiet.Visible = True
        bandTiet.BestFit()
        bandedGridView.Columns.Add(bandTiet)
        ThongTinCoBan.Columns.Add(bandTiet)

        ' bandThoiGian
        Dim bandThoiGian As New BandedGridColumn()
        bandThoiGian.AppearanceCell.Options.UseTextOptions = True
        bandThoiGian.AppearanceCell.TextOptions.HAlignment = HorzAlignment.Center

        bandThoiGian.AppearanceHeader.Options.UseTextOptions = True
        bandThoiGian.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
        bandThoiGian.Caption = "Thời gian"
        bandThoiGian.FieldName = "Thoi_gian"
        bandThoiGian.Name = "bandThoi_gian"
        bandThoiGian.Visible = True
        bandThoiGian.BestFit()
        bandedGridView.Columns.Add(bandThoiGian)
        ThongTinCoBan.Columns.Add(bandThoiGian)

        Dim gbThoiGian As DevExpress.XtraGrid.Views.BandedGrid.GridBand = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        gbThoiGian.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        gbThoiGian.AppearanceHeader.Options.UseFont = True
        gbThoiGian.AppearanceHeader.Options.UseTextOptions = True
        gbThoiGian.AppearanceHeader.Options.UseBackColor = True
        gbThoiGian.OptionsBand.AllowSize = True
        gbThoiGian.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
        ' The caption embeds the number of dates; a list of 30 dates gives "KẾ HOẠCH THI CHI TIẾT
        ' TRONG 30 NGÀY".
        gbThoiGian.Caption = "KẾ HOẠCH THI CHI TIẾT TRONG " & listDateOfMonth.Count & " NGÀY"
        gbThoiGian.Name = "NgayThang"

        ' Each pass creates one child band, one visible day column and five hidden flag columns
        ' for that date, in list order. The dates are not sorted or de-duplicated here.
        For Each nextDateOfMonth As Date In listDateOfMonth
            Dim gbDate As DevExpress.XtraGrid.Views.BandedGrid.GridBand = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
            gbDate.AppearanceHeader.Options.UseFont = True
            gbDate.AppearanceHeader.Options.UseTextOptions = True
            gbDate.AppearanceHeader.Options.UseBackColor = True
            gbDate.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
            ' DayOfWeek.ToString() returns the English enum name whatever the current culture,
            ' which is what ConvertDayToVietnamese and the weekend checks below compare against.
            Dim dayOfWeekString As String = ConvertDayToVietnamese(nextDateOfMonth.DayOfWeek.ToString())

            gbDate.Caption = dayOfWeekString
            gbDate.Name = "gridBand_" & nextDateOfMonth.Day & nextDateOfMonth.Month
            'create column band grid view
            Dim bandDay As New BandedGridColumn
            bandDay.AppearanceCell.Options.UseTextOptions = True
            bandDay.AppearanceCell.TextOptions.HAlignment = HorzAlignment.Center
            bandDay.AppearanceHeader.Options.UseTextOptions = True
            bandDay.AppearanceHeader.Options.UseBackColor = True
            bandDay.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
            bandDay.Caption = nextDateOfMonth.Day.ToString()
            ' Day and month are concatenated as integers without zero padding. Day 7 of month 9
            ' gives "T_7.9." followed by the four-digit year and "_isShow". The field name must
            ' match the data source column exactly for values to bind.
            bandDay.Name = "T_" & nextDateOfMonth.Day & "." & nextDateOfMonth.Month & "." & nextDateOfMonth.Year & "_isShow"
            bandDay.FieldName = "T_" & nextDateOfMonth.Day & "." & nextDateOfMonth.Month & "." & nextDateOfMonth.Year & "_isShow"
            bandDay.Visible = True
            bandDay.Width = 36
            ' Saturday and Sunday headers get their own colours on both the day column and its
            ' date band; weekdays keep the default appearance.
            If (nextDateOfMonth.DayOfWeek.ToString().ToLower().Equals("saturday")) Then
                bandDay.AppearanceHeader.BackColor() = System.Drawing.ColorTranslator.FromHtml("#008EB1")
                gbDate.AppearanceHeader.BackColor() = System.Drawing.ColorTranslator.FromHtml("#008EB1")
            ElseIf (nextDateOfMonth.DayOfWeek.ToString().ToLower().Equals("sunday")) Then
                bandDay.AppearanceHeader.BackColor() = System.Drawing.ColorTranslator.FromHtml("#EC1B35")
                gbDate.AppearanceHeader.BackColor() = System.Drawing.ColorTranslator.FromHtml("#EC1B35")
            End If
            ' The day column goes into the view first and then into the bands, so it belongs to
            ' the view before it is placed under a date band header.
            bandedGridView.Columns.Add(bandDay)
            gbThoiGian.Children.Add(gbDate)
            gbThoiGian.Columns.Add(bandDay)
            gbDate.Columns.Add(bandDay)

            'Giao vien 1
            Dim bandGiaoVien1 As New BandedGridColumn
            ' The five flag columns are added to the view but to no band and are hidden. Each row
            ' therefore carries the per-date teacher, room, schedule clash and exam flags as view
            ' columns without showing them. Their names follow the same unpadded pattern as the
            ' day column.
            bandGiaoVien1.Caption = nextDateOfMonth.Day.ToString() & "_isTrungGiaoVien1"
            bandGiaoVien1.Name = "T_" & nextDateOfMonth.Day & "." & nextDateOfMonth.Month & "." & nextDateOfMonth.Year & "_isTrungGiaoVien1"
            bandGiaoVien1.FieldName = "T_" & nextDateOfMonth.Day & "." & nextDateOfMonth.Month & "." & nextDateOfMonth.Year & "_isTrungGiaoVien1"
            bandGiaoVien1.Visible = False
            bandedGridView.Columns.Add(bandGiaoVien1)
            'Giao vien 2
            Dim bandGiaoVien2 As New BandedGridColumn
            bandGiaoVien2.Caption = nextDateOfMonth.Day.ToString() & "_isTrungGiaoVien2"
            bandGiaoVien2.Name = "T_" & nextDateOfMonth.Day & "." & nextDateOfMonth.Month & "." & nextDateOfMonth.Year & "_isTrungGiaoVien2"
            bandGiaoVien2.FieldName = "T_" & nextDateOfMonth.Day & "." & nextDateOfMonth.Month & "." & nextDateOfMonth.Year & "_isTrungGiaoVien2"
            bandGiaoVien2.Visible = False
            bandedGridView.Columns.Add(bandGiaoVien2)
            'Trung phong
            Dim bandTrungPhong As New BandedGridColumn
            bandTrungPhong.Caption = nextDateOfMonth.Day.ToString() & "_isTrungPhong"
            bandTrungPhong.Name = "T_" & nextDateOfMonth.Day & "." & nextDateOfMonth.Month & "." & nextDateOfMonth.Year & "_isTrungPhong"
            bandTrungPhong.FieldName = "T_" & nextDateOfMonth.Day & "." & nextDateOfMonth.Month & "." & nextDateOfMonth.Year & "_isTrungPhong"
            bandTrungPhong.Visible = False
            bandedGridView.Columns.Add(bandTrungPhong)


            'Is trung lich
            Dim bandTrungLich As New BandedGridColumn
            bandTrungLich.Caption = nextDateOfMonth.Day.ToString() & "_isTrungLich"
            bandTrungLich.Name = "T_" & nextDateOfMonth.Day & "." & nextDateOfMonth.Month & "." & nextDateOfMonth.Year & "_isTrungLich"
            bandTrungLich.FieldName = "T_" & nextDateOfMonth.Day & "." & nextDateOfMonth.Month & "." & nextDateOfMonth.Year & "_isTrungLich"
            bandTrungLich.Visible = False
            bandedGridView.Columns.Add(bandTrungLich)

            'IsLichThi
            Dim bandIsLichThi As New BandedGridColumn
            bandIsLichThi.Caption = nextDateOfMonth.Day.ToString() & "_isLichThi"
            bandIsLichThi.Name = "T_" & nextDateOfMonth.Day & "." & nextDateOfMonth.Month & "." & nextDateOfMonth.Year & "_isLichThi"
            bandIsLichThi.FieldName = "T_" & nextDateOfMonth.Day & "." & nextDateOfMonth.Month & "." & nextDateOfMonth.Year & "_isLichThi"
            bandIsLichThi.Visible = False
            bandedGridView.Columns.Add(bandIsLichThi)
        Next
        ' Band order sets left-to-right order, so the info band is added before the date band.
        bandedGridView.Bands.Add(ThongTinCoBan)
        bandedGridView.Bands.Add(gbThoiGian)
        ' Removes any sort left on the view so rows appear in data source order under the new
        ' columns.
        bandedGridView.ClearSorting()
        ' These flags make the header panel's own back and border colours take effect instead of
        ' the skin defaults.
        bandedGridView.Appearance.HeaderPanel.Options.UseBackColor = True
        bandedGridView.Appearance.HeaderPanel.Options.UseBorderColor = True
    End Sub

    ''' <summary>
    ''' Maps an English weekday name to its short Vietnamese label, from T2 for Monday to T7 for
    ''' Saturday and CN for Sunday. Matching is on the exact string. Any other input, such as a
    ''' lower-case name or an empty string, falls to the empty Case Else and returns the initial
    ''' "T2".
    ''' </summary>
    Public Function ConvertDayToVietnamese(ByVal dateOfWeek As String) As String
        Dim dayOfWeekString As String = "T2"
        Select Case dateOfWeek
            Case "Monday"
                dayOfWeekString = "T2"
            Case "Tuesday"
                dayOfWeekString = "T3"
            Case "Wednesday"
                dayOfWeekString = "T4"
            Case "Thursday"
                dayOfWeekString = "T5"
            Case "Friday"
                dayOfWeekString = "T6"
            Case "Saturday"
                dayOfWeekString = "T7"
            Case "Sunday"
                dayOfWeekString = "CN"
            Case Else
        End Select
        Return dayOfWeekString
    End Function
End Class
