' An options dialog that reports through Tag: Tag is False on load and becomes True only when
' btnDuyet closes the form, so after closing it tells confirmation apart from any other close,
' while the radio buttons switch which numeric inputs are editable.
Imports C1.Win.C1FlexGrid
Imports ESS.Business
Imports ESS.Utility
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPivotGrid
Imports DevExpress.Export
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraBars

Public Class lorlaVia_TuyChonTietKhiGenSuKien
    Private Sub lorlaVia_TuyChonTietKhiGenSuKien_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Tag = False
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnDuyet_Click(sender As Object, e As EventArgs) Handles btnDuyet.Click
        ' Tag is set before Close so the value is already in place once the form has closed.
        Tag = True
        Me.Close()
    End Sub

    Private Sub rdChiaTheoBoiTiet_CheckedChanged(sender As Object, e As EventArgs) Handles rdChiaTheoBoiTiet.CheckedChanged
        ' Both numeric inputs follow the radio state, so they are editable only while
        ' rdChiaTheoBoiTiet is checked.
        nrBoiLyThuyet.Enabled = rdChiaTheoBoiTiet.Checked
        nrBoiThucHanh.Enabled = rdChiaTheoBoiTiet.Checked
    End Sub

    Private Sub rdChiaTheoBoiTietChung_CheckedChanged(sender As Object, e As EventArgs) Handles rdChiaTheoBoiTietChung.CheckedChanged
        nrBoiChung.Enabled = rdChiaTheoBoiTietChung.Checked
    End Sub

    Private Sub rdTaoLopTheoTinhChat_CheckedChanged(sender As Object, e As EventArgs) Handles rdTaoLopTheoTinhChat.CheckedChanged
        ' The two split options are usable only while rdTaoLopGopTinhChat is checked, read at the
        ' moment rdTaoLopTheoTinhChat changes.
        rdChiaTheoBoiTietChung.Enabled = rdTaoLopGopTinhChat.Checked
        rdChiaTheoTongTiet.Enabled = rdTaoLopGopTinhChat.Checked
    End Sub
End Class
