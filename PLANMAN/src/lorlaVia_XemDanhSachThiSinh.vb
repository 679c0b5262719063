' Lists the students seated in one exam-room session in a grid whose caption shows their count.
' The constructor stores the session ID and the Load handler queries and binds the rows.
Imports ESSConnect

Public Class lorlaVia_XemDanhSachThiSinh
    Private mID_dot_thi_phong As Integer

    Public Sub New(ID_dot_thi_phong As Integer)
        InitializeComponent()
        Me.mID_dot_thi_phong = ID_dot_thi_phong
    End Sub

    Private Sub lorlaVia_XemDanhSachThiSinh_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' Joins seat assignments to their rooms, student records, enrolment and class, keeps
            ' rooms of the stored session and orders by candidate number; ID_gioi_tinh 1 becomes
            ' Nữ, every other value Nam.
            Dim dt As DataTable = Connect.SelectTable(" SELECT c.Ma_sv,c.Ho_ten, c.Ngay_sinh, CASE c.ID_gioi_tinh WHEN 1 THEN N'Nữ' ELSE N'Nam' END AS Gioi_tinh, e.Ten_lop, e.Khoa_hoc, a.So_bao_danh " &
                                                      " FROM MARK_TochucThiChiTiet_TC a JOIN  MARK_ToChucThiPhong_TC b ON b.ID_phong_thi = a.ID_phong_thi " &
                                                      "JOIN  STU_HoSoSinhVien c ON c.ID_sv = a.ID_sv" &
                                                      " JOIN  STU_DanhSach d ON d.ID_sv = c.ID_sv" &
                                                      " JOIN  STU_Lop e ON e.ID_lop = d.ID_lop " &
                                                      " WHERE b.ID_dot_thi_phong = " & mID_dot_thi_phong & " ORDER BY a.So_bao_danh", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            grvDanhSach.ViewCaption = "Tổng số " & dt.Rows.Count & " sinh viên"
            grcDanhSach.DataSource = dt
        Catch ex As Exception
            ' Any failure is reported only as its message, leaving the grid unbound.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
