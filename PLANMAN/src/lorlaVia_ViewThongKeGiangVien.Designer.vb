<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_ViewThongKeGiangVien
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chartDonutThus = New DevExpress.XtraCharts.ChartControl()
        Me.chartLineThus = New DevExpress.XtraCharts.ChartControl()
        Me.SplitThu = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SplitTiet = New DevExpress.XtraEditors.SplitContainerControl()
        Me.chartDonutTiets = New DevExpress.XtraCharts.ChartControl()
        Me.chartLineTiets = New DevExpress.XtraCharts.ChartControl()
        Me.SplitMain = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SplitMon = New DevExpress.XtraEditors.SplitContainerControl()
        Me.chartDonutMons = New DevExpress.XtraCharts.ChartControl()
        Me.chartLineMons = New DevExpress.XtraCharts.ChartControl()
        Me.SplitThuPhong = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SplitTietMon = New DevExpress.XtraEditors.SplitContainerControl()
        Me.chartLinePhongs = New DevExpress.XtraCharts.ChartControl()
        CType(Me.chartDonutThus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chartLineThus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitThu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitThu.SuspendLayout()
        CType(Me.SplitTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitTiet.SuspendLayout()
        CType(Me.chartDonutTiets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chartLineTiets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitMain.SuspendLayout()
        CType(Me.SplitMon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitMon.SuspendLayout()
        CType(Me.chartDonutMons, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chartLineMons, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitThuPhong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitThuPhong.SuspendLayout()
        CType(Me.SplitTietMon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitTietMon.SuspendLayout()
        CType(Me.chartLinePhongs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chartDonutThus
        '
        Me.chartDonutThus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartDonutThus.Legend.Name = "Default Legend"
        Me.chartDonutThus.Location = New System.Drawing.Point(0, 0)
        Me.chartDonutThus.Name = "chartDonutThus"
        Me.chartDonutThus.SeriesSerializable = New DevExpress.XtraCharts.Series(-1) {}
        Me.chartDonutThus.Size = New System.Drawing.Size(155, 276)
        Me.chartDonutThus.TabIndex = 0
        '
        'chartLineThus
        '
        Me.chartLineThus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartLineThus.Legend.Name = "Default Legend"
        Me.chartLineThus.Location = New System.Drawing.Point(0, 0)
        Me.chartLineThus.Name = "chartLineThus"
        Me.chartLineThus.SeriesSerializable = New DevExpress.XtraCharts.Series(-1) {}
        Me.chartLineThus.Size = New System.Drawing.Size(340, 276)
        Me.chartLineThus.TabIndex = 1
        '
        'SplitThu
        '
        Me.SplitThu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitThu.Location = New System.Drawing.Point(0, 0)
        Me.SplitThu.Name = "SplitThu"
        '
        'SplitThu.Panel1
        '
        Me.SplitThu.Panel1.Controls.Add(Me.chartDonutThus)
        Me.SplitThu.Panel1.Text = "Panel1"
        '
        'SplitThu.Panel2
        '
        Me.SplitThu.Panel2.Controls.Add(Me.chartLineThus)
        Me.SplitThu.Panel2.Text = "Panel2"
        Me.SplitThu.Size = New System.Drawing.Size(500, 276)
        Me.SplitThu.SplitterPosition = 155
        Me.SplitThu.TabIndex = 2
        Me.SplitThu.Text = "SplitContainerControl1"
        '
        'SplitTiet
        '
        Me.SplitTiet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitTiet.Location = New System.Drawing.Point(0, 0)
        Me.SplitTiet.Name = "SplitTiet"
        '
        'SplitTiet.Panel1
        '
        Me.SplitTiet.Panel1.Controls.Add(Me.chartDonutTiets)
        Me.SplitTiet.Panel1.Text = "Panel1"
        '
        'SplitTiet.Panel2
        '
        Me.SplitTiet.Panel2.Controls.Add(Me.chartLineTiets)
        Me.SplitTiet.Panel2.Text = "Panel2"
        Me.SplitTiet.Size = New System.Drawing.Size(496, 277)
        Me.SplitTiet.SplitterPosition = 164
        Me.SplitTiet.TabIndex = 3
        Me.SplitTiet.Text = "SplitContainerControl1"
        '
        'chartDonutTiets
        '
        Me.chartDonutTiets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartDonutTiets.Legend.Name = "Default Legend"
        Me.chartDonutTiets.Location = New System.Drawing.Point(0, 0)
        Me.chartDonutTiets.Name = "chartDonutTiets"
        Me.chartDonutTiets.SeriesSerializable = New DevExpress.XtraCharts.Series(-1) {}
        Me.chartDonutTiets.Size = New System.Drawing.Size(164, 277)
        Me.chartDonutTiets.TabIndex = 0
        '
        'chartLineTiets
        '
        Me.chartLineTiets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartLineTiets.Legend.Name = "Default Legend"
        Me.chartLineTiets.Location = New System.Drawing.Point(0, 0)
        Me.chartLineTiets.Name = "chartLineTiets"
        Me.chartLineTiets.SeriesSerializable = New DevExpress.XtraCharts.Series(-1) {}
        Me.chartLineTiets.Size = New System.Drawing.Size(327, 277)
        Me.chartLineTiets.TabIndex = 1
        '
        'SplitMain
        '
        Me.SplitMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitMain.Location = New System.Drawing.Point(3, 3)
        Me.SplitMain.Name = "SplitMain"
        '
        'SplitMain.Panel1
        '
        Me.SplitMain.Panel1.Controls.Add(Me.SplitThuPhong)
        Me.SplitMain.Panel1.Text = "Panel1"
        '
        'SplitMain.Panel2
        '
        Me.SplitMain.Panel2.Controls.Add(Me.SplitTietMon)
        Me.SplitMain.Panel2.Text = "Panel2"
        Me.SplitMain.Size = New System.Drawing.Size(1001, 555)
        Me.SplitMain.SplitterPosition = 500
        Me.SplitMain.TabIndex = 6
        Me.SplitMain.Text = "SplitContainerControl1"
        '
        'SplitMon
        '
        Me.SplitMon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitMon.Location = New System.Drawing.Point(0, 0)
        Me.SplitMon.Name = "SplitMon"
        '
        'SplitMon.Panel1
        '
        Me.SplitMon.Panel1.Controls.Add(Me.chartDonutMons)
        Me.SplitMon.Panel1.Text = "Panel1"
        '
        'SplitMon.Panel2
        '
        Me.SplitMon.Panel2.Controls.Add(Me.chartLineMons)
        Me.SplitMon.Panel2.Text = "Panel2"
        Me.SplitMon.Size = New System.Drawing.Size(496, 273)
        Me.SplitMon.SplitterPosition = 333
        Me.SplitMon.TabIndex = 5
        Me.SplitMon.Text = "SplitContainerControl1"
        '
        'chartDonutMons
        '
        Me.chartDonutMons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartDonutMons.Legend.Name = "Default Legend"
        Me.chartDonutMons.Location = New System.Drawing.Point(0, 0)
        Me.chartDonutMons.Name = "chartDonutMons"
        Me.chartDonutMons.SeriesSerializable = New DevExpress.XtraCharts.Series(-1) {}
        Me.chartDonutMons.Size = New System.Drawing.Size(333, 273)
        Me.chartDonutMons.TabIndex = 0
        '
        'chartLineMons
        '
        Me.chartLineMons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartLineMons.Legend.Name = "Default Legend"
        Me.chartLineMons.Location = New System.Drawing.Point(0, 0)
        Me.chartLineMons.Name = "chartLineMons"
        Me.chartLineMons.SeriesSerializable = New DevExpress.XtraCharts.Series(-1) {}
        Me.chartLineMons.Size = New System.Drawing.Size(158, 273)
        Me.chartLineMons.TabIndex = 1
        '
        'SplitThuPhong
        '
        Me.SplitThuPhong.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitThuPhong.Horizontal = False
        Me.SplitThuPhong.Location = New System.Drawing.Point(0, 0)
        Me.SplitThuPhong.Name = "SplitThuPhong"
        '
        'SplitThuPhong.Panel1
        '
        Me.SplitThuPhong.Panel1.Controls.Add(Me.SplitThu)
        Me.SplitThuPhong.Panel1.Text = "Panel1"
        '
        'SplitThuPhong.Panel2
        '
        Me.SplitThuPhong.Panel2.Controls.Add(Me.chartLinePhongs)
        Me.SplitThuPhong.Panel2.Text = "Panel2"
        Me.SplitThuPhong.Size = New System.Drawing.Size(500, 555)
        Me.SplitThuPhong.SplitterPosition = 276
        Me.SplitThuPhong.TabIndex = 7
        Me.SplitThuPhong.Text = "SplitContainerControl1"
        '
        'SplitTietMon
        '
        Me.SplitTietMon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitTietMon.Horizontal = False
        Me.SplitTietMon.Location = New System.Drawing.Point(0, 0)
        Me.SplitTietMon.Name = "SplitTietMon"
        '
        'SplitTietMon.Panel1
        '
        Me.SplitTietMon.Panel1.Controls.Add(Me.SplitTiet)
        Me.SplitTietMon.Panel1.Text = "Panel1"
        '
        'SplitTietMon.Panel2
        '
        Me.SplitTietMon.Panel2.Controls.Add(Me.SplitMon)
        Me.SplitTietMon.Panel2.Text = "Panel2"
        Me.SplitTietMon.Size = New System.Drawing.Size(496, 555)
        Me.SplitTietMon.SplitterPosition = 277
        Me.SplitTietMon.TabIndex = 8
        Me.SplitTietMon.Text = "SplitContainerControl2"
        '
        'chartLinePhongs
        '
        Me.chartLinePhongs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartLinePhongs.Legend.Name = "Default Legend"
        Me.chartLinePhongs.Location = New System.Drawing.Point(0, 0)
        Me.chartLinePhongs.Name = "chartLinePhongs"
        Me.chartLinePhongs.SeriesSerializable = New DevExpress.XtraCharts.Series(-1) {}
        Me.chartLinePhongs.Size = New System.Drawing.Size(500, 274)
        Me.chartLinePhongs.TabIndex = 5
        '
        'lorlaVia_ViewThongKeGiangVien
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1011, 563)
        Me.Controls.Add(Me.SplitMain)
        Me.Name = "lorlaVia_ViewThongKeGiangVien"
        Me.Text = "lorlaVia_ViewThongKeGiangVien"
        CType(Me.chartDonutThus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chartLineThus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitThu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitThu.ResumeLayout(False)
        CType(Me.SplitTiet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitTiet.ResumeLayout(False)
        CType(Me.chartDonutTiets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chartLineTiets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitMain.ResumeLayout(False)
        CType(Me.SplitMon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitMon.ResumeLayout(False)
        CType(Me.chartDonutMons, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chartLineMons, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitThuPhong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitThuPhong.ResumeLayout(False)
        CType(Me.SplitTietMon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitTietMon.ResumeLayout(False)
        CType(Me.chartLinePhongs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chartDonutThus As DevExpress.XtraCharts.ChartControl
    Friend WithEvents chartLineThus As DevExpress.XtraCharts.ChartControl
    Friend WithEvents SplitThu As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents SplitMain As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents SplitTiet As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents chartDonutTiets As DevExpress.XtraCharts.ChartControl
    Friend WithEvents chartLineTiets As DevExpress.XtraCharts.ChartControl
    Friend WithEvents SplitMon As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents chartDonutMons As DevExpress.XtraCharts.ChartControl
    Friend WithEvents chartLineMons As DevExpress.XtraCharts.ChartControl
    Friend WithEvents SplitThuPhong As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents SplitTietMon As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents chartLinePhongs As DevExpress.XtraCharts.ChartControl
End Class
