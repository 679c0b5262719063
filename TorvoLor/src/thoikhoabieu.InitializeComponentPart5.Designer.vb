Imports DevExpress.XtraReports.UI

Partial Public Class thoikhoabieu
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the report designer
    'It can be modified using the report designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        '
        'tableCell310
        '
        Me.tableCell310.Text = " "
        Me.tableCell310.Weight = 0.09834064693464026R
        '
        'tableCell172
        '
        Me.tableCell172.Name = "tableCell172"
        Me.tableCell172.Text = " "
        Me.tableCell172.Weight = 0.0983406435271459R
        '
        'tableCell211
        '
        Me.tableCell211.Name = "tableCell211"
        Me.tableCell211.Text = "29"
        Me.tableCell211.Weight = 0.09834064693464026R
        '
        'tableCell278
        '
        Me.tableCell278.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell278.Name = "tableCell278"
        Me.tableCell278.StylePriority.UseBackColor = False
        Me.tableCell278.Text = " "
        Me.tableCell278.Weight = 0.0983406486619005R
        '
        'tableRow12
        '
        Me.tableRow12.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell339, Me.tableCell340, Me.tableCell341, Me.tableCell342, Me.tableCell343, Me.tableCell344, Me.tableCell345, Me.tableCell346, Me.tableCell347, Me.tableCell348, Me.tableCell349, Me.tableCell350, Me.tableCell351, Me.tableCell352, Me.tableCell353, Me.tableCell354, Me.tableCell355, Me.tableCell356, Me.tableCell357, Me.tableCell358, Me.tableCell359, Me.tableCell360, Me.tableCell361, Me.tableCell362, Me.tableCell363, Me.tableCell364, Me.tableCell365, Me.tableCell366, Me.tableCell367, Me.tableCell368, Me.tableCell369, Me.tableCell370, Me.tableCell371})
        Me.tableRow12.Name = "tableRow12"
        Me.tableRow12.Weight = 1.0R
        '
        'tableCell406
        '
        Me.tableCell406.Name = "tableCell406"
        Me.tableCell406.Text = "Sáng(1-3)"
        Me.tableCell406.Weight = 0.20410818746440207R
        '
        'tableCell695
        '
        Me.tableCell695.Name = "tableCell695"
        Me.tableCell695.Text = " "
        Me.tableCell695.Weight = 0.09834064511901462R
        '
        'tableCell706
        '
        Me.tableCell706.Name = "tableCell706"
        Me.tableCell706.Text = "01"
        Me.tableCell706.Weight = 0.09834064693464026R
        '
        'tableCell897
        '
        Me.tableCell897.Name = "tableCell897"
        Me.tableCell897.Text = " "
        Me.tableCell897.Weight = 0.2156797040441164R
        '
        'tableCell137
        '
        Me.tableCell137.Name = "tableCell137"
        Me.tableCell137.Text = " "
        Me.tableCell137.Weight = 0.0983406487475797R
        '
        'tableCell246
        '
        Me.tableCell246.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell246.Name = "tableCell246"
        Me.tableCell246.StylePriority.UseBackColor = False
        Me.tableCell246.Text = " "
        Me.tableCell246.Weight = 0.09834064774732229R
        '
        'tableCell198
        '
        Me.tableCell198.Name = "tableCell198"
        Me.tableCell198.Text = " "
        Me.tableCell198.Weight = 0.09834064768756738R
        '
        'tableCell673
        '
        Me.tableCell673.Name = "tableCell673"
        Me.tableCell673.Text = " "
        Me.tableCell673.Weight = 0.09834064693464026R
        '
        'tableCell525
        '
        Me.tableCell525.Name = "tableCell525"
        Me.tableCell525.Text = " "
        Me.tableCell525.Weight = 0.09834064586419873R
        '
        'tableCell844
        '
        Me.tableCell844.Name = "tableCell844"
        Me.tableCell844.Text = " "
        Me.tableCell844.Weight = 0.09834065036207376R
        '
        'tableCell678
        '
        Me.tableCell678.Name = "tableCell678"
        Me.tableCell678.Text = " "
        Me.tableCell678.Weight = 0.09834064670376097R
        '
        'tableCell823
        '
        Me.tableCell823.Name = "tableCell823"
        Me.tableCell823.Text = " "
        Me.tableCell823.Weight = 0.09834064768756738R
        '
        'tableCell112
        '
        Me.tableCell112.Name = "tableCell112"
        Me.tableCell112.Text = " "
        Me.tableCell112.Weight = 0.09834064693464026R
        '
        'tableCell694
        '
        Me.tableCell694.Name = "tableCell694"
        Me.tableCell694.Text = " "
        Me.tableCell694.Weight = 0.09834064768756745R
        '
        'tableCell609
        '
        Me.tableCell609.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell609.Name = "tableCell609"
        Me.tableCell609.StylePriority.UseBackColor = False
        Me.tableCell609.Text = " "
        Me.tableCell609.Weight = 0.09834064774732229R
        '
        'tableCell58
        '
        Me.tableCell58.Name = "tableCell58"
        Me.tableCell58.Text = "29"
        Me.tableCell58.Weight = 0.09834064586419863R
        '
        'tableCell834
        '
        Me.tableCell834.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.tableCell834.Name = "tableCell834"
        Me.tableCell834.StylePriority.UseBorders = False
        Me.tableCell834.Text = " "
        Me.tableCell834.Weight = 0.060005536749165755R
        '
        'tableCell538
        '
        Me.tableCell538.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell538.Name = "tableCell538"
        Me.tableCell538.StylePriority.UseFont = False
        Me.tableCell538.Text = "Ngày"
        Me.tableCell538.Weight = 0.20410818746440207R
        '
        'tableCell709
        '
        Me.tableCell709.Name = "tableCell709"
        Me.tableCell709.Text = "22"
        Me.tableCell709.Weight = 0.09834064774732229R
        '
        'tableCell125
        '
        Me.tableCell125.Name = "tableCell125"
        Me.tableCell125.Text = " "
        Me.tableCell125.Weight = 0.09834064586419863R
        '
        'tableCell739
        '
        Me.tableCell739.Name = "tableCell739"
        Me.tableCell739.Text = " "
        Me.tableCell739.Weight = 0.09834064693464026R
        '
        'tableCell530
        '
        Me.tableCell530.Name = "tableCell530"
        Me.tableCell530.Text = " "
        Me.tableCell530.Weight = 0.09834064511901462R
        '
        'tableCell295
        '
        Me.tableCell295.Name = "tableCell295"
        Me.tableCell295.Text = " "
        Me.tableCell295.Weight = 0.09834064768756738R
        '
        'tableCell425
        '
        Me.tableCell425.Name = "tableCell425"
        Me.tableCell425.Text = " "
        Me.tableCell425.Weight = 0.0983406458641987R
        '
        'tableCell370
        '
        Me.tableCell370.Name = "tableCell370"
        Me.tableCell370.Text = " "
        Me.tableCell370.Weight = 0.0983406435271459R
        '
        'tableCell388
        '
        Me.tableCell388.Name = "tableCell388"
        Me.tableCell388.Text = "24"
        Me.tableCell388.Weight = 0.09834064586419874R
        '
        'tableCell380
        '
        Me.tableCell380.Name = "tableCell380"
        Me.tableCell380.Text = "27"
        Me.tableCell380.Weight = 0.09834064683274406R
        '
        'tableCell704
        '
        Me.tableCell704.Name = "tableCell704"
        Me.tableCell704.Text = "18"
        Me.tableCell704.Weight = 0.09834064752243192R
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.table2, Me.label2, Me.label1, Me.label3, Me.table1})
        Me.PageHeader.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.PageHeader.HeightF = 97.66669!
        Me.PageHeader.Name = "PageHeader"
        Me.PageHeader.StylePriority.UseFont = False
        '
        'tableCell838
        '
        Me.tableCell838.Name = "tableCell838"
        Me.tableCell838.Text = " "
        Me.tableCell838.Weight = 0.09834064693464026R
        '
        'tableCell337
        '
        Me.tableCell337.Name = "tableCell337"
        Me.tableCell337.Text = " "
        Me.tableCell337.Weight = 0.0983406435271459R
        '
        'tableCell158
        '
        Me.tableCell158.Name = "tableCell158"
        Me.tableCell158.Text = " "
        Me.tableCell158.Weight = 0.09834064586419863R
        '
        'tableCell303
        '
        Me.tableCell303.Name = "tableCell303"
        Me.tableCell303.Text = " "
        Me.tableCell303.Weight = 0.09834064352714587R
        '
        'tableCell612
        '
        Me.tableCell612.Name = "tableCell612"
        Me.tableCell612.Text = " "
        Me.tableCell612.Weight = 0.09834064670376097R
        '
        'tableCell566
        '
        Me.tableCell566.Name = "tableCell566"
        Me.tableCell566.Text = "25"
        Me.tableCell566.Weight = 0.0983406487475797R
        '
        'tableCell495
        '
        Me.tableCell495.Name = "tableCell495"
        Me.tableCell495.Text = " "
        Me.tableCell495.Weight = 0.09834064768756738R
        '
        'tableCell49
        '
        Me.tableCell49.Name = "tableCell49"
        Me.tableCell49.Text = "25"
        Me.tableCell49.Weight = 0.09834064683274406R
        '
        'tableCell848
        '
        Me.tableCell848.Name = "tableCell848"
        Me.tableCell848.Text = " "
        Me.tableCell848.Weight = 0.09834064586419879R
        '
        'tableCell7
        '
        Me.tableCell7.Name = "tableCell7"
        Me.tableCell7.Text = "01/2013"
        Me.tableCell7.Weight = 0.21859889786697614R
        '
        'tableCell558
        '
        Me.tableCell558.Name = "tableCell558"
        Me.tableCell558.Text = "30"
        Me.tableCell558.Weight = 0.09834064586419873R
        '
        'tableCell759
        '
        Me.tableCell759.Name = "tableCell759"
        Me.tableCell759.Text = " "
        Me.tableCell759.Weight = 0.09834064768756738R
        '
        'tableCell351
        '
        Me.tableCell351.Name = "tableCell351"
        Me.tableCell351.Text = " "
        Me.tableCell351.Weight = 0.09834064586419869R
        '
        'tableCell426
        '
        Me.tableCell426.Name = "tableCell426"
        Me.tableCell426.Text = " "
        Me.tableCell426.Weight = 0.09834064586419873R
        '
        'tableCell765
        '
        Me.tableCell765.Name = "tableCell765"
        Me.tableCell765.Text = " "
        Me.tableCell765.Weight = 0.09834064352714587R
        '
        'tableCell638
        '
        Me.tableCell638.Name = "tableCell638"
        Me.tableCell638.Text = " "
        Me.tableCell638.Weight = 0.09834064752243192R
        '
        'tableCell772
        '
        Me.tableCell772.Name = "tableCell772"
        Me.tableCell772.Text = " "
        Me.tableCell772.Weight = 0.09834064693464026R
        '
        'tableCell231
        '
        Me.tableCell231.Name = "tableCell231"
        Me.tableCell231.Text = "18"
        Me.tableCell231.Weight = 0.09834064768756738R
        '
        'tableRow9
        '
        Me.tableRow9.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell240, Me.tableCell241, Me.tableCell242, Me.tableCell243, Me.tableCell244, Me.tableCell245, Me.tableCell246, Me.tableCell247, Me.tableCell248, Me.tableCell249, Me.tableCell250, Me.tableCell251, Me.tableCell252, Me.tableCell253, Me.tableCell254, Me.tableCell255, Me.tableCell256, Me.tableCell257, Me.tableCell258, Me.tableCell259, Me.tableCell260, Me.tableCell261, Me.tableCell262, Me.tableCell263, Me.tableCell264, Me.tableCell265, Me.tableCell266, Me.tableCell267, Me.tableCell268, Me.tableCell269, Me.tableCell270, Me.tableCell271, Me.tableCell272})
        Me.tableRow9.Name = "tableRow9"
        Me.tableRow9.Weight = 1.0R
        '
        'tableCell48
        '
        Me.tableCell48.Name = "tableCell48"
        Me.tableCell48.Text = "18"
        Me.tableCell48.Weight = 0.09834064774732229R
        '
        'tableCell242
        '
        Me.tableCell242.Name = "tableCell242"
        Me.tableCell242.Text = " "
        Me.tableCell242.Weight = 0.09834064752243192R
        '
        'tableCell405
        '
        Me.tableCell405.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.tableCell405.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell405.Name = "tableCell405"
        Me.tableCell405.StylePriority.UseBorders = False
        Me.tableCell405.StylePriority.UseFont = False
        Me.tableCell405.Weight = 0.060005536749165755R
        '
        'tableCell401
        '
        Me.tableCell401.Name = "tableCell401"
        Me.tableCell401.Text = "24"
        Me.tableCell401.Weight = 0.0983406487475797R
        '
        'tableCell548
        '
        Me.tableCell548.Name = "tableCell548"
        Me.tableCell548.Text = "21"
        Me.tableCell548.Weight = 0.09834064586419868R
        '
        'tableCell290
        '
        Me.tableCell290.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell290.Name = "tableCell290"
        Me.tableCell290.StylePriority.UseBackColor = False
        Me.tableCell290.Text = " "
        Me.tableCell290.Weight = 0.09834064586419863R
        '
        'tableCell255
        '
        Me.tableCell255.Name = "tableCell255"
        Me.tableCell255.Text = " "
        Me.tableCell255.Weight = 0.0983406458641986R
        '
        'tableCell774
        '
        Me.tableCell774.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell774.Name = "tableCell774"
        Me.tableCell774.StylePriority.UseBackColor = False
        Me.tableCell774.Text = " "
        Me.tableCell774.Weight = 0.09834064774732229R
        '
        'tableCell729
        '
        Me.tableCell729.Name = "tableCell729"
        Me.tableCell729.Text = "12"
        Me.tableCell729.Weight = 0.09834064874757968R
        '
        'tableCell868
        '
        Me.tableCell868.Name = "tableCell868"
        Me.tableCell868.Text = "Lớp hoặc nhóm lớp"
        Me.tableCell868.Weight = 0.5261312175826318R
        '
        'tableCell213
        '
        Me.tableCell213.Name = "tableCell213"
        Me.tableCell213.Text = "12"
        Me.tableCell213.Weight = 0.09834064774732229R
        '
        'tableCell197
        '
        Me.tableCell197.Name = "tableCell197"
        Me.tableCell197.Text = " "
        Me.tableCell197.Weight = 0.09834064768756737R
        '
        'tableCell156
        '
        Me.tableCell156.Name = "tableCell156"
        Me.tableCell156.Text = " "
        Me.tableCell156.Weight = 0.0983406458641986R
        '
        'tableCell115
        '
        Me.tableCell115.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell115.Name = "tableCell115"
        Me.tableCell115.StylePriority.UseBackColor = False
        Me.tableCell115.StylePriority.UseBorderColor = False
        Me.tableCell115.StylePriority.UseForeColor = False
        Me.tableCell115.Text = " "
        Me.tableCell115.Weight = 0.09834064774732229R
        '
        'tableCell414
        '
        Me.tableCell414.Name = "tableCell414"
        Me.tableCell414.Text = " "
        Me.tableCell414.Weight = 0.09834064670376097R
        '
        'tableCell913
        '
        Me.tableCell913.Name = "tableCell913"
        Me.tableCell913.Text = " "
        Me.tableCell913.Weight = 0.2156797040441164R
        '
        'tableCell810
        '
        Me.tableCell810.Name = "tableCell810"
        Me.tableCell810.Text = " "
        Me.tableCell810.Weight = 0.09834064670376097R
        '
        'tableCell34
        '
        Me.tableCell34.Name = "tableCell34"
        Me.tableCell34.Text = "45"
        Me.tableCell34.Weight = 0.09834064768756738R
        '
        'tableCell654
        '
        Me.tableCell654.Name = "tableCell654"
        Me.tableCell654.Text = " "
        Me.tableCell654.Weight = 0.09834064586419872R
        '
        'tableCell13
        '
        Me.tableCell13.Name = "tableCell13"
        Me.tableCell13.Text = "29"
        Me.tableCell13.Weight = 0.09834064683274406R
        '
        'tableRow31
        '
        Me.tableRow31.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell891, Me.tableCell892, Me.tableCell893, Me.tableCell894, Me.tableCell895, Me.tableCell896, Me.tableCell897, Me.tableCell898})
        Me.tableRow31.Name = "tableRow31"
        Me.tableRow31.Weight = 1.0R
        '
        'tableCell665
        '
        Me.tableCell665.Name = "tableCell665"
        Me.tableCell665.Text = " "
        Me.tableCell665.Weight = 0.0983406487475797R
        '
        'tableCell430
        '
        Me.tableCell430.Name = "tableCell430"
        Me.tableCell430.Text = " "
        Me.tableCell430.Weight = 0.09834064768756745R
        '
        'tableCell900
        '
        Me.tableCell900.Name = "tableCell900"
        Me.tableCell900.Text = " "
        Me.tableCell900.Weight = 0.5261312175826318R
        '
        'tableCell464
        '
        Me.tableCell464.Name = "tableCell464"
        Me.tableCell464.Text = " "
        Me.tableCell464.Weight = 0.09834064511901462R
        '
        'tableCell773
        '
        Me.tableCell773.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell773.Name = "tableCell773"
        Me.tableCell773.StylePriority.UseBackColor = False
        Me.tableCell773.Text = " "
        Me.tableCell773.Weight = 0.0983406486619005R
        '
        'tableCell26
        '
        Me.tableCell26.Name = "tableCell26"
        Me.tableCell26.Text = "32"
        Me.tableCell26.Weight = 0.09834064586419868R
        '
        'tableCell327
        '
        Me.tableCell327.Name = "tableCell327"
        Me.tableCell327.Text = " "
        Me.tableCell327.Weight = 0.09834064586419873R
        '
        'tableCell891
        '
        Me.tableCell891.Name = "tableCell891"
        Me.tableCell891.Text = " "
        Me.tableCell891.Weight = 0.0984931828293848R
        '
        'tableCell89
        '
        Me.tableCell89.Name = "tableCell89"
        Me.tableCell89.Text = " "
        Me.tableCell89.Weight = 0.09834064586419879R
        '
        'tableCell892
        '
        Me.tableCell892.Name = "tableCell892"
        Me.tableCell892.Text = " "
        Me.tableCell892.Weight = 0.5261312175826318R
        '
        'tableCell144
        '
        Me.tableCell144.Name = "tableCell144"
        Me.tableCell144.Text = " "
        Me.tableCell144.Weight = 0.09834064509236519R
        '
        'tableCell869
        '
        Me.tableCell869.Name = "tableCell869"
        Me.tableCell869.Text = "Địa điểm - Ghi chú"
        Me.tableCell869.Weight = 0.5343525059273119R
        '
        'tableCell331
        '
        Me.tableCell331.Name = "tableCell331"
        Me.tableCell331.Text = " "
        Me.tableCell331.Weight = 0.09834064768756745R
        '
        'tableCell265
        '
        Me.tableCell265.Name = "tableCell265"
        Me.tableCell265.Text = " "
        Me.tableCell265.Weight = 0.09834064768756745R
        '
        'tableCell536
        '
        Me.tableCell536.Name = "tableCell536"
        Me.tableCell536.Text = " "
        Me.tableCell536.Weight = 0.0983410754734722R
        '
        'tableCell856
        '
        Me.tableCell856.Name = "tableCell856"
        Me.tableCell856.Text = " "
        Me.tableCell856.Weight = 0.09834064768756738R
        '
        'tableCell564
        '
        Me.tableCell564.Name = "tableCell564"
        Me.tableCell564.Text = "11"
        Me.tableCell564.Weight = 0.09834064874757968R
        '
        'tableCell460
        '
        Me.tableCell460.Name = "tableCell460"
        Me.tableCell460.Text = " "
        Me.tableCell460.Weight = 0.09834064768756738R
        '
        'tableCell510
        '
        Me.tableCell510.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell510.Name = "tableCell510"
        Me.tableCell510.StylePriority.UseBackColor = False
        Me.tableCell510.Text = " "
        Me.tableCell510.Weight = 0.09834064774732229R
        '
        'tableCell302
        '
        Me.tableCell302.Name = "tableCell302"
        Me.tableCell302.Text = " "
        Me.tableCell302.Weight = 0.0983406487475797R
        '
        'tableCell481
        '
        Me.tableCell481.Name = "tableCell481"
        Me.tableCell481.Text = " "
        Me.tableCell481.Weight = 0.09834065036207376R
        '
        'tableCell175
        '
        Me.tableCell175.Name = "tableCell175"
        Me.tableCell175.Text = "Chiều(1-3)"
        Me.tableCell175.Weight = 0.20410818746440207R
        '
        'tableCell547
        '
        Me.tableCell547.Name = "tableCell547"
        Me.tableCell547.Text = "14"
        Me.tableCell547.Weight = 0.09834065036207376R
        '
        'tableCell653
        '
        Me.tableCell653.Name = "tableCell653"
        Me.tableCell653.Text = " "
        Me.tableCell653.Weight = 0.09834064586419863R
        '
        'tableCell384
        '
        Me.tableCell384.Name = "tableCell384"
        Me.tableCell384.Text = "27"
        Me.tableCell384.Weight = 0.09834064586419869R
        '
        'tableCell533
        '
        Me.tableCell533.Name = "tableCell533"
        Me.tableCell533.Text = " "
        Me.tableCell533.Weight = 0.0983406487475797R
        '
        'tableCell241
        '
        Me.tableCell241.Name = "tableCell241"
        Me.tableCell241.Text = "Sáng(1-3)"
        Me.tableCell241.Weight = 0.20410818746440207R
        '
        'tableCell348
        '
        Me.tableCell348.Name = "tableCell348"
        Me.tableCell348.Text = " "
        Me.tableCell348.Weight = 0.09834064670376097R
        '
        'tableCell165
        '
        Me.tableCell165.Name = "tableCell165"
        Me.tableCell165.Text = " "
        Me.tableCell165.Weight = 0.09834064768756738R
        '
        'tableCell317
        '
        Me.tableCell317.Name = "tableCell317"
        Me.tableCell317.Text = " "
        Me.tableCell317.Weight = 0.09834064586419868R
        '
        'tableCell465
        '
        Me.tableCell465.Name = "tableCell465"
        Me.tableCell465.Text = " "
        Me.tableCell465.Weight = 0.09834064874757968R
        '
        'tableCell29
        '
        Me.tableCell29.Name = "tableCell29"
        Me.tableCell29.Text = "38"
        Me.tableCell29.Weight = 0.09834064586419863R
        '
        'tableCell249
        '
        Me.tableCell249.Name = "tableCell249"
        Me.tableCell249.Text = " "
        Me.tableCell249.Weight = 0.09834064670376097R
        '
        'tableCell46
        '
        Me.tableCell46.Name = "tableCell46"
        Me.tableCell46.Text = "04"
        Me.tableCell46.Weight = 0.0983406486619005R
        '
        'tableCell402
        '
        Me.tableCell402.Name = "tableCell402"
        Me.tableCell402.Text = "31"
        Me.tableCell402.Weight = 0.09834064352714587R
        '
        'tableCell179
        '
        Me.tableCell179.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell179.Name = "tableCell179"
        Me.tableCell179.StylePriority.UseBackColor = False
        Me.tableCell179.Text = " "
        Me.tableCell179.Weight = 0.0983406486619005R
        '
        'tableCell52
        '
        Me.tableCell52.Name = "tableCell52"
        Me.tableCell52.Text = "18"
        Me.tableCell52.Weight = 0.09834064586419868R
        '
        'tableCell261
        '
        Me.tableCell261.Name = "tableCell261"
        Me.tableCell261.Text = " "
        Me.tableCell261.Weight = 0.09834064586419873R
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Times New Roman", 14.0!, System.Drawing.FontStyle.Bold)
        Me.label2.LocationFloat = New DevExpress.Utils.PointFloat(305.2085!, 10.00001!)
        Me.label2.Name = "label2"
        Me.label2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label2.SizeF = New System.Drawing.SizeF(302.0833!, 23.0!)
        Me.label2.StylePriority.UseFont = False
        Me.label2.Text = "HỌC KỲ II NĂM HỌC 2012 - 2013"
        '
        'tableCell908
        '
        Me.tableCell908.Name = "tableCell908"
        Me.tableCell908.Text = " "
        Me.tableCell908.Weight = 0.5261312175826318R
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Times New Roman", 14.0!, System.Drawing.FontStyle.Bold)
        Me.label1.LocationFloat = New DevExpress.Utils.PointFloat(37.50022!, 10.00001!)
        Me.label1.Name = "label1"
        Me.label1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label1.SizeF = New System.Drawing.SizeF(244.7917!, 23.0!)
        Me.label1.StylePriority.UseFont = False
        Me.label1.Text = "TRÍCH THỜI KHÓA BIỂU"
        '
        'tableCell655
        '
        Me.tableCell655.Name = "tableCell655"
        Me.tableCell655.Text = " "
        Me.tableCell655.Weight = 0.0983406458641987R
        '
        'tableCell350
        '
        Me.tableCell350.Name = "tableCell350"
        Me.tableCell350.Text = " "
        Me.tableCell350.Weight = 0.09834064586419868R
        '
        'tableCell604
        '
        Me.tableCell604.Name = "tableCell604"
        Me.tableCell604.Text = "Sáng(4-6)"
        Me.tableCell604.Weight = 0.20410818746440207R
        '
        'tableCell735
        '
        Me.tableCell735.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.tableCell735.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell735.Name = "tableCell735"
        Me.tableCell735.StylePriority.UseBorders = False
        Me.tableCell735.StylePriority.UseFont = False
        Me.tableCell735.Weight = 0.060005536749165755R
        '
        'tableCell635
        '
        Me.tableCell635.Name = "tableCell635"
        Me.tableCell635.Text = " "
        Me.tableCell635.Weight = 0.0983410754734722R
        '
        'tableCell659
        '
        Me.tableCell659.Name = "tableCell659"
        Me.tableCell659.Text = " "
        Me.tableCell659.Weight = 0.09834064768756737R
        '
        'tableCell556
        '
        Me.tableCell556.Name = "tableCell556"
        Me.tableCell556.Text = "16"
        Me.tableCell556.Weight = 0.0983406458641987R
        '
        'tableCell330
        '
        Me.tableCell330.Name = "tableCell330"
        Me.tableCell330.Text = " "
        Me.tableCell330.Weight = 0.09834064768756738R
        '
        'tableCell106
        '
        Me.tableCell106.Name = "tableCell106"
        Me.tableCell106.Text = " "
        Me.tableCell106.Weight = 0.0983406435271459R
        '
        'tableCell74
        '
        Me.tableCell74.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.tableCell74.Name = "tableCell74"
        Me.tableCell74.StylePriority.UseBorders = False
        Me.tableCell74.Text = " "
        Me.tableCell74.Weight = 0.060005536749165755R
        '
        'tableCell483
        '
        Me.tableCell483.Name = "tableCell483"
        Me.tableCell483.Text = " "
        Me.tableCell483.Weight = 0.09834064586419869R
        '
        'tableCell320
        '
        Me.tableCell320.Name = "tableCell320"
        Me.tableCell320.Text = " "
        Me.tableCell320.Weight = 0.09834064586419879R
        '
        'tableCell10
        '
        Me.tableCell10.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell10.Name = "tableCell10"
        Me.tableCell10.StylePriority.UseFont = False
        Me.tableCell10.Text = "TUẦN"
        Me.tableCell10.Weight = 0.2641137258101882R
        '
        'tableCell670
        '
        Me.tableCell670.Name = "tableCell670"
        Me.tableCell670.Text = "Chiều(4-6)"
        Me.tableCell670.Weight = 0.20410818746440207R
        '
        'tableCell66
        '
        Me.tableCell66.Name = "tableCell66"
        Me.tableCell66.Text = "24"
        Me.tableCell66.Weight = 0.09834064768756745R
        '
        'tableCell590
        '
        Me.tableCell590.Name = "tableCell590"
        Me.tableCell590.Text = " "
        Me.tableCell590.Weight = 0.0983406458641987R
        '
        'tableCell41
        '
        Me.tableCell41.Name = "tableCell41"
        Me.tableCell41.Text = "51"
        Me.tableCell41.Weight = 0.09834064352714587R
        '
        'tableCell397
        '
        Me.tableCell397.Name = "tableCell397"
        Me.tableCell397.Text = "26"
        Me.tableCell397.Weight = 0.09834064768756745R
        '
        'tableCell243
        '
        Me.tableCell243.Name = "tableCell243"
        Me.tableCell243.Text = " "
        Me.tableCell243.Weight = 0.09834064509236519R
        '
        'tableCell666
        '
        Me.tableCell666.Name = "tableCell666"
        Me.tableCell666.Text = " "
        Me.tableCell666.Weight = 0.09834064352714587R
        '
        'tableCell573
        '
        Me.tableCell573.Name = "tableCell573"
        Me.tableCell573.Text = " "
        Me.tableCell573.Weight = 0.09834064509236519R
        '
        'tableCell826
        '
        Me.tableCell826.Name = "tableCell826"
        Me.tableCell826.Text = " "
        Me.tableCell826.Weight = 0.09834064768756745R
        '
        'tableCell839
        '
        Me.tableCell839.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell839.Name = "tableCell839"
        Me.tableCell839.StylePriority.UseBackColor = False
        Me.tableCell839.Text = " "
        Me.tableCell839.Weight = 0.0983406486619005R
        '
        'tableCell589
        '
        Me.tableCell589.Name = "tableCell589"
        Me.tableCell589.Text = " "
        Me.tableCell589.Weight = 0.0983406458641987R
        '
        'tableCell8
        '
        Me.tableCell8.Name = "tableCell8"
        Me.tableCell8.Text = "07/2013"
        Me.tableCell8.Weight = 0.2925344100391185R
        '
        'tableCell433
        '
        Me.tableCell433.Name = "tableCell433"
        Me.tableCell433.Text = " "
        Me.tableCell433.Weight = 0.0983406487475797R
        '
        'tableCell847
        '
        Me.tableCell847.Name = "tableCell847"
        Me.tableCell847.Text = " "
        Me.tableCell847.Weight = 0.09834064586419874R
        '
        'tableCell429
        '
        Me.tableCell429.Name = "tableCell429"
        Me.tableCell429.Text = " "
        Me.tableCell429.Weight = 0.09834064768756738R
        '
        'tableCell562
        '
        Me.tableCell562.Name = "tableCell562"
        Me.tableCell562.Text = "27"
        Me.tableCell562.Weight = 0.09834064768756745R
        '
        'tableCell390
        '
        Me.tableCell390.Name = "tableCell390"
        Me.tableCell390.Text = "08"
        Me.tableCell390.Weight = 0.09834064586419872R
        '
        'tableCell806
        '
        Me.tableCell806.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell806.Name = "tableCell806"
        Me.tableCell806.StylePriority.UseBackColor = False
        Me.tableCell806.Text = " "
        Me.tableCell806.Weight = 0.0983406486619005R
        '
        'tableCell228
        '
        Me.tableCell228.Name = "tableCell228"
        Me.tableCell228.Text = "28"
        Me.tableCell228.Weight = 0.09834064586419873R
        '
        'tableRow30
        '
        Me.tableRow30.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell883, Me.tableCell884, Me.tableCell885, Me.tableCell886, Me.tableCell887, Me.tableCell888, Me.tableCell889, Me.tableCell890})
        Me.tableRow30.Name = "tableRow30"
        Me.tableRow30.Weight = 1.0R
        '
        'tableCell501
        '
        Me.tableCell501.Name = "tableCell501"
        Me.tableCell501.Text = " "
        Me.tableCell501.Weight = 0.09834064352714587R
        '
        'tableCell222
        '
        Me.tableCell222.Name = "tableCell222"
        Me.tableCell222.Text = "16"
        Me.tableCell222.Weight = 0.0983406458641986R
        '
        'tableCell475
        '
        Me.tableCell475.Name = "tableCell475"
        Me.tableCell475.Text = " "
        Me.tableCell475.Weight = 0.09834064693464026R
        '
        'tableCell901
        '
        Me.tableCell901.Name = "tableCell901"
        Me.tableCell901.Text = " "
        Me.tableCell901.Weight = 0.21074184347020508R
        '
        'tableCell314
        '
        Me.tableCell314.Name = "tableCell314"
        Me.tableCell314.Text = " "
        Me.tableCell314.Weight = 0.09834064683274406R
        '
        'tableCell378
        '
        Me.tableCell378.Name = "tableCell378"
        Me.tableCell378.Text = "13"
        Me.tableCell378.Weight = 0.09834064774732229R
        '
        'tableCell477
        '
        Me.tableCell477.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell477.Name = "tableCell477"
        Me.tableCell477.StylePriority.UseBackColor = False
        Me.tableCell477.Text = " "
        Me.tableCell477.Weight = 0.09834064774732229R
        '
        'tableCell176
        '
        Me.tableCell176.Name = "tableCell176"
        Me.tableCell176.Text = " "
        Me.tableCell176.Weight = 0.09834064752243192R
        '
        'tableCell486
        '
        Me.tableCell486.Name = "tableCell486"
        Me.tableCell486.Text = " "
        Me.tableCell486.Weight = 0.0983406458641986R
        '
        'tableCell230
        '
        Me.tableCell230.Name = "tableCell230"
        Me.tableCell230.Text = "11"
        Me.tableCell230.Weight = 0.09834064768756737R
        '
        'tableCell308
        '
        Me.tableCell308.Name = "tableCell308"
        Me.tableCell308.Text = " "
        Me.tableCell308.Weight = 0.09834064752243192R
        '
        'tableCell375
        '
        Me.tableCell375.Name = "tableCell375"
        Me.tableCell375.Text = "23"
        Me.tableCell375.Weight = 0.09834064509236519R
        '
        'tableCell271
        '
        Me.tableCell271.Name = "tableCell271"
        Me.tableCell271.Text = " "
        Me.tableCell271.Weight = 0.0983406435271459R
        '
        'tableCell469
        '
        Me.tableCell469.Name = "tableCell469"
        Me.tableCell469.Text = " "
        Me.tableCell469.Weight = 0.0983406435271459R
        '
        'tableCell546
        '
        Me.tableCell546.Name = "tableCell546"
        Me.tableCell546.Text = "07"
        Me.tableCell546.Weight = 0.09834064670376097R
        '
        'tableCell363
        '
        Me.tableCell363.Name = "tableCell363"
        Me.tableCell363.Text = " "
        Me.tableCell363.Weight = 0.09834064768756738R
        '
        'tableRow24
        '
        Me.tableRow24.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell735, Me.tableCell736, Me.tableCell737, Me.tableCell738, Me.tableCell739, Me.tableCell740, Me.tableCell741, Me.tableCell742, Me.tableCell743, Me.tableCell744, Me.tableCell745, Me.tableCell746, Me.tableCell747, Me.tableCell748, Me.tableCell749, Me.tableCell750, Me.tableCell751, Me.tableCell752, Me.tableCell753, Me.tableCell754, Me.tableCell755, Me.tableCell756, Me.tableCell757, Me.tableCell758, Me.tableCell759, Me.tableCell760, Me.tableCell761, Me.tableCell762, Me.tableCell763, Me.tableCell764, Me.tableCell765, Me.tableCell766, Me.tableCell767})
        Me.tableRow24.Name = "tableRow24"
        Me.tableRow24.Weight = 1.0R
        '
        'tableCell517
        '
        Me.tableCell517.Name = "tableCell517"
        Me.tableCell517.Text = " "
        Me.tableCell517.Weight = 0.09834064586419874R
        '
        'tableCell87
        '
        Me.tableCell87.Name = "tableCell87"
        Me.tableCell87.Text = " "
        Me.tableCell87.Weight = 0.09834064586419869R
        '
        'tableCell82
        '
        Me.tableCell82.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell82.Name = "tableCell82"
        Me.tableCell82.StylePriority.UseBackColor = False
        Me.tableCell82.Text = " "
        Me.tableCell82.Weight = 0.09834064774732229R
        '
        'tableCell634
        '
        Me.tableCell634.Name = "tableCell634"
        Me.tableCell634.Text = " "
        Me.tableCell634.Weight = 0.0983406435271459R
        '
        'tableCell537
        '
        Me.tableCell537.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.tableCell537.Name = "tableCell537"
        Me.tableCell537.StylePriority.UseBorders = False
        Me.tableCell537.Text = " "
        Me.tableCell537.Weight = 0.060005536749165755R
        '
        'tableCell108
        '
        Me.tableCell108.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.tableCell108.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell108.Name = "tableCell108"
        Me.tableCell108.StylePriority.UseBorders = False
        Me.tableCell108.StylePriority.UseFont = False
        Me.tableCell108.Weight = 0.060005536749165755R
        '
        'tableCell904
        '
        Me.tableCell904.Name = "tableCell904"
        Me.tableCell904.Text = " "
        Me.tableCell904.Weight = 0.5931602104508955R
        '
        'tableCell489
        '
        Me.tableCell489.Name = "tableCell489"
        Me.tableCell489.Text = " "
        Me.tableCell489.Weight = 0.09834064586419872R
        '
        'tableCell135
        '
        Me.tableCell135.Name = "tableCell135"
        Me.tableCell135.Text = " "
        Me.tableCell135.Weight = 0.09834064874757968R
        '
        'tableCell514
        '
        Me.tableCell514.Name = "tableCell514"
        Me.tableCell514.Text = " "
        Me.tableCell514.Weight = 0.09834065036207376R
        '
        'tableCell738
        '
        Me.tableCell738.Name = "tableCell738"
        Me.tableCell738.Text = " "
        Me.tableCell738.Weight = 0.09834064509236519R
        '
        'tableCell326
        '
        Me.tableCell326.Name = "tableCell326"
        Me.tableCell326.Text = " "
        Me.tableCell326.Weight = 0.0983406458641987R
        '
        'tableRow2
        '
        Me.tableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell10, Me.tableCell11, Me.tableCell16, Me.tableCell15, Me.tableCell18, Me.tableCell14, Me.tableCell17, Me.tableCell13, Me.tableCell25, Me.tableCell20, Me.tableCell26, Me.tableCell22, Me.tableCell27, Me.tableCell19, Me.tableCell28, Me.tableCell23, Me.tableCell29, Me.tableCell21, Me.tableCell30, Me.tableCell24, Me.tableCell31, Me.tableCell35, Me.tableCell33, Me.tableCell34, Me.tableCell32, Me.tableCell36, Me.tableCell39, Me.tableCell37, Me.tableCell38, Me.tableCell41, Me.tableCell40, Me.tableCell12})
        Me.tableRow2.Name = "tableRow2"
        Me.tableRow2.Weight = 1.0R
        '
        'tableCell185
        '
        Me.tableCell185.Name = "tableCell185"
        Me.tableCell185.Text = " "
        Me.tableCell185.Weight = 0.09834064586419868R
        '
        'tableCell491
        '
        Me.tableCell491.Name = "tableCell491"
        Me.tableCell491.Text = " "
        Me.tableCell491.Weight = 0.0983406458641987R
        '
        'tableCell45
        '
        Me.tableCell45.Name = "tableCell45"
        Me.tableCell45.Text = "28"
        Me.tableCell45.Weight = 0.09834064693464026R
        '
        'tableCell777
        '
        Me.tableCell777.Name = "tableCell777"
        Me.tableCell777.Text = " "
        Me.tableCell777.Weight = 0.09834064670376097R
        '
        'tableCell814
        '
        Me.tableCell814.Name = "tableCell814"
        Me.tableCell814.Text = " "
        Me.tableCell814.Weight = 0.09834064586419874R
        '
        'tableCell117
        '
        Me.tableCell117.Name = "tableCell117"
        Me.tableCell117.Text = " "
        Me.tableCell117.Weight = 0.09834064670376097R
        '
        'tableCell333
        '
        Me.tableCell333.Name = "tableCell333"
        Me.tableCell333.Text = " "
        Me.tableCell333.Weight = 0.09834064874757968R
        '
        'tableCell513
        '
        Me.tableCell513.Name = "tableCell513"
        Me.tableCell513.Text = " "
        Me.tableCell513.Weight = 0.09834064670376097R
        '
        'tableCell224
        '
        Me.tableCell224.Name = "tableCell224"
        Me.tableCell224.Text = "30"
        Me.tableCell224.Weight = 0.09834064586419863R
        '
        'tableCell164
        '
        Me.tableCell164.Name = "tableCell164"
        Me.tableCell164.Text = " "
        Me.tableCell164.Weight = 0.09834064768756737R
        '
        'tableCell534
        '
        Me.tableCell534.Name = "tableCell534"
        Me.tableCell534.Text = " "
        Me.tableCell534.Weight = 0.09834064352714587R
        '
        'tableCell871
        '
        Me.tableCell871.Name = "tableCell871"
        Me.tableCell871.Text = "Ký hiệu"
        Me.tableCell871.Weight = 0.21074184347020508R
        '
        'tableCell273
        '
        Me.tableCell273.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.tableCell273.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell273.Name = "tableCell273"
        Me.tableCell273.StylePriority.UseBorders = False
        Me.tableCell273.StylePriority.UseFont = False
        Me.tableCell273.Text = "T3"
        Me.tableCell273.Weight = 0.060005536749165755R
        '
        'tableCell219
        '
        Me.tableCell219.Name = "tableCell219"
        Me.tableCell219.Text = "26"
        Me.tableCell219.Weight = 0.09834064586419869R
        '
        'tableCell301
        '
        Me.tableCell301.Name = "tableCell301"
        Me.tableCell301.Text = " "
        Me.tableCell301.Weight = 0.0983406487475797R
        '
        'tableCell745
        '
        Me.tableCell745.Name = "tableCell745"
        Me.tableCell745.Text = " "
        Me.tableCell745.Weight = 0.09834065036207376R
        '
        'tableCell614
        '
        Me.tableCell614.Name = "tableCell614"
        Me.tableCell614.Text = " "
        Me.tableCell614.Weight = 0.09834064586419868R
        '
        'tableCell693
        '
        Me.tableCell693.Name = "tableCell693"
        Me.tableCell693.Text = " "
        Me.tableCell693.Weight = 0.09834064768756738R
        '
        'tableCell335
        '
        Me.tableCell335.Name = "tableCell335"
        Me.tableCell335.Text = " "
        Me.tableCell335.Weight = 0.0983406487475797R
        '
        'tableCell541
        '
        Me.tableCell541.Name = "tableCell541"
        Me.tableCell541.Text = "31"
        Me.tableCell541.Weight = 0.09834064693464026R
        '
        'tableCell526
        '
        Me.tableCell526.Name = "tableCell526"
        Me.tableCell526.Text = " "
        Me.tableCell526.Weight = 0.09834064768756738R
        '
        'tableCell81
        '
        Me.tableCell81.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell81.Name = "tableCell81"
        Me.tableCell81.StylePriority.UseBackColor = False
        Me.tableCell81.Text = " "
        Me.tableCell81.Weight = 0.09834064774732229R
        '
        'tableCell603
        '
        Me.tableCell603.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.tableCell603.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell603.Name = "tableCell603"
        Me.tableCell603.StylePriority.UseBorders = False
        Me.tableCell603.StylePriority.UseFont = False
        Me.tableCell603.Text = "T5"
        Me.tableCell603.Weight = 0.060005536749165755R
        '
        'tableCell734
        '
        Me.tableCell734.Name = "tableCell734"
        Me.tableCell734.Text = "16"
        Me.tableCell734.Weight = 0.0983410754734722R
        '
        'tableCell657
        '
        Me.tableCell657.Name = "tableCell657"
        Me.tableCell657.Text = " "
        Me.tableCell657.Weight = 0.09834064586419873R
        '
        'tableCell766
        '
        Me.tableCell766.Name = "tableCell766"
        Me.tableCell766.Text = " "
        Me.tableCell766.Weight = 0.0983406435271459R
        '
        'tableCell862
        '
        Me.tableCell862.Name = "tableCell862"
        Me.tableCell862.Text = " "
        Me.tableCell862.Weight = 0.0983406487475797R
        '
        'table5
        '
        Me.table5.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.table5.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.table5.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 218.7501!)
        Me.table5.Name = "table5"
        Me.table5.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRow13, Me.tableRow14, Me.tableRow15, Me.tableRow16, Me.tableRow17})
        Me.table5.SizeF = New System.Drawing.SizeF(1081.523!, 109.375!)
        Me.table5.StylePriority.UseBorders = False
        Me.table5.StylePriority.UseFont = False
        Me.table5.StylePriority.UseTextAlignment = False
        Me.table5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'tableCell622
        '
        Me.tableCell622.Name = "tableCell622"
        Me.tableCell622.Text = " "
        Me.tableCell622.Weight = 0.0983406458641987R
        '
        'tableCell367
        '
        Me.tableCell367.Name = "tableCell367"
        Me.tableCell367.Text = " "
        Me.tableCell367.Weight = 0.0983406487475797R
        '
        'tableCell436
        '
        Me.tableCell436.Name = "tableCell436"
        Me.tableCell436.Text = " "
        Me.tableCell436.Weight = 0.0983406435271459R
        '
        'tableCell250
        '
        Me.tableCell250.Name = "tableCell250"
        Me.tableCell250.Text = " "
        Me.tableCell250.Weight = 0.09834065036207376R
        '
        'tableCell263
        '
        Me.tableCell263.Name = "tableCell263"
        Me.tableCell263.Text = " "
        Me.tableCell263.Weight = 0.09834064768756737R
        '
        'tableCell318
        '
        Me.tableCell318.Name = "tableCell318"
        Me.tableCell318.Text = " "
        Me.tableCell318.Weight = 0.09834064586419869R
        '
        'tableCell656
        '
        Me.tableCell656.Name = "tableCell656"
        Me.tableCell656.Text = " "
        Me.tableCell656.Weight = 0.0983406458641987R
        '
        'tableCell235
        '
        Me.tableCell235.Name = "tableCell235"
        Me.tableCell235.Text = "16"
        Me.tableCell235.Weight = 0.0983406487475797R
        '
        'tableCell238
        '
        Me.tableCell238.Name = "tableCell238"
        Me.tableCell238.Text = "06"
        Me.tableCell238.Weight = 0.0983406435271459R
        '
        'tableCell110
        '
        Me.tableCell110.Name = "tableCell110"
        Me.tableCell110.Text = " "
        Me.tableCell110.Weight = 0.09834064752243192R
        '
        'table1
        '
        Me.table1.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Left) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)

    End Sub

End Class
