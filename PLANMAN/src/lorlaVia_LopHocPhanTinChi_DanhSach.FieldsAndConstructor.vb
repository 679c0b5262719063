' Holds the state fields and helper objects for this form, builds its designer controls in the
' constructor, and releases designer components on disposal. The field initializers run before the
' constructor body, so the tables and business objects already exist when InitializeComponent
' runs.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class lorlaVia_LopHocPhanTinChi_DanhSach
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim Loader As Boolean = False

    Private midx_mon As Integer = -1
    Private mKy_dang_ky As Integer = 0
    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    Private mKy_phu As Boolean = False
    Private mID_he As Integer = 0
    Private mEmpty_cb As Boolean = False
    Private mEmpty_ph As Boolean = False
    Private misReadOnly As Boolean = False
    ''' <summary>
    ''' The tables start empty rather than Nothing, so the code can read them before they are
    ''' filled.
    ''' </summary>
    Private dtPhongHoc As DataTable = New DataTable()
    Private dtCaHoc As DataTable = New DataTable()
    Private dtGiangVien As DataTable = New DataTable()
    Private clsPhongHoc As ESS.Bussines.PhongHoc_Bussines = New ESS.Bussines.PhongHoc_Bussines()
    Private clsGangVien As ESS.Bussines.GiangVien_Bussines = New ESS.Bussines.GiangVien_Bussines(0, 0)
    Private clsDM As ESS.Bussines.DanhMuc_Bussines = New ESS.Bussines.DanhMuc_Bussines()

    Private sTen_mon As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, not from the finalizer, and only if
        ' the designer created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths so that the form's own resources are always released.
        MyBase.Dispose(disposing)
    End Sub

End Class
