Partial Public Class thoikhoabieu
    Inherits DevExpress.XtraReports.UI.XtraReport

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        '
        'tableCell338
        '
        Me.tableCell338.Name = "tableCell338"
        Me.tableCell338.Text = " "
        Me.tableCell338.Weight = 0.098341075473472192R
        '
        'tableCell600
        '
        Me.tableCell600.Name = "tableCell600"
        Me.tableCell600.Text = " "
        Me.tableCell600.Weight = 0.09834064352714587R
        '
        'tableCell287
        '
        Me.tableCell287.Name = "tableCell287"
        Me.tableCell287.Text = " "
        Me.tableCell287.Weight = 0.098340645864198786R
        '
        'tableCell453
        '
        Me.tableCell453.Name = "tableCell453"
        Me.tableCell453.Text = " "
        Me.tableCell453.Weight = 0.098340645864198625R
        '
        'tableCell858
        '
        Me.tableCell858.Name = "tableCell858"
        Me.tableCell858.Text = " "
        Me.tableCell858.Weight = 0.098340647687567381R
        '
        'tableCell754
        '
        Me.tableCell754.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell754.Name = "tableCell754"
        Me.tableCell754.StylePriority.UseBackColor = False
        Me.tableCell754.Text = " "
        Me.tableCell754.Weight = 0.098340645864198703R
        '
        'tableCell781
        '
        Me.tableCell781.Name = "tableCell781"
        Me.tableCell781.Text = " "
        Me.tableCell781.Weight = 0.098340645864198742R
        '
        'tableCell918
        '
        Me.tableCell918.Name = "tableCell918"
        Me.tableCell918.Text = " "
        Me.tableCell918.Weight = 0.65063790980733938R
        '
        'tableCell842
        '
        Me.tableCell842.Name = "tableCell842"
        Me.tableCell842.Text = " "
        Me.tableCell842.Weight = 0.098340646832744058R
        '
        'tableCell418
        '
        Me.tableCell418.Name = "tableCell418"
        Me.tableCell418.Text = " "
        Me.tableCell418.Weight = 0.098340645864198742R
        '
        'tableCell322
        '
        Me.tableCell322.Name = "tableCell322"
        Me.tableCell322.Text = " "
        Me.tableCell322.Weight = 0.098340645864198742R
        '
        'tableCell72
        '
        Me.tableCell72.Name = "tableCell72"
        Me.tableCell72.Text = "05"
        Me.tableCell72.Weight = 0.0983406435271459R
        '
        'tableCell889
        '
        Me.tableCell889.Name = "tableCell889"
        Me.tableCell889.Text = " "
        Me.tableCell889.Weight = 0.21567970404411641R
        '
        'tableCell411
        '
        Me.tableCell411.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell411.Name = "tableCell411"
        Me.tableCell411.StylePriority.UseBackColor = False
        Me.tableCell411.Text = " "
        Me.tableCell411.Weight = 0.098340647747322288R
        '
        'tableCell298
        '
        Me.tableCell298.Name = "tableCell298"
        Me.tableCell298.Text = " "
        Me.tableCell298.Weight = 0.098340647687567453R
        '
        'tableCell727
        '
        Me.tableCell727.Name = "tableCell727"
        Me.tableCell727.Text = "28"
        Me.tableCell727.Weight = 0.098340647687567453R
        '
        'tableCell247
        '
        Me.tableCell247.BackColor = System.Drawing.Color.Transparent
        Me.tableCell247.Name = "tableCell247"
        Me.tableCell247.StylePriority.UseBackColor = False
        Me.tableCell247.StylePriority.UseBorderColor = False
        Me.tableCell247.StylePriority.UseForeColor = False
        Me.tableCell247.Text = " "
        Me.tableCell247.Weight = 0.098340647747322288R
        '
        'tableCell595
        '
        Me.tableCell595.Name = "tableCell595"
        Me.tableCell595.Text = " "
        Me.tableCell595.Weight = 0.098340647687567453R
        '
        'tableCell688
        '
        Me.tableCell688.Name = "tableCell688"
        Me.tableCell688.Text = " "
        Me.tableCell688.Weight = 0.098340645864198703R
        '
        'tableCell808
        '
        Me.tableCell808.Name = "tableCell808"
        Me.tableCell808.StylePriority.UseBackColor = False
        Me.tableCell808.Text = " "
        Me.tableCell808.Weight = 0.098340647747322288R
        '
        'tableCell119
        '
        Me.tableCell119.Name = "tableCell119"
        Me.tableCell119.Text = " "
        Me.tableCell119.Weight = 0.098340645864198675R
        '
        'tableRow6
        '
        Me.tableRow6.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell141, Me.tableCell142, Me.tableCell143, Me.tableCell144, Me.tableCell145, Me.tableCell146, Me.tableCell147, Me.tableCell148, Me.tableCell149, Me.tableCell150, Me.tableCell151, Me.tableCell152, Me.tableCell153, Me.tableCell154, Me.tableCell155, Me.tableCell156, Me.tableCell157, Me.tableCell158, Me.tableCell159, Me.tableCell160, Me.tableCell161, Me.tableCell162, Me.tableCell163, Me.tableCell164, Me.tableCell165, Me.tableCell166, Me.tableCell167, Me.tableCell168, Me.tableCell169, Me.tableCell170, Me.tableCell171, Me.tableCell172, Me.tableCell173})
        Me.tableRow6.Name = "tableRow6"
        Me.tableRow6.Weight = 1R
        '
        'tableCell723
        '
        Me.tableCell723.Name = "tableCell723"
        Me.tableCell723.Text = "31"
        Me.tableCell723.Weight = 0.098340645864198736R
        '
        'tableCell107
        '
        Me.tableCell107.Name = "tableCell107"
        Me.tableCell107.Text = " "
        Me.tableCell107.Weight = 0.098341075473472192R
        '
        'tableCell256
        '
        Me.tableCell256.Name = "tableCell256"
        Me.tableCell256.Text = " "
        Me.tableCell256.Weight = 0.098340645864198742R
        '
        'tableCell181
        '
        Me.tableCell181.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell181.Name = "tableCell181"
        Me.tableCell181.StylePriority.UseBackColor = False
        Me.tableCell181.Text = " "
        Me.tableCell181.Weight = 0.098340647747322288R
        '
        'tableCell177
        '
        Me.tableCell177.Name = "tableCell177"
        Me.tableCell177.Text = " "
        Me.tableCell177.Weight = 0.098340645092365185R
        '
        'tableCell309
        '
        Me.tableCell309.Name = "tableCell309"
        Me.tableCell309.Text = " "
        Me.tableCell309.Weight = 0.098340645092365185R
        '
        'tableCell146
        '
        Me.tableCell146.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell146.Name = "tableCell146"
        Me.tableCell146.StylePriority.UseBackColor = False
        Me.tableCell146.Text = " "
        Me.tableCell146.Weight = 0.09834064866190049R
        '
        'tableCell811
        '
        Me.tableCell811.Name = "tableCell811"
        Me.tableCell811.Text = " "
        Me.tableCell811.Weight = 0.098340650362073759R
        '
        'tableCell151
        '
        Me.tableCell151.Name = "tableCell151"
        Me.tableCell151.Text = " "
        Me.tableCell151.Weight = 0.098340650362073759R
        '
        'tableCell214
        '
        Me.tableCell214.Name = "tableCell214"
        Me.tableCell214.Text = "19"
        Me.tableCell214.Weight = 0.098340647747322288R
        '
        'tableCell831
        '
        Me.tableCell831.Name = "tableCell831"
        Me.tableCell831.Text = " "
        Me.tableCell831.Weight = 0.098340643527145871R
        '
        'tableCell683
        '
        Me.tableCell683.Name = "tableCell683"
        Me.tableCell683.Text = " "
        Me.tableCell683.Weight = 0.098340645864198786R
        '
        'tableCell902
        '
        Me.tableCell902.Name = "tableCell902"
        Me.tableCell902.Text = " "
        Me.tableCell902.Weight = 0.65063790980733938R
        '
        'tableCell515
        '
        Me.tableCell515.Name = "tableCell515"
        Me.tableCell515.Text = " "
        Me.tableCell515.Weight = 0.098340645864198675R
        '
        'tableCell832
        '
        Me.tableCell832.Name = "tableCell832"
        Me.tableCell832.Text = " "
        Me.tableCell832.Weight = 0.0983406435271459R
        '
        'tableCell392
        '
        Me.tableCell392.Name = "tableCell392"
        Me.tableCell392.Text = "22"
        Me.tableCell392.Weight = 0.098340645864198703R
        '
        'tableCell545
        '
        Me.tableCell545.Name = "tableCell545"
        Me.tableCell545.Text = "28"
        Me.tableCell545.Weight = 0.098340646832744058R
        '
        'tableCell451
        '
        Me.tableCell451.Name = "tableCell451"
        Me.tableCell451.Text = " "
        Me.tableCell451.Weight = 0.098340645864198742R
        '
        'tableCell98
        '
        Me.tableCell98.Name = "tableCell98"
        Me.tableCell98.Text = " "
        Me.tableCell98.Weight = 0.098340647687567365R
        '
        'tableCell579
        '
        Me.tableCell579.Name = "tableCell579"
        Me.tableCell579.Text = " "
        Me.tableCell579.Weight = 0.098340646703760968R
        '
        'tableCell136
        '
        Me.tableCell136.Name = "tableCell136"
        Me.tableCell136.Text = " "
        Me.tableCell136.Weight = 0.098340648747579695R
        '
        'tableCell776
        '
        Me.tableCell776.Name = "tableCell776"
        Me.tableCell776.Text = " "
        Me.tableCell776.Weight = 0.098340646832744058R
        '
        'tableCell675
        '
        Me.tableCell675.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell675.Name = "tableCell675"
        Me.tableCell675.StylePriority.UseBackColor = False
        Me.tableCell675.Text = " "
        Me.tableCell675.Weight = 0.098340647747322288R
        '
        'tableCell761
        '
        Me.tableCell761.Name = "tableCell761"
        Me.tableCell761.Text = " "
        Me.tableCell761.Weight = 0.098340645119014616R
        '
        'tableCell204
        '
        Me.tableCell204.Name = "tableCell204"
        Me.tableCell204.Text = " "
        Me.tableCell204.Weight = 0.098340643527145871R
        '
        'tableCell820
        '
        Me.tableCell820.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell820.Name = "tableCell820"
        Me.tableCell820.StylePriority.UseBackColor = False
        Me.tableCell820.Text = " "
        Me.tableCell820.Weight = 0.098340645864198703R
        '
        'tableCell25
        '
        Me.tableCell25.Name = "tableCell25"
        Me.tableCell25.Text = "30"
        Me.tableCell25.Weight = 0.098340646703760968R
        '
        'tableCell79
        '
        Me.tableCell79.Name = "tableCell79"
        Me.tableCell79.Text = " "
        Me.tableCell79.Weight = 0.09834064693464026R
        '
        'tableCell468
        '
        Me.tableCell468.Name = "tableCell468"
        Me.tableCell468.Text = " "
        Me.tableCell468.Weight = 0.098340643527145871R
        '
        'tableCell268
        '
        Me.tableCell268.Name = "tableCell268"
        Me.tableCell268.Text = " "
        Me.tableCell268.Weight = 0.098340648747579695R
        '
        'tableCell457
        '
        Me.tableCell457.Name = "tableCell457"
        Me.tableCell457.Text = " "
        Me.tableCell457.Weight = 0.098340645864198703R
        '
        'tableCell297
        '
        Me.tableCell297.Name = "tableCell297"
        Me.tableCell297.Text = " "
        Me.tableCell297.Weight = 0.098340647687567381R
        '
        'tableCell306
        '
        Me.tableCell306.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.tableCell306.Name = "tableCell306"
        Me.tableCell306.StylePriority.UseBorders = False
        Me.tableCell306.Text = " "
        Me.tableCell306.Weight = 0.060005536749165755R
        '
        'tableCell880
        '
        Me.tableCell880.Name = "tableCell880"
        Me.tableCell880.Text = " "
        Me.tableCell880.Weight = 0.59316021045089549R
        '
        'tableCell794
        '
        Me.tableCell794.Name = "tableCell794"
        Me.tableCell794.Text = " "
        Me.tableCell794.Weight = 0.098340645119014616R
        '
        'tableRow29
        '
        Me.tableRow29.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell875, Me.tableCell876, Me.tableCell877, Me.tableCell878, Me.tableCell879, Me.tableCell880, Me.tableCell881, Me.tableCell882})
        Me.tableRow29.Name = "tableRow29"
        Me.tableRow29.Weight = 1R
        '
        'tableCell259
        '
        Me.tableCell259.Name = "tableCell259"
        Me.tableCell259.Text = " "
        Me.tableCell259.Weight = 0.098340645864198703R
        '
        'tableCell420
        '
        Me.tableCell420.Name = "tableCell420"
        Me.tableCell420.Text = " "
        Me.tableCell420.Weight = 0.098340645864198625R
        '
        'tableCell504
        '
        Me.tableCell504.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.tableCell504.Name = "tableCell504"
        Me.tableCell504.StylePriority.UseBorders = False
        Me.tableCell504.Text = " "
        Me.tableCell504.Weight = 0.060005536749165755R
        '
        'tableCell784
        '
        Me.tableCell784.Name = "tableCell784"
        Me.tableCell784.Text = " "
        Me.tableCell784.Weight = 0.098340645864198742R
        '
        'tableCell438
        '
        Me.tableCell438.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.tableCell438.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell438.Name = "tableCell438"
        Me.tableCell438.StylePriority.UseBorders = False
        Me.tableCell438.StylePriority.UseFont = False
        Me.tableCell438.Text = "T4"
        Me.tableCell438.Weight = 0.060005536749165755R
        '
        'tableCell279
        '
        Me.tableCell279.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell279.Name = "tableCell279"
        Me.tableCell279.StylePriority.UseBackColor = False
        Me.tableCell279.Text = " "
        Me.tableCell279.Weight = 0.098340647747322288R
        '
        'tableCell124
        '
        Me.tableCell124.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell124.Name = "tableCell124"
        Me.tableCell124.StylePriority.UseBackColor = False
        Me.tableCell124.Text = " "
        Me.tableCell124.Weight = 0.098340645864198742R
        '
        'tableCell445
        '
        Me.tableCell445.Name = "tableCell445"
        Me.tableCell445.StylePriority.UseBackColor = False
        Me.tableCell445.Text = " "
        Me.tableCell445.Weight = 0.098340647747322288R
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.table8, Me.table7, Me.table6, Me.table5, Me.table4, Me.table3})
        Me.Detail.HeightF = 699.0!
        Me.Detail.Name = "Detail"
        '
        'tableCell578
        '
        Me.tableCell578.Name = "tableCell578"
        Me.tableCell578.Text = " "
        Me.tableCell578.Weight = 0.098340646832744058R
        '
        'tableCell677
        '
        Me.tableCell677.Name = "tableCell677"
        Me.tableCell677.Text = " "
        Me.tableCell677.Weight = 0.098340646832744058R
        '
        'tableCell690
        '
        Me.tableCell690.Name = "tableCell690"
        Me.tableCell690.Text = " "
        Me.tableCell690.Weight = 0.098340645864198675R
        '
        'tableCell245
        '
        Me.tableCell245.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell245.Name = "tableCell245"
        Me.tableCell245.StylePriority.UseBackColor = False
        Me.tableCell245.Text = " "
        Me.tableCell245.Weight = 0.09834064866190049R
        '
        'tableCell637
        '
        Me.tableCell637.Name = "tableCell637"
        Me.tableCell637.Text = "Chiều(1-3)"
        Me.tableCell637.Weight = 0.2041081874644021R
        '
        'tableCell830
        '
        Me.tableCell830.Name = "tableCell830"
        Me.tableCell830.Text = " "
        Me.tableCell830.Weight = 0.098340648747579695R
        '
        'tableCell914
        '
        Me.tableCell914.Name = "tableCell914"
        Me.tableCell914.Text = " "
        Me.tableCell914.Weight = 0.53435250592731194R
        '
        'tableRow17
        '
        Me.tableRow17.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell504, Me.tableCell505, Me.tableCell506, Me.tableCell507, Me.tableCell508, Me.tableCell509, Me.tableCell510, Me.tableCell511, Me.tableCell512, Me.tableCell513, Me.tableCell514, Me.tableCell515, Me.tableCell516, Me.tableCell517, Me.tableCell518, Me.tableCell519, Me.tableCell520, Me.tableCell521, Me.tableCell522, Me.tableCell523, Me.tableCell524, Me.tableCell525, Me.tableCell526, Me.tableCell527, Me.tableCell528, Me.tableCell529, Me.tableCell530, Me.tableCell531, Me.tableCell532, Me.tableCell533, Me.tableCell534, Me.tableCell535, Me.tableCell536})
        Me.tableRow17.Name = "tableRow17"
        Me.tableRow17.Weight = 1R
        '
        'tableCell516
        '
        Me.tableCell516.Name = "tableCell516"
        Me.tableCell516.Text = " "
        Me.tableCell516.Weight = 0.098340645864198686R
        '
        'tableCell80
        '
        Me.tableCell80.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell80.Name = "tableCell80"
        Me.tableCell80.StylePriority.UseBackColor = False
        Me.tableCell80.Text = " "
        Me.tableCell80.Weight = 0.09834064866190049R
        '
        'tableCell524
        '
        Me.tableCell524.Name = "tableCell524"
        Me.tableCell524.Text = " "
        Me.tableCell524.Weight = 0.098340645864198703R
        '
        'tableCell597
        '
        Me.tableCell597.Name = "tableCell597"
        Me.tableCell597.Text = " "
        Me.tableCell597.Weight = 0.098340648747579684R
        '
        'tableCell382
        '
        Me.tableCell382.Name = "tableCell382"
        Me.tableCell382.Text = "13"
        Me.tableCell382.Weight = 0.098340650362073759R
        '
        'tableCell592
        '
        Me.tableCell592.Name = "tableCell592"
        Me.tableCell592.Text = " "
        Me.tableCell592.Weight = 0.098340647687567381R
        '
        'tableCell356
        '
        Me.tableCell356.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell356.Name = "tableCell356"
        Me.tableCell356.StylePriority.UseBackColor = False
        Me.tableCell356.Text = " "
        Me.tableCell356.Weight = 0.09834064586419863R
        '
        'tableCell432
        '
        Me.tableCell432.Name = "tableCell432"
        Me.tableCell432.Text = " "
        Me.tableCell432.Weight = 0.098340648747579684R
        '
        'tableCell170
        '
        Me.tableCell170.Name = "tableCell170"
        Me.tableCell170.Text = " "
        Me.tableCell170.Weight = 0.098340648747579695R
        '
        'tableCell83
        '
        Me.tableCell83.Name = "tableCell83"
        Me.tableCell83.Text = " "
        Me.tableCell83.Weight = 0.098340646832744058R
        '
        'tableCell705
        '
        Me.tableCell705.Name = "tableCell705"
        Me.tableCell705.Text = "25"
        Me.tableCell705.Weight = 0.098340645092365185R
        '
        'tableCell169
        '
        Me.tableCell169.Name = "tableCell169"
        Me.tableCell169.Text = " "
        Me.tableCell169.Weight = 0.098340648747579695R
        '
        'tableCell205
        '
        Me.tableCell205.Name = "tableCell205"
        Me.tableCell205.Text = " "
        Me.tableCell205.Weight = 0.0983406435271459R
        '
        'tableRow34
        '
        Me.tableRow34.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell915, Me.tableCell916, Me.tableCell917, Me.tableCell918, Me.tableCell919, Me.tableCell920, Me.tableCell921, Me.tableCell922})
        Me.tableRow34.Name = "tableRow34"
        Me.tableRow34.Weight = 1R
        '
        'tableCell613
        '
        Me.tableCell613.Name = "tableCell613"
        Me.tableCell613.Text = " "
        Me.tableCell613.Weight = 0.098340650362073759R
        '
        'tableCell428
        '
        Me.tableCell428.Name = "tableCell428"
        Me.tableCell428.Text = " "
        Me.tableCell428.Weight = 0.098340647687567365R
        '
        'tableCell527
        '
        Me.tableCell527.Name = "tableCell527"
        Me.tableCell527.Text = " "
        Me.tableCell527.Weight = 0.098340647687567365R
        '
        'tableCell669
        '
        Me.tableCell669.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.tableCell669.Name = "tableCell669"
        Me.tableCell669.StylePriority.UseBorders = False
        Me.tableCell669.Text = " "
        Me.tableCell669.Weight = 0.060005536749165755R
        '
        'tableCell611
        '
        Me.tableCell611.Name = "tableCell611"
        Me.tableCell611.Text = " "
        Me.tableCell611.Weight = 0.098340646832744058R
        '
        'tableCell194
        '
        Me.tableCell194.Name = "tableCell194"
        Me.tableCell194.Text = " "
        Me.tableCell194.Weight = 0.098340645864198703R
        '
        'tableCell122
        '
        Me.tableCell122.Name = "tableCell122"
        Me.tableCell122.Text = " "
        Me.tableCell122.Weight = 0.098340645864198786R
        '
        'tableCell867
        '
        Me.tableCell867.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell867.Name = "tableCell867"
        Me.tableCell867.StylePriority.UseFont = False
        Me.tableCell867.StylePriority.UseTextAlignment = False
        Me.tableCell867.Text = "TT"
        Me.tableCell867.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.tableCell867.Weight = 0.098493182829384803R
        '
        'tableCell109
        '
        Me.tableCell109.Name = "tableCell109"
        Me.tableCell109.Text = "Sáng(1-3)"
        Me.tableCell109.Weight = 0.2041081874644021R
        '
        'tableCell174
        '
        Me.tableCell174.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.tableCell174.Name = "tableCell174"
        Me.tableCell174.StylePriority.UseBorders = False
        Me.tableCell174.Text = " "
        Me.tableCell174.Weight = 0.060005536749165755R
        '
        'tableCell19
        '
        Me.tableCell19.Name = "tableCell19"
        Me.tableCell19.Text = "35"
        Me.tableCell19.Weight = 0.098340645864198786R
        '
        'tableCell852
        '
        Me.tableCell852.Name = "tableCell852"
        Me.tableCell852.Text = " "
        Me.tableCell852.Weight = 0.098340645864198714R
        '
        'tableCell92
        '
        Me.tableCell92.Name = "tableCell92"
        Me.tableCell92.Text = " "
        Me.tableCell92.Weight = 0.098340645864198625R
        '
        'tableCell369
        '
        Me.tableCell369.Name = "tableCell369"
        Me.tableCell369.Text = " "
        Me.tableCell369.Weight = 0.098340643527145871R
        '
        'tableCell6
        '
        Me.tableCell6.Name = "tableCell6"
        Me.tableCell6.Text = "03/2013"
        Me.tableCell6.Weight = 0.2914750529108712R
        '
        'tableCell775
        '
        Me.tableCell775.Name = "tableCell775"
        Me.tableCell775.StylePriority.UseBackColor = False
        Me.tableCell775.Text = " "
        Me.tableCell775.Weight = 0.098340647747322288R
        '
        'tableCell240
        '
        Me.tableCell240.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.tableCell240.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell240.Name = "tableCell240"
        Me.tableCell240.StylePriority.UseBorders = False
        Me.tableCell240.StylePriority.UseFont = False
        Me.tableCell240.Weight = 0.060005536749165755R
        '
        'tableCell316
        '
        Me.tableCell316.Name = "tableCell316"
        Me.tableCell316.Text = " "
        Me.tableCell316.Weight = 0.098340650362073759R
        '
        'tableCell730
        '
        Me.tableCell730.Name = "tableCell730"
        Me.tableCell730.Text = "19"
        Me.tableCell730.Weight = 0.098340648747579695R
        '
        'tableCell51
        '
        Me.tableCell51.Name = "tableCell51"
        Me.tableCell51.Text = "11"
        Me.tableCell51.Weight = 0.098340650362073759R
        '
        'tableCell757
        '
        Me.tableCell757.Name = "tableCell757"
        Me.tableCell757.Text = " "
        Me.tableCell757.Weight = 0.098340647687567381R
        '
        'tableCell663
        '
        Me.tableCell663.Name = "tableCell663"
        Me.tableCell663.Text = " "
        Me.tableCell663.Weight = 0.098340648747579684R
        '
        'tableCell4
        '
        Me.tableCell4.Name = "tableCell4"
        Me.tableCell4.Text = "05/2013"
        Me.tableCell4.Weight = 0.28693410438366306R
        '
        'tableRow3
        '
        Me.tableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell74, Me.tableCell42, Me.tableCell43, Me.tableCell44, Me.tableCell45, Me.tableCell46, Me.tableCell47, Me.tableCell48, Me.tableCell49, Me.tableCell50, Me.tableCell51, Me.tableCell52, Me.tableCell53, Me.tableCell54, Me.tableCell55, Me.tableCell56, Me.tableCell57, Me.tableCell58, Me.tableCell59, Me.tableCell60, Me.tableCell61, Me.tableCell62, Me.tableCell63, Me.tableCell64, Me.tableCell65, Me.tableCell66, Me.tableCell67, Me.tableCell68, Me.tableCell69, Me.tableCell70, Me.tableCell71, Me.tableCell72, Me.tableCell73})
        Me.tableRow3.Name = "tableRow3"
        Me.tableRow3.Weight = 1R
        '
        'tableCell606
        '
        Me.tableCell606.Name = "tableCell606"
        Me.tableCell606.Text = " "
        Me.tableCell606.Weight = 0.098340645092365185R
        '
        'tableCell768
        '
        Me.tableCell768.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.tableCell768.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell768.Name = "tableCell768"
        Me.tableCell768.StylePriority.UseBorders = False
        Me.tableCell768.StylePriority.UseFont = False
        Me.tableCell768.Text = "T6"
        Me.tableCell768.Weight = 0.060005536749165755R
        '
        'tableCell646
        '
        Me.tableCell646.Name = "tableCell646"
        Me.tableCell646.Text = " "
        Me.tableCell646.Weight = 0.098340650362073759R
        '
        'tableCell227
        '
        Me.tableCell227.Name = "tableCell227"
        Me.tableCell227.Text = "21"
        Me.tableCell227.Weight = 0.098340645864198703R
        '
        'tableCell409
        '
        Me.tableCell409.Name = "tableCell409"
        Me.tableCell409.Text = " "
        Me.tableCell409.Weight = 0.09834064693464026R
        '
        'tableCell796
        '
        Me.tableCell796.Name = "tableCell796"
        Me.tableCell796.Text = " "
        Me.tableCell796.Weight = 0.098340648747579695R
        '
        'tableCell488
        '
        Me.tableCell488.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell488.Name = "tableCell488"
        Me.tableCell488.StylePriority.UseBackColor = False
        Me.tableCell488.Text = " "
        Me.tableCell488.Weight = 0.09834064586419863R
        '
        'tableCell233
        '
        Me.tableCell233.Name = "tableCell233"
        Me.tableCell233.Text = "02"
        Me.tableCell233.Weight = 0.098340645119014616R
        '
        'tableCell163
        '
        Me.tableCell163.Name = "tableCell163"
        Me.tableCell163.Text = " "
        Me.tableCell163.Weight = 0.098340647687567381R
        '
        'tableCell643
        '
        Me.tableCell643.Name = "tableCell643"
        Me.tableCell643.StylePriority.UseBackColor = False
        Me.tableCell643.Text = " "
        Me.tableCell643.Weight = 0.098340647747322288R
        '
        'tableCell849
        '
        Me.tableCell849.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell849.Name = "tableCell849"
        Me.tableCell849.StylePriority.UseBackColor = False
        Me.tableCell849.Text = " "
        Me.tableCell849.Weight = 0.0983406458641986R
        '
        'tableCell906
        '
        Me.tableCell906.Name = "tableCell906"
        Me.tableCell906.Text = " "
        Me.tableCell906.Weight = 0.53435250592731194R
        '
        'tableCell571
        '
        Me.tableCell571.Name = "tableCell571"
        Me.tableCell571.Text = "Sáng(1-3)"
        Me.tableCell571.Weight = 0.2041081874644021R
        '
        'tableCell18
        '
        Me.tableCell18.Name = "tableCell18"
        Me.tableCell18.Text = "26"
        Me.tableCell18.Weight = 0.09834064866190049R
        '
        'tableCell190
        '
        Me.tableCell190.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell190.Name = "tableCell190"
        Me.tableCell190.StylePriority.UseBackColor = False
        Me.tableCell190.Text = " "
        Me.tableCell190.Weight = 0.098340645864198742R
        '
        'tableCell22
        '
        Me.tableCell22.Name = "tableCell22"
        Me.tableCell22.Text = "33"
        Me.tableCell22.Weight = 0.098340645864198686R
        '
        'tableCell145
        '
        Me.tableCell145.Name = "tableCell145"
        Me.tableCell145.Text = " "
        Me.tableCell145.Weight = 0.09834064693464026R
        '
        'tableCell195
        '
        Me.tableCell195.Name = "tableCell195"
        Me.tableCell195.Text = " "
        Me.tableCell195.Weight = 0.098340645864198731R
        '
        'tableCell552
        '
        Me.tableCell552.Name = "tableCell552"
        Me.tableCell552.Text = "18"
        Me.tableCell552.Weight = 0.0983406458641986R
        '
        'tableCell11
        '
        Me.tableCell11.Name = "tableCell11"
        Me.tableCell11.Text = "23"
        Me.tableCell11.Weight = 0.098340647522431924R
        '
        'tableCell96
        '
        Me.tableCell96.Name = "tableCell96"
        Me.tableCell96.Text = " "
        Me.tableCell96.Weight = 0.098340645864198731R
        '
        'tableCell143
        '
        Me.tableCell143.Name = "tableCell143"
        Me.tableCell143.Text = " "
        Me.tableCell143.Weight = 0.098340647522431924R
        '
        'tableCell581
        '
        Me.tableCell581.Name = "tableCell581"
        Me.tableCell581.Text = " "
        Me.tableCell581.Weight = 0.098340645864198675R
        '
        'tableCell732
        '
        Me.tableCell732.Name = "tableCell732"
        Me.tableCell732.Text = "02"
        Me.tableCell732.Weight = 0.098340643527145871R
        '
        'tableCell383
        '
        Me.tableCell383.Name = "tableCell383"
        Me.tableCell383.Text = "20"
        Me.tableCell383.Weight = 0.098340645864198675R
        '
        'tableCell576
        '
        Me.tableCell576.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell576.Name = "tableCell576"
        Me.tableCell576.StylePriority.UseBackColor = False
        Me.tableCell576.Text = " "
        Me.tableCell576.Weight = 0.098340647747322288R
        '
        'tableCell789
        '
        Me.tableCell789.Name = "tableCell789"
        Me.tableCell789.Text = " "
        Me.tableCell789.Weight = 0.098340645864198731R
        '
        'tableCell126
        '
        Me.tableCell126.Name = "tableCell126"
        Me.tableCell126.Text = " "
        Me.tableCell126.Weight = 0.098340645864198715R
        '
        'tableCell479
        '
        Me.tableCell479.Name = "tableCell479"
        Me.tableCell479.Text = " "
        Me.tableCell479.Weight = 0.098340646832744058R
        '
        'tableCell887
        '
        Me.tableCell887.Name = "tableCell887"
        Me.tableCell887.Text = " "
        Me.tableCell887.Weight = 0.17080342588811481R
        '
        'tableCell750
        '
        Me.tableCell750.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell750.Name = "tableCell750"
        Me.tableCell750.StylePriority.UseBackColor = False
        Me.tableCell750.Text = " "
        Me.tableCell750.Weight = 0.0983406458641986R
        '
        'tableCell863
        '
        Me.tableCell863.Name = "tableCell863"
        Me.tableCell863.Text = " "
        Me.tableCell863.Weight = 0.098340648747579695R
        '
        'tableCell905
        '
        Me.tableCell905.Name = "tableCell905"
        Me.tableCell905.Text = " "
        Me.tableCell905.Weight = 0.21567970404411641R
        '
        'table4
        '
        Me.table4.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.table4.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.table4.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 109.375!)
        Me.table4.Name = "table4"
        Me.table4.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRow8, Me.tableRow9, Me.tableRow10, Me.tableRow11, Me.tableRow12})
        Me.table4.SizeF = New System.Drawing.SizeF(1081.523!, 109.375!)
        Me.table4.StylePriority.UseBorders = False
        Me.table4.StylePriority.UseFont = False
        Me.table4.StylePriority.UseTextAlignment = False
        Me.table4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'tableCell212
        '
        Me.tableCell212.Name = "tableCell212"
        Me.tableCell212.Text = "05"
        Me.tableCell212.Weight = 0.09834064866190049R
        '
        'tableCell691
        '
        Me.tableCell691.Name = "tableCell691"
        Me.tableCell691.Text = " "
        Me.tableCell691.Weight = 0.098340647687567381R
        '
        'tableCell61
        '
        Me.tableCell61.Name = "tableCell61"
        Me.tableCell61.Text = "20"
        Me.tableCell61.Weight = 0.0983406458641987R
        '
        'tableCell883
        '
        Me.tableCell883.Name = "tableCell883"
        Me.tableCell883.Text = " "
        Me.tableCell883.Weight = 0.0984931828293848R
        '
        'tableCell487
        '
        Me.tableCell487.Name = "tableCell487"
        Me.tableCell487.Text = " "
        Me.tableCell487.Weight = 0.098340645864198742R
        '
        'tableCell394
        '
        Me.tableCell394.Name = "tableCell394"
        Me.tableCell394.Text = "05"
        Me.tableCell394.Weight = 0.098340647687567381R
        '
        'tableCell699
        '
        Me.tableCell699.Name = "tableCell699"
        Me.tableCell699.Text = " "
        Me.tableCell699.Weight = 0.0983406435271459R
        '
        'tableCell617
        '
        Me.tableCell617.Name = "tableCell617"
        Me.tableCell617.Text = " "
        Me.tableCell617.Weight = 0.098340645864198786R
        '
        'tableCell203
        '
        Me.tableCell203.Name = "tableCell203"
        Me.tableCell203.Text = " "
        Me.tableCell203.Weight = 0.098340648747579695R
        '
        'tableCell725
        '
        Me.tableCell725.Name = "tableCell725"
        Me.tableCell725.Text = "14"
        Me.tableCell725.Weight = 0.098340647687567365R
        '
        'tableCell770
        '
        Me.tableCell770.Name = "tableCell770"
        Me.tableCell770.Text = " "
        Me.tableCell770.Weight = 0.098340647522431924R
        '
        'tableCell184
        '
        Me.tableCell184.Name = "tableCell184"
        Me.tableCell184.Text = " "
        Me.tableCell184.Weight = 0.098340650362073759R
        '
        'tableCell427
        '
        Me.tableCell427.Name = "tableCell427"
        Me.tableCell427.Text = " "
        Me.tableCell427.Weight = 0.098340647687567381R
        '
        'tableCell760
        '
        Me.tableCell760.Name = "tableCell760"
        Me.tableCell760.Text = " "
        Me.tableCell760.Weight = 0.098340647687567453R
        '
        'tableCell567
        '
        Me.tableCell567.Name = "tableCell567"
        Me.tableCell567.Text = "01"
        Me.tableCell567.Weight = 0.098340643527145871R
        '
        'tableCell50
        '
        Me.tableCell50.Name = "tableCell50"
        Me.tableCell50.Text = "04"
        Me.tableCell50.Weight = 0.098340646703760968R
        '
        'tableCell421
        '
        Me.tableCell421.Name = "tableCell421"
        Me.tableCell421.Text = " "
        Me.tableCell421.Weight = 0.098340645864198742R
        '
        'tableCell743
        '
        Me.tableCell743.Name = "tableCell743"
        Me.tableCell743.Text = " "
        Me.tableCell743.Weight = 0.098340646832744058R
        '
        'table6
        '
        Me.table6.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.table6.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.table6.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 328.1251!)
        Me.table6.Name = "table6"
        Me.table6.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRow18, Me.tableRow19, Me.tableRow20, Me.tableRow21, Me.tableRow22})
        Me.table6.SizeF = New System.Drawing.SizeF(1081.523!, 109.375!)
        Me.table6.StylePriority.UseBorders = False
        Me.table6.StylePriority.UseFont = False
        Me.table6.StylePriority.UseTextAlignment = False
        Me.table6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'tableCell101
        '
        Me.tableCell101.Name = "tableCell101"
        Me.tableCell101.Text = " "
        Me.tableCell101.Weight = 0.098340645119014616R
        '
        'tableCell570
        '
        Me.tableCell570.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.tableCell570.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell570.Name = "tableCell570"
        Me.tableCell570.StylePriority.UseBorders = False
        Me.tableCell570.StylePriority.UseFont = False
        Me.tableCell570.Weight = 0.060005536749165755R
        '
        'tableCell254
        '
        Me.tableCell254.Name = "tableCell254"
        Me.tableCell254.Text = " "
        Me.tableCell254.Weight = 0.098340645864198786R
        '
        'tableCell94
        '
        Me.tableCell94.Name = "tableCell94"
        Me.tableCell94.Text = " "
        Me.tableCell94.Weight = 0.0983406458641987R
        '
        'tableCell332
        '
        Me.tableCell332.Name = "tableCell332"
        Me.tableCell332.Text = " "
        Me.tableCell332.Weight = 0.098340645119014616R
        '
        'tableCell281
        '
        Me.tableCell281.Name = "tableCell281"
        Me.tableCell281.Text = " "
        Me.tableCell281.Weight = 0.098340646832744058R
        '
        'tableCell78
        '
        Me.tableCell78.Name = "tableCell78"
        Me.tableCell78.Text = " "
        Me.tableCell78.Weight = 0.098340645092365185R
        '
        'tableCell744
        '
        Me.tableCell744.Name = "tableCell744"
        Me.tableCell744.Text = " "
        Me.tableCell744.Weight = 0.098340646703760968R
        '
        'tableCell33
        '
        Me.tableCell33.Name = "tableCell33"
        Me.tableCell33.Text = "44"
        Me.tableCell33.Weight = 0.098340647687567365R
        '
        'tableCell645
        '
        Me.tableCell645.Name = "tableCell645"
        Me.tableCell645.Text = " "
        Me.tableCell645.Weight = 0.098340646703760968R
        '
        'tableCell76
        '
        Me.tableCell76.Name = "tableCell76"
        Me.tableCell76.Text = "Chiều(4-6)"
        Me.tableCell76.Weight = 0.2041081874644021R
        '
        'tableCell55
        '
        Me.tableCell55.Name = "tableCell55"
        Me.tableCell55.Text = "08"
        Me.tableCell55.Weight = 0.098340645864198786R
        '
        'tableCell917
        '
        Me.tableCell917.Name = "tableCell917"
        Me.tableCell917.Text = " "
        Me.tableCell917.Weight = 0.21074184347020508R
        '
        'tableCell103
        '
        Me.tableCell103.Name = "tableCell103"
        Me.tableCell103.Text = " "
        Me.tableCell103.Weight = 0.098340648747579695R
        '
        'tableCell767
        '
        Me.tableCell767.Name = "tableCell767"
        Me.tableCell767.Text = " "
        Me.tableCell767.Weight = 0.098341075473472192R
        '
        'tableCell84
        '
        Me.tableCell84.Name = "tableCell84"
        Me.tableCell84.Text = " "
        Me.tableCell84.Weight = 0.098340646703760968R
        '
        'tableCell168
        '
        Me.tableCell168.Name = "tableCell168"
        Me.tableCell168.Text = " "
        Me.tableCell168.Weight = 0.098340648747579684R
        '
        'tableCell778
        '
        Me.tableCell778.Name = "tableCell778"
        Me.tableCell778.Text = " "
        Me.tableCell778.Weight = 0.098340650362073759R
        '
        'tableCell400
        '
        Me.tableCell400.Name = "tableCell400"
        Me.tableCell400.Text = "17"
        Me.tableCell400.Weight = 0.098340648747579695R
        '
        'tableCell549
        '
        Me.tableCell549.Name = "tableCell549"
        Me.tableCell549.Text = "28"
        Me.tableCell549.Weight = 0.098340645864198686R
        '
        'tableCell315
        '
        Me.tableCell315.Name = "tableCell315"
        Me.tableCell315.Text = " "
        Me.tableCell315.Weight = 0.098340646703760968R
        '
        'tableCell152
        '
        Me.tableCell152.Name = "tableCell152"
        Me.tableCell152.Text = " "
        Me.tableCell152.Weight = 0.098340645864198675R
        '
        'tableCell189
        '
        Me.tableCell189.Name = "tableCell189"
        Me.tableCell189.Text = " "
        Me.tableCell189.Weight = 0.0983406458641986R
        '
        'tableCell461
        '
        Me.tableCell461.Name = "tableCell461"
        Me.tableCell461.Text = " "
        Me.tableCell461.Weight = 0.098340647687567365R
        '
        'tableCell633
        '
        Me.tableCell633.Name = "tableCell633"
        Me.tableCell633.Text = " "
        Me.tableCell633.Weight = 0.0983406435271459R
        '
        'tableCell803
        '
        Me.tableCell803.Name = "tableCell803"
        Me.tableCell803.Text = " "
        Me.tableCell803.Weight = 0.098340647522431924R
        '
        'tableCell836
        '
        Me.tableCell836.Name = "tableCell836"
        Me.tableCell836.Text = " "
        Me.tableCell836.Weight = 0.098340647522431924R
        '
        'tableCell843
        '
        Me.tableCell843.Name = "tableCell843"
        Me.tableCell843.Text = " "
        Me.tableCell843.Weight = 0.098340646703760968R
        '
        'tableCell282
        '
        Me.tableCell282.Name = "tableCell282"
        Me.tableCell282.Text = " "
        Me.tableCell282.Weight = 0.098340646703760968R
        '
        'tableCell379
        '
        Me.tableCell379.Name = "tableCell379"
        Me.tableCell379.Text = "20"
        Me.tableCell379.Weight = 0.098340647747322288R
        '
        'tableCell70
        '
        Me.tableCell70.Name = "tableCell70"
        Me.tableCell70.Text = "22"
        Me.tableCell70.Weight = 0.098340648747579695R
        '
        'tableCell532
        '
        Me.tableCell532.Name = "tableCell532"
        Me.tableCell532.Text = " "
        Me.tableCell532.Weight = 0.098340648747579695R
        '
        'tableRow20
        '
        Me.tableRow20.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell603, Me.tableCell604, Me.tableCell605, Me.tableCell606, Me.tableCell607, Me.tableCell608, Me.tableCell609, Me.tableCell610, Me.tableCell611, Me.tableCell612, Me.tableCell613, Me.tableCell614, Me.tableCell615, Me.tableCell616, Me.tableCell617, Me.tableCell618, Me.tableCell619, Me.tableCell620, Me.tableCell621, Me.tableCell622, Me.tableCell623, Me.tableCell624, Me.tableCell625, Me.tableCell626, Me.tableCell627, Me.tableCell628, Me.tableCell629, Me.tableCell630, Me.tableCell631, Me.tableCell632, Me.tableCell633, Me.tableCell634, Me.tableCell635})
        Me.tableRow20.Name = "tableRow20"
        Me.tableRow20.Weight = 1R
        '
        'tableCell321
        '
        Me.tableCell321.Name = "tableCell321"
        Me.tableCell321.Text = " "
        Me.tableCell321.Weight = 0.0983406458641986R
        '
        'tableCell2
        '
        Me.tableCell2.Name = "tableCell2"
        Me.tableCell2.Text = "04/2013"
        Me.tableCell2.Weight = 0.36432613082647259R
        '
        'tableCell374
        '
        Me.tableCell374.Name = "tableCell374"
        Me.tableCell374.Text = "16"
        Me.tableCell374.Weight = 0.098340647522431924R
        '
        'tableCell225
        '
        Me.tableCell225.Name = "tableCell225"
        Me.tableCell225.Text = "07"
        Me.tableCell225.Weight = 0.098340645864198715R
        '
        'tableCell912
        '
        Me.tableCell912.Name = "tableCell912"
        Me.tableCell912.Text = " "
        Me.tableCell912.Weight = 0.59316021045089549R
        '
        'tableCell105
        '
        Me.tableCell105.Name = "tableCell105"
        Me.tableCell105.Text = " "
        Me.tableCell105.Weight = 0.098340643527145871R
        '
        'tableCell396
        '
        Me.tableCell396.Name = "tableCell396"
        Me.tableCell396.Text = "19"
        Me.tableCell396.Weight = 0.098340647687567381R
        '
        'tableCell817
        '
        Me.tableCell817.Name = "tableCell817"
        Me.tableCell817.Text = " "
        Me.tableCell817.Weight = 0.098340645864198742R
        '
        'tableCell893
        '
        Me.tableCell893.Name = "tableCell893"
        Me.tableCell893.Text = " "
        Me.tableCell893.Weight = 0.21074184347020508R
        '
        'tableCell442
        '
        Me.tableCell442.Name = "tableCell442"
        Me.tableCell442.Text = " "
        Me.tableCell442.Weight = 0.09834064693464026R
        '
        'tableRow25
        '
        Me.tableRow25.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell768, Me.tableCell769, Me.tableCell770, Me.tableCell771, Me.tableCell772, Me.tableCell773, Me.tableCell774, Me.tableCell775, Me.tableCell776, Me.tableCell777, Me.tableCell778, Me.tableCell779, Me.tableCell780, Me.tableCell781, Me.tableCell782, Me.tableCell783, Me.tableCell784, Me.tableCell785, Me.tableCell786, Me.tableCell787, Me.tableCell788, Me.tableCell789, Me.tableCell790, Me.tableCell791, Me.tableCell792, Me.tableCell793, Me.tableCell794, Me.tableCell795, Me.tableCell796, Me.tableCell797, Me.tableCell798, Me.tableCell799, Me.tableCell800})
        Me.tableRow25.Name = "tableRow25"
        Me.tableRow25.Weight = 1R
        '
        'tableCell352
        '
        Me.tableCell352.Name = "tableCell352"
        Me.tableCell352.Text = " "
        Me.tableCell352.Weight = 0.098340645864198742R
        '
        'tableCell787
        '
        Me.tableCell787.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell787.Name = "tableCell787"
        Me.tableCell787.StylePriority.UseBackColor = False
        Me.tableCell787.Text = " "
        Me.tableCell787.Weight = 0.0983406458641987R
        '
        'tableCell310
        '
        Me.tableCell310.Name = "tableCell310"
    End Sub

End Class
