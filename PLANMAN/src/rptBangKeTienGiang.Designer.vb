Partial Class rptBangKeTienGiang
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the report designer
    'It can be modified using the report designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptBangKeTienGiang))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable2 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.Ten_mon = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Hoc_ky = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ten_lop = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Sy_so = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Mon_song_song = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Lop_thu_3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Gio_ke_hoach = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Gio_thuc_day = New DevExpress.XtraReports.UI.XRTableCell()
        Me.He_so = New DevExpress.XtraReports.UI.XRTableCell()
        Me.So_gio_duoc_tinh = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ghi_chu = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Nam_hoc = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.XrLabel95 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel94 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel93 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel92 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel91 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel90 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel89 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel88 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel87 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel86 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel85 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel84 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel83 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel82 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel81 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel80 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel79 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel78 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel77 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel76 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel75 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel74 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel73 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel72 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel68 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel67 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel66 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel71 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel70 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel69 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel62 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel61 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel60 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel65 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel64 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel63 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel59 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel58 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel57 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel56 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel55 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel54 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel53 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel52 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel51 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel50 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel49 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel48 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel47 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel46 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel45 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel44 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel43 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel42 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel41 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel40 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tong_gio_giam_TGK = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel38 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tong_gio_giam_TGK2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel36 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel32 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tong_gio_giam_TGK1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel30 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel28 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel27 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel26 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel25 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tong_TT = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel23 = New DevExpress.XtraReports.UI.XRLabel()
        Me.So_Tuan_TTTT1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel21 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tong_TTTT = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Lop_TTTT1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.So_sv_TTTT1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tong_TTNT = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.So_Tuan_TT1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.So_sv_TT1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Lop_TT1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tdm = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ti = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Quy_doi_TT1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Quy_doi_TTTT1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.So_tuan_NghiSinh_TGK1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.So_tuan_DiHoc_TGK1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.So_tuan_NghiKoLuong_TGK1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.So_GioGiam_NghiSinh_TGK1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.So_GioGiam_DiHoc_TGK1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.So_GioGiam_NghiKoLuong_TGK1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel24 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel29 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel96 = New DevExpress.XtraReports.UI.XRLabel()
        Me.So_GioGiam_TGK2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ABD = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel33 = New DevExpress.XtraReports.UI.XRLabel()
        Me.So_Tuan_TGK2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel98 = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable2})
        Me.Detail.HeightF = 26.625!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTable2
        '
        Me.XrTable2.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTable2.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.XrTable2.LocationFloat = New DevExpress.Utils.PointFloat(27.08325!, 0.0!)
        Me.XrTable2.Name = "XrTable2"
        Me.XrTable2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow2})
        Me.XrTable2.SizeF = New System.Drawing.SizeF(964.9167!, 26.625!)
        Me.XrTable2.StylePriority.UseBorders = False
        Me.XrTable2.StylePriority.UseFont = False
        Me.XrTable2.StylePriority.UseTextAlignment = False
        Me.XrTable2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Ten_mon, Me.Hoc_ky, Me.Ten_lop, Me.Sy_so, Me.Mon_song_song, Me.Lop_thu_3, Me.Gio_ke_hoach, Me.Gio_thuc_day, Me.He_so, Me.So_gio_duoc_tinh, Me.Ghi_chu})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Weight = 1.0R
        '
        'Ten_mon
        '
        Me.Ten_mon.Name = "Ten_mon"
        Me.Ten_mon.Weight = 0.86358933195137262R
        '
        'Hoc_ky
        '
        Me.Hoc_ky.Name = "Hoc_ky"
        Me.Hoc_ky.Weight = 0.11779935021320104R
        '
        'Ten_lop
        '
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.Weight = 0.33062005792534144R
        '
        'Sy_so
        '
        Me.Sy_so.Name = "Sy_so"
        Me.Sy_so.Weight = 0.099890279459971R
        '
        'Mon_song_song
        '
        Me.Mon_song_song.Name = "Mon_song_song"
        Me.Mon_song_song.Weight = 0.14710340395176111R
        '
        'Lop_thu_3
        '
        Me.Lop_thu_3.Name = "Lop_thu_3"
        Me.Lop_thu_3.Weight = 0.11319248642960811R
        '
        'Gio_ke_hoach
        '
        Me.Gio_ke_hoach.Name = "Gio_ke_hoach"
        Me.Gio_ke_hoach.Weight = 0.13827440607986222R
        '
        'Gio_thuc_day
        '
        Me.Gio_thuc_day.Name = "Gio_thuc_day"
        Me.Gio_thuc_day.Weight = 0.18365526091224865R
        '
        'He_so
        '
        Me.He_so.Name = "He_so"
        Me.He_so.Weight = 0.17959395360489844R
        '
        'So_gio_duoc_tinh
        '
        Me.So_gio_duoc_tinh.Multiline = True
        Me.So_gio_duoc_tinh.Name = "So_gio_duoc_tinh"
        Me.So_gio_duoc_tinh.Weight = 0.33722739764305222R
        '
        'Ghi_chu
        '
        Me.Ghi_chu.Name = "Ghi_chu"
        Me.Ghi_chu.Weight = 0.48905407182868954R
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 47.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.HeightF = 35.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1, Me.XrLabel5, Me.XrLabel4, Me.Nam_hoc, Me.XrLabel3, Me.XrLine1, Me.XrLabel2, Me.XrLabel1})
        Me.ReportHeader.HeightF = 307.0!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrTable1
        '
        Me.XrTable1.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTable1.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(27.08325!, 196.0!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(964.9167!, 111.0!)
        Me.XrTable1.StylePriority.UseBorders = False
        Me.XrTable1.StylePriority.UseFont = False
        Me.XrTable1.StylePriority.UseTextAlignment = False
        Me.XrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell2, Me.XrTableCell4, Me.XrTableCell5, Me.XrTableCell6, Me.XrTableCell7, Me.XrTableCell8, Me.XrTableCell9, Me.XrTableCell10, Me.XrTableCell11, Me.XrTableCell3})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Text = "Môn học"
        Me.XrTableCell1.Weight = 0.863589237069881R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.Text = "Học kỳ"
        Me.XrTableCell2.Weight = 0.11779935021320098R
        '
        'XrTableCell4
        '
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.Text = "Lớp"
        Me.XrTableCell4.Weight = 0.33062005792534144R
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.Text = "Sĩ số"
        Me.XrTableCell5.Weight = 0.099889994815496763R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.Text = "Môn song song"
        Me.XrTableCell6.Weight = 0.14710340395176108R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.Text = "Lớp thứ 3"
        Me.XrTableCell7.Weight = 0.11319286595557387R
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.Text = "Giờ kế hoạch LT & T.hợp"
        Me.XrTableCell8.Weight = 0.13827402655390841R
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.Text = "Giờ thực dạy(H) LT & T.hợp"
        Me.XrTableCell9.Weight = 0.18365526091226064R
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.Text = "Hệ số(k1) LT & T.hợp"
        Me.XrTableCell10.Weight = 0.17959414336786927R
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Multiline = True
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.Text = "Số giờ được tính " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ti= Hxk1x1,1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ti= Hxk1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "T" & _
    "i= Hxk1x0,75"
        Me.XrTableCell11.Weight = 0.3372272078800697R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.Text = "Ghi chú (Diễn giải cách tính)"
        Me.XrTableCell3.Weight = 0.48905445135464218R
        '
        'XrLabel5
        '
        Me.XrLabel5.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(27.08333!, 169.0!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(950.3334!, 23.00002!)
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.Text = "1. Thống kê số giờ lý thuyết và tích hợp thực hiện trong năm:"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel4
        '
        Me.XrLabel4.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(27.08333!, 117.7083!)
        Me.XrLabel4.Multiline = True
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(742.0!, 47.29168!)
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        Me.XrLabel4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'Nam_hoc
        '
        Me.Nam_hoc.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.Nam_hoc.LocationFloat = New DevExpress.Utils.PointFloat(27.08333!, 88.70834!)
        Me.Nam_hoc.Name = "Nam_hoc"
        Me.Nam_hoc.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Nam_hoc.SizeF = New System.Drawing.SizeF(964.9167!, 23.0!)
        Me.Nam_hoc.StylePriority.UseFont = False
        Me.Nam_hoc.StylePriority.UseTextAlignment = False
        Me.Nam_hoc.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel3
        '
        Me.XrLabel3.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(27.08327!, 65.70834!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(964.9167!, 23.0!)
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        Me.XrLabel3.Text = "BẢNG KÊ THANH TOÁN PHỤ CẤP VƯỢT GiỜ"
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLine1
        '
        Me.XrLine1.LocationFloat = New DevExpress.Utils.PointFloat(427.25!, 46.0!)
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.SizeF = New System.Drawing.SizeF(157.0834!, 2.0!)
        '
        'XrLabel2
        '
        Me.XrLabel2.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(27.08327!, 22.99999!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(964.9167!, 23.0!)
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        Me.XrLabel2.Text = "Độc lập - Tự do - Hạnh phúc"
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel1
        '
        Me.XrLabel1.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(27.08333!, 0!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(964.9167!, 23.0!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        Me.XrLabel1.Text = "CỘNG HÒA XÃ HỘI CHỦ NGHĨA VIỆT NAM"
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'PageHeader
        '
        Me.PageHeader.Expanded = False
        Me.PageHeader.HeightF = 0.0!
        Me.PageHeader.Name = "PageHeader"
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel98, Me.So_Tuan_TGK2, Me.XrLabel96, Me.XrLabel29, Me.XrLabel24, Me.So_GioGiam_NghiKoLuong_TGK1, Me.So_GioGiam_DiHoc_TGK1, Me.So_GioGiam_NghiSinh_TGK1, Me.So_tuan_NghiKoLuong_TGK1, Me.So_tuan_DiHoc_TGK1, Me.So_tuan_NghiSinh_TGK1, Me.XrLabel13, Me.XrLabel12, Me.XrLabel9, Me.XrLabel7, Me.Quy_doi_TTTT1, Me.Quy_doi_TT1, Me.XrLabel95, Me.XrLabel94, Me.XrLabel93, Me.XrLabel92, Me.XrLabel91, Me.XrLabel90, Me.XrLabel89, Me.XrLabel88, Me.XrLabel87, Me.XrLabel86, Me.XrLabel85, Me.XrLabel84, Me.XrLabel83, Me.XrLabel82, Me.XrLabel81, Me.XrLabel80, Me.XrLabel79, Me.XrLabel78, Me.XrLabel77, Me.XrLabel76, Me.XrLabel75, Me.XrLabel74, Me.XrLabel73, Me.XrLabel72, Me.XrLabel68, Me.XrLabel67, Me.XrLabel66, Me.XrLabel71, Me.XrLabel70, Me.XrLabel69, Me.XrLabel62, Me.XrLabel61, Me.XrLabel60, Me.XrLabel65, Me.XrLabel64, Me.XrLabel63, Me.XrLabel59, Me.XrLabel58, Me.XrLabel57, Me.XrLabel56, Me.XrLabel55, Me.XrLabel54, Me.XrLabel53, Me.XrLabel52, Me.XrLabel51, Me.XrLabel50, Me.XrLabel49, Me.XrLabel48, Me.XrLabel47, Me.XrLabel46, Me.XrLabel45, Me.XrLabel44, Me.XrLabel43, Me.XrLabel42, Me.XrLabel41, Me.XrLabel40, Me.Tong_gio_giam_TGK, Me.XrLabel38, Me.Tong_gio_giam_TGK2, Me.XrLabel36, Me.So_GioGiam_TGK2, Me.ABD, Me.XrLabel33, Me.XrLabel32, Me.Tong_gio_giam_TGK1, Me.XrLabel30, Me.XrLabel28, Me.XrLabel27, Me.XrLabel26, Me.XrLabel25, Me.Tong_TT, Me.XrLabel23, Me.So_Tuan_TTTT1, Me.XrLabel21, Me.Tong_TTTT, Me.XrLabel17, Me.Lop_TTTT1, Me.So_sv_TTTT1, Me.Tong_TTNT, Me.XrLabel15, Me.So_Tuan_TT1, Me.So_sv_TT1, Me.Lop_TT1, Me.XrLabel11, Me.XrLabel10, Me.Tdm, Me.XrLabel8, Me.Ti, Me.XrLabel6})
        Me.ReportFooter.HeightF = 1341.0!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'XrLabel95
        '
        Me.XrLabel95.AutoWidth = True
        Me.XrLabel95.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Italic)
        Me.XrLabel95.LocationFloat = New DevExpress.Utils.PointFloat(668.4711!, 1145.0!)
        Me.XrLabel95.Multiline = True
        Me.XrLabel95.Name = "XrLabel95"
        Me.XrLabel95.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel95.SizeF = New System.Drawing.SizeF(308.9455!, 23.0!)
        Me.XrLabel95.StylePriority.UseFont = False
        Me.XrLabel95.StylePriority.UseTextAlignment = False
        Me.XrLabel95.Text = "Khánh Hòa, ngày       tháng  6  năm 2013"
        Me.XrLabel95.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel94
        '
        Me.XrLabel94.AutoWidth = True
        Me.XrLabel94.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel94.LocationFloat = New DevExpress.Utils.PointFloat(25.0!, 1318.0!)
        Me.XrLabel94.Multiline = True
        Me.XrLabel94.Name = "XrLabel94"
        Me.XrLabel94.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel94.SizeF = New System.Drawing.SizeF(310.6107!, 22.99998!)
        Me.XrLabel94.StylePriority.UseFont = False
        Me.XrLabel94.StylePriority.UseTextAlignment = False
        Me.XrLabel94.Text = "PHÒNG ĐÀO TẠO "
        Me.XrLabel94.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel93
        '
        Me.XrLabel93.AutoWidth = True
        Me.XrLabel93.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel93.LocationFloat = New DevExpress.Utils.PointFloat(357.8605!, 1318.0!)
        Me.XrLabel93.Multiline = True
        Me.XrLabel93.Name = "XrLabel93"
        Me.XrLabel93.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel93.SizeF = New System.Drawing.SizeF(310.6107!, 23.0!)
        Me.XrLabel93.StylePriority.UseFont = False
        Me.XrLabel93.StylePriority.UseTextAlignment = False
        Me.XrLabel93.Text = " PHÒNG HC-TC"
        Me.XrLabel93.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel92
        '
        Me.XrLabel92.AutoWidth = True
        Me.XrLabel92.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel92.LocationFloat = New DevExpress.Utils.PointFloat(698.1107!, 1318.0!)
        Me.XrLabel92.Multiline = True
        Me.XrLabel92.Name = "XrLabel92"
        Me.XrLabel92.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel92.SizeF = New System.Drawing.SizeF(279.306!, 23.0!)
        Me.XrLabel92.StylePriority.UseFont = False
        Me.XrLabel92.StylePriority.UseTextAlignment = False
        Me.XrLabel92.Text = "PHÒNG KẾ HOẠCH - TÀI CHÍNH"
        Me.XrLabel92.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel91
        '
        Me.XrLabel91.AutoWidth = True
        Me.XrLabel91.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel91.LocationFloat = New DevExpress.Utils.PointFloat(698.1107!, 1174.0!)
        Me.XrLabel91.Multiline = True
        Me.XrLabel91.Name = "XrLabel91"
        Me.XrLabel91.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel91.SizeF = New System.Drawing.SizeF(279.306!, 23.0!)
        Me.XrLabel91.StylePriority.UseFont = False
        Me.XrLabel91.StylePriority.UseTextAlignment = False
        Me.XrLabel91.Text = " GV kê khai"
        Me.XrLabel91.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel90
        '
        Me.XrLabel90.AutoWidth = True
        Me.XrLabel90.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel90.LocationFloat = New DevExpress.Utils.PointFloat(357.8605!, 1174.0!)
        Me.XrLabel90.Multiline = True
        Me.XrLabel90.Name = "XrLabel90"
        Me.XrLabel90.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel90.SizeF = New System.Drawing.SizeF(310.6107!, 23.0!)
        Me.XrLabel90.StylePriority.UseFont = False
        Me.XrLabel90.StylePriority.UseTextAlignment = False
        Me.XrLabel90.Text = "  BỘ MÔN     "
        Me.XrLabel90.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel89
        '
        Me.XrLabel89.AutoWidth = True
        Me.XrLabel89.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel89.LocationFloat = New DevExpress.Utils.PointFloat(25.0!, 1174.0!)
        Me.XrLabel89.Multiline = True
        Me.XrLabel89.Name = "XrLabel89"
        Me.XrLabel89.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel89.SizeF = New System.Drawing.SizeF(310.6107!, 22.99998!)
        Me.XrLabel89.StylePriority.UseFont = False
        Me.XrLabel89.StylePriority.UseTextAlignment = False
        Me.XrLabel89.Text = "KHOA"
        Me.XrLabel89.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel88
        '
        Me.XrLabel88.Font = New System.Drawing.Font("Times New Roman", 11.5!, System.Drawing.FontStyle.Italic)
        Me.XrLabel88.LocationFloat = New DevExpress.Utils.PointFloat(27.08346!, 1081.5!)
        Me.XrLabel88.Name = "XrLabel88"
        Me.XrLabel88.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel88.SizeF = New System.Drawing.SizeF(950.3333!, 42.16687!)
        Me.XrLabel88.StylePriority.UseFont = False
        Me.XrLabel88.StylePriority.UseTextAlignment = False
        Me.XrLabel88.Text = resources.GetString("XrLabel88.Text")
        Me.XrLabel88.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel87
        '
        Me.XrLabel87.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel87.LocationFloat = New DevExpress.Utils.PointFloat(247.8619!, 1054.5!)
        Me.XrLabel87.Name = "XrLabel87"
        Me.XrLabel87.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel87.SizeF = New System.Drawing.SizeF(729.5547!, 22.99988!)
        Me.XrLabel87.StylePriority.UseFont = False
        Me.XrLabel87.StylePriority.UseTextAlignment = False
        Me.XrLabel87.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel86
        '
        Me.XrLabel86.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel86.LocationFloat = New DevExpress.Utils.PointFloat(247.8619!, 1031.5!)
        Me.XrLabel86.Name = "XrLabel86"
        Me.XrLabel86.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel86.SizeF = New System.Drawing.SizeF(729.5547!, 22.99994!)
        Me.XrLabel86.StylePriority.UseFont = False
        Me.XrLabel86.StylePriority.UseTextAlignment = False
        Me.XrLabel86.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel85
        '
        Me.XrLabel85.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel85.LocationFloat = New DevExpress.Utils.PointFloat(52.08324!, 1054.5!)
        Me.XrLabel85.Name = "XrLabel85"
        Me.XrLabel85.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel85.SizeF = New System.Drawing.SizeF(195.7786!, 22.99988!)
        Me.XrLabel85.StylePriority.UseFont = False
        Me.XrLabel85.StylePriority.UseTextAlignment = False
        Me.XrLabel85.Text = "Bằng chữ:"
        Me.XrLabel85.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel84
        '
        Me.XrLabel84.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel84.LocationFloat = New DevExpress.Utils.PointFloat(52.08324!, 1031.5!)
        Me.XrLabel84.Name = "XrLabel84"
        Me.XrLabel84.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel84.SizeF = New System.Drawing.SizeF(195.7786!, 22.99994!)
        Me.XrLabel84.StylePriority.UseFont = False
        Me.XrLabel84.StylePriority.UseTextAlignment = False
        Me.XrLabel84.Text = "Bằng số:"
        Me.XrLabel84.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel83
        '
        Me.XrLabel83.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel83.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 1008.5!)
        Me.XrLabel83.Name = "XrLabel83"
        Me.XrLabel83.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel83.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.XrLabel83.StylePriority.UseFont = False
        Me.XrLabel83.StylePriority.UseTextAlignment = False
        Me.XrLabel83.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel82
        '
        Me.XrLabel82.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel82.LocationFloat = New DevExpress.Utils.PointFloat(27.08324!, 1008.5!)
        Me.XrLabel82.Name = "XrLabel82"
        Me.XrLabel82.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel82.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel82.StylePriority.UseFont = False
        Me.XrLabel82.StylePriority.UseTextAlignment = False
        Me.XrLabel82.Text = "10. Số tiền đề nghị thanh toán :Z=TVTT x k2 x b ="
        Me.XrLabel82.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel81
        '
        Me.XrLabel81.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel81.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 985.5!)
        Me.XrLabel81.Name = "XrLabel81"
        Me.XrLabel81.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel81.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.XrLabel81.StylePriority.UseFont = False
        Me.XrLabel81.StylePriority.UseTextAlignment = False
        Me.XrLabel81.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel80
        '
        Me.XrLabel80.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel80.LocationFloat = New DevExpress.Utils.PointFloat(27.08346!, 985.5!)
        Me.XrLabel80.Name = "XrLabel80"
        Me.XrLabel80.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel80.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel80.StylePriority.UseFont = False
        Me.XrLabel80.StylePriority.UseTextAlignment = False
        Me.XrLabel80.Text = "9. Số giờ vượt đề nghị thanh toán : TVTT = "
        Me.XrLabel80.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel79
        '
        Me.XrLabel79.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel79.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 962.5!)
        Me.XrLabel79.Name = "XrLabel79"
        Me.XrLabel79.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel79.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.XrLabel79.StylePriority.UseFont = False
        Me.XrLabel79.StylePriority.UseTextAlignment = False
        Me.XrLabel79.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel78
        '
        Me.XrLabel78.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel78.LocationFloat = New DevExpress.Utils.PointFloat(27.08346!, 962.5!)
        Me.XrLabel78.Name = "XrLabel78"
        Me.XrLabel78.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel78.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel78.StylePriority.UseFont = False
        Me.XrLabel78.StylePriority.UseTextAlignment = False
        Me.XrLabel78.Text = "8. Số giờ vượt: TV= T -TCTH-TĐM"
        Me.XrLabel78.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel77
        '
        Me.XrLabel77.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel77.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 939.5!)
        Me.XrLabel77.Name = "XrLabel77"
        Me.XrLabel77.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel77.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.XrLabel77.StylePriority.UseFont = False
        Me.XrLabel77.StylePriority.UseTextAlignment = False
        Me.XrLabel77.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel76
        '
        Me.XrLabel76.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel76.LocationFloat = New DevExpress.Utils.PointFloat(27.08325!, 939.5!)
        Me.XrLabel76.Name = "XrLabel76"
        Me.XrLabel76.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel76.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel76.StylePriority.UseFont = False
        Me.XrLabel76.StylePriority.UseTextAlignment = False
        Me.XrLabel76.Text = "7. Số giờ trội tối đa:"
        Me.XrLabel76.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel75
        '
        Me.XrLabel75.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel75.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 916.5!)
        Me.XrLabel75.Name = "XrLabel75"
        Me.XrLabel75.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel75.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.XrLabel75.StylePriority.UseFont = False
        Me.XrLabel75.StylePriority.UseTextAlignment = False
        Me.XrLabel75.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel74
        '
        Me.XrLabel74.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel74.LocationFloat = New DevExpress.Utils.PointFloat(27.08346!, 916.5!)
        Me.XrLabel74.Name = "XrLabel74"
        Me.XrLabel74.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel74.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel74.StylePriority.UseFont = False
        Me.XrLabel74.StylePriority.UseTextAlignment = False
        Me.XrLabel74.Text = "6.3 Số giờ công việc khác chưa thực hiện chuyển sang giảng dạy TCTH=TG-THĐK="
        Me.XrLabel74.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel73
        '
        Me.XrLabel73.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel73.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 893.4999!)
        Me.XrLabel73.Name = "XrLabel73"
        Me.XrLabel73.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel73.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.XrLabel73.StylePriority.UseFont = False
        Me.XrLabel73.StylePriority.UseTextAlignment = False
        Me.XrLabel73.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel72
        '
        Me.XrLabel72.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Italic)
        Me.XrLabel72.LocationFloat = New DevExpress.Utils.PointFloat(27.08346!, 893.4999!)
        Me.XrLabel72.Name = "XrLabel72"
        Me.XrLabel72.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel72.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel72.StylePriority.UseFont = False
        Me.XrLabel72.StylePriority.UseTextAlignment = False
        Me.XrLabel72.Text = "+Tổng số giờ công việc khác được tính THĐK:"
        Me.XrLabel72.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel68
        '
        Me.XrLabel68.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel68.LocationFloat = New DevExpress.Utils.PointFloat(27.08325!, 839.4999!)
        Me.XrLabel68.Name = "XrLabel68"
        Me.XrLabel68.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel68.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel68.StylePriority.UseFont = False
        Me.XrLabel68.StylePriority.UseTextAlignment = False
        Me.XrLabel68.Text = "-Học chính trị và các hoạt động khác"
        Me.XrLabel68.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel67
        '
        Me.XrLabel67.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel67.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 789.9999!)
        Me.XrLabel67.Name = "XrLabel67"
        Me.XrLabel67.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel67.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.XrLabel67.StylePriority.UseFont = False
        Me.XrLabel67.StylePriority.UseTextAlignment = False
        Me.XrLabel67.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel66
        '
        Me.XrLabel66.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel66.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 814.4999!)
        Me.XrLabel66.Name = "XrLabel66"
        Me.XrLabel66.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel66.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.XrLabel66.StylePriority.UseFont = False
        Me.XrLabel66.StylePriority.UseTextAlignment = False
        Me.XrLabel66.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel71
        '
        Me.XrLabel71.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel71.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 864.4999!)
        Me.XrLabel71.Name = "XrLabel71"
        Me.XrLabel71.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel71.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.XrLabel71.StylePriority.UseFont = False
        Me.XrLabel71.StylePriority.UseTextAlignment = False
        Me.XrLabel71.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel70
        '
        Me.XrLabel70.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel70.LocationFloat = New DevExpress.Utils.PointFloat(27.08325!, 864.4999!)
        Me.XrLabel70.Name = "XrLabel70"
        Me.XrLabel70.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel70.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel70.StylePriority.UseFont = False
        Me.XrLabel70.StylePriority.UseTextAlignment = False
        Me.XrLabel70.Text = "-Nghiên cứu khoa học, sáng kiến cải tiến, biên soạn giáo trình"
        Me.XrLabel70.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel69
        '
        Me.XrLabel69.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel69.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 839.4999!)
        Me.XrLabel69.Name = "XrLabel69"
        Me.XrLabel69.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel69.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.XrLabel69.StylePriority.UseFont = False
        Me.XrLabel69.StylePriority.UseTextAlignment = False
        Me.XrLabel69.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel62
        '
        Me.XrLabel62.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel62.LocationFloat = New DevExpress.Utils.PointFloat(27.08325!, 739.9999!)
        Me.XrLabel62.Name = "XrLabel62"
        Me.XrLabel62.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel62.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel62.StylePriority.UseFont = False
        Me.XrLabel62.StylePriority.UseTextAlignment = False
        Me.XrLabel62.Text = "-Học tâp, bồi dưỡng nâng cao trình độ:"
        Me.XrLabel62.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel61
        '
        Me.XrLabel61.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel61.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 764.9999!)
        Me.XrLabel61.Name = "XrLabel61"
        Me.XrLabel61.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel61.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.XrLabel61.StylePriority.UseFont = False
        Me.XrLabel61.StylePriority.UseTextAlignment = False
        Me.XrLabel61.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel60
        '
        Me.XrLabel60.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel60.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 739.9999!)
        Me.XrLabel60.Name = "XrLabel60"
        Me.XrLabel60.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel60.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.XrLabel60.StylePriority.UseFont = False
        Me.XrLabel60.StylePriority.UseTextAlignment = False
        Me.XrLabel60.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel65
        '
        Me.XrLabel65.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel65.LocationFloat = New DevExpress.Utils.PointFloat(27.08325!, 814.4999!)
        Me.XrLabel65.Name = "XrLabel65"
        Me.XrLabel65.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel65.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel65.StylePriority.UseFont = False
        Me.XrLabel65.StylePriority.UseTextAlignment = False
        Me.XrLabel65.Text = "-Hội thảo:"
        Me.XrLabel65.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel64
        '
        Me.XrLabel64.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel64.LocationFloat = New DevExpress.Utils.PointFloat(27.08325!, 789.9999!)
        Me.XrLabel64.Name = "XrLabel64"
        Me.XrLabel64.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel64.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel64.StylePriority.UseFont = False
        Me.XrLabel64.StylePriority.UseTextAlignment = False
        Me.XrLabel64.Text = "-Hội giảng:"
        Me.XrLabel64.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel63
        '
        Me.XrLabel63.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel63.LocationFloat = New DevExpress.Utils.PointFloat(27.08325!, 764.9999!)
        Me.XrLabel63.Name = "XrLabel63"
        Me.XrLabel63.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel63.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel63.StylePriority.UseFont = False
        Me.XrLabel63.StylePriority.UseTextAlignment = False
        Me.XrLabel63.Text = "-Dự giờ:"
        Me.XrLabel63.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel59
        '
        Me.XrLabel59.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel59.LocationFloat = New DevExpress.Utils.PointFloat(27.08346!, 716.9999!)
        Me.XrLabel59.Name = "XrLabel59"
        Me.XrLabel59.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel59.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel59.StylePriority.UseFont = False
        Me.XrLabel59.StylePriority.UseTextAlignment = False
        Me.XrLabel59.Text = "6.2 Số giờ thực tế thực hiện các hoạt động khác  THĐK:"
        Me.XrLabel59.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel58
        '
        Me.XrLabel58.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel58.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 693.9999!)
        Me.XrLabel58.Name = "XrLabel58"
        Me.XrLabel58.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel58.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.XrLabel58.StylePriority.UseFont = False
        Me.XrLabel58.StylePriority.UseTextAlignment = False
        Me.XrLabel58.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel57
        '
        Me.XrLabel57.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel57.LocationFloat = New DevExpress.Utils.PointFloat(27.08346!, 693.9999!)
        Me.XrLabel57.Name = "XrLabel57"
        Me.XrLabel57.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel57.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel57.StylePriority.UseFont = False
        Me.XrLabel57.StylePriority.UseTextAlignment = False
        Me.XrLabel57.Text = "-Nghiên cứu khoa học, sáng kiến cải tiến, biên soạn giáo trình"
        Me.XrLabel57.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel56
        '
        Me.XrLabel56.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel56.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 670.9999!)
        Me.XrLabel56.Name = "XrLabel56"
        Me.XrLabel56.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel56.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.XrLabel56.StylePriority.UseFont = False
        Me.XrLabel56.StylePriority.UseTextAlignment = False
        Me.XrLabel56.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel55
        '
        Me.XrLabel55.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel55.LocationFloat = New DevExpress.Utils.PointFloat(27.08343!, 670.9999!)
        Me.XrLabel55.Name = "XrLabel55"
        Me.XrLabel55.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel55.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel55.StylePriority.UseFont = False
        Me.XrLabel55.StylePriority.UseTextAlignment = False
        Me.XrLabel55.Text = "-Học chính trị và các hoạt động khác"
        Me.XrLabel55.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel54
        '
        Me.XrLabel54.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel54.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 647.9999!)
        Me.XrLabel54.Name = "XrLabel54"
        Me.XrLabel54.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel54.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.XrLabel54.StylePriority.UseFont = False
        Me.XrLabel54.StylePriority.UseTextAlignment = False
        Me.XrLabel54.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel53
        '
        Me.XrLabel53.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel53.LocationFloat = New DevExpress.Utils.PointFloat(27.08338!, 647.9999!)
        Me.XrLabel53.Name = "XrLabel53"
        Me.XrLabel53.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel53.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel53.StylePriority.UseFont = False
        Me.XrLabel53.StylePriority.UseTextAlignment = False
        Me.XrLabel53.Text = "-Hội thảo:"
        Me.XrLabel53.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel52
        '
        Me.XrLabel52.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel52.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 624.9999!)
        Me.XrLabel52.Name = "XrLabel52"
        Me.XrLabel52.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel52.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.XrLabel52.StylePriority.UseFont = False
        Me.XrLabel52.StylePriority.UseTextAlignment = False
        Me.XrLabel52.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel51
        '
        Me.XrLabel51.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel51.LocationFloat = New DevExpress.Utils.PointFloat(27.08338!, 624.9999!)
        Me.XrLabel51.Name = "XrLabel51"
        Me.XrLabel51.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel51.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel51.StylePriority.UseFont = False
        Me.XrLabel51.StylePriority.UseTextAlignment = False
        Me.XrLabel51.Text = "-Hội giảng:"
        Me.XrLabel51.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel50
        '
        Me.XrLabel50.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel50.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 601.9999!)
        Me.XrLabel50.Name = "XrLabel50"
        Me.XrLabel50.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel50.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.XrLabel50.StylePriority.UseFont = False
        Me.XrLabel50.StylePriority.UseTextAlignment = False
        Me.XrLabel50.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel49
        '
        Me.XrLabel49.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel49.LocationFloat = New DevExpress.Utils.PointFloat(27.08338!, 601.9999!)
        Me.XrLabel49.Name = "XrLabel49"
        Me.XrLabel49.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel49.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel49.StylePriority.UseFont = False
        Me.XrLabel49.StylePriority.UseTextAlignment = False
        Me.XrLabel49.Text = "-Dự giờ:"
        Me.XrLabel49.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel48
        '
        Me.XrLabel48.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel48.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 578.9999!)
        Me.XrLabel48.Name = "XrLabel48"
        Me.XrLabel48.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel48.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.XrLabel48.StylePriority.UseFont = False
        Me.XrLabel48.StylePriority.UseTextAlignment = False
        Me.XrLabel48.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel47
        '
        Me.XrLabel47.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel47.LocationFloat = New DevExpress.Utils.PointFloat(27.08338!, 578.9999!)
        Me.XrLabel47.Name = "XrLabel47"
        Me.XrLabel47.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel47.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel47.StylePriority.UseFont = False
        Me.XrLabel47.StylePriority.UseTextAlignment = False
        Me.XrLabel47.Text = "-Học tâp, bồi dưỡng nâng cao trình độ:"
        Me.XrLabel47.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel46
        '
        Me.XrLabel46.AutoWidth = True
        Me.XrLabel46.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel46.LocationFloat = New DevExpress.Utils.PointFloat(658.7762!, 556.0!)
        Me.XrLabel46.Multiline = True
        Me.XrLabel46.Name = "XrLabel46"
        Me.XrLabel46.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel46.SizeF = New System.Drawing.SizeF(159.3203!, 22.99997!)
        Me.XrLabel46.StylePriority.UseFont = False
        Me.XrLabel46.StylePriority.UseTextAlignment = False
        Me.XrLabel46.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel45
        '
        Me.XrLabel45.AutoWidth = True
        Me.XrLabel45.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel45.LocationFloat = New DevExpress.Utils.PointFloat(818.0964!, 556.0!)
        Me.XrLabel45.Multiline = True
        Me.XrLabel45.Name = "XrLabel45"
        Me.XrLabel45.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel45.SizeF = New System.Drawing.SizeF(159.3203!, 22.99997!)
        Me.XrLabel45.StylePriority.UseFont = False
        Me.XrLabel45.StylePriority.UseTextAlignment = False
        Me.XrLabel45.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel44
        '
        Me.XrLabel44.AutoWidth = True
        Me.XrLabel44.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel44.LocationFloat = New DevExpress.Utils.PointFloat(391.8606!, 556.0!)
        Me.XrLabel44.Multiline = True
        Me.XrLabel44.Name = "XrLabel44"
        Me.XrLabel44.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel44.SizeF = New System.Drawing.SizeF(217.5399!, 22.99997!)
        Me.XrLabel44.StylePriority.UseFont = False
        Me.XrLabel44.StylePriority.UseTextAlignment = False
        Me.XrLabel44.Text = "Trong đó số tuần được giảm:"
        Me.XrLabel44.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel43
        '
        Me.XrLabel43.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel43.LocationFloat = New DevExpress.Utils.PointFloat(27.08338!, 556.0!)
        Me.XrLabel43.Name = "XrLabel43"
        Me.XrLabel43.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel43.SizeF = New System.Drawing.SizeF(355.6766!, 22.99997!)
        Me.XrLabel43.StylePriority.UseFont = False
        Me.XrLabel43.StylePriority.UseTextAlignment = False
        Me.XrLabel43.Text = "6.1 Số giờ hoạt động khác được giao TG:"
        Me.XrLabel43.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel42
        '
        Me.XrLabel42.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel42.LocationFloat = New DevExpress.Utils.PointFloat(27.08344!, 532.9999!)
        Me.XrLabel42.Name = "XrLabel42"
        Me.XrLabel42.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel42.SizeF = New System.Drawing.SizeF(950.3333!, 23.0!)
        Me.XrLabel42.StylePriority.UseFont = False
        Me.XrLabel42.StylePriority.UseTextAlignment = False
        Me.XrLabel42.Text = "6. Thời gian thực hiện các hoạt động khác TG (Xem phụ lục 1, Quy chế chi tiêu nội" &
    " bộ năm học 2012-2013):"
        Me.XrLabel42.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel41
        '
        Me.XrLabel41.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel41.LocationFloat = New DevExpress.Utils.PointFloat(755.5161!, 508.9999!)
        Me.XrLabel41.Name = "XrLabel41"
        Me.XrLabel41.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel41.SizeF = New System.Drawing.SizeF(221.9006!, 22.99994!)
        Me.XrLabel41.StylePriority.UseFont = False
        Me.XrLabel41.StylePriority.UseTextAlignment = False
        Me.XrLabel41.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel40
        '
        Me.XrLabel40.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel40.LocationFloat = New DevExpress.Utils.PointFloat(27.08338!, 508.9999!)
        Me.XrLabel40.Name = "XrLabel40"
        Me.XrLabel40.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel40.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel40.StylePriority.UseFont = False
        Me.XrLabel40.StylePriority.UseTextAlignment = False
        Me.XrLabel40.Text = "5. Số giờ đã thực hiện toàn bộ:T=∑Ti + TTT + TGK="
        Me.XrLabel40.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Tong_gio_giam_TGK
        '
        Me.Tong_gio_giam_TGK.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.Tong_gio_giam_TGK.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 483.9999!)
        Me.Tong_gio_giam_TGK.Name = "Tong_gio_giam_TGK"
        Me.Tong_gio_giam_TGK.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Tong_gio_giam_TGK.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.Tong_gio_giam_TGK.StylePriority.UseFont = False
        Me.Tong_gio_giam_TGK.StylePriority.UseTextAlignment = False
        Me.Tong_gio_giam_TGK.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel38
        '
        Me.XrLabel38.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel38.LocationFloat = New DevExpress.Utils.PointFloat(27.08338!, 483.9999!)
        Me.XrLabel38.Name = "XrLabel38"
        Me.XrLabel38.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel38.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel38.StylePriority.UseFont = False
        Me.XrLabel38.StylePriority.UseTextAlignment = False
        Me.XrLabel38.Text = "Tổng số giờ giảm khác được tính TGK = TGK1  + TGK2"
        Me.XrLabel38.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Tong_gio_giam_TGK2
        '
        Me.Tong_gio_giam_TGK2.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.Tong_gio_giam_TGK2.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 458.9999!)
        Me.Tong_gio_giam_TGK2.Name = "Tong_gio_giam_TGK2"
        Me.Tong_gio_giam_TGK2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Tong_gio_giam_TGK2.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.Tong_gio_giam_TGK2.StylePriority.UseFont = False
        Me.Tong_gio_giam_TGK2.StylePriority.UseTextAlignment = False
        Me.Tong_gio_giam_TGK2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel36
        '
        Me.XrLabel36.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel36.LocationFloat = New DevExpress.Utils.PointFloat(27.08338!, 458.9999!)
        Me.XrLabel36.Name = "XrLabel36"
        Me.XrLabel36.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel36.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel36.StylePriority.UseFont = False
        Me.XrLabel36.StylePriority.UseTextAlignment = False
        Me.XrLabel36.Text = "+Tổng số giờ giảm khác được tính TGK2:"
        Me.XrLabel36.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel32
        '
        Me.XrLabel32.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel32.LocationFloat = New DevExpress.Utils.PointFloat(27.08338!, 407.9999!)
        Me.XrLabel32.Name = "XrLabel32"
        Me.XrLabel32.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel32.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel32.StylePriority.UseFont = False
        Me.XrLabel32.StylePriority.UseTextAlignment = False
        Me.XrLabel32.Text = "4.2 Nuôi con nhỏ TGK2:"
        Me.XrLabel32.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Tong_gio_giam_TGK1
        '
        Me.Tong_gio_giam_TGK1.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.Tong_gio_giam_TGK1.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 383.0!)
        Me.Tong_gio_giam_TGK1.Name = "Tong_gio_giam_TGK1"
        Me.Tong_gio_giam_TGK1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Tong_gio_giam_TGK1.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.Tong_gio_giam_TGK1.StylePriority.UseFont = False
        Me.Tong_gio_giam_TGK1.StylePriority.UseTextAlignment = False
        Me.Tong_gio_giam_TGK1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel30
        '
        Me.XrLabel30.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel30.LocationFloat = New DevExpress.Utils.PointFloat(27.08325!, 383.0!)
        Me.XrLabel30.Name = "XrLabel30"
        Me.XrLabel30.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel30.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel30.StylePriority.UseFont = False
        Me.XrLabel30.StylePriority.UseTextAlignment = False
        Me.XrLabel30.Text = "+Tổng số giờ giảm khác được tính TGK1:"
        Me.XrLabel30.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel28
        '
        Me.XrLabel28.AutoWidth = True
        Me.XrLabel28.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel28.LocationFloat = New DevExpress.Utils.PointFloat(391.8606!, 313.0!)
        Me.XrLabel28.Multiline = True
        Me.XrLabel28.Name = "XrLabel28"
        Me.XrLabel28.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel28.SizeF = New System.Drawing.SizeF(89.34427!, 22.99997!)
        Me.XrLabel28.StylePriority.UseFont = False
        Me.XrLabel28.StylePriority.UseTextAlignment = False
        Me.XrLabel28.Text = "Số tuần:"
        Me.XrLabel28.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel27
        '
        Me.XrLabel27.AutoWidth = True
        Me.XrLabel27.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel27.LocationFloat = New DevExpress.Utils.PointFloat(27.08338!, 313.0!)
        Me.XrLabel27.Multiline = True
        Me.XrLabel27.Name = "XrLabel27"
        Me.XrLabel27.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel27.SizeF = New System.Drawing.SizeF(364.7773!, 22.99998!)
        Me.XrLabel27.StylePriority.UseFont = False
        Me.XrLabel27.StylePriority.UseTextAlignment = False
        Me.XrLabel27.Text = "-Nội dung giảm: Nghỉ sinh"
        Me.XrLabel27.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel26
        '
        Me.XrLabel26.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel26.LocationFloat = New DevExpress.Utils.PointFloat(27.08338!, 288.0!)
        Me.XrLabel26.Name = "XrLabel26"
        Me.XrLabel26.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel26.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel26.StylePriority.UseFont = False
        Me.XrLabel26.StylePriority.UseTextAlignment = False
        Me.XrLabel26.Text = "4.1 Nghỉ sinh,  Đi học, Nghỉ không lương TGK1:"
        Me.XrLabel26.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel25
        '
        Me.XrLabel25.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel25.LocationFloat = New DevExpress.Utils.PointFloat(27.08338!, 236.9998!)
        Me.XrLabel25.Name = "XrLabel25"
        Me.XrLabel25.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel25.SizeF = New System.Drawing.SizeF(950.3333!, 51.0002!)
        Me.XrLabel25.StylePriority.UseFont = False
        Me.XrLabel25.StylePriority.UseTextAlignment = False
        Me.XrLabel25.Text = "4.Các công tác khác chưa được giảm giờ trong bảng ĐMGD năm học 2012 - 2013 TGK (C" &
    "on nhỏ dưới 12 tháng, nghỉ hưởng BHXH do sinh con, được nhà trường cử đi học tập " &
    "trung dài ngày, nghỉ không lương…)"
        Me.XrLabel25.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Tong_TT
        '
        Me.Tong_TT.AutoWidth = True
        Me.Tong_TT.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.Tong_TT.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 213.9998!)
        Me.Tong_TT.Multiline = True
        Me.Tong_TT.Name = "Tong_TT"
        Me.Tong_TT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Tong_TT.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.Tong_TT.StylePriority.UseFont = False
        Me.Tong_TT.StylePriority.UseTextAlignment = False
        Me.Tong_TT.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel23
        '
        Me.XrLabel23.AutoWidth = True
        Me.XrLabel23.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel23.LocationFloat = New DevExpress.Utils.PointFloat(27.08333!, 213.9998!)
        Me.XrLabel23.Multiline = True
        Me.XrLabel23.Name = "XrLabel23"
        Me.XrLabel23.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel23.SizeF = New System.Drawing.SizeF(729.5546!, 22.99995!)
        Me.XrLabel23.StylePriority.UseFont = False
        Me.XrLabel23.StylePriority.UseTextAlignment = False
        Me.XrLabel23.Text = "Tổng số giờ hướng dẫn thực tập tính theo quy đổi: TTT=TTT1+ TTT2 "
        Me.XrLabel23.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'So_Tuan_TTTT1
        '
        Me.So_Tuan_TTTT1.AutoWidth = True
        Me.So_Tuan_TTTT1.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.So_Tuan_TTTT1.LocationFloat = New DevExpress.Utils.PointFloat(505.4571!, 165.9999!)
        Me.So_Tuan_TTTT1.Multiline = True
        Me.So_Tuan_TTTT1.Name = "So_Tuan_TTTT1"
        Me.So_Tuan_TTTT1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.So_Tuan_TTTT1.SizeF = New System.Drawing.SizeF(232.431!, 22.99995!)
        Me.So_Tuan_TTTT1.StylePriority.UseFont = False
        Me.So_Tuan_TTTT1.StylePriority.UseTextAlignment = False
        Me.So_Tuan_TTTT1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel21
        '
        Me.XrLabel21.AutoWidth = True
        Me.XrLabel21.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel21.LocationFloat = New DevExpress.Utils.PointFloat(27.08333!, 190.9999!)
        Me.XrLabel21.Multiline = True
        Me.XrLabel21.Name = "XrLabel21"
        Me.XrLabel21.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel21.SizeF = New System.Drawing.SizeF(729.5546!, 22.99995!)
        Me.XrLabel21.StylePriority.UseFont = False
        Me.XrLabel21.StylePriority.UseTextAlignment = False
        Me.XrLabel21.Text = "+Tổng số giờ hướng dẫn thực tập trong trường tính theo quy đổi TTT2: "
        Me.XrLabel21.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Tong_TTTT
        '
        Me.Tong_TTTT.AutoWidth = True
        Me.Tong_TTTT.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.Tong_TTTT.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 190.9999!)
        Me.Tong_TTTT.Multiline = True
        Me.Tong_TTTT.Name = "Tong_TTTT"
        Me.Tong_TTTT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Tong_TTTT.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.Tong_TTTT.StylePriority.UseFont = False
        Me.Tong_TTTT.StylePriority.UseTextAlignment = False
        Me.Tong_TTTT.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel17
        '
        Me.XrLabel17.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel17.LocationFloat = New DevExpress.Utils.PointFloat(27.08333!, 141.4998!)
        Me.XrLabel17.Name = "XrLabel17"
        Me.XrLabel17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel17.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel17.StylePriority.UseFont = False
        Me.XrLabel17.StylePriority.UseTextAlignment = False
        Me.XrLabel17.Text = "3.2 Thực tập trong trường TTT2:"
        Me.XrLabel17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Lop_TTTT1
        '
        Me.Lop_TTTT1.AutoWidth = True
        Me.Lop_TTTT1.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.Lop_TTTT1.LocationFloat = New DevExpress.Utils.PointFloat(27.08333!, 165.9998!)
        Me.Lop_TTTT1.Multiline = True
        Me.Lop_TTTT1.Name = "Lop_TTTT1"
        Me.Lop_TTTT1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Lop_TTTT1.SizeF = New System.Drawing.SizeF(233.343!, 22.99998!)
        Me.Lop_TTTT1.StylePriority.UseFont = False
        Me.Lop_TTTT1.StylePriority.UseTextAlignment = False
        Me.Lop_TTTT1.Text = "Tổng số giờ đã thực hiện :∑Ti="
        Me.Lop_TTTT1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'So_sv_TTTT1
        '
        Me.So_sv_TTTT1.AutoWidth = True
        Me.So_sv_TTTT1.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.So_sv_TTTT1.LocationFloat = New DevExpress.Utils.PointFloat(260.4263!, 165.9998!)
        Me.So_sv_TTTT1.Multiline = True
        Me.So_sv_TTTT1.Name = "So_sv_TTTT1"
        Me.So_sv_TTTT1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.So_sv_TTTT1.SizeF = New System.Drawing.SizeF(245.0308!, 22.99998!)
        Me.So_sv_TTTT1.StylePriority.UseFont = False
        Me.So_sv_TTTT1.StylePriority.UseTextAlignment = False
        Me.So_sv_TTTT1.Text = "Tổng số giờ đã thực hiện :∑Ti="
        Me.So_sv_TTTT1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Tong_TTNT
        '
        Me.Tong_TTNT.AutoWidth = True
        Me.Tong_TTNT.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.Tong_TTNT.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 114.9999!)
        Me.Tong_TTNT.Multiline = True
        Me.Tong_TTNT.Name = "Tong_TTNT"
        Me.Tong_TTNT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Tong_TTNT.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.Tong_TTNT.StylePriority.UseFont = False
        Me.Tong_TTNT.StylePriority.UseTextAlignment = False
        Me.Tong_TTNT.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel15
        '
        Me.XrLabel15.AutoWidth = True
        Me.XrLabel15.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(27.08333!, 114.9999!)
        Me.XrLabel15.Multiline = True
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel15.SizeF = New System.Drawing.SizeF(729.5546!, 22.99995!)
        Me.XrLabel15.StylePriority.UseFont = False
        Me.XrLabel15.StylePriority.UseTextAlignment = False
        Me.XrLabel15.Text = "+Tổng số giờ hướng dẫn thực tập ngoài trường tính theo quy đổi TTT1:"
        Me.XrLabel15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'So_Tuan_TT1
        '
        Me.So_Tuan_TT1.AutoWidth = True
        Me.So_Tuan_TT1.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.So_Tuan_TT1.LocationFloat = New DevExpress.Utils.PointFloat(505.4571!, 91.99995!)
        Me.So_Tuan_TT1.Multiline = True
        Me.So_Tuan_TT1.Name = "So_Tuan_TT1"
        Me.So_Tuan_TT1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.So_Tuan_TT1.SizeF = New System.Drawing.SizeF(232.431!, 22.99995!)
        Me.So_Tuan_TT1.StylePriority.UseFont = False
        Me.So_Tuan_TT1.StylePriority.UseTextAlignment = False
        Me.So_Tuan_TT1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'So_sv_TT1
        '
        Me.So_sv_TT1.AutoWidth = True
        Me.So_sv_TT1.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.So_sv_TT1.LocationFloat = New DevExpress.Utils.PointFloat(260.4263!, 91.99995!)
        Me.So_sv_TT1.Multiline = True
        Me.So_sv_TT1.Name = "So_sv_TT1"
        Me.So_sv_TT1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.So_sv_TT1.SizeF = New System.Drawing.SizeF(245.0308!, 22.99995!)
        Me.So_sv_TT1.StylePriority.UseFont = False
        Me.So_sv_TT1.StylePriority.UseTextAlignment = False
        Me.So_sv_TT1.Text = "Tổng số giờ đã thực hiện :∑Ti="
        Me.So_sv_TT1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Lop_TT1
        '
        Me.Lop_TT1.AutoWidth = True
        Me.Lop_TT1.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.Lop_TT1.LocationFloat = New DevExpress.Utils.PointFloat(27.08333!, 91.99995!)
        Me.Lop_TT1.Multiline = True
        Me.Lop_TT1.Name = "Lop_TT1"
        Me.Lop_TT1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Lop_TT1.SizeF = New System.Drawing.SizeF(233.343!, 22.99995!)
        Me.Lop_TT1.StylePriority.UseFont = False
        Me.Lop_TT1.StylePriority.UseTextAlignment = False
        Me.Lop_TT1.Text = "Tổng số giờ đã thực hiện :∑Ti="
        Me.Lop_TT1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel11
        '
        Me.XrLabel11.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(27.08333!, 68.99992!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.StylePriority.UseTextAlignment = False
        Me.XrLabel11.Text = "3.1 Thực tập ngoài trường TTT1:"
        Me.XrLabel11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel10
        '
        Me.XrLabel10.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(27.08333!, 45.99994!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.StylePriority.UseTextAlignment = False
        Me.XrLabel10.Text = "3. Giờ hướng dẫn và theo dõi thực tập TTT:"
        Me.XrLabel10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Tdm
        '
        Me.Tdm.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.Tdm.LocationFloat = New DevExpress.Utils.PointFloat(756.638!, 22.99999!)
        Me.Tdm.Name = "Tdm"
        Me.Tdm.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Tdm.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.Tdm.StylePriority.UseFont = False
        Me.Tdm.StylePriority.UseTextAlignment = False
        Me.Tdm.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel8
        '
        Me.XrLabel8.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(27.08333!, 22.99995!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UseTextAlignment = False
        Me.XrLabel8.Text = "2. Số giờ kế hoạch được giao trong năm TĐM="
        Me.XrLabel8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Ti
        '
        Me.Ti.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.Ti.LocationFloat = New DevExpress.Utils.PointFloat(756.638!, 0!)
        Me.Ti.Name = "Ti"
        Me.Ti.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ti.SizeF = New System.Drawing.SizeF(220.7786!, 22.99995!)
        Me.Ti.StylePriority.UseFont = False
        Me.Ti.StylePriority.UseTextAlignment = False
        Me.Ti.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel6
        '
        Me.XrLabel6.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(27.08333!, 0!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(699.1523!, 22.99999!)
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.StylePriority.UseTextAlignment = False
        Me.XrLabel6.Text = "Tổng số giờ đã thực hiện :∑Ti="
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Quy_doi_TT1
        '
        Me.Quy_doi_TT1.AutoWidth = True
        Me.Quy_doi_TT1.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.Quy_doi_TT1.LocationFloat = New DevExpress.Utils.PointFloat(737.8882!, 91.99995!)
        Me.Quy_doi_TT1.Multiline = True
        Me.Quy_doi_TT1.Name = "Quy_doi_TT1"
        Me.Quy_doi_TT1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Quy_doi_TT1.SizeF = New System.Drawing.SizeF(239.5286!, 22.99995!)
        Me.Quy_doi_TT1.StylePriority.UseFont = False
        Me.Quy_doi_TT1.StylePriority.UseTextAlignment = False
        Me.Quy_doi_TT1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'Quy_doi_TTTT1
        '
        Me.Quy_doi_TTTT1.AutoWidth = True
        Me.Quy_doi_TTTT1.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.Quy_doi_TTTT1.LocationFloat = New DevExpress.Utils.PointFloat(737.8882!, 165.9999!)
        Me.Quy_doi_TTTT1.Multiline = True
        Me.Quy_doi_TTTT1.Name = "Quy_doi_TTTT1"
        Me.Quy_doi_TTTT1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Quy_doi_TTTT1.SizeF = New System.Drawing.SizeF(239.5286!, 22.99995!)
        Me.Quy_doi_TTTT1.StylePriority.UseFont = False
        Me.Quy_doi_TTTT1.StylePriority.UseTextAlignment = False
        Me.Quy_doi_TTTT1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel7
        '
        Me.XrLabel7.AutoWidth = True
        Me.XrLabel7.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(27.08338!, 336.0!)
        Me.XrLabel7.Multiline = True
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(364.7773!, 22.99998!)
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        Me.XrLabel7.Text = "-Nội dung giảm: Đi học"
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel9
        '
        Me.XrLabel9.AutoWidth = True
        Me.XrLabel9.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(27.08338!, 358.9999!)
        Me.XrLabel9.Multiline = True
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(364.7773!, 22.99998!)
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        Me.XrLabel9.Text = "-Nội dung giảm:Nghỉ không lương"
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel12
        '
        Me.XrLabel12.AutoWidth = True
        Me.XrLabel12.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(391.8606!, 336.0!)
        Me.XrLabel12.Multiline = True
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel12.SizeF = New System.Drawing.SizeF(89.34427!, 22.99994!)
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.StylePriority.UseTextAlignment = False
        Me.XrLabel12.Text = "Số tuần:"
        Me.XrLabel12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel13
        '
        Me.XrLabel13.AutoWidth = True
        Me.XrLabel13.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel13.LocationFloat = New DevExpress.Utils.PointFloat(391.8606!, 358.9999!)
        Me.XrLabel13.Multiline = True
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel13.SizeF = New System.Drawing.SizeF(89.34427!, 22.99997!)
        Me.XrLabel13.StylePriority.UseFont = False
        Me.XrLabel13.StylePriority.UseTextAlignment = False
        Me.XrLabel13.Text = "Số tuần:"
        Me.XrLabel13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'So_tuan_NghiSinh_TGK1
        '
        Me.So_tuan_NghiSinh_TGK1.AutoWidth = True
        Me.So_tuan_NghiSinh_TGK1.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.So_tuan_NghiSinh_TGK1.LocationFloat = New DevExpress.Utils.PointFloat(494.9891!, 313.0!)
        Me.So_tuan_NghiSinh_TGK1.Multiline = True
        Me.So_tuan_NghiSinh_TGK1.Name = "So_tuan_NghiSinh_TGK1"
        Me.So_tuan_NghiSinh_TGK1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.So_tuan_NghiSinh_TGK1.SizeF = New System.Drawing.SizeF(89.34427!, 22.99997!)
        Me.So_tuan_NghiSinh_TGK1.StylePriority.UseFont = False
        Me.So_tuan_NghiSinh_TGK1.StylePriority.UseTextAlignment = False
        Me.So_tuan_NghiSinh_TGK1.Text = "Số tuần:"
        Me.So_tuan_NghiSinh_TGK1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'So_tuan_DiHoc_TGK1
        '
        Me.So_tuan_DiHoc_TGK1.AutoWidth = True
        Me.So_tuan_DiHoc_TGK1.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.So_tuan_DiHoc_TGK1.LocationFloat = New DevExpress.Utils.PointFloat(494.9891!, 336.0!)
        Me.So_tuan_DiHoc_TGK1.Multiline = True
        Me.So_tuan_DiHoc_TGK1.Name = "So_tuan_DiHoc_TGK1"
        Me.So_tuan_DiHoc_TGK1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.So_tuan_DiHoc_TGK1.SizeF = New System.Drawing.SizeF(89.34427!, 22.99994!)
        Me.So_tuan_DiHoc_TGK1.StylePriority.UseFont = False
        Me.So_tuan_DiHoc_TGK1.StylePriority.UseTextAlignment = False
        Me.So_tuan_DiHoc_TGK1.Text = "Số tuần:"
        Me.So_tuan_DiHoc_TGK1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'So_tuan_NghiKoLuong_TGK1
        '
        Me.So_tuan_NghiKoLuong_TGK1.AutoWidth = True
        Me.So_tuan_NghiKoLuong_TGK1.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.So_tuan_NghiKoLuong_TGK1.LocationFloat = New DevExpress.Utils.PointFloat(494.9891!, 358.9999!)
        Me.So_tuan_NghiKoLuong_TGK1.Multiline = True
        Me.So_tuan_NghiKoLuong_TGK1.Name = "So_tuan_NghiKoLuong_TGK1"
        Me.So_tuan_NghiKoLuong_TGK1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.So_tuan_NghiKoLuong_TGK1.SizeF = New System.Drawing.SizeF(89.34427!, 22.99997!)
        Me.So_tuan_NghiKoLuong_TGK1.StylePriority.UseFont = False
        Me.So_tuan_NghiKoLuong_TGK1.StylePriority.UseTextAlignment = False
        Me.So_tuan_NghiKoLuong_TGK1.Text = "Số tuần:"
        Me.So_tuan_NghiKoLuong_TGK1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'So_GioGiam_NghiSinh_TGK1
        '
        Me.So_GioGiam_NghiSinh_TGK1.AutoWidth = True
        Me.So_GioGiam_NghiSinh_TGK1.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.So_GioGiam_NghiSinh_TGK1.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 313.0!)
        Me.So_GioGiam_NghiSinh_TGK1.Multiline = True
        Me.So_GioGiam_NghiSinh_TGK1.Name = "So_GioGiam_NghiSinh_TGK1"
        Me.So_GioGiam_NghiSinh_TGK1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.So_GioGiam_NghiSinh_TGK1.SizeF = New System.Drawing.SizeF(115.386!, 22.99997!)
        Me.So_GioGiam_NghiSinh_TGK1.StylePriority.UseFont = False
        Me.So_GioGiam_NghiSinh_TGK1.StylePriority.UseTextAlignment = False
        Me.So_GioGiam_NghiSinh_TGK1.Text = "Số tuần:"
        Me.So_GioGiam_NghiSinh_TGK1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'So_GioGiam_DiHoc_TGK1
        '
        Me.So_GioGiam_DiHoc_TGK1.AutoWidth = True
        Me.So_GioGiam_DiHoc_TGK1.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.So_GioGiam_DiHoc_TGK1.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 336.0!)
        Me.So_GioGiam_DiHoc_TGK1.Multiline = True
        Me.So_GioGiam_DiHoc_TGK1.Name = "So_GioGiam_DiHoc_TGK1"
        Me.So_GioGiam_DiHoc_TGK1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.So_GioGiam_DiHoc_TGK1.SizeF = New System.Drawing.SizeF(115.386!, 22.99994!)
        Me.So_GioGiam_DiHoc_TGK1.StylePriority.UseFont = False
        Me.So_GioGiam_DiHoc_TGK1.StylePriority.UseTextAlignment = False
        Me.So_GioGiam_DiHoc_TGK1.Text = "Số tuần:"
        Me.So_GioGiam_DiHoc_TGK1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'So_GioGiam_NghiKoLuong_TGK1
        '
        Me.So_GioGiam_NghiKoLuong_TGK1.AutoWidth = True
        Me.So_GioGiam_NghiKoLuong_TGK1.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.So_GioGiam_NghiKoLuong_TGK1.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 358.9999!)
        Me.So_GioGiam_NghiKoLuong_TGK1.Multiline = True
        Me.So_GioGiam_NghiKoLuong_TGK1.Name = "So_GioGiam_NghiKoLuong_TGK1"
        Me.So_GioGiam_NghiKoLuong_TGK1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.So_GioGiam_NghiKoLuong_TGK1.SizeF = New System.Drawing.SizeF(115.386!, 22.99997!)
        Me.So_GioGiam_NghiKoLuong_TGK1.StylePriority.UseFont = False
        Me.So_GioGiam_NghiKoLuong_TGK1.StylePriority.UseTextAlignment = False
        Me.So_GioGiam_NghiKoLuong_TGK1.Text = "Số tuần:"
        Me.So_GioGiam_NghiKoLuong_TGK1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel24
        '
        Me.XrLabel24.AutoWidth = True
        Me.XrLabel24.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel24.LocationFloat = New DevExpress.Utils.PointFloat(609.4006!, 313.0!)
        Me.XrLabel24.Multiline = True
        Me.XrLabel24.Name = "XrLabel24"
        Me.XrLabel24.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel24.SizeF = New System.Drawing.SizeF(147.2374!, 22.99997!)
        Me.XrLabel24.StylePriority.UseFont = False
        Me.XrLabel24.StylePriority.UseTextAlignment = False
        Me.XrLabel24.Text = "Số giờ được giảm:"
        Me.XrLabel24.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel29
        '
        Me.XrLabel29.AutoWidth = True
        Me.XrLabel29.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel29.LocationFloat = New DevExpress.Utils.PointFloat(609.4006!, 336.0!)
        Me.XrLabel29.Multiline = True
        Me.XrLabel29.Name = "XrLabel29"
        Me.XrLabel29.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel29.SizeF = New System.Drawing.SizeF(147.2374!, 22.99997!)
        Me.XrLabel29.StylePriority.UseFont = False
        Me.XrLabel29.StylePriority.UseTextAlignment = False
        Me.XrLabel29.Text = "Số giờ được giảm:"
        Me.XrLabel29.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel96
        '
        Me.XrLabel96.AutoWidth = True
        Me.XrLabel96.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel96.LocationFloat = New DevExpress.Utils.PointFloat(609.4006!, 358.9999!)
        Me.XrLabel96.Multiline = True
        Me.XrLabel96.Name = "XrLabel96"
        Me.XrLabel96.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel96.SizeF = New System.Drawing.SizeF(147.2374!, 22.99997!)
        Me.XrLabel96.StylePriority.UseFont = False
        Me.XrLabel96.StylePriority.UseTextAlignment = False
        Me.XrLabel96.Text = "Số giờ được giảm:"
        Me.XrLabel96.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'So_GioGiam_TGK2
        '
        Me.So_GioGiam_TGK2.AutoWidth = True
        Me.So_GioGiam_TGK2.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.So_GioGiam_TGK2.LocationFloat = New DevExpress.Utils.PointFloat(756.6381!, 433.9999!)
        Me.So_GioGiam_TGK2.Multiline = True
        Me.So_GioGiam_TGK2.Name = "So_GioGiam_TGK2"
        Me.So_GioGiam_TGK2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.So_GioGiam_TGK2.SizeF = New System.Drawing.SizeF(115.386!, 22.99995!)
        Me.So_GioGiam_TGK2.StylePriority.UseFont = False
        Me.So_GioGiam_TGK2.StylePriority.UseTextAlignment = False
        Me.So_GioGiam_TGK2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'ABD
        '
        Me.ABD.AutoWidth = True
        Me.ABD.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.ABD.LocationFloat = New DevExpress.Utils.PointFloat(391.8606!, 433.9999!)
        Me.ABD.Multiline = True
        Me.ABD.Name = "ABD"
        Me.ABD.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ABD.SizeF = New System.Drawing.SizeF(89.34427!, 22.99998!)
        Me.ABD.StylePriority.UseFont = False
        Me.ABD.StylePriority.UseTextAlignment = False
        Me.ABD.Text = "Số tuần:"
        Me.ABD.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel33
        '
        Me.XrLabel33.AutoWidth = True
        Me.XrLabel33.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel33.LocationFloat = New DevExpress.Utils.PointFloat(27.08338!, 433.9999!)
        Me.XrLabel33.Multiline = True
        Me.XrLabel33.Name = "XrLabel33"
        Me.XrLabel33.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel33.SizeF = New System.Drawing.SizeF(364.7773!, 22.99998!)
        Me.XrLabel33.StylePriority.UseFont = False
        Me.XrLabel33.StylePriority.UseTextAlignment = False
        Me.XrLabel33.Text = "-Nội dung giảm: Nuôi con nhỏ"
        Me.XrLabel33.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'So_Tuan_TGK2
        '
        Me.So_Tuan_TGK2.AutoWidth = True
        Me.So_Tuan_TGK2.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.So_Tuan_TGK2.LocationFloat = New DevExpress.Utils.PointFloat(494.9891!, 433.9999!)
        Me.So_Tuan_TGK2.Multiline = True
        Me.So_Tuan_TGK2.Name = "So_Tuan_TGK2"
        Me.So_Tuan_TGK2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.So_Tuan_TGK2.SizeF = New System.Drawing.SizeF(89.34427!, 22.99997!)
        Me.So_Tuan_TGK2.StylePriority.UseFont = False
        Me.So_Tuan_TGK2.StylePriority.UseTextAlignment = False
        Me.So_Tuan_TGK2.Text = "Số tuần:"
        Me.So_Tuan_TGK2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel98
        '
        Me.XrLabel98.AutoWidth = True
        Me.XrLabel98.Font = New System.Drawing.Font("Times New Roman", 13.0!)
        Me.XrLabel98.LocationFloat = New DevExpress.Utils.PointFloat(609.4006!, 433.9999!)
        Me.XrLabel98.Multiline = True
        Me.XrLabel98.Name = "XrLabel98"
        Me.XrLabel98.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel98.SizeF = New System.Drawing.SizeF(147.2374!, 22.99997!)
        Me.XrLabel98.StylePriority.UseFont = False
        Me.XrLabel98.StylePriority.UseTextAlignment = False
        Me.XrLabel98.Text = "Số giờ được giảm:"
        Me.XrLabel98.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'rptBangKeTienGiang
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.PageHeader, Me.ReportFooter})
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(55, 46, 47, 35)
        Me.PageHeight = 850
        Me.PageWidth = 1100
        Me.Version = "10.1"
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
