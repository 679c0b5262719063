Partial Public Class thoikhoabieu
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the Visual Studio Designer
    'It can be modified using the Visual Studio Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        '
        'table1
        '
        Me.table1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.table1.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 54.95834!)
        Me.table1.Name = "table1"
        Me.table1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRow1})
        Me.table1.SizeF = New System.Drawing.SizeF(1082.0!, 20.83334!)
        Me.table1.StylePriority.UseBorders = False
        Me.table1.StylePriority.UseFont = False
        Me.table1.StylePriority.UseTextAlignment = False
        Me.table1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'tableCell915
        '
        Me.tableCell915.Name = "tableCell915"
        Me.tableCell915.Text = " "
        Me.tableCell915.Weight = 0.098493182829384801R
        '
        'tableCell593
        '
        Me.tableCell593.Name = "tableCell593"
        Me.tableCell593.Text = " "
        Me.tableCell593.Weight = 0.098340647687567371R
        '
        'tableCell339
        '
        Me.tableCell339.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.tableCell339.Name = "tableCell339"
        Me.tableCell339.StylePriority.UseBorders = False
        Me.tableCell339.Text = " "
        Me.tableCell339.Weight = 0.060005536749165753R
        '
        'tableCell511
        '
        Me.tableCell511.Name = "tableCell511"
        Me.tableCell511.StylePriority.UseBackColor = False
        Me.tableCell511.Text = " "
        Me.tableCell511.Weight = 0.098340647747322292R
        '
        'tableCell539
        '
        Me.tableCell539.Name = "tableCell539"
        Me.tableCell539.Text = "17"
        Me.tableCell539.Weight = 0.098340647522431918R
        '
        'tableCell471
        '
        Me.tableCell471.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.tableCell471.Name = "tableCell471"
        Me.tableCell471.StylePriority.UseBorders = False
        Me.tableCell471.Text = " "
        Me.tableCell471.Weight = 0.060005536749165753R
        '
        'tableCell138
        '
        Me.tableCell138.Name = "tableCell138"
        Me.tableCell138.Text = " "
        Me.tableCell138.Weight = 0.098340643527145871R
        '
        'tableCell216
        '
        Me.tableCell216.Name = "tableCell216"
        Me.tableCell216.Text = "05"
        Me.tableCell216.Weight = 0.098340646703760968R
        '
        'tableCell544
        '
        Me.tableCell544.Name = "tableCell544"
        Me.tableCell544.Text = "21"
        Me.tableCell544.Weight = 0.098340647747322292R
        '
        'tableCell542
        '
        Me.tableCell542.Name = "tableCell542"
        Me.tableCell542.Text = "07"
        Me.tableCell542.Weight = 0.098340648661900504R
        '
        'tableCell685
        '
        Me.tableCell685.Name = "tableCell685"
        Me.tableCell685.Text = " "
        Me.tableCell685.Weight = 0.098340645864198743R
        '
        'tableRow5
        '
        Me.tableRow5.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell108, Me.tableCell109, Me.tableCell110, Me.tableCell111, Me.tableCell112, Me.tableCell113, Me.tableCell114, Me.tableCell115, Me.tableCell116, Me.tableCell117, Me.tableCell118, Me.tableCell119, Me.tableCell120, Me.tableCell121, Me.tableCell122, Me.tableCell123, Me.tableCell124, Me.tableCell125, Me.tableCell126, Me.tableCell127, Me.tableCell128, Me.tableCell129, Me.tableCell130, Me.tableCell131, Me.tableCell132, Me.tableCell133, Me.tableCell134, Me.tableCell135, Me.tableCell136, Me.tableCell137, Me.tableCell138, Me.tableCell139, Me.tableCell140})
        Me.tableRow5.Name = "tableRow5"
        Me.tableRow5.Weight = 1.0R
        '
        'tableCell357
        '
        Me.tableCell357.Name = "tableCell357"
        Me.tableCell357.Text = " "
        Me.tableCell357.Weight = 0.098340645864198725R
        '
        'tableCell792
        '
        Me.tableCell792.Name = "tableCell792"
        Me.tableCell792.Text = " "
        Me.tableCell792.Weight = 0.098340647687567379R
        '
        'tableCell153
        '
        Me.tableCell153.Name = "tableCell153"
        Me.tableCell153.Text = " "
        Me.tableCell153.Weight = 0.098340645864198685R
        '
        'tableCell192
        '
        Me.tableCell192.Name = "tableCell192"
        Me.tableCell192.Text = " "
        Me.tableCell192.Weight = 0.098340645864198725R
        '
        'tableCell208
        '
        Me.tableCell208.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell208.Name = "tableCell208"
        Me.tableCell208.StylePriority.UseFont = False
        Me.tableCell208.Text = "Ngày"
        Me.tableCell208.Weight = 0.20410818746440207R
        '
        'tableCell21
        '
        Me.tableCell21.Name = "tableCell21"
        Me.tableCell21.Text = "39"
        Me.tableCell21.Weight = 0.098340645864198725R
        '
        'tableCell133
        '
        Me.tableCell133.Name = "tableCell133"
        Me.tableCell133.Text = " "
        Me.tableCell133.Weight = 0.098340647687567448R
        '
        'tableCell419
        '
        Me.tableCell419.Name = "tableCell419"
        Me.tableCell419.Text = " "
        Me.tableCell419.Weight = 0.098340645864198791R
        '
        'tableCell627
        '
        Me.tableCell627.Name = "tableCell627"
        Me.tableCell627.Text = " "
        Me.tableCell627.Weight = 0.098340647687567379R
        '
        'tableCell804
        '
        Me.tableCell804.Name = "tableCell804"
        Me.tableCell804.Text = " "
        Me.tableCell804.Weight = 0.098340645092365186R
        '
        'tableCell907
        '
        Me.tableCell907.Name = "tableCell907"
        Me.tableCell907.Text = " "
        Me.tableCell907.Weight = 0.098493182829384801R
        '
        'tableCell286
        '
        Me.tableCell286.Name = "tableCell286"
        Me.tableCell286.Text = " "
        Me.tableCell286.Weight = 0.098340645864198743R
        '
        'tableCell284
        '
        Me.tableCell284.Name = "tableCell284"
        Me.tableCell284.Text = " "
        Me.tableCell284.Weight = 0.09834064586419868R
        '
        'tableCell417
        '
        Me.tableCell417.Name = "tableCell417"
        Me.tableCell417.Text = " "
        Me.tableCell417.Weight = 0.098340645864198685R
        '
        'tableCell594
        '
        Me.tableCell594.Name = "tableCell594"
        Me.tableCell594.Text = " "
        Me.tableCell594.Weight = 0.098340647687567379R
        '
        'tableCell588
        '
        Me.tableCell588.Name = "tableCell588"
        Me.tableCell588.Text = " "
        Me.tableCell588.Weight = 0.098340645864198725R
        '
        'tableRow8
        '
        Me.tableRow8.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell207, Me.tableCell208, Me.tableCell209, Me.tableCell210, Me.tableCell211, Me.tableCell212, Me.tableCell213, Me.tableCell214, Me.tableCell215, Me.tableCell216, Me.tableCell217, Me.tableCell218, Me.tableCell219, Me.tableCell220, Me.tableCell221, Me.tableCell222, Me.tableCell223, Me.tableCell224, Me.tableCell225, Me.tableCell226, Me.tableCell227, Me.tableCell228, Me.tableCell229, Me.tableCell230, Me.tableCell231, Me.tableCell232, Me.tableCell233, Me.tableCell234, Me.tableCell235, Me.tableCell236, Me.tableCell237, Me.tableCell238, Me.tableCell239})
        Me.tableRow8.Name = "tableRow8"
        Me.tableRow8.Weight = 1.0R
        '
        'tableCell341
        '
        Me.tableCell341.Name = "tableCell341"
        Me.tableCell341.Text = " "
        Me.tableCell341.Weight = 0.098340647522431923R
        '
        'tableCell462
        '
        Me.tableCell462.Name = "tableCell462"
        Me.tableCell462.Text = " "
        Me.tableCell462.Weight = 0.098340647687567379R
        '
        'tableCell829
        '
        Me.tableCell829.Name = "tableCell829"
        Me.tableCell829.Text = " "
        Me.tableCell829.Weight = 0.098340648747579695R
        '
        'table8
        '
        Me.table8.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.table8.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.table8.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 546.8751!)
        Me.table8.Name = "table8"
        Me.table8.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRow28, Me.tableRow30, Me.tableRow29, Me.tableRow32, Me.tableRow33, Me.tableRow34, Me.tableRow31})
        Me.table8.SizeF = New System.Drawing.SizeF(1081.523!, 134.375!)
        Me.table8.StylePriority.UseBorders = False
        Me.table8.StylePriority.UseFont = False
        Me.table8.StylePriority.UseTextAlignment = False
        Me.table8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'tableCell91
        '
        Me.tableCell91.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell91.Name = "tableCell91"
        Me.tableCell91.StylePriority.UseBackColor = False
        Me.tableCell91.Text = " "
        Me.tableCell91.Weight = 0.098340645864198743R
        '
        'tableCell797
        '
        Me.tableCell797.Name = "tableCell797"
        Me.tableCell797.Text = " "
        Me.tableCell797.Weight = 0.098340648747579695R
        '
        'tableCell703
        '
        Me.tableCell703.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell703.Name = "tableCell703"
        Me.tableCell703.StylePriority.UseFont = False
        Me.tableCell703.Text = "Ngày"
        Me.tableCell703.Weight = 0.20410818746440207R
        '
        'table3
        '
        Me.table3.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.table3.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.table3.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 0.0!)
        Me.table3.Name = "table3"
        Me.table3.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRow3, Me.tableRow5, Me.tableRow6, Me.tableRow7, Me.tableRow4})
        Me.table3.SizeF = New System.Drawing.SizeF(1081.523!, 109.375!)
        Me.table3.StylePriority.UseBorders = False
        Me.table3.StylePriority.UseFont = False
        Me.table3.StylePriority.UseTextAlignment = False
        Me.table3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'tableCell206
        '
        Me.tableCell206.Name = "tableCell206"
        Me.tableCell206.Text = " "
        Me.tableCell206.Weight = 0.098341075473472207R
        '
        'tableCell557
        '
        Me.tableCell557.Name = "tableCell557"
        Me.tableCell557.Text = "23"
        Me.tableCell557.Weight = 0.098340645864198704R
        '
        'tableCell277
        '
        Me.tableCell277.Name = "tableCell277"
        Me.tableCell277.Text = " "
        Me.tableCell277.Weight = 0.098340646934640257R
        '
        'tableCell60
        '
        Me.tableCell60.Name = "tableCell60"
        Me.tableCell60.Text = "13"
        Me.tableCell60.Weight = 0.098340645864198704R
        '
        'tableCell492
        '
        Me.tableCell492.Name = "tableCell492"
        Me.tableCell492.Text = " "
        Me.tableCell492.Weight = 0.098340645864198729R
        '
        'tableCell196
        '
        Me.tableCell196.Name = "tableCell196"
        Me.tableCell196.Text = " "
        Me.tableCell196.Weight = 0.098340647687567379R
        '
        'tableCell328
        '
        Me.tableCell328.Name = "tableCell328"
        Me.tableCell328.Text = " "
        Me.tableCell328.Weight = 0.098340647687567379R
        '
        'tableCell120
        '
        Me.tableCell120.Name = "tableCell120"
        Me.tableCell120.Text = " "
        Me.tableCell120.Weight = 0.098340645864198685R
        '
        'tableCell857
        '
        Me.tableCell857.Name = "tableCell857"
        Me.tableCell857.Text = " "
        Me.tableCell857.Weight = 0.098340647687567371R
        '
        'tableCell336
        '
        Me.tableCell336.Name = "tableCell336"
        Me.tableCell336.Text = " "
        Me.tableCell336.Weight = 0.098340643527145871R
        '
        'tableCell75
        '
        Me.tableCell75.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.tableCell75.Name = "tableCell75"
        Me.tableCell75.StylePriority.UseBorders = False
        Me.tableCell75.Text = " "
        Me.tableCell75.Weight = 0.060005536749165753R
        '
        'tableRow14
        '
        Me.tableRow14.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell405, Me.tableCell406, Me.tableCell407, Me.tableCell408, Me.tableCell409, Me.tableCell410, Me.tableCell411, Me.tableCell412, Me.tableCell413, Me.tableCell414, Me.tableCell415, Me.tableCell416, Me.tableCell417, Me.tableCell418, Me.tableCell419, Me.tableCell420, Me.tableCell421, Me.tableCell422, Me.tableCell423, Me.tableCell424, Me.tableCell425, Me.tableCell426, Me.tableCell427, Me.tableCell428, Me.tableCell429, Me.tableCell430, Me.tableCell431, Me.tableCell432, Me.tableCell433, Me.tableCell434, Me.tableCell435, Me.tableCell436, Me.tableCell437})
        Me.tableRow14.Name = "tableRow14"
        Me.tableRow14.Weight = 1.0R
        '
        'tableCell632
        '
        Me.tableCell632.Name = "tableCell632"
        Me.tableCell632.Text = " "
        Me.tableCell632.Weight = 0.098340648747579695R
        '
        'tableCell664
        '
        Me.tableCell664.Name = "tableCell664"
        Me.tableCell664.Text = " "
        Me.tableCell664.Weight = 0.098340648747579695R
        '
        'tableCell264
        '
        Me.tableCell264.Name = "tableCell264"
        Me.tableCell264.Text = " "
        Me.tableCell264.Weight = 0.098340647687567379R
        '
        'tableCell795
        '
        Me.tableCell795.Name = "tableCell795"
        Me.tableCell795.Text = " "
        Me.tableCell795.Weight = 0.098340648747579679R
        '
        'tableCell561
        '
        Me.tableCell561.Name = "tableCell561"
        Me.tableCell561.Text = "20"
        Me.tableCell561.Weight = 0.098340647687567379R
        '
        'tableCell689
        '
        Me.tableCell689.Name = "tableCell689"
        Me.tableCell689.Text = " "
        Me.tableCell689.Weight = 0.098340645864198704R
        '
        'tableCell399
        '
        Me.tableCell399.Name = "tableCell399"
        Me.tableCell399.Text = "10"
        Me.tableCell399.Weight = 0.098340648747579679R
        '
        'tableCell822
        '
        Me.tableCell822.Name = "tableCell822"
        Me.tableCell822.Text = " "
        Me.tableCell822.Weight = 0.098340645864198729R
        '
        'tableCell819
        '
        Me.tableCell819.Name = "tableCell819"
        Me.tableCell819.Text = " "
        Me.tableCell819.Weight = 0.098340645864198725R
        '
        'tableCell71
        '
        Me.tableCell71.Name = "tableCell71"
        Me.tableCell71.Text = "29"
        Me.tableCell71.Weight = 0.098340643527145871R
        '
        'tableRow15
        '
        Me.tableRow15.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell438, Me.tableCell439, Me.tableCell440, Me.tableCell441, Me.tableCell442, Me.tableCell443, Me.tableCell444, Me.tableCell445, Me.tableCell446, Me.tableCell447, Me.tableCell448, Me.tableCell449, Me.tableCell450, Me.tableCell451, Me.tableCell452, Me.tableCell453, Me.tableCell454, Me.tableCell455, Me.tableCell456, Me.tableCell457, Me.tableCell458, Me.tableCell459, Me.tableCell460, Me.tableCell461, Me.tableCell462, Me.tableCell463, Me.tableCell464, Me.tableCell465, Me.tableCell466, Me.tableCell467, Me.tableCell468, Me.tableCell469, Me.tableCell470})
        Me.tableRow15.Name = "tableRow15"
        Me.tableRow15.Weight = 1.0R
        '
        'tableCell44
        '
        Me.tableCell44.Name = "tableCell44"
        Me.tableCell44.Text = "21"
        Me.tableCell44.Weight = 0.098340645092365186R
        '
        'tableCell742
        '
        Me.tableCell742.BackColor = System.Drawing.Color.Transparent
        Me.tableCell742.Name = "tableCell742"
        Me.tableCell742.StylePriority.UseBackColor = False
        Me.tableCell742.StylePriority.UseBorderColor = False
        Me.tableCell742.StylePriority.UseForeColor = False
        Me.tableCell742.Text = " "
        Me.tableCell742.Weight = 0.098340647747322292R
        '
        'tableCell500
        '
        Me.tableCell500.Name = "tableCell500"
        Me.tableCell500.Text = " "
        Me.tableCell500.Weight = 0.098340648747579695R
        '
        'tableCell95
        '
        Me.tableCell95.Name = "tableCell95"
        Me.tableCell95.Text = " "
        Me.tableCell95.Weight = 0.098340645864198704R
        '
        'tableCell1
        '
        Me.tableCell1.Name = "tableCell1"
        Me.tableCell1.Text = "02/2013"
        Me.tableCell1.Weight = 0.29146710593155552R
        '
        'tableRow27
        '
        Me.tableRow27.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell834, Me.tableCell835, Me.tableCell836, Me.tableCell837, Me.tableCell838, Me.tableCell839, Me.tableCell840, Me.tableCell841, Me.tableCell842, Me.tableCell843, Me.tableCell844, Me.tableCell845, Me.tableCell846, Me.tableCell847, Me.tableCell848, Me.tableCell849, Me.tableCell850, Me.tableCell851, Me.tableCell852, Me.tableCell853, Me.tableCell854, Me.tableCell855, Me.tableCell856, Me.tableCell857, Me.tableCell858, Me.tableCell859, Me.tableCell860, Me.tableCell861, Me.tableCell862, Me.tableCell863, Me.tableCell864, Me.tableCell865, Me.tableCell866})
        Me.tableRow27.Name = "tableRow27"
        Me.tableRow27.Weight = 1.0R
        '
        'tableCell499
        '
        Me.tableCell499.Name = "tableCell499"
        Me.tableCell499.Text = " "
        Me.tableCell499.Weight = 0.098340648747579695R
        '
        'tableCell456
        '
        Me.tableCell456.Name = "tableCell456"
        Me.tableCell456.Text = " "
        Me.tableCell456.Weight = 0.098340645864198725R
        '
        'tableCell443
        '
        Me.tableCell443.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell443.Name = "tableCell443"
        Me.tableCell443.StylePriority.UseBackColor = False
        Me.tableCell443.Text = " "
        Me.tableCell443.Weight = 0.098340648661900494R
        '
        'tableRow7
        '
        Me.tableRow7.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell174, Me.tableCell175, Me.tableCell176, Me.tableCell177, Me.tableCell178, Me.tableCell179, Me.tableCell180, Me.tableCell181, Me.tableCell182, Me.tableCell183, Me.tableCell184, Me.tableCell185, Me.tableCell186, Me.tableCell187, Me.tableCell188, Me.tableCell189, Me.tableCell190, Me.tableCell191, Me.tableCell192, Me.tableCell193, Me.tableCell194, Me.tableCell195, Me.tableCell196, Me.tableCell197, Me.tableCell198, Me.tableCell199, Me.tableCell200, Me.tableCell201, Me.tableCell202, Me.tableCell203, Me.tableCell204, Me.tableCell205, Me.tableCell206})
        Me.tableRow7.Name = "tableRow7"
        Me.tableRow7.Weight = 1.0R
        '
        'tableCell482
        '
        Me.tableCell482.Name = "tableCell482"
        Me.tableCell482.Text = " "
        Me.tableCell482.Weight = 0.098340645864198685R
        '
        'tableCell450
        '
        Me.tableCell450.Name = "tableCell450"
        Me.tableCell450.Text = " "
        Me.tableCell450.Weight = 0.098340645864198691R
        '
        'tableCell415
        '
        Me.tableCell415.Name = "tableCell415"
        Me.tableCell415.Text = " "
        Me.tableCell415.Weight = 0.098340650362073764R
        '
        'tableRow32
        '
        Me.tableRow32.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell899, Me.tableCell900, Me.tableCell901, Me.tableCell902, Me.tableCell903, Me.tableCell904, Me.tableCell905, Me.tableCell906})
        Me.tableRow32.Name = "tableRow32"
        Me.tableRow32.Weight = 1.0R
        '
        'tableCell210
        '
        Me.tableCell210.Name = "tableCell210"
        Me.tableCell210.Text = "22"
        Me.tableCell210.Weight = 0.098340645092365186R
        '
        'tableCell377
        '
        Me.tableCell377.Name = "tableCell377"
        Me.tableCell377.Text = "06"
        Me.tableCell377.Weight = 0.098340648661900502R
        '
        'tableCell199
        '
        Me.tableCell199.Name = "tableCell199"
        Me.tableCell199.Text = " "
        Me.tableCell199.Weight = 0.098340647687567448R
        '
        'tableRow16
        '
        Me.tableRow16.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell471, Me.tableCell472, Me.tableCell473, Me.tableCell474, Me.tableCell475, Me.tableCell476, Me.tableCell477, Me.tableCell478, Me.tableCell479, Me.tableCell480, Me.tableCell481, Me.tableCell482, Me.tableCell483, Me.tableCell484, Me.tableCell485, Me.tableCell486, Me.tableCell487, Me.tableCell488, Me.tableCell489, Me.tableCell490, Me.tableCell491, Me.tableCell492, Me.tableCell493, Me.tableCell494, Me.tableCell495, Me.tableCell496, Me.tableCell497, Me.tableCell498, Me.tableCell499, Me.tableCell500, Me.tableCell501, Me.tableCell502, Me.tableCell503})
        Me.tableRow16.Name = "tableRow16"
        Me.tableRow16.Weight = 1.0R
        '
        'tableCell583
        '
        Me.tableCell583.Name = "tableCell583"
        Me.tableCell583.Text = " "
        Me.tableCell583.Weight = 0.098340645864198743R
        '
        'tableCell853
        '
        Me.tableCell853.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell853.Name = "tableCell853"
        Me.tableCell853.StylePriority.UseBackColor = False
        Me.tableCell853.Text = " "
        Me.tableCell853.Weight = 0.098340645864198704R
        '
        'tableCell47
        '
        Me.tableCell47.Name = "tableCell47"
        Me.tableCell47.Text = "11"
        Me.tableCell47.Weight = 0.098340647747322292R
        '
        'tableCell896
        '
        Me.tableCell896.Name = "tableCell896"
        Me.tableCell896.Text = " "
        Me.tableCell896.Weight = 0.59316021045089553R
        '
        'tableCell899
        '
        Me.tableCell899.Name = "tableCell899"
        Me.tableCell899.Text = " "
        Me.tableCell899.Weight = 0.098493182829384801R
        '
        'tableCell403
        '
        Me.tableCell403.Name = "tableCell403"
        Me.tableCell403.Text = "07"
        Me.tableCell403.Weight = 0.0983406435271459R
        '
        'tableCell498
        '
        Me.tableCell498.Name = "tableCell498"
        Me.tableCell498.Text = " "
        Me.tableCell498.Weight = 0.098340648747579679R
        '
        'tableCell266
        '
        Me.tableCell266.Name = "tableCell266"
        Me.tableCell266.Text = " "
        Me.tableCell266.Weight = 0.098340645119014616R
        '
        'tableCell300
        '
        Me.tableCell300.Name = "tableCell300"
        Me.tableCell300.Text = " "
        Me.tableCell300.Weight = 0.098340648747579679R
        '
        'tableCell340
        '
        Me.tableCell340.Name = "tableCell340"
        Me.tableCell340.Text = "Chiều(4-6)"
        Me.tableCell340.Weight = 0.20410818746440207R
        '
        'tableCell681
        '
        Me.tableCell681.Name = "tableCell681"
        Me.tableCell681.Text = " "
        Me.tableCell681.Weight = 0.098340645864198685R
        '
        'tableCell283
        '
        Me.tableCell283.Name = "tableCell283"
        Me.tableCell283.Text = " "
        Me.tableCell283.Weight = 0.098340650362073764R
        '
        'tableCell437
        '
        Me.tableCell437.Name = "tableCell437"
        Me.tableCell437.Text = " "
        Me.tableCell437.Weight = 0.098341075473472207R
        '
        'tableCell258
        '
        Me.tableCell258.Name = "tableCell258"
        Me.tableCell258.Text = " "
        Me.tableCell258.Weight = 0.098340645864198725R
        '
        'tableCell505
        '
        Me.tableCell505.Name = "tableCell505"
        Me.tableCell505.Text = "Chiều(4-6)"
        Me.tableCell505.Weight = 0.20410818746440207R
        '
        'tableCell815
        '
        Me.tableCell815.Name = "tableCell815"
        Me.tableCell815.Text = " "
        Me.tableCell815.Weight = 0.098340645864198791R
        '
        'tableCell276
        '
        Me.tableCell276.Name = "tableCell276"
        Me.tableCell276.Text = " "
        Me.tableCell276.Weight = 0.098340645092365186R
        '
        'tableCell715
        '
        Me.tableCell715.Name = "tableCell715"
        Me.tableCell715.Text = "05"
        Me.tableCell715.Weight = 0.098340645864198743R
        '
        'tableCell140
        '
        Me.tableCell140.Name = "tableCell140"
        Me.tableCell140.Text = " "
        Me.tableCell140.Weight = 0.098341075473472207R
        '
        'tableCell535
        '
        Me.tableCell535.Name = "tableCell535"
        Me.tableCell535.Text = " "
        Me.tableCell535.Weight = 0.0983406435271459R
        '
        'tableCell624
        '
        Me.tableCell624.Name = "tableCell624"
        Me.tableCell624.Text = " "
        Me.tableCell624.Weight = 0.098340645864198729R
        '
        'tableCell113
        '
        Me.tableCell113.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell113.Name = "tableCell113"
        Me.tableCell113.StylePriority.UseBackColor = False
        Me.tableCell113.Text = " "
        Me.tableCell113.Weight = 0.098340648661900494R
        '
        'tableCell920
        '
        Me.tableCell920.Name = "tableCell920"
        Me.tableCell920.Text = " "
        Me.tableCell920.Weight = 0.59316021045089553R
        '
        'tableCell344
        '
        Me.tableCell344.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell344.Name = "tableCell344"
        Me.tableCell344.StylePriority.UseBackColor = False
        Me.tableCell344.Text = " "
        Me.tableCell344.Weight = 0.098340648661900494R
        '
        'tableCell680
        '
        Me.tableCell680.Name = "tableCell680"
        Me.tableCell680.Text = " "
        Me.tableCell680.Weight = 0.098340645864198685R
        '
        'tableCell472
        '
        Me.tableCell472.Name = "tableCell472"
        Me.tableCell472.Text = "Chiều(1-3)"
        Me.tableCell472.Weight = 0.20410818746440207R
        '
        'tableCell507
        '
        Me.tableCell507.Name = "tableCell507"
        Me.tableCell507.Text = " "
        Me.tableCell507.Weight = 0.098340645092365186R
        '
        'tableCell801
        '
        Me.tableCell801.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.tableCell801.Name = "tableCell801"
        Me.tableCell801.StylePriority.UseBorders = False
        Me.tableCell801.Text = " "
        Me.tableCell801.Weight = 0.060005536749165753R
        '
        'tableCell800
        '
        Me.tableCell800.Name = "tableCell800"
        Me.tableCell800.Text = " "
        Me.tableCell800.Weight = 0.098341075473472207R
        '
        'tableCell598
        '
        Me.tableCell598.Name = "tableCell598"
        Me.tableCell598.Text = " "
        Me.tableCell598.Weight = 0.098340648747579695R
        '
        'tableCell262
        '
        Me.tableCell262.Name = "tableCell262"
        Me.tableCell262.Text = " "
        Me.tableCell262.Weight = 0.098340647687567379R
        '
        'tableCell885
        '
        Me.tableCell885.Name = "tableCell885"
        Me.tableCell885.Text = " "
        Me.tableCell885.Weight = 0.21074184347020508R
        '
        'tableCell274
        '
        Me.tableCell274.Name = "tableCell274"
        Me.tableCell274.Text = "Sáng(4-6)"
        Me.tableCell274.Weight = 0.20410818746440207R
        '
        'tableCell364
        '
        Me.tableCell364.Name = "tableCell364"
        Me.tableCell364.Text = " "
        Me.tableCell364.Weight = 0.098340647687567448R
        '
        'tableCell473
        '
        Me.tableCell473.Name = "tableCell473"
        Me.tableCell473.Text = " "
        Me.tableCell473.Weight = 0.098340647522431923R
        '
        'tableCell584
        '
        Me.tableCell584.Name = "tableCell584"
        Me.tableCell584.Text = " "
        Me.tableCell584.Weight = 0.098340645864198791R
        '
        'tableCell828
        '
        Me.tableCell828.Name = "tableCell828"
        Me.tableCell828.Text = " "
        Me.tableCell828.Weight = 0.098340648747579679R
        '
        'tableCell362
        '
        Me.tableCell362.Name = "tableCell362"
        Me.tableCell362.Text = " "
        Me.tableCell362.Weight = 0.098340647687567371R
        '
        'tableCell752
        '
        Me.tableCell752.Name = "tableCell752"
        Me.tableCell752.Text = " "
        Me.tableCell752.Weight = 0.098340645864198632R
        '
        'tableRow13
        '
        Me.tableRow13.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell372, Me.tableCell373, Me.tableCell374, Me.tableCell375, Me.tableCell376, Me.tableCell377, Me.tableCell378, Me.tableCell379, Me.tableCell380, Me.tableCell381, Me.tableCell382, Me.tableCell383, Me.tableCell384, Me.tableCell385, Me.tableCell386, Me.tableCell387, Me.tableCell388, Me.tableCell389, Me.tableCell390, Me.tableCell391, Me.tableCell392, Me.tableCell393, Me.tableCell394, Me.tableCell395, Me.tableCell396, Me.tableCell397, Me.tableCell398, Me.tableCell399, Me.tableCell400, Me.tableCell401, Me.tableCell402, Me.tableCell403, Me.tableCell404})
        Me.tableRow13.Name = "tableRow13"
        Me.tableRow13.Weight = 1.0R
        '
        'tableCell641
        '
        Me.tableCell641.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell641.Name = "tableCell641"
        Me.tableCell641.StylePriority.UseBackColor = False
        Me.tableCell641.Text = " "
        Me.tableCell641.Weight = 0.098340648661900494R
        '
        'tableCell718
        '
        Me.tableCell718.Name = "tableCell718"
        Me.tableCell718.Text = "26"
        Me.tableCell718.Weight = 0.098340645864198743R
        '
        'tableCell200
        '
        Me.tableCell200.Name = "tableCell200"
        Me.tableCell200.Text = " "
        Me.tableCell200.Weight = 0.098340645119014616R
        '
        'tableCell85
        '
        Me.tableCell85.Name = "tableCell85"
        Me.tableCell85.Text = " "
        Me.tableCell85.Weight = 0.098340650362073764R
        '
        'tableCell37
        '
        Me.tableCell37.Name = "tableCell37"
        Me.tableCell37.Text = "49"
        Me.tableCell37.Weight = 0.098340648747579695R
        '
        'tableCell459
        '
        Me.tableCell459.Name = "tableCell459"
        Me.tableCell459.Text = " "
        Me.tableCell459.Weight = 0.098340645864198729R
        '
        'tableCell719
        '
        Me.tableCell719.Name = "tableCell719"
        Me.tableCell719.Text = "03"
        Me.tableCell719.Weight = 0.098340645864198632R
        '
        'tableCell123
        '
        Me.tableCell123.Name = "tableCell123"
        Me.tableCell123.Text = " "
        Me.tableCell123.Weight = 0.098340645864198596R
        '
        'tableCell629
        '
        Me.tableCell629.Name = "tableCell629"
        Me.tableCell629.Text = " "
        Me.tableCell629.Weight = 0.098340645119014616R
        '
        'thoikhoabieu
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.TopMargin, Me.Detail, Me.BottomMargin, Me.PageHeader, Me.PageFooter})
        Me.Margins = New System.Drawing.Printing.Margins(35, 32, 20, 20)
        Me.PageHeight = 827
        Me.PageWidth = 1169
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4Rotated
        Me.Version = "10.1"
        CType(Me.table7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.table2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.table4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.table6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.table5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.table1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.table8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.table3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
End Class
