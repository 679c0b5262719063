' Lists students whose credit-class registrations in one registration period do not match their
' class's training program, either because the subject is missing from it or because it is planned
' for another term. It also lets the user cancel or delete the chosen registrations. The period
' passed to the constructor is stored for Load, which fills the grid when the reload button is
' clicked. The cancel and delete buttons act on the rows returned by GetChonGirdView, and each
' change is logged through SaveLogDangKyAndUpdateDonGia.
Imports DevExpress.XtraSplashScreen
Imports ESSConnect

Public Class lorlaVia_QuetSinhVienDangKyNgoaiLe
    ''' <summary>
    ''' Registration period that is concatenated into the query filter; only the constructor sets
    ''' it.
    ''' </summary>
    Dim mKy_dang_ky As Integer = 0
    Sub New(Ky_dang_ky As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mKy_dang_ky = Ky_dang_ky
    End Sub
    ''' <summary>
    ''' Left empty, so the grid stays blank until the reload button runs Load.
    ''' </summary>
    Private Sub lorlaVia_QuetSinhVienDangKyThuaLopHocPhan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
    ''' <summary>
    ''' Builds the mismatch list in one SQL statement and binds it to the grid. Errors are shown as
    ''' a message, and Finally closes the wait form either way.
    ''' </summary>
    Private Sub Load()

        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption("Đang nạp dữ liệu ....")
            ' dsDangKy holds the period's active registrations, with a term number derived from
            ' semester, year and cohort. dsCTDT holds each class's curriculum subjects plus both
            ' sides of their equivalent-subject pairs. A registration is kept only when no dsCTDT
            ' row for the same subject, class and program has that term. For example, a subject
            ' planned for term 3 but taken in term 5 shows Ky_thu_ctdt 3. A subject absent from
            ' the curriculum gets 0 and the "not in program" note. Chon starts every row
            ' unselected.
            Dim sSQL As String = "WITH dsDangKy AS ( 
Select a.ID_sv, c.ID_lop, c.ID_dt, e.ID_mon, dbo.Get_KyThuByHocKyNamHoc(f.Hoc_ky, f.Nam_hoc, c.Nien_khoa) As Ky_thu, c.Nien_khoa,
g.Ma_sv, g.Ho_ten, c.Ten_lop, h.Ky_hieu, h.Ten_mon, e.So_tin_chi, d.Ten_lop_hp, a.ID_lop_tc, d.ID_mon_tc
FROM STU_DanhSachLopTinChi a JOIN 
STU_DanhSach b ON a.ID_sv = b.ID_sv JOIN 
STU_Lop c ON b.ID_lop = c.ID_lop JOIN 
PLAN_LopTinChi_TC d ON a.ID_lop_tc = d.ID_lop_tc JOIN 
PLAN_MonTinChi_TC e ON d.ID_mon_tc = e.ID_mon_tc JOIN 
PLAN_HocKyDangKy_TC f ON e.Ky_dang_ky = f.Ky_dang_ky JOIN
STU_HoSoSinhVien g ON b.ID_sv = g.ID_sv JOIN
dmMonHoc h ON e.ID_mon = h.ID_mon
WHERE d.Huy_lop = 0 And a.Huy_dang_ky = 0 And e.Ky_dang_ky = " & mKy_dang_ky & "
),
dsCTDT AS (
SELECT Distinct a.ID_mon, b.ID_lop, b.ID_dt, a.Ky_thu, '' Tinh_chat_mon FROM PLAN_ChuongTrinhDaoTaoChiTiet a JOIN 
STU_Lop b ON a.ID_dt = b.ID_dt
UNION
SELECT c.ID_mon_tuong_duong1 ID_mon, b.ID_lop, b.ID_dt, a.Ky_thu, N'Môn tương đương' Tinh_chat_mon FROM PLAN_ChuongTrinhDaoTaoChiTiet a JOIN 
STU_Lop b ON a.ID_dt = b.ID_dt JOIN
dmMonHocTuongDuong c ON c.ID_mon1 = a.ID_mon Or c.ID_mon2 = a.ID_mon
UNION
SELECT c.ID_mon_tuong_duong2 ID_mon, b.ID_lop, b.ID_dt, a.Ky_thu, N'Môn tương đương' Tinh_chat_mon FROM PLAN_ChuongTrinhDaoTaoChiTiet a JOIN 
STU_Lop b ON a.ID_dt = b.ID_dt JOIN
dmMonHocTuongDuong c ON c.ID_mon1 = a.ID_mon Or c.ID_mon2 = a.ID_mon
)
SELECT Convert(bit,0) Chon, *, dsCTDT.Ky_thu Ky_thu_ctdt, CASE WHEN ISNULL(dsCTDT.Ky_thu,0) = 0 THEN N'Môn không có trong CTDT' ELSE dsCTDT.Tinh_chat_mon END Ghi_chu  FROM dsDangKy LEFT JOIN
dsCTDT ON dsDangKy.ID_mon = dsCTDT.ID_mon AND dsDangKy.ID_lop = dsCTDT.ID_lop AND dsDangKy.ID_dt = dsCTDT.ID_dt
WHERE ISNULL(dsCTDT.Ky_thu,0) <> dsDangKy.Ky_thu
AND NOT EXISTS (SELECT 1 FROM dsCTDT x WHERE x.ID_mon = dsDangKy.ID_mon AND x.ID_lop = dsDangKy.ID_lop AND x.ID_dt = dsDangKy.ID_dt AND ISNULL(x.Ky_thu,0) = dsDangKy.Ky_thu)
ORDER BY Ten_lop, Ma_sv"
            Dim dt As DataTable = Connect.SelectTable(sSQL, False, CType(300, CacheConnect.CacheExpiryTime))
            grcDanhSach.DataSource = dt
            ' A student can fill several rows, so the caption counts distinct ID_sv values; three
            ' rows for two students reads 2.
            grvDanhSach.ViewCaption = "Danh sách có " & dt.DefaultView.ToTable(True, "ID_sv").Rows.Count & " sinh viên"

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnTai_Click(sender As Object, e As EventArgs) Handles btnTai.Click
        Call Load()
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        Call ExportGirdControlToFile(grcDanhSach)
    End Sub

    ''' <summary>
    ''' Marks each selected registration as cancelled instead of removing it. The grid is not
    ''' reloaded afterwards.
    ''' </summary>
    Private Sub btnHuyDangKy_Click(sender As Object, e As EventArgs) Handles btnHuyDangKy.Click
        Try
            Dim dt As DataTable = GetChonGirdView(grvDanhSach)
            If dt.Rows.Count = 0 Then
                MessageBox.Show("Bạn chưa chọn sinh viên nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            For Each r As DataRow In dt.Rows
                ' Shown on each pass and closed after the loop. If a row fails partway, it is
                ' closed again in Finally, and earlier rows stay updated.
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormCaption("Đang xử lý...")
                Dim mID_mon_tc As Integer = r.Item("ID_mon_tc")
                Dim mID_lop_tc_hp As Integer = r.Item("ID_lop_tc")
                Dim mID_sv As String = r.Item("ID_sv")
                ' Quotes in the student ID are doubled to keep the string literal intact.
                Dim sSQL As String = "UPDATE STU_DanhSachLopTinChi SET Huy_dang_ky = 1 WHERE ID_SV='" & mID_sv.Replace("'", "''") & "' AND ID_lop_tc=" & mID_lop_tc_hp
                Connect.Execute(sSQL)
                Call mdlCommon.SaveLogDangKyAndUpdateDonGia(mID_sv, mID_lop_tc_hp, False)
            Next
            SplashScreenManager.CloseForm(False)
            MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same flow as cancelling, but removes the registration row outright.
    ''' </summary>
    Private Sub btnXoaDangKy_Click(sender As Object, e As EventArgs) Handles btnXoaDangKy.Click
        Try
            Dim dt As DataTable = GetChonGirdView(grvDanhSach)
            If dt.Rows.Count = 0 Then
                MessageBox.Show("Bạn chưa chọn sinh viên nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            For Each r As DataRow In dt.Rows
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormCaption("Đang xử lý...")
                Dim mID_mon_tc As Integer = r.Item("ID_mon_tc")
                Dim mID_lop_tc_hp As Integer = r.Item("ID_lop_tc")
                Dim mID_sv As String = r.Item("ID_sv")
                Dim sSQL As String = "DELETE STU_DanhSachLopTinChi WHERE ID_SV='" & mID_sv.Replace("'", "''") & "' AND ID_lop_tc=" & mID_lop_tc_hp
                Connect.Execute(sSQL)
                Call mdlCommon.SaveLogDangKyAndUpdateDonGia(mID_sv, mID_lop_tc_hp, False)
            Next
            SplashScreenManager.CloseForm(False)
            MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
