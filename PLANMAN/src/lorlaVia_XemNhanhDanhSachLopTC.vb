''' <summary>
''' On load, lists the students of the credit class whose ID the constructor receives, binds them to
''' the grid and shows their count in the grid caption.
''' </summary>
Public Class lorlaVia_XemNhanhDanhSachLopTC
    Dim mID_lop_tc As Integer

    Public Sub New(ByVal ID_lop_tc As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Stored here because the query runs later, in the Load handler.
        mID_lop_tc = ID_lop_tc
    End Sub

    Private Sub lorlaVia_XemNhanhDanhSachLopTC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each row gets a Chon bit column set to 0, and rows are ordered by class name, then
        ' student code.
        Dim mDanhSach As DataTable = ESSConnect.Connect.SelectTable(" SELECT CONVERT(BIT,0) AS Chon, a.ID_sv, d.Ma_sv, d.Ho_ten, d.Ngay_sinh, c.Ten_lop, a.Hoc_lai, a.Duyet, a.Huy_dang_ky  FROM STU_DanhSachLopTinChi a JOIN  STU_DanhSach b ON b.ID_sv = a.ID_sv JOIN  STU_Lop c ON c.ID_lop = b.ID_lop JOIN  STU_HoSoSinhVien d ON d.ID_sv = b.ID_sv  WHERE a.ID_lop_tc =  " & mID_lop_tc & " ORDER BY c.Ten_lop, d.Ma_sv")
        grcDanhSach.DataSource = mDanhSach
        ' With 35 rows, the caption reads "Số lượng 35".
        grvDanhSach.ViewCaption = "Số lượng " & mDanhSach.Rows.Count
    End Sub
End Class
