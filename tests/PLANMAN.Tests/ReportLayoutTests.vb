Imports Xunit
Imports DevExpress.XtraReports.UI
Imports PLANMAN

' The reports whose designers take the place, size and text of their controls from their .resx, built with what their
' screens hand them: no two shown controls of a band or container lie over each other, none is left without a size or
' beyond the page's width, a subreport is as wide as its report's page, and each header, title and fixed label has a
' text or is bound to data (cells of a row bound to data or a summary may stay blank, as may a header cell under one with
' text that it continues as one merged cell, by RowSpan or in a table just below).
<Collection("Program")>
Public Class ReportLayoutTests
    <Fact>
    Public Sub ResxLaidOutReports_KeepTheirControlsApartAndTheirHeadersNamed()
        ' The report titles and signers of a school that has set them (the one report that reads them in its constructor).
        Dim keep = {gTieu_de_ten_bo, gTieu_de_ten_truong, gTieu_de_noi_ky, gTieu_de_chuc_danh1, gTieu_de_chuc_danh2, gTieu_de_nguoi_ky1, gTieu_de_nguoi_ky2}
        gTieu_de_ten_bo = "BỘ GIÁO DỤC VÀ ĐÀO TẠO" : gTieu_de_ten_truong = "TRƯỜNG THỬ" : gTieu_de_noi_ky = "Hà Nội"
        gTieu_de_chuc_danh1 = "NGƯỜI LẬP BẢNG" : gTieu_de_chuc_danh2 = "TRƯỞNG PHÒNG" : gTieu_de_nguoi_ky1 = "Người Lập" : gTieu_de_nguoi_ky2 = "Người Duyệt"
        Try
            CheckAll()
        Finally
            gTieu_de_ten_bo = keep(0) : gTieu_de_ten_truong = keep(1) : gTieu_de_noi_ky = keep(2)
            gTieu_de_chuc_danh1 = keep(3) : gTieu_de_chuc_danh2 = keep(4) : gTieu_de_nguoi_ky1 = keep(5) : gTieu_de_nguoi_ky2 = keep(6)
        End Try
    End Sub

    ' Mono's DateTimePicker turns NoWrap on in the process's one StringFormat.GenericTypographic: a report shown after the
    ' barred list's date dialog still wraps a long exam note in its column (its row grows past the designed height).
    <Fact>
    Public Sub AReportShownAfterTheDateDialog_WrapsALongNoteInItsColumn()
        Using f As New frmChon_TuNgayDenNgay()
            f.Show()
            f.Refresh()
            Application.DoEvents()
        End Using
        Dim dt As New DataTable()
        For Each c In {"Ma_sv", "Ho_dem", "Ten", "Ten_lop", "Ky_hieu", "Ten_mon", "Ngay_thi", "Ghi_chu_thi", "Ho_ten", "Tieu_de1", "Tieu_de2", "Ngay_thang_nam"}
            dt.Columns.Add(c)
        Next
        Dim note = "Nợ học phí học kỳ I năm học 2026-2027 chưa hoàn thành"
        dt.Rows.Add("SV1", "Lê Hoàng Phương", "Thảo", "LOP", "M01", "Môn", Nothing, note, "", "", "", "")
        Dim r As New rptVELVORIA_DanhSachCamThi(dt)
        r.CreateDocument()
        Dim b = r.Pages.Cast(Of DevExpress.XtraPrinting.Page)().SelectMany(Function(p) p.Bricks).Single(Function(x) x.Text = note)
        Assert.True(b.Rect.Height > r.Detail.HeightF + 1, "the note's row is " & b.Rect.Height & " high")
    End Sub

    ' GarviLin_Report_Complex takes its columns' widths from its callers (502's cancelled classes hand it 920 on a portrait A4,
    ' 302's timetable 90 a column): the table fills the page's printable width, each column keeping its share of the callers'.
    <Fact>
    Public Sub ComplexReport_FitsTheCallersColumnsInThePage_KeepingTheirProportions()
        Dim widths As Single() = {50, 200, 280, 70, 70, 70, 90, 90}
        TorvoLor.ReportModel.Init()
        For i = 0 To widths.Length - 1
            TorvoLor.ReportModel.HeaderTable.Add("C" & i, New TorvoLor.CellReport("Cột " & i, widths(i), If(i = 0, "", "C" & i), "", DevExpress.XtraPrinting.TextAlignment.MiddleLeft, ""))
        Next
        Dim r As New TorvoLor.GarviLin_Report_Complex(Printing.PaperKind.A4, False, New Printing.Margins(45, 30, 30, 30), 40, "TIÊU ĐỀ", "Trái", "", False, 10, 10)
        Dim width = r.PageWidth - r.Margins.Left - r.Margins.Right
        Dim faults As New List(Of String)
        For Each band In r.Bands
            Check(band.Name, band, width, faults)
        Next
        Assert.Empty(faults.Where(Function(f) Not f.EndsWith("has no text")))
        Dim cells = r.Bands.OfType(Of DetailBand)().Single().Controls.OfType(Of XRTable)().Single().Rows(0).Cells.Cast(Of XRTableCell)()
        Assert.Equal(widths.Select(Function(w) Math.Round(w / widths.Sum(), 3)), cells.Select(Function(c) Math.Round(c.WidthF / width, 3)))
    End Sub

    ' The reports built in code head their pages with the ministry, the school and the title columns that their callers add
    ' (none of them a table column), and print each date as a date and each value whole on one line.
    <Fact>
    Public Sub ReportsBuiltInCode_HeadTheirPagesWithTheSchoolAndTitles_AndKeepDatesOnOneLine()
        Dim dt As New DataTable()
        For Each c In {"Ma_sv", "Ho_dem", "Ten", "Ten_lop", "Ghi_chu_thi", "So_phong", "Ca_thi"}
            dt.Columns.Add(c)
        Next
        dt.Columns.Add("Ngay_sinh", GetType(Date))
        dt.Columns.Add("Ngay_thi", GetType(Date))
        dt.Rows.Add("SV2026001", "Nguyễn Thị Thanh", "Hương", "CNTT-K20A", "Nợ học phí", "A101", "Ca sáng", #2/1/2005#, #12/15/2026 3:36:29 PM#)
        For Each t In {"Tieu_de_ten_bo|BỘ GIÁO DỤC VÀ ĐÀO TẠO", "Tieu_de_Ten_truong|TRƯỜNG THỬ", "Tieu_de1|KẾT QUẢ THI", "Tieu_de_phong_thi|Phòng thi: A101, Giờ thi: 7 giờ 00"}
            AddTieuDe(dt, t.Split("|"c)(0), t.Split("|"c)(1))
        Next
        Dim keys As New DataTable()
        keys.Columns.Add("Key")
        keys.Rows.Add("1")
        Dim rooms As New Dictionary(Of String, DataTable) From {{"1", dt}}
        Dim reports As DevExpress.XtraReports.UI.XtraReport() = {frmReportView.CreateReport("DSSV ChuaDangKy", dt, {"", "", ""}), New rptKetQuaThiLan2_MainReport(keys, rooms),
                                                              New rptVELVORIA_DanhSachSinhVienDuThiKetThucHocPhan_MainReport(keys, rooms)}
        For Each r In reports
            r.CreateDocument()
            Dim bricks = r.Pages.Cast(Of DevExpress.XtraPrinting.Page)().SelectMany(Function(p) p.Bricks).Where(Function(b) b.Text <> "").OrderBy(Function(b) b.Rect.Top).ToList()
            Dim heading = String.Join(vbLf, bricks.TakeWhile(Function(b) b.Text <> "STT" AndAlso b.Text <> "Ma_sv").Select(Function(b) b.Text)).Replace(vbCrLf, vbLf)
            Assert.StartsWith("BỘ GIÁO DỤC VÀ ĐÀO TẠO" & vbLf & "TRƯỜNG THỬ" & vbLf & "KẾT QUẢ THI", heading)
            Assert.Single(bricks, Function(b) b.Text.Contains("TRƯỜNG THỬ"))
            If TypeOf r Is rptExcel Then Continue For
            Assert.Contains("Phòng thi: A101, Giờ thi: 7 giờ 00", heading)
            For Each v In {"01/02/2005", "SV2026001"}.Concat(If(TypeOf r Is rptKetQuaThiLan2_MainReport, {"15/12/2026", "Ca sáng"}, {}))
                Assert.True(bricks.Single(Function(b) b.Text = v).Rect.Height < 23, v & " wraps")
            Next
        Next
    End Sub

    Private Shared Sub CheckAll()
        Dim t = Function() New DataTable()
        Dim d = Function() New Dictionary(Of String, DataTable)()
        Dim bienBan As New rptBienBanXacNhanCanBoCoiThi()
        bienBan.Binding(t())
        Dim duThi As New rptDanhSachDuThiKetThucHocPhan()
        duThi.Binding(t())
        Dim phanCong As New rptVELVORIA_BangPhanCongCanBoCoiThi()
        phanCong.Binding(t())
        Dim rounds = t()
        rounds.Columns.Add("Hoc_ky", GetType(Integer))
        Dim reports As XtraReport() = {
            New rptBELTAREX_LichThiTheoLopTinChi(t(), "KẾT THÚC HỌC PHẦN HỌC KỲ 1 NĂM HỌC 2024-2025 (KHÓA TS NĂM 2024)", "TỪ NGÀY 02/06/2025 ĐẾN NGÀY 13/06/2025"), bienBan, New rptBienBanXacNhanCanBoCoiThi_MainReport(t(), d()),
            duThi, New rptDanhSachDuThiKetThucHocPhan_MainReport(t(), d()), New rptDanhSachPhongThiKemDiemThanhPhan_MainReport(t(), d(), d()),
            New rptKetQuaThiLai_MainReport(t(), d()), New rptKetQuaThiLan1(t()), New rptKetQuaThiLan2_MainReport(t(), d()),
            New rptPriteLixLichThiKetThucHocPhan(t()), New rptVELVORIA_BangTongHopGioThi(t(), rounds),
            New rptThongKeSoLuongCaThiCanBoCoiThi_PRITELIX(t(), t()), New rptThongKeSoLuongThi_PRITELIX(t(), t()),
            phanCong, New rptVELVORIA_BangPhanCongCanBoCoiThi_MainReport(t(), d()),
            New rptVELVORIA_BienBanGiamSatLamDeKetThucHocPhan(t()), New rptVELVORIA_DanhSachCanBoCoiThiKyTenGiamSat(t()),
            New rptVELVORIA_LichThiKetThucHocPhanPhongMay(t()), New rptVELVORIA_DanhSachCamThi(t()),
            New rptVELVORIA_DanhSachCanBoCoiThiDuKien(t()), New rptVELVORIA_DanhSachSinhVienDuThiKetThucHocPhan_MainReport(t(), d()),
            New rptVELVORIA_DanhSachSinhVienThiLai_MainReport(t(), d()), New rptVELVORIA_LichThiKetThucHocPhan(t())}
        Dim faults As New List(Of String)
        For Each r In reports
            Dim width = r.PageWidth - r.Margins.Left - r.Margins.Right
            For Each band In r.Bands
                Check(r.GetType().Name & "." & band.Name, band, width, faults)
            Next
        Next
        Assert.True(faults.Count = 0, String.Join(vbLf, faults))
    End Sub

    ''' <summary>Adds the faults of the shown controls of a band or container (and of the cells of its tables) to the list.</summary>
    Private Shared Sub Check(where As String, container As XRControl, width As Single, faults As List(Of String))
        Dim shown = container.Controls.Cast(Of XRControl)().Where(Function(c) c.Visible AndAlso Not TypeOf c Is XRPageBreak).ToList()
        ' The shown cells of its tables in the container's place; a cell that spans rows reaches down over them.
        Dim boxes As New Dictionary(Of XRTableCell, RectangleF)
        For Each table In shown.OfType(Of XRTable)()
            Dim rows = table.Rows.Where(Function(r) r.Visible).ToList()
            For i = 0 To rows.Count - 1
                For Each cell In rows(i).Cells.Where(Function(x) x.Visible)
                    boxes(cell) = New RectangleF(table.LeftF + cell.LocationF.X, table.TopF + rows.Take(i).Sum(Function(r) r.HeightF),
                                                 cell.WidthF, rows.Skip(i).Take(Math.Max(1, cell.RowSpan)).Sum(Function(r) r.HeightF))
                Next
            Next
        Next
        For i = 0 To shown.Count - 1
            Dim c = shown(i)
            If c.WidthF <= 0 OrElse c.HeightF <= 0 Then faults.Add(where & ": " & c.Name & " has no size")
            If TypeOf container Is Band AndAlso c.RightF > width + 1 Then faults.Add(where & ": " & c.Name & " reaches past the page's width " & width)
            Dim inner = TryCast(c, XRSubreport)?.ReportSource
            If inner IsNot Nothing AndAlso c.WidthF + 1 < inner.PageWidth - inner.Margins.Left - inner.Margins.Right Then faults.Add(where & ": subreport " & c.Name & " is narrower than its report's page")
            For j = i + 1 To shown.Count - 1
                Dim o = RectangleF.Intersect(c.BoundsF, shown(j).BoundsF)
                If o.Width > 1 AndAlso o.Height > 1 Then faults.Add(where & ": " & c.Name & " lies over " & shown(j).Name)
            Next
            If TypeOf c Is XRTable Then
                For Each cell In boxes.Keys.Where(Function(x) x.Row.Table Is c)
                    If cell.WidthF <= 0 OrElse cell.HeightF <= 0 Then faults.Add(where & ": cell " & cell.Name & " has no size")
                    ' A start time cell holds '13 giờ 00' on one line (it needs some 54 units).
                    If cell.DataBindings.Any(Function(x) x.DataMember = "Gio_bat_dau") AndAlso cell.WidthF < 58 Then faults.Add(where & ": start time cell " & cell.Name & " is " & cell.WidthF & " wide")
                    Dim b = boxes(cell)
                    Dim continued = boxes.Any(Function(a) HasText(a.Key) AndAlso a.Value.Top < b.Top AndAlso a.Value.Bottom >= b.Top - 0.5 AndAlso
                                                  a.Value.Left <= b.Left + 0.5 AndAlso a.Value.Right >= b.Right - 0.5)
                    If Not continued AndAlso Not cell.Row.Cells.Any(AddressOf Bound) AndAlso Not HasText(cell) Then faults.Add(where & ": header cell " & cell.Name & " has no text")
                    Check(where, cell, width, faults)
                Next
            ElseIf TypeOf c Is XRLabel AndAlso Not TypeOf c Is XRPageInfo AndAlso Not HasText(c) Then
                faults.Add(where & ": label " & c.Name & " has no text")
            End If
            Check(where, c, width, faults)
        Next
    End Sub

    ''' <summary>A text of its own or a bound one.</summary>
    Private Shared Function HasText(c As XRControl) As Boolean
        Return Trim(c.Text) <> "" OrElse Bound(c)
    End Function

    ''' <summary>A binding of its text to data, or a running summary (a row number, a total).</summary>
    Private Shared Function Bound(c As XRControl) As Boolean
        Return c.DataBindings.Count > 0 OrElse c.ExpressionBindings.Any(Function(e) e.PropertyName = "Text") OrElse
            (c.Summary IsNot Nothing AndAlso c.Summary.Running <> SummaryRunning.None)
    End Function
End Class
