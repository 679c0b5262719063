Partial Public Class thoikhoabieu
	Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the DevExpress Report Designer
    'It can be modified using the DevExpress Report Designer.
    <System.Diagnostics.DebuggerStepThrough>
    Private Sub InitializeComponentPart2()
        Me.tableCell216 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell544 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell542 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell685 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableRow5 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tableCell357 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell792 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell153 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell192 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell208 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell21 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell133 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell419 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell627 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell804 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell907 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell286 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell284 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell417 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell594 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell588 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableRow8 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tableCell341 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell462 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell829 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.table8 = New DevExpress.XtraReports.UI.XRTable()
        Me.tableCell91 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell797 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell703 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.table3 = New DevExpress.XtraReports.UI.XRTable()
        Me.tableCell206 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell557 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell277 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell60 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell492 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell196 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell328 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell120 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell857 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell336 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell75 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableRow14 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tableCell632 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell664 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell264 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell795 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell561 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell689 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell399 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell822 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell819 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell71 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableRow15 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tableCell44 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell742 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell500 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell95 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableRow27 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tableCell499 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell456 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell443 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableRow7 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tableCell482 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell450 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell415 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableRow32 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tableCell210 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell377 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell199 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableRow16 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tableCell583 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell853 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell47 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell896 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell899 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell403 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell498 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell266 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell300 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell340 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell681 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell283 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell437 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell258 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell505 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell815 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell276 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell715 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell140 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell535 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell624 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell113 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell920 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell344 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell680 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell472 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell507 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell801 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell800 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell598 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell262 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell885 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell274 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell364 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell473 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell584 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell828 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell362 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell752 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableRow13 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tableCell641 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell718 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell200 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell85 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell37 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell459 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell719 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell123 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell629 = New DevExpress.XtraReports.UI.XRTableCell()
        CType(Me.table7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.table2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.table4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.table6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.table5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.table1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.table8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.table3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'tableCell894
        '
        Me.tableCell894.Name = "tableCell894"
        Me.tableCell894.Text = " "
        Me.tableCell894.Weight = 0.65063790980733939R
        '
        'tableCell32
        '
        Me.tableCell32.Name = "tableCell32"
        Me.tableCell32.Text = "46"
        Me.tableCell32.Weight = 0.098340647687567453R
        '
        'tableCell916
        '
        Me.tableCell916.Name = "tableCell916"
        Me.tableCell916.Text = " "
        Me.tableCell916.Weight = 0.52613121758263179R
        '
        'tableCell454
        '
        Me.tableCell454.Name = "tableCell454"
        Me.tableCell454.Text = " "
        Me.tableCell454.Weight = 0.098340645864198735R
        '
        'tableCell64
        '
        Me.tableCell64.Name = "tableCell64"
        Me.tableCell64.Text = "10"
        Me.tableCell64.Weight = 0.098340647687567368R
        '
        'tableCell865
        '
        Me.tableCell865.Name = "tableCell865"
        Me.tableCell865.Text = " "
        Me.tableCell865.Weight = 0.098340643527145898R
        '
        'tableCell747
        '
        Me.tableCell747.Name = "tableCell747"
        Me.tableCell747.Text = " "
        Me.tableCell747.Weight = 0.098340645864198687R
        '
        'tableCell788
        '
        Me.tableCell788.Name = "tableCell788"
        Me.tableCell788.Text = " "
        Me.tableCell788.Weight = 0.098340645864198701R
        '
        'tableCell855
        '
        Me.tableCell855.Name = "tableCell855"
        Me.tableCell855.Text = " "
        Me.tableCell855.Weight = 0.098340645864198729R
        '
        'tableCell565
        '
        Me.tableCell565.Name = "tableCell565"
        Me.tableCell565.Text = "18"
        Me.tableCell565.Weight = 0.098340648747579703R
        '
        'tableCell251
        '
        Me.tableCell251.Name = "tableCell251"
        Me.tableCell251.Text = " "
        Me.tableCell251.Weight = 0.098340645864198682R
        '
        'tableCell921
        '
        Me.tableCell921.Name = "tableCell921"
        Me.tableCell921.Text = " "
        Me.tableCell921.Weight = 0.21567970404411641R
        '
        'tableCell585
        '
        Me.tableCell585.Name = "tableCell585"
        Me.tableCell585.Text = " "
        Me.tableCell585.Weight = 0.098340645864198603R
        '
        'tableCell872
        '
        Me.tableCell872.Name = "tableCell872"
        Me.tableCell872.Text = "Địa điểm - Ghi chú"
        Me.tableCell872.Weight = 0.65063790980733939R
        '
        'tableCell841
        '
        Me.tableCell841.Name = "tableCell841"
        Me.tableCell841.StylePriority.UseBackColor = False
        Me.tableCell841.Text = " "
        Me.tableCell841.Weight = 0.098340647747322291R
        '
        'tableCell31
        '
        Me.tableCell31.Name = "tableCell31"
        Me.tableCell31.Text = "42"
        Me.tableCell31.Weight = 0.098340645864198727R
        '
        'tableCell360
        '
        Me.tableCell360.Name = "tableCell360"
        Me.tableCell360.Text = " "
        Me.tableCell360.Weight = 0.098340645864198727R
        '
        'tableCell289
        '
        Me.tableCell289.Name = "tableCell289"
        Me.tableCell289.Text = " "
        Me.tableCell289.Weight = 0.098340645864198743R
        '
        'tableCell671
        '
        Me.tableCell671.Name = "tableCell671"
        Me.tableCell671.Text = " "
        Me.tableCell671.Weight = 0.098340647522431919R
        '
        'tableCell27
        '
        Me.tableCell27.Name = "tableCell27"
        Me.tableCell27.Text = "34"
        Me.tableCell27.Weight = 0.098340645864198743R
        '
        'tableCell345
        '
        Me.tableCell345.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell345.Name = "tableCell345"
        Me.tableCell345.StylePriority.UseBackColor = False
        Me.tableCell345.Text = " "
        Me.tableCell345.Weight = 0.098340647747322291R
        '
        'tableCell874
        '
        Me.tableCell874.Name = "tableCell874"
        Me.tableCell874.Text = "Ký hiệu"
        Me.tableCell874.Weight = 0.21567970404411641R
        '
        'tableCell226
        '
        Me.tableCell226.Name = "tableCell226"
        Me.tableCell226.Text = "14"
        Me.tableCell226.Weight = 0.098340645864198701R
        '
        'tableCell193
        '
        Me.tableCell193.Name = "tableCell193"
        Me.tableCell193.Text = " "
        Me.tableCell193.Weight = 0.098340645864198701R
        '
        'tableCell528
        '
        Me.tableCell528.Name = "tableCell528"
        Me.tableCell528.Text = " "
        Me.tableCell528.Weight = 0.098340647687567381R
        '
        'tableCell890
        '
        Me.tableCell890.Name = "tableCell890"
        Me.tableCell890.Text = " "
        Me.tableCell890.Weight = 0.53435250592731186R
        '
        'tableCell93
        '
        Me.tableCell93.Name = "tableCell93"
        Me.tableCell93.Text = " "
        Me.tableCell93.Weight = 0.098340645864198721R
        '
        'tableCell707
        '
        Me.tableCell707.Name = "tableCell707"
        Me.tableCell707.Text = "08"
        Me.tableCell707.Weight = 0.098340648661900504R
        '
        'tableCell779
        '
        Me.tableCell779.Name = "tableCell779"
        Me.tableCell779.Text = " "
        Me.tableCell779.Weight = 0.098340645864198677R
        '
        'tableCell42
        '
        Me.tableCell42.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell42.Name = "tableCell42"
        Me.tableCell42.StylePriority.UseFont = False
        Me.tableCell42.Text = "Ngày"
        Me.tableCell42.Weight = 0.20410818746440207R
        '
        'tableCell173
        '
        Me.tableCell173.Name = "tableCell173"
        Me.tableCell173.Text = " "
        Me.tableCell173.Weight = 0.098341075473472199R
        '
        'tableCell714
        '
        Me.tableCell714.Name = "tableCell714"
        Me.tableCell714.Text = "29"
        Me.tableCell714.Weight = 0.098340645864198687R
        '
        'tableCell879
        '
        Me.tableCell879.Name = "tableCell879"
        Me.tableCell879.Text = " "
        Me.tableCell879.Weight = 0.17080342588811481R
        '
        'tableCell911
        '
        Me.tableCell911.Name = "tableCell911"
        Me.tableCell911.Text = " "
        Me.tableCell911.Weight = 0.17080342588811481R
        '
        'tableCell554
        '
        Me.tableCell554.Name = "tableCell554"
        Me.tableCell554.Text = "02"
        Me.tableCell554.Weight = 0.098340645864198632R
        '
        'tableCell157
        '
        Me.tableCell157.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell157.Name = "tableCell157"
        Me.tableCell157.StylePriority.UseBackColor = False
        Me.tableCell157.Text = " "
        Me.tableCell157.Weight = 0.098340645864198743R
        '
        'tableCell293
        '
        Me.tableCell293.Name = "tableCell293"
        Me.tableCell293.Text = " "
        Me.tableCell293.Weight = 0.0983406458641987R
        '
        'tableCell57
        '
        Me.tableCell57.Name = "tableCell57"
        Me.tableCell57.Text = "22"
        Me.tableCell57.Weight = 0.098340645864198743R
        '
        'tableCell698
        '
        Me.tableCell698.Name = "tableCell698"
        Me.tableCell698.Text = " "
        Me.tableCell698.Weight = 0.098340648747579703R
        '
        'tableCell861
        '
        Me.tableCell861.Name = "tableCell861"
        Me.tableCell861.Text = " "
        Me.tableCell861.Weight = 0.098340648747579675R
        '
        'tableCell440
        '
        Me.tableCell440.Name = "tableCell440"
        Me.tableCell440.Text = " "
        Me.tableCell440.Weight = 0.098340647522431919R
        '
        'tableCell866
        '
        Me.tableCell866.Name = "tableCell866"
        Me.tableCell866.Text = " "
        Me.tableCell866.Weight = 0.098341075473472199R
        '
        'tableCell503
        '
        Me.tableCell503.Name = "tableCell503"
        Me.tableCell503.Text = " "
        Me.tableCell503.Weight = 0.098341075473472199R
        '
        'tableCell610
        '
        Me.tableCell610.Name = "tableCell610"
        Me.tableCell610.StylePriority.UseBackColor = False
        Me.tableCell610.Text = " "
        Me.tableCell610.Weight = 0.098340647747322291R
        '
        'tableCell387
        '
        Me.tableCell387.Name = "tableCell387"
        Me.tableCell387.Text = "17"
        Me.tableCell387.Weight = 0.098340645864198603R
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 20.0!
        Me.TopMargin.Name = "TopMargin"
        '
        'tableCell408
        '
        Me.tableCell408.Name = "tableCell408"
        Me.tableCell408.Text = " "
        Me.tableCell408.Weight = 0.098340645092365188R
        '
        'tableCell99
        '
        Me.tableCell99.Name = "tableCell99"
        Me.tableCell99.Text = " "
        Me.tableCell99.Weight = 0.098340647687567381R
        '
        'tableCell658
        '
        Me.tableCell658.Name = "tableCell658"
        Me.tableCell658.Text = " "
        Me.tableCell658.Weight = 0.098340647687567381R
        '
        'tableCell798
        '
        Me.tableCell798.Name = "tableCell798"
        Me.tableCell798.Text = " "
        Me.tableCell798.Weight = 0.098340643527145873R
        '
        'tableCell676
        '
        Me.tableCell676.Name = "tableCell676"
        Me.tableCell676.StylePriority.UseBackColor = False
        Me.tableCell676.Text = " "
        Me.tableCell676.Weight = 0.098340647747322291R
        '
        'tableCell860
        '
        Me.tableCell860.Name = "tableCell860"
        Me.tableCell860.Text = " "
        Me.tableCell860.Weight = 0.098340645119014618R
        '
        'tableCell267
        '
        Me.tableCell267.Name = "tableCell267"
        Me.tableCell267.Text = " "
        Me.tableCell267.Weight = 0.098340648747579675R
        '
        'tableCell452
        '
        Me.tableCell452.Name = "tableCell452"
        Me.tableCell452.Text = " "
        Me.tableCell452.Weight = 0.098340645864198785R
        '
        'tableCell572
        '
        Me.tableCell572.Name = "tableCell572"
        Me.tableCell572.Text = " "
        Me.tableCell572.Weight = 0.098340647522431919R
        '
        'tableCell621
        '
        Me.tableCell621.Name = "tableCell621"
        Me.tableCell621.Text = " "
        Me.tableCell621.Weight = 0.098340645864198715R
        '
        'tableCell368
        '
        Me.tableCell368.Name = "tableCell368"
        Me.tableCell368.Text = " "
        Me.tableCell368.Weight = 0.0983406487475797R
        '
        'tableCell870
        '
        Me.tableCell870.Name = "tableCell870"
        Me.tableCell870.Text = "Lớp hoặc nhóm lớp"
        Me.tableCell870.Weight = 0.59316021045089552R
        '
        'tableCell816
        '
        Me.tableCell816.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell816.Name = "tableCell816"
        Me.tableCell816.StylePriority.UseBackColor = False
        Me.tableCell816.Text = " "
        Me.tableCell816.Weight = 0.098340645864198603R
        '
        'tableCell577
        '
        Me.tableCell577.BackColor = System.Drawing.Color.Transparent
        Me.tableCell577.Name = "tableCell577"
        Me.tableCell577.StylePriority.UseBackColor = False
        Me.tableCell577.StylePriority.UseBorderColor = False
        Me.tableCell577.StylePriority.UseForeColor = False
        Me.tableCell577.Text = " "
        Me.tableCell577.Weight = 0.098340647747322291R
        '
        'tableRow10
        '
        Me.tableRow10.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell273, Me.tableCell274, Me.tableCell275, Me.tableCell276, Me.tableCell277, Me.tableCell278, Me.tableCell279, Me.tableCell280, Me.tableCell281, Me.tableCell282, Me.tableCell283, Me.tableCell284, Me.tableCell285, Me.tableCell286, Me.tableCell287, Me.tableCell288, Me.tableCell289, Me.tableCell290, Me.tableCell291, Me.tableCell292, Me.tableCell293, Me.tableCell294, Me.tableCell295, Me.tableCell296, Me.tableCell297, Me.tableCell298, Me.tableCell299, Me.tableCell300, Me.tableCell301, Me.tableCell302, Me.tableCell303, Me.tableCell304, Me.tableCell305})
        Me.tableRow10.Name = "tableRow10"
        Me.tableRow10.Weight = 1.0R
        '
        'tableCell728
        '
        Me.tableCell728.Name = "tableCell728"
        Me.tableCell728.Text = "05"
        Me.tableCell728.Weight = 0.098340645119014618R
        '
        'tableCell575
        '
        Me.tableCell575.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell575.Name = "tableCell575"
        Me.tableCell575.StylePriority.UseBackColor = False
        Me.tableCell575.Text = " "
        Me.tableCell575.Weight = 0.0983406486619005R
        '
        'tableCell737
        '
        Me.tableCell737.Name = "tableCell737"
        Me.tableCell737.Text = " "
        Me.tableCell737.Weight = 0.098340647522431919R
        '
        'tableCell171
        '
        Me.tableCell171.Name = "tableCell171"
        Me.tableCell171.Text = " "
        Me.tableCell171.Weight = 0.098340643527145873R
        '
        'tableCell644
        '
        Me.tableCell644.Name = "tableCell644"
        Me.tableCell644.Text = " "
        Me.tableCell644.Weight = 0.098340646832744057R
        '
        'tableCell201
        '
        Me.tableCell201.Name = "tableCell201"
        Me.tableCell201.Text = " "
        Me.tableCell201.Weight = 0.0983406487475797R
        '
        'tableCell349
        '
        Me.tableCell349.Name = "tableCell349"
        Me.tableCell349.Text = " "
        Me.tableCell349.Weight = 0.098340650362073759R
        '
        'tableCell616
        '
        Me.tableCell616.Name = "tableCell616"
        Me.tableCell616.Text = " "
        Me.tableCell616.Weight = 0.098340645864198743R
        '
        'tableCell684
        '
        Me.tableCell684.Name = "tableCell684"
        Me.tableCell684.Text = " "
        Me.tableCell684.Weight = 0.098340645864198613R
        '
        'tableCell640
        '
        Me.tableCell640.Name = "tableCell640"
        Me.tableCell640.Text = " "
        Me.tableCell640.Weight = 0.098340646934640258R
        '
        'tableCell285
        '
        Me.tableCell285.Name = "tableCell285"
        Me.tableCell285.Text = " "
        Me.tableCell285.Weight = 0.098340645864198687R
        '
        'label3
        '
        Me.label3.Font = New System.Drawing.Font("Times New Roman", 14.0!, System.Drawing.FontStyle.Bold)
        Me.label3.LocationFloat = New DevExpress.Utils.PointFloat(620.4169!, 10.22921!)
        Me.label3.Name = "label3"
        Me.label3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label3.SizeF = New System.Drawing.SizeF(348.5834!, 22.54167!)
        Me.label3.StylePriority.UseFont = False
        Me.label3.Text = "CHO........................................................"
        '
        'tableCell389
        '
        Me.tableCell389.Name = "tableCell389"
        Me.tableCell389.Text = "01"
        Me.tableCell389.Weight = 0.098340645864198632R
        '
        'tableCell366
        '
        Me.tableCell366.Name = "tableCell366"
        Me.tableCell366.Text = " "
        Me.tableCell366.Weight = 0.0983406487475797R
        '
        'tableCell713
        '
        Me.tableCell713.Name = "tableCell713"
        Me.tableCell713.Text = "22"
        Me.tableCell713.Weight = 0.098340645864198676R
        '
        'tableCell148
        '
        Me.tableCell148.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell148.Name = "tableCell148"
        Me.tableCell148.StylePriority.UseBackColor = False
        Me.tableCell148.Text = " "
        Me.tableCell148.Weight = 0.098340647747322291R
        '
        'tableCell39
        '
        Me.tableCell39.Name = "tableCell39"
        Me.tableCell39.Text = "48"
        Me.tableCell39.Weight = 0.0983406487475797R
        '
        'tableCell764
        '
        Me.tableCell764.Name = "tableCell764"
        Me.tableCell764.Text = " "
        Me.tableCell764.Weight = 0.0983406487475797R
        '
        'tableCell756
        '
        Me.tableCell756.Name = "tableCell756"
        Me.tableCell756.Text = " "
        Me.tableCell756.Weight = 0.098340645864198727R
        '
        'tableCell631
        '
        Me.tableCell631.Name = "tableCell631"
        Me.tableCell631.Text = " "
        Me.tableCell631.Weight = 0.0983406487475797R
        '
        'tableRow19
        '
        Me.tableRow19.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell570, Me.tableCell571, Me.tableCell572, Me.tableCell573, Me.tableCell574, Me.tableCell575, Me.tableCell576, Me.tableCell577, Me.tableCell578, Me.tableCell579, Me.tableCell580, Me.tableCell581, Me.tableCell582, Me.tableCell583, Me.tableCell584, Me.tableCell585, Me.tableCell586, Me.tableCell587, Me.tableCell588, Me.tableCell589, Me.tableCell590, Me.tableCell591, Me.tableCell592, Me.tableCell593, Me.tableCell594, Me.tableCell595, Me.tableCell596, Me.tableCell597, Me.tableCell598, Me.tableCell599, Me.tableCell600, Me.tableCell601, Me.tableCell602})
        Me.tableRow19.Name = "tableRow19"
        Me.tableRow19.Weight = 1.0R
        '
        'tableCell485
        '
        Me.tableCell485.Name = "tableCell485"
        Me.tableCell485.Text = " "
        Me.tableCell485.Weight = 0.098340645864198785R
        '
        'tableCell100
        '
        Me.tableCell100.Name = "tableCell100"
        Me.tableCell100.Text = " "
        Me.tableCell100.Weight = 0.098340647687567453R
        '
        'tableCell313
        '
        Me.tableCell313.Name = "tableCell313"
        Me.tableCell313.StylePriority.UseBackColor = False
        Me.tableCell313.Text = " "
        Me.tableCell313.Weight = 0.098340647747322291R
        '
        'tableCell582
        '
        Me.tableCell582.Name = "tableCell582"
        Me.tableCell582.Text = " "
        Me.tableCell582.Weight = 0.098340645864198687R
        '
        'tableCell720
        '
        Me.tableCell720.Name = "tableCell720"
        Me.tableCell720.Text = "10"
        Me.tableCell720.Weight = 0.098340645864198715R
        '
        'tableCell605
        '
        Me.tableCell605.Name = "tableCell605"
        Me.tableCell605.Text = " "
        Me.tableCell605.Weight = 0.098340647522431919R
        '
        'tableCell275
        '
        Me.tableCell275.Name = "tableCell275"
        Me.tableCell275.Text = " "
        Me.tableCell275.Weight = 0.098340647522431919R
        '
        'tableCell372
        '
        Me.tableCell372.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.tableCell372.Name = "tableCell372"
        Me.tableCell372.StylePriority.UseBorders = False
        Me.tableCell372.Text = " "
        Me.tableCell372.Weight = 0.060005536749165755R
        '
        'tableCell182
        '
        Me.tableCell182.Name = "tableCell182"
        Me.tableCell182.Text = " "
        Me.tableCell182.Weight = 0.098340646832744057R
        '
        'tableCell625
        '
        Me.tableCell625.Name = "tableCell625"
        Me.tableCell625.Text = " "
        Me.tableCell625.Weight = 0.098340647687567381R
        '
        'tableCell234
        '
        Me.tableCell234.Multiline = True
        Me.tableCell234.Name = "tableCell234"
        Me.tableCell234.Text = "09" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.tableCell234.Weight = 0.0983406487475797R
        '
        'tableCell5
        '
        Me.tableCell5.Name = "tableCell5"
        Me.tableCell5.Text = "06/2013"
        Me.tableCell5.Weight = 0.29601592820014644R
        '
        'tableCell882
        '
        Me.tableCell882.Name = "tableCell882"
        Me.tableCell882.Text = " "
        Me.tableCell882.Weight = 0.53435250592731186R
        '
        'tableCell209
        '
        Me.tableCell209.Name = "tableCell209"
        Me.tableCell209.Text = "15"
        Me.tableCell209.Weight = 0.098340647522431919R
        '
        'tableCell88
        '
        Me.tableCell88.Name = "tableCell88"
        Me.tableCell88.Text = " "
        Me.tableCell88.Weight = 0.098340645864198743R
        '
        'tableCell299
        '
        Me.tableCell299.Name = "tableCell299"
        Me.tableCell299.Text = " "
        Me.tableCell299.Weight = 0.098340645119014618R
        '
        'tableCell878
        '
        Me.tableCell878.Name = "tableCell878"
        Me.tableCell878.Text = " "
        Me.tableCell878.Weight = 0.65063790980733939R
        '
        'tableCell312
        '
        Me.tableCell312.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell312.Name = "tableCell312"
        Me.tableCell312.StylePriority.UseBackColor = False
        Me.tableCell312.Text = " "
        Me.tableCell312.Weight = 0.098340647747322291R
        '
        'tableCell818
        '
        Me.tableCell818.Name = "tableCell818"
        Me.tableCell818.Text = " "
        Me.tableCell818.Weight = 0.098340645864198632R
        '
        'tableCell813
        '
        Me.tableCell813.Name = "tableCell813"
        Me.tableCell813.Text = " "
        Me.tableCell813.Weight = 0.098340645864198687R
        '
        'tableRow1
        '
        Me.tableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell9, Me.tableCell7, Me.tableCell1, Me.tableCell6, Me.tableCell2, Me.tableCell4, Me.tableCell5, Me.tableCell8, Me.tableCell3})
        Me.tableRow1.Name = "tableRow1"
        Me.tableRow1.Weight = 1.0R
        '
        'tableCell24
        '
        Me.tableCell24.Name = "tableCell24"
        Me.tableCell24.Text = "41"
        Me.tableCell24.Weight = 0.0983406458641987R
        '
        'tableCell90
        '
        Me.tableCell90.Name = "tableCell90"
        Me.tableCell90.Text = " "
        Me.tableCell90.Weight = 0.0983406458641986R
        '
        'tableCell324
        '
        Me.tableCell324.Name = "tableCell324"
        Me.tableCell324.Text = " "
        Me.tableCell324.Weight = 0.098340645864198715R
        '
        'tableCell623
        '
        Me.tableCell623.Name = "tableCell623"
        Me.tableCell623.Text = " "
        Me.tableCell623.Weight = 0.0983406458641987R
        '
        'tableCell398
        '
        Me.tableCell398.Name = "tableCell398"
        Me.tableCell398.Text = "03"
        Me.tableCell398.Weight = 0.098340645119014618R
        '
        'tableCell28
        '
        Me.tableCell28.Name = "tableCell28"
        Me.tableCell28.Text = "36"
        Me.tableCell28.Weight = 0.0983406458641986R
        '
        'tableCell132
        '
        Me.tableCell132.Name = "tableCell132"
        Me.tableCell132.Text = " "
        Me.tableCell132.Weight = 0.098340647687567381R
        '
        'tableCell129
        '
        Me.tableCell129.Name = "tableCell129"
        Me.tableCell129.Text = " "
        Me.tableCell129.Weight = 0.098340645864198727R
        '
        'tableCell358
        '
        Me.tableCell358.Name = "tableCell358"
        Me.tableCell358.Text = " "
        Me.tableCell358.Weight = 0.0983406458641987R
        '
        'tableCell910
        '
        Me.tableCell910.Name = "tableCell910"
        Me.tableCell910.Text = " "
        Me.tableCell910.Weight = 0.65063790980733939R
        '
        'tableCell104
        '
        Me.tableCell104.Name = "tableCell104"
        Me.tableCell104.Text = " "
        Me.tableCell104.Weight = 0.0983406487475797R
        '
        'tableCell824
        '
        Me.tableCell824.Name = "tableCell824"
        Me.tableCell824.Text = " "
        Me.tableCell824.Weight = 0.098340647687567368R
        '
        'tableCell162
        '
        Me.tableCell162.Name = "tableCell162"
        Me.tableCell162.Text = " "
        Me.tableCell162.Weight = 0.098340645864198727R
        '
        'tableCell895
        '
        Me.tableCell895.Name = "tableCell895"
        Me.tableCell895.Text = " "
        Me.tableCell895.Weight = 0.17080342588811481R
        '
        'tableCell712
        '
        Me.tableCell712.Name = "tableCell712"
        Me.tableCell712.Text = "15"
        Me.tableCell712.Weight = 0.098340650362073759R
        '
        'tableCell763
        '
        Me.tableCell763.Name = "tableCell763"
        Me.tableCell763.Text = " "
        Me.tableCell763.Weight = 0.0983406487475797R
        '
        'tableCell73
        '
        Me.tableCell73.Name = "tableCell73"
        Me.tableCell73.Text = "12"
        Me.tableCell73.Weight = 0.0983410754734722R
        '
        'tableCell38
        '
        Me.tableCell38.Name = "tableCell38"
        Me.tableCell38.Text = "50"
        Me.tableCell38.Weight = 0.0983406487475797R
        '
        'tableCell23
        '
        Me.tableCell23.Name = "tableCell23"
        Me.tableCell23.Text = "37"
        Me.tableCell23.Weight = 0.098340645864198743R
        '
        'tableCell721
        '
        Me.tableCell721.Name = "tableCell721"
        Me.tableCell721.Text = "17"
        Me.tableCell721.Weight = 0.0983406458641987R
        '
        'tableCell12
        '
        Me.tableCell12.Name = "tableCell12"
        Me.tableCell12.Text = "53"
        Me.tableCell12.Weight = 0.0983410754734722R
        '
        'tableCell682
        '
        Me.tableCell682.Name = "tableCell682"
        Me.tableCell682.Text = " "
        Me.tableCell682.Weight = 0.098340645864198743R
        '
        'tableCell599
        '
        Me.tableCell599.Name = "tableCell599"
        Me.tableCell599.Text = " "
        Me.tableCell599.Weight = 0.0983406487475797R
        '
        'tableCell166
        '
        Me.tableCell166.Name = "tableCell166"
        Me.tableCell166.Text = " "
        Me.tableCell166.Weight = 0.098340647687567453R
        '
        'table7
        '
        Me.table7.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.table7.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.table7.LocationFloat = New DevExpress.Utils.PointFloat(10.47742!, 437.5001!)
        Me.table7.Name = "table7"
        Me.table7.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRow23, Me.tableRow24, Me.tableRow25, Me.tableRow26, Me.tableRow27})
        Me.table7.SizeF = New System.Drawing.SizeF(1081.523!, 109.375!)
        Me.table7.StylePriority.UseBorders = False
        Me.table7.StylePriority.UseFont = False
        Me.table7.StylePriority.UseTextAlignment = False
        Me.table7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'tableCell522
        '
        Me.tableCell522.Name = "tableCell522"
        Me.tableCell522.Text = " "
        Me.tableCell522.Weight = 0.098340645864198715R
        '
        'tableCell674
        '
        Me.tableCell674.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell674.Name = "tableCell674"
        Me.tableCell674.StylePriority.UseBackColor = False
        Me.tableCell674.Text = " "
        Me.tableCell674.Weight = 0.0983406486619005R
        '
        'tableCell909
        '
        Me.tableCell909.Name = "tableCell909"
        Me.tableCell909.Text = " "
        Me.tableCell909.Weight = 0.21074184347020508R
        '
        'tableCell305
        '
        Me.tableCell305.Name = "tableCell305"
        Me.tableCell305.Text = " "
        Me.tableCell305.Weight = 0.098341075473472199R
        '
        'tableCell404
        '
        Me.tableCell404.Name = "tableCell404"
        Me.tableCell404.Text = "14"
        Me.tableCell404.Weight = 0.098341075473472199R
        '
        'tableCell850
        '
        Me.tableCell850.Name = "tableCell850"
        Me.tableCell850.Text = " "
        Me.tableCell850.Weight = 0.098340645864198743R
        '
        'tableCell782
        '
        Me.tableCell782.Name = "tableCell782"
        Me.tableCell782.Text = " "
        Me.tableCell782.Weight = 0.098340645864198785R
        '
        'tableRow23
        '
        Me.tableRow23.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell702, Me.tableCell703, Me.tableCell704, Me.tableCell705, Me.tableCell706, Me.tableCell707, Me.tableCell708, Me.tableCell709, Me.tableCell710, Me.tableCell711, Me.tableCell712, Me.tableCell713, Me.tableCell714, Me.tableCell715, Me.tableCell716, Me.tableCell717, Me.tableCell718, Me.tableCell719, Me.tableCell720, Me.tableCell721, Me.tableCell722, Me.tableCell723, Me.tableCell724, Me.tableCell725, Me.tableCell726, Me.tableCell727, Me.tableCell728, Me.tableCell729, Me.tableCell730, Me.tableCell731, Me.tableCell732, Me.tableCell733, Me.tableCell734})
        Me.tableRow23.Name = "tableRow23"
        Me.tableRow23.Weight = 1.0R
        '
        'tableCell580
        '
        Me.tableCell580.Name = "tableCell580"
        Me.tableCell580.Text = " "
        Me.tableCell580.Weight = 0.098340650362073759R
        '
        'tableCell520
        '
        Me.tableCell520.Name = "tableCell520"
        Me.tableCell520.Text = " "
        Me.tableCell520.Weight = 0.098340645864198743R
        '
        'tableCell607
        '
        Me.tableCell607.Name = "tableCell607"
        Me.tableCell607.Text = " "
        Me.tableCell607.Weight = 0.098340646934640258R
        '
        'tableCell236
        '
        Me.tableCell236.Name = "tableCell236"
        Me.tableCell236.Text = "23"
        Me.tableCell236.Weight = 0.0983406487475797R
        '
        'tableCell220
        '
        Me.tableCell220.Name = "tableCell220"
        Me.tableCell220.Text = "02"
        Me.tableCell220.Weight = 0.098340645864198743R
        '
        'tableCell716
        '
        Me.tableCell716.Name = "tableCell716"
        Me.tableCell716.Text = "12"
        Me.tableCell716.Weight = 0.098340645864198785R
        '
        'tableCell466
        '
        Me.tableCell466.Name = "tableCell466"
        Me.tableCell466.Text = " "
        Me.tableCell466.Weight = 0.0983406487475797R
        '
        'tableCell412
        '
        Me.tableCell412.BackColor = System.Drawing.Color.Transparent
        Me.tableCell412.Name = "tableCell412"
        Me.tableCell412.StylePriority.UseBackColor = False
        Me.tableCell412.StylePriority.UseBorderColor = False
        Me.tableCell412.StylePriority.UseForeColor = False
        Me.tableCell412.Text = " "
        Me.tableCell412.Weight = 0.098340647747322291R
        '
        'tableCell888
        '
        Me.tableCell888.Name = "tableCell888"
        Me.tableCell888.Text = " "
        Me.tableCell888.Weight = 0.59316021045089552R
        '
        'tableCell786
        '
        Me.tableCell786.Name = "tableCell786"
        Me.tableCell786.Text = " "
        Me.tableCell786.Weight = 0.098340645864198715R
        '
        'tableCell353
        '
        Me.tableCell353.Name = "tableCell353"
        Me.tableCell353.Text = " "
        Me.tableCell353.Weight = 0.098340645864198785R
        '
        'tableCell202
        '
        Me.tableCell202.Name = "tableCell202"
        Me.tableCell202.Text = " "
        Me.tableCell202.Weight = 0.0983406487475797R
        '
        'tableCell619
        '
        Me.tableCell619.Name = "tableCell619"
        Me.tableCell619.Text = " "
        Me.tableCell619.Weight = 0.098340645864198743R
        '
        'tableCell142
        '
        Me.tableCell142.Name = "tableCell142"
        Me.tableCell142.Text = "Sáng(4-6)"
        Me.tableCell142.Weight = 0.20410818746440207R
        '
        'tableCell809
        '
        Me.tableCell809.Name = "tableCell809"
        Me.tableCell809.Text = " "
        Me.tableCell809.Weight = 0.098340646832744057R
        '
        'tableCell667
        '
        Me.tableCell667.Name = "tableCell667"
        Me.tableCell667.Text = " "
        Me.tableCell667.Weight = 0.0983406435271459R
        '
        'tableCell280
        '
        Me.tableCell280.Name = "tableCell280"
        Me.tableCell280.StylePriority.UseBackColor = False
        Me.tableCell280.Text = " "
        Me.tableCell280.Weight = 0.098340647747322291R
        '
        'tableCell114
        '
        Me.tableCell114.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell114.Name = "tableCell114"
        Me.tableCell114.StylePriority.UseBackColor = False
        Me.tableCell114.Text = " "
        Me.tableCell114.Weight = 0.098340647747322291R
        '
        'tableCell835
        '
        Me.tableCell835.Name = "tableCell835"
        Me.tableCell835.Text = "Chiều(4-6)"
        Me.tableCell835.Weight = 0.20410818746440207R
        '
        'tableCell319
        '
        Me.tableCell319.Name = "tableCell319"
        Me.tableCell319.Text = " "
        Me.tableCell319.Weight = 0.098340645864198743R
        '
        'BottomMargin
        '
        Me.BottomMargin.HeightF = 20.0!
        Me.BottomMargin.Name = "BottomMargin"
        '
        'tableCell506
        '
        Me.tableCell506.Name = "tableCell506"
        Me.tableCell506.Text = " "
        Me.tableCell506.Weight = 0.098340647522431919R
        '
        'tableCell758
        '
        Me.tableCell758.Name = "tableCell758"
        Me.tableCell758.Text = " "
        Me.tableCell758.Weight = 0.098340647687567367R
        '
        'tableCell474
        '
        Me.tableCell474.Name = "tableCell474"
        Me.tableCell474.Text = " "
        Me.tableCell474.Weight = 0.098340645092365188R
        '
        'tableCell687
        '
        Me.tableCell687.Name = "tableCell687"
        Me.tableCell687.Text = " "
        Me.tableCell687.Weight = 0.098340645864198715R
        '
        'tableCell178
        '
        Me.tableCell178.Name = "tableCell178"
        Me.tableCell178.Text = " "
        Me.tableCell178.Weight = 0.098340646934640258R
        '
        'tableCell229
        '
        Me.tableCell229.Name = "tableCell229"
        Me.tableCell229.Text = "04"
        Me.tableCell229.Weight = 0.098340647687567381R
        '
        'tableCell859
        '
        Me.tableCell859.Name = "tableCell859"
        Me.tableCell859.Text = " "
        Me.tableCell859.Weight = 0.098340647687567453R
        '
        'tableCell490
        '
        Me.tableCell490.Name = "tableCell490"
        Me.tableCell490.Text = " "
        Me.tableCell490.Weight = 0.0983406458641987R
        '
        'tableCell731
        '
        Me.tableCell731.Name = "tableCell731"
        Me.tableCell731.Text = "26"
        Me.tableCell731.Weight = 0.0983406487475797R
        '
        'tableCell802
        '
        Me.tableCell802.Name = "tableCell802"
        Me.tableCell802.Text = "Chiều(1-3)"
        Me.tableCell802.Weight = 0.20410818746440207R
        '
        'tableCell724
        '
        Me.tableCell724.Name = "tableCell724"
        Me.tableCell724.Text = "07"
        Me.tableCell724.Weight = 0.098340647687567381R
        '
        'tableCell494
        '
        Me.tableCell494.Name = "tableCell494"
        Me.tableCell494.Text = " "
        Me.tableCell494.Weight = 0.098340647687567368R
        '
        'tableCell652
        '
        Me.tableCell652.Name = "tableCell652"
        Me.tableCell652.Text = " "
        Me.tableCell652.Weight = 0.098340645864198743R
        '
        'tableCell355
        '
        Me.tableCell355.Name = "tableCell355"
        Me.tableCell355.Text = " "
        Me.tableCell355.Weight = 0.098340645864198743R
        '
        'tableCell555
        '
        Me.tableCell555.Name = "tableCell555"
        Me.tableCell555.Text = "09"
        Me.tableCell555.Weight = 0.098340645864198715R
        '
        'tableCell455
        '
        Me.tableCell455.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell455.Name = "tableCell455"
        Me.tableCell455.StylePriority.UseBackColor = False
        Me.tableCell455.Text = " "
        Me.tableCell455.Weight = 0.098340645864198632R
        '
        'tableCell701
        '
        Me.tableCell701.Name = "tableCell701"
        Me.tableCell701.Text = " "
        Me.tableCell701.Weight = 0.0983410754734722R
        '
        'tableCell596
        '
        Me.tableCell596.Name = "tableCell596"
        Me.tableCell596.Text = " "
        Me.tableCell596.Weight = 0.098340645119014618R
        '
        'tableCell237
        '
        Me.tableCell237.Name = "tableCell237"
        Me.tableCell237.Text = "30"
        Me.tableCell237.Weight = 0.09834064352714587R
        '
        'tableCell343
        '
        Me.tableCell343.Name = "tableCell343"
        Me.tableCell343.Text = " "
        Me.tableCell343.Weight = 0.098340646934640258R
        '
        'tableCell325
        '
        Me.tableCell325.Name = "tableCell325"
        Me.tableCell325.Text = " "
        Me.tableCell325.Weight = 0.0983406458641987R
        '
        'tableCell223
        '
        Me.tableCell223.Name = "tableCell223"
        Me.tableCell223.Text = "23"
        Me.tableCell223.Weight = 0.098340645864198743R
        '
        'tableCell746
        '
        Me.tableCell746.Name = "tableCell746"
        Me.tableCell746.Text = " "
        Me.tableCell746.Weight = 0.098340645864198687R
        '
        'tableCell626
        '
        Me.tableCell626.Name = "tableCell626"
        Me.tableCell626.Text = " "
        Me.tableCell626.Weight = 0.098340647687567368R
        '
        'tableCell395
        '
        Me.tableCell395.Name = "tableCell395"
        Me.tableCell395.Text = "12"
        Me.tableCell395.Weight = 0.098340647687567368R
        '
        'tableCell628
        '
        Me.tableCell628.Name = "tableCell628"
        Me.tableCell628.Text = " "
        Me.tableCell628.Weight = 0.098340647687567453R
        '
        'tableCell864
        '
        Me.tableCell864.Name = "tableCell864"
        Me.tableCell864.Text = " "
        Me.tableCell864.Weight = 0.098340643527145873R
        '
        'tableCell347
        '
        Me.tableCell347.Name = "tableCell347"
        Me.tableCell347.Text = " "
        Me.tableCell347.Weight = 0.098340646832744057R
        '
        'tableCell239
        '
        Me.tableCell239.Name = "tableCell239"
        Me.tableCell239.Text = "13"
        Me.tableCell239.Weight = 0.0983410754734722R
        '
        'tableCell371
        '
        Me.tableCell371.Name = "tableCell371"
        Me.tableCell371.Text = " "
        Me.tableCell371.Weight = 0.0983410754734722R
        '
        'tableCell508
        '
        Me.tableCell508.Name = "tableCell508"
        Me.tableCell508.Text = " "
        Me.tableCell508.Weight = 0.098340646934640258R
        '
        'tableCell821
        '
        Me.tableCell821.Name = "tableCell821"
        Me.tableCell821.Text = " "
        Me.tableCell821.Weight = 0.0983406458641987R
        '
        'tableCell812
        '
        Me.tableCell812.Name = "tableCell812"
        Me.tableCell812.Text = " "
        Me.tableCell812.Weight = 0.098340645864198676R
        '
        'tableCell288
        '
        Me.tableCell288.Name = "tableCell288"
        Me.tableCell288.Text = " "
        Me.tableCell288.Weight = 0.0983406458641986R
        '
        'tableCell20
        '
        Me.tableCell20.Name = "tableCell20"
        Me.tableCell20.Text = "31"
        Me.tableCell20.Weight = 0.098340650362073759R
        '
        'tableCell365
        '
        Me.tableCell365.Name = "tableCell365"
        Me.tableCell365.Text = " "
        Me.tableCell365.Weight = 0.098340645119014618R
        '
        'tableCell54
        '
        Me.tableCell54.Name = "tableCell54"
        Me.tableCell54.Text = "01"
        Me.tableCell54.Weight = 0.098340645864198743R
        '
        'tableCell218
        '
        Me.tableCell218.Name = "tableCell218"
    End Sub

End Class
