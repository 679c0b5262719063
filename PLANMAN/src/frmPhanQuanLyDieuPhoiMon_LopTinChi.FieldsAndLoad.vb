' Loads the lookup data and sets up the grids for this form when it opens: it fills the term and
' year combos and fetches teachers, training programmes and subjects through a connection cached
' for five minutes. It then binds the teacher and programme tables to their grids, formats four
' grids and fills the filter combos. mLoader is set to True only after all of this, and
' FillTuanThu runs last.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns

Partial Public Class frmPhanQuanLyDieuPhoiMon_LopTinChi
    Inherits System.Windows.Forms.Form

    Dim Tu_tuan As Integer = 0
    Dim Den_tuan As Integer = 0
    Dim So_sv_tren_1_lop As Integer = 40
    Dim isKyPhu As Boolean = False
    Public Sub New()
        InitializeComponent()
        ' Active is a static localizer, so it changes the grid interface text for every grid in
        ' the process, not only this form's.
        DevExpress.XtraGrid.Localization.GridLocalizer.Active = New VietNameseGridView()
    End Sub
    Private Sub frmMoLopVaPhanPhong_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call mdlCommon.Add_Hocky(cmbHocKy)
        Call mdlCommon.Add_Namhoc(cmbNamHoc)
        dtGiaoVienMain = mdlCommon.LocTrangThaiGiaoVien(ESSConnect.Connect.SelectTableSP("PLAN_GiaoVien_SelectAll", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes))
        dtDaoTao = ESSConnect.Connect.SelectTableSP("Plan_chuongtrinhdaotao_loadall_lop", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

        dtMon = ESSConnect.Connect.SelectTable("Select * FROM dmMonHoc", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        ' Only Chon is set to False in each row, so every Chon_1 cell stays DBNull until something
        ' writes it.
        dtDaoTao.Columns.Add("Chon", GetType(Boolean))
        dtDaoTao.Columns.Add("Chon_1", GetType(Boolean))
        For Each r As DataRow In dtDaoTao.Rows
            r("Chon") = False
        Next

        grcGiaoVien.DataSource = dtGiaoVienMain
        grcDaoTao.DataSource = dtDaoTao
        grvGiaoVien.ExpandAllGroups()
        grvPhongHoc.ExpandAllGroups()
        grvDaoTao.ExpandAllGroups()
        mdlCommon.FormatGridControl(grcDanhSach, Nothing)
        mdlCommon.FormatGridControl(grcGiaoVien, Nothing)
        mdlCommon.FormatGridControl(grcPhongHoc, Nothing)
        mdlCommon.FormatGridControl(grcDaoTao, Nothing)
        FillComboDaoTao()
        mLoader = True
        Call FillTuanThu()
    End Sub

    Private Sub FillComboDaoTao()
        mdlCommon.FillHe(cmbHe)
        mdlCommon.FillKhoa(cmbKhoa, 0, 0)
        mdlCommon.FillKhoahoc(cmbKhoaHoc, 0, 0)
        mdlCommon.FillLop(cmbLop, 0, 0, 0, 0, 0)
    End Sub

End Class
