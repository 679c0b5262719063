' A modal picker lists subjects from the training programs that match the caller's filters and
' returns the ticked subject IDs through the form's Tag. The caller passes the filters to
' ShowDialog, which stores them in fields before the form opens. The Load handler then runs
' LoadData, which reads those fields and binds the query result to the grid.
Imports ESSConnect

Public Class frmChonMonTrongChuongTrinhDaoTao
    Private mID_he As Integer = 0
    Private mID_khoa As Integer = 0
    Private mKhoa_hoc As Integer = 0
    Private mID_chuyen_nganh As Integer = 0
    Private mHoc_ky As Integer
    Private mNam_hoc As String
    Private mKy_dang_ky As Integer = 0
    Public Overloads Sub ShowDialog(ID_he As Integer, ID_khoa As Integer, Khoa_hoc As Integer, ID_chuyen_nganh As Integer, Hoc_ky As Integer, Nam_hoc As String, Ky_dang_ky As Integer)
        mID_he = ID_he
        mID_khoa = ID_khoa
        mKhoa_hoc = Khoa_hoc
        mID_chuyen_nganh = ID_chuyen_nganh
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mKy_dang_ky = Ky_dang_ky
        MyBase.ShowDialog()
    End Sub

    Private Sub frmChonMonTrongChuongTrinhDaoTao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

    Private Sub LoadData()
        ' A filter of 0 turns its condition off through "(col = {n} OR {n} = 0)", so ID_khoa 0
        ' matches every faculty. The query drops rows whose Ky_thu equals the term derived from
        ' Hoc_ky and Nam_hoc. It also drops subjects already listed in PLAN_MonNgoaiKeHoach for
        ' the same Ky_dang_ky. Chon starts as bit 0, so each row opens unticked.
        Dim sSQL As String = String.Format("SELECT DISTINCT CONVERT(bit,0) Chon, b.ID_mon, b.Ky_thu, c.Ky_hieu, C.Ten_mon, LEFT(Ten_mon,1) Van_dau, B.So_hoc_trinh, 
B.Ly_thuyet, B.Thuc_hanh, B.Bai_tap, B.Tu_hoc, b.Kiem_tra, b.Huong_dan_hoc_tap 
FROM dbo.PLAN_ChuongTrinhDaoTao a 
JOIN dbo.PLAN_ChuongTrinhDaoTaoChiTiet b ON a.ID_dt = B.ID_dt 
JOIN dbo.dmMonHoc c ON c.ID_mon = B.ID_mon 
WHERE b.Ky_thu <> DBO.Get_KyThuByHocKyNamHoc({4},N'{5}',a.Nien_khoa_ctdt) AND (a.ID_he = {0} OR {0} = 0) AND (a.ID_khoa = {1} OR {1} = 0) AND (a.Khoa_hoc = {2} OR {2} = 0) AND (a.ID_chuyen_nganh = {3} OR {3} = 0)
 AND b.ID_mon NOT IN (SELECT ID_mon FROM PLAN_MonNgoaiKeHoach WHERE Ky_dang_ky = {6}) ORDER BY Van_dau, Ten_mon ", _
                                           mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, mHoc_ky, mNam_hoc, mKy_dang_ky)
        Dim dt As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
        grcMonHoc.DataSource = dt
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Closing here leaves Tag untouched by this form.
        Me.Close()
    End Sub

    Private Sub btnThem_Click(sender As Object, e As EventArgs) Handles btnThem.Click
        Try
            Dim dv As DataView = grvMonHoc.DataSource
            Dim MonHoc As String = ""
            For i As Integer = 0 To dv.Count - 1
                If CBool(dv.Item(i).Item("Chon")) = True Then
                    ' Ticked IDs 5 then 9 build "5,9", with a comma only between items.
                    MonHoc = IIf(MonHoc <> "", MonHoc + ",", "") & dv.Item(i).Item("ID_mon")
                End If
            Next
            ' If no row is ticked, Tag holds an empty string.
            Me.Tag = MonHoc
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
