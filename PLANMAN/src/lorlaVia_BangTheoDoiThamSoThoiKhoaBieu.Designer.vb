<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_BangTheoDoiThamSoThoiKhoaBieu
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabPaneThamSos = New DevExpress.XtraBars.Navigation.TabPane()
        Me.tabGiaoVien = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.tabMonHoc = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.tabPhongHoc = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.tabThamSoKhac = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.tabTaoDotXep = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.tabXepLich = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        CType(Me.TabPaneThamSos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPaneThamSos.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabPaneThamSos
        '
        Me.TabPaneThamSos.Controls.Add(Me.tabGiaoVien)
        Me.TabPaneThamSos.Controls.Add(Me.tabMonHoc)
        Me.TabPaneThamSos.Controls.Add(Me.tabPhongHoc)
        Me.TabPaneThamSos.Controls.Add(Me.tabThamSoKhac)
        Me.TabPaneThamSos.Controls.Add(Me.tabTaoDotXep)
        Me.TabPaneThamSos.Controls.Add(Me.tabXepLich)
        Me.TabPaneThamSos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPaneThamSos.Location = New System.Drawing.Point(0, 0)
        Me.TabPaneThamSos.Name = "TabPaneThamSos"
        Me.TabPaneThamSos.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tabGiaoVien, Me.tabPhongHoc, Me.tabMonHoc, Me.tabThamSoKhac, Me.tabTaoDotXep, Me.tabXepLich})
        Me.TabPaneThamSos.RegularSize = New System.Drawing.Size(1087, 633)
        Me.TabPaneThamSos.SelectedPage = Me.tabGiaoVien
        Me.TabPaneThamSos.Size = New System.Drawing.Size(1087, 633)
        Me.TabPaneThamSos.TabIndex = 0
        Me.TabPaneThamSos.Text = "TabPane1"
        '
        'tabGiaoVien
        '
        Me.tabGiaoVien.Caption = "B1: Tham số giáo viên"
        Me.tabGiaoVien.Name = "tabGiaoVien"
        Me.tabGiaoVien.Size = New System.Drawing.Size(1069, 588)
        '
        'tabMonHoc
        '
        Me.tabMonHoc.Caption = "B3: Tham số môn học"
        Me.tabMonHoc.Name = "tabMonHoc"
        Me.tabMonHoc.Size = New System.Drawing.Size(1087, 633)
        '
        'tabPhongHoc
        '
        Me.tabPhongHoc.Caption = "B2: Tham số phòng học"
        Me.tabPhongHoc.Name = "tabPhongHoc"
        Me.tabPhongHoc.Size = New System.Drawing.Size(1087, 633)
        '
        'tabThamSoKhac
        '
        Me.tabThamSoKhac.Caption = "B4: Tham số khác"
        Me.tabThamSoKhac.Name = "tabThamSoKhac"
        Me.tabThamSoKhac.Size = New System.Drawing.Size(1087, 633)
        '
        'tabTaoDotXep
        '
        Me.tabTaoDotXep.Caption = "B5: Khoanh vùng dữ liệu xếp"
        Me.tabTaoDotXep.Name = "tabTaoDotXep"
        Me.tabTaoDotXep.Size = New System.Drawing.Size(1087, 633)
        '
        'tabXepLich
        '
        Me.tabXepLich.Caption = "B6: Xếp lịch"
        Me.tabXepLich.Name = "tabXepLich"
        Me.tabXepLich.Size = New System.Drawing.Size(1087, 633)
        '
        'lorlaVia_BangTheoDoiThamSoThoiKhoaBieu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1087, 633)
        Me.Controls.Add(Me.TabPaneThamSos)
        Me.Name = "lorlaVia_BangTheoDoiThamSoThoiKhoaBieu"
        Me.Text = "lorlaVia_BangTheoDoiThamSoThoiKhoaBieu"
        CType(Me.TabPaneThamSos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPaneThamSos.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabPaneThamSos As DevExpress.XtraBars.Navigation.TabPane
    Friend WithEvents tabGiaoVien As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents tabPhongHoc As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents tabMonHoc As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents tabThamSoKhac As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents tabTaoDotXep As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents tabXepLich As DevExpress.XtraBars.Navigation.TabNavigationPage
End Class
