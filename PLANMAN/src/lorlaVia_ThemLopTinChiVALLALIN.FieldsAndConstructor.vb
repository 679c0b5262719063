' Holds the form's declared fields and its constructor. The constructor stores the week plan,
' registration period, term and school year, and builds a short term code. It then copies every
' planned week into a DataTable that feeds both the week grid and the default-week lookup.
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports ESS.Bussines
Partial Public Class lorlaVia_ThemLopTinChiVALLALIN
    Inherits System.Windows.Forms.Form

#Region "Khai bao"
    Dim mID_mons As String = ""
    Dim mID_mon_indexs As String = ""
    Dim mLoad As Boolean = False
    Dim mliColNotEdit As New List(Of String)
    Dim mTableFileName As String = "PLAN_ThemLopTinChiVALLALINFieldName"
    Dim misXepKeHoachMonTheoTongTiet As Boolean = False
#End Region

#Region "Khoi tao"
    Public Sub New(ByVal khTuan As KeHoachTuan_BLL, ByVal Ky_dang_ky As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)
        InitializeComponent()
        _khTuan = khTuan
        _Ky_dang_ky = Ky_dang_ky
        _Hoc_ky = Hoc_ky
        _Nam_hoc = Nam_hoc
        ' The code is the last two digits of the first year plus a term suffix. For example,
        ' "2023-2024" with term 2 gives "23" & "20" = "2320", and any term other than 1 or 2 gets
        ' "21". The text before the first hyphen must be at least four characters long, or
        ' Substring throws.
        _KyCode = _Nam_hoc.Split("-"c)(0).Substring(2, 2) & IIf(_Hoc_ky = 1, "10", IIf(_Hoc_ky = 2, "20", "21"))
        Dim dt As New DataTable
        dt.Columns.Add("Nam", GetType(Integer))
        dt.Columns.Add("Tuan_thu", GetType(Integer))
        dt.Columns.Add("Tu_ngay", GetType(Date))
        dt.Columns.Add("Den_ngay", GetType(Date))
        For index As Integer = 0 To _khTuan.Count - 1
            dt.Rows.Add(_khTuan.KeHoachTuan(index).Nam,
                        _khTuan.KeHoachTuan(index).Tuan_thu,
                        _khTuan.KeHoachTuan(index).Tu_ngay,
                        _khTuan.KeHoachTuan(index).Den_ngay)
        Next
        mdtTuan = dt
        grcKeHoachTuan.DataSource = mdtTuan
        ' ToTable builds a separate table, so the lookup does not share rows with the grid's
        ' table.
        luTuTuanDefault.Properties.DataSource = mdtTuan.DefaultView.ToTable
        luID_lop.EditValue = Nothing
    End Sub
#End Region

End Class
