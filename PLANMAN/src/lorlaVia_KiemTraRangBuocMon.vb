' Provides a check form that reports whether a student may see and register a given subject in a
' chosen registration period. The student comes from the constructor or from a code typed into
' txtMa_sv, and the subject from a code typed into txtKy_hieu. The period is picked in luDot,
' whose list is rebuilt whenever the semester or year combo changes. The lookups leave their
' results in mID_sv, objSV and mID_mon, which btnKiemTra_Click reads to list every subject in the
' student's main and second programs, equivalents included. It then reports whether the subject is
' among them and whether the class plans are prepared.
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports ESS.Bussines
Imports ESS.Objects
Imports ESSConnect
Imports TorvoLor

Public Class lorlaVia_KiemTraRangBuocMon
    ''' <summary>
    ''' Gate for cmbNam_hoc_SelectedIndexChanged: while False, changes to the semester or year combo
    ''' run no period query. It starts False, so filling the combos in Load triggers nothing.
    ''' </summary>
    Private mLoadHocKyNamHoc As Boolean
    ''' <summary>
    ''' Student id; the form treats it as usable only when it is exactly 36 characters long.
    ''' </summary>
    Private mID_sv As String = ""
    ''' <summary>
    ''' Reloaded each time a student id is resolved; btnKiemTra_Click reads its program ids, class
    ''' id and names.
    ''' </summary>
    Private objSV As ThongTinSinhVien
    ''' <summary>
    ''' Subject id from txtKy_hieu; 0 means no subject has been looked up or the last lookup missed.
    ''' </summary>
    Private mID_mon As Integer
    ''' <summary>
    ''' Registration period; a value above 0 from the caller is preselected in Load.
    ''' </summary>
    Private mKy_dang_ky As Integer

    Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Opens with a student and a period already chosen; Load resolves both.
    ''' </summary>
    Sub New(ID_sv As String, Ky_dang_ky As Integer)
        ' This call is required by the designer.
        InitializeComponent()

        mID_sv = ID_sv
        mKy_dang_ky = Ky_dang_ky
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub lorlaVia_KiemTraRangBuocMon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mdlCommon.Add_Hocky(cmbHoc_ky)
        mdlCommon.Add_Namhoc(cmbNam_hoc)
        mLoadHocKyNamHoc = True
        'Hiển thị ra sinh viên và trạng thái
        If mID_sv.Length = 36 Then
            ' Only a 36-character id is loaded, so an empty id from the default constructor leaves
            ' objSV unset until a code is entered.
            objSV = (New ThongTinSinhVien_BLL(mID_sv, False)).ThongTinSinhVien
            txtMa_sv.Text = objSV.Ma_sv
            lbThongTinSinhVien.Text = objSV.Ho_ten & " - " & objSV.Ten_lop & " - Trạng thái ngành 2/ song bằng: " & IIf(objSV.ID_dt2 > 0, "Có", "Không")
        End If
        If mKy_dang_ky > 0 Then
            ' Lowered again so that setting the two combo texts below does not fire a query for
            ' each. The single reload is the explicit call made once both are set.
            mLoadHocKyNamHoc = False
            Dim tbDot As DataTable = Connect.SelectTable("SELECT * FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & mKy_dang_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            If tbDot.Rows.Count > 0 Then
                ' The stored term number gets a leading zero, e.g. 1 becomes "01", to form the
                ' text put on the semester combo.
                cmbHoc_ky.Text = "0" & tbDot.Rows(0)("Hoc_ky").ToString
                cmbNam_hoc.Text = tbDot.Rows(0)("Nam_hoc").ToString
                mLoadHocKyNamHoc = True
                ' Reloads the periods so that luDot's data source holds this period before it is
                ' selected on the next line.
                cmbNam_hoc_SelectedIndexChanged(Nothing, Nothing)
                luDot.EditValue = mKy_dang_ky
            End If
        End If
    End Sub

    Private Sub cmbNam_hoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNam_hoc.SelectedIndexChanged,
                                                                                      cmbHoc_ky.SelectedIndexChanged
        Try
            If Not mLoadHocKyNamHoc Then Exit Sub
            ' The join to PLAN_KeHoachNam keeps only periods of years that have a yearly plan row.
            ' Hien_thi builds the label, e.g. "Đợt:2 Kỳ:1/<year> Ngày:dd/mm/yyyy - dd/mm/yyyy",
            ' since style 103 is dd/mm/yyyy. The semester text goes in unquoted, so it must be
            ' numeric; the year goes in quoted.
            Dim strSQL = " SELECT CASE a.Ky_phu WHEN 1 THEN N'X' ELSE N'' END AS Ky_phu_hien_thi,CASE a.Hoc_tu_nguyen WHEN 1 THEN N'X' ELSE N'' END AS Hoc_tu_nguyen_hien_thi, a.*,  CONCAT(N'Đợt:', a.Dot, N' Kỳ:', a.Hoc_ky, '/', a.Nam_hoc, N' Ngày:', CONVERT(NVARCHAR(10), a.Tu_ngay, 103), ' - ', CONVERT(NVARCHAR(10), a.Den_ngay, 103)) AS Hien_thi  FROM PLAN_HocKyDangKy_TC a JOIN  PLAN_KeHoachNam b ON b.Nam_hoc = a.Nam_hoc  WHERE a.Hoc_ky = " & cmbHoc_ky.Text & " AND a.Nam_hoc = '" & cmbNam_hoc.Text & "' ORDER BY a.Dot"
            Dim tbDM As DataTable = Connect.SelectTable(strSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            luDot.Properties.DataSource = tbDM

            ' Publishes the chosen semester and year through mdlCommon for other screens to read.
            mdlCommon.getGlobalHocKy = cmbHoc_ky.SelectedValue
            mdlCommon.getGlobalNamHoc = cmbNam_hoc.SelectedValue
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub txtMa_sv_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMa_sv.KeyDown
        Try
            ' Enter and Tab both commit the typed code.
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
                Dim objHS As New HoSo_BLL
                mID_sv = objHS.GetID_SV(txtMa_sv.Text)
                ' On a miss mID_sv is "" (as the registration screen also reads it), which is shorter
                ' than 36, so the check button stops at the student step.
                If mID_sv = "" Then
                    lbThongTinSinhVien.Text = "Không tìm thấy dữ liệu sinh viên phù hợp theo mã này"
                    Exit Sub
                Else
                    ' Reloads the student so objSV always matches the new mID_sv.
                    objSV = (New ThongTinSinhVien_BLL(mID_sv, False)).ThongTinSinhVien
                    lbThongTinSinhVien.Text = objSV.Ho_ten & " - " & objSV.Ten_lop & " - ngành hai/ song bằng: " & IIf(objSV.ID_dt2 > 0, "Có", "Không")
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub txtKy_hieu_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKy_hieu.KeyDown
        Try
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
                ' Apostrophes are doubled so the typed code stays inside the N'' literal. TOP 1
                ' takes the first row if a code repeats.
                Dim tbMon As DataTable = Connect.SelectTable("SELECT TOP 1 * FROM dmMonHoc WHERE Ky_hieu = N'" & txtKy_hieu.Text.Replace("'", "''") & "'", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                If tbMon.Rows.Count = 0 Then
                    ' Reset on a miss, so the check reports that no subject was entered rather
                    ' than reusing the previous subject.
                    mID_mon = 0
                    lbThongTinMonHoc.Text = "Không tìm thấy dữ liệu môn học này"
                    Exit Sub
                Else
                    mID_mon = tbMon.Rows(0)("ID_mon")
                    lbThongTinMonHoc.Text = tbMon.Rows(0)("Ten_mon")
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnKiemTra_Click(sender As Object, e As EventArgs) Handles btnKiemTra.Click
        Try
            lstThongTin.Items.Clear()
            ' A period must be chosen before anything is checked.
            If luDot.EditValue < 0 Then
                Thongbao("Chưa chọn đợt", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                ErrorProvider1.SetError(luDot, "Chưa chọn")
                Exit Sub
            End If
            ' Every shown path that leaves a 36-character id also loads objSV, so passing here
            ' means objSV is available to the query below.
            If mID_sv.Length < 36 Then
                lbThongTinSinhVien.Text = "Để tìm kiếm sinh viên, điền giá trị vào ô tìm kiếm và nhấm Enter"
                ErrorProvider1.SetError(txtMa_sv, "Chưa")
                Exit Sub
            End If
            ' Only a hint: the check still runs and lists the registrable subjects, without a
            ' verdict for one subject.
            If mID_mon <= 0 Then
                lbThongTinMonHoc.Text = "Để tìm kiếm học phần, điền giá trị vào ô tìm kiếm và nhấm Enter"
            End If
            Dim strLyDo = ""
            Dim strKetQua = ""
            Dim strChuanBi = ""
            ' Six SELECTs joined by UNION. For the main program (ID_dt) and the second program
            ' (ID_dt2), each gives the program's subjects, then the subjects that
            ' dmMonHocTuongDuong marks as equivalent through its first column pair and its second
            ' column pair. ID_mon is the subject that may be registered, and ID_mon_goc is the
            ' program subject it stands for. Example: the program holds A, and a row maps ID_mon1
            ' = A to ID_mon_tuong_duong1 = B. The result then has a row with ID_mon = A and one
            ' with ID_mon = B, ID_mon_goc = A, with A's name as Ten_mon_tuong_duong. UNION drops
            ' rows that are identical in every column.
            Dim tbMon As DataTable = Connect.SelectTable("(SELECT N'Chuyên ngành chính' AS Pham_vi_chuyen_nganh, N'Môn nằm trong kế hoạch đào tạo' AS Pham_vi_mon, a.ID_dt, a.ID_mon AS ID_mon_goc, a.ID_mon, b.Ky_hieu, b.Ten_mon, '' AS Ten_mon_tuong_duong, a.So_hoc_trinh, a.Ky_thu, c.Ten_kien_thuc 
FROM PLAN_ChuongTrinhDaoTaoChiTiet a JOIN 
dmMonHoc b ON b.ID_mon = a.ID_mon LEFT JOIN 
PLAN_ChuongTrinhDaoTaoKienThuc c ON a.Kien_thuc = c.ID_kien_thuc 
WHERE ID_dt = " & objSV.ID_dt & ") 
UNION 
( 
SELECT N'Chuyên ngành chính' AS Pham_vi_chuyen_nganh, N'Môn thuộc môn tương đương' AS Pham_vi_mon, b.ID_dt, a.ID_mon1 AS ID_mon_goc, a.ID_mon_tuong_duong1 AS ID_mon, c.Ky_hieu, c.Ten_mon, d.Ten_mon AS Ten_mon_tuong_duong, b.So_hoc_trinh, b.Ky_thu, '' Ten_kien_thuc 
FROM dmMonHocTuongDuong a JOIN 
PLAN_ChuongTrinhDaoTaoChiTiet b ON a.ID_mon1 = b.ID_mon JOIN 
dmMonHoc c ON a.ID_mon_tuong_duong1 = c.ID_mon JOIN 
dmMonHoc d ON b.ID_mon = d.ID_mon 
WHERE b.ID_dt = " & objSV.ID_dt & " 
) 
UNION 
( 
SELECT N'Chuyên ngành chính' AS Pham_vi_chuyen_nganh, N'Môn thuộc môn tương đương' AS Pham_vi_mon, b.ID_dt, a.ID_mon2 AS ID_mon_goc, a.ID_mon_tuong_duong2 AS ID_mon, c.Ky_hieu, c.Ten_mon, d.Ten_mon AS Ten_mon_tuong_duong, b.So_hoc_trinh, b.Ky_thu, '' Ten_kien_thuc 
FROM dmMonHocTuongDuong a JOIN 
PLAN_ChuongTrinhDaoTaoChiTiet b ON a.ID_mon2 = b.ID_mon JOIN 
dmMonHoc c ON a.ID_mon_tuong_duong2 = c.ID_mon JOIN 
dmMonHoc d ON b.ID_mon = d.ID_mon 
WHERE b.ID_dt = " & objSV.ID_dt & " 
) 
UNION 
(SELECT N'Chuyên ngành hai/ song bằng' AS Pham_vi_chuyen_nganh, N'Môn nằm trong kế hoạch đào tạo' AS Pham_vi_mon, a.ID_dt, a.ID_mon AS ID_mon_goc, a.ID_mon, b.Ky_hieu, b.Ten_mon, '' AS Ten_mon_tuong_duong, a.So_hoc_trinh, a.Ky_thu, c.Ten_kien_thuc 
FROM PLAN_ChuongTrinhDaoTaoChiTiet a JOIN 
dmMonHoc b ON b.ID_mon = a.ID_mon LEFT JOIN 
PLAN_ChuongTrinhDaoTaoKienThuc c ON a.Kien_thuc = c.ID_kien_thuc 
WHERE ID_dt = " & objSV.ID_dt2 & ") 
UNION 
( 
SELECT N'Chuyên ngành hai/ song bằng' AS Pham_vi_chuyen_nganh, N'Môn thuộc môn tương đương' AS Pham_vi_mon, b.ID_dt, a.ID_mon1 AS ID_mon_goc, a.ID_mon_tuong_duong1 AS ID_mon, c.Ky_hieu, c.Ten_mon, d.Ten_mon AS Ten_mon_tuong_duong, b.So_hoc_trinh, b.Ky_thu, '' Ten_kien_thuc 
FROM dmMonHocTuongDuong a JOIN 
PLAN_ChuongTrinhDaoTaoChiTiet b ON a.ID_mon1 = b.ID_mon JOIN 
dmMonHoc c ON a.ID_mon_tuong_duong1 = c.ID_mon JOIN 
dmMonHoc d ON b.ID_mon = d.ID_mon 
WHERE b.ID_dt = " & objSV.ID_dt2 & " 
)
UNION 
( 
SELECT N'Chuyên ngành hai/ song bằng' AS Pham_vi_chuyen_nganh, N'Môn thuộc môn tương đương' AS Pham_vi_mon, b.ID_dt, a.ID_mon2 AS ID_mon_goc, a.ID_mon_tuong_duong2 AS ID_mon, c.Ky_hieu, c.Ten_mon, d.Ten_mon AS Ten_mon_tuong_duong, b.So_hoc_trinh, b.Ky_thu, '' Ten_kien_thuc 
FROM dmMonHocTuongDuong a JOIN 
PLAN_ChuongTrinhDaoTaoChiTiet b ON a.ID_mon2 = b.ID_mon JOIN 
dmMonHoc c ON a.ID_mon_tuong_duong2 = c.ID_mon JOIN 
dmMonHoc d ON b.ID_mon = d.ID_mon 
WHERE b.ID_dt = " & objSV.ID_dt2 & " 
)", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' The grid shows the full list whether or not a subject was entered.
            grcDanhSach.DataSource = tbMon
            grvDanhSach.BestFitColumns()
            lstThongTin.Items.Add("------------ Thông tin sinh viên --------------")
            lstThongTin.Items.Add("Họ tên: " & objSV.Ho_ten)
            lstThongTin.Items.Add("Khóa học: " & objSV.Khoa_hoc)
            lstThongTin.Items.Add("Chuyên ngành chính: " & objSV.Chuyen_nganh)
            ' An empty or missing second program prints "Không".
            lstThongTin.Items.Add("Chuyên ngành hai/ song bằng: " & IIf(String.IsNullOrEmpty(objSV.Chuyen_nganh2), "Không", objSV.Chuyen_nganh2))
            lstThongTin.Items.Add("Lớp hành chính: " & objSV.Ten_lop)
            lstThongTin.Items.Add("------------- Thông tin môn học -------------")
            If mID_mon > 0 Then
                ' Matches on ID_mon, so a subject reached only as an equivalent also counts as in
                ' scope.
                Dim lsRows() As DataRow = tbMon.Select("ID_mon = " & mID_mon)
                If lsRows.Length > 0 Then
                    strKetQua = "Phạm vi môn học: Hợp lệ"
                    strLyDo = "Lý do: Môn nằm trong phạm vi môn được đăng ký"
                Else
                    strKetQua = "Phạm vi môn học: Không tìm thấy"
                    strLyDo = "Lý do: Không tồn tại trong chương trình học và phạm vi môn có thể đăng ký"
                End If
                lstThongTin.Items.Add(strKetQua)
                lstThongTin.Items.Add(strLyDo)
                lstThongTin.Items.Add("--------------- Thông tin khác --------------")
                ' Any plan row for the class counts as the yearly plan being pulled; no year
                ' filter is applied.
                Dim tbKeHoachNam As DataTable = Connect.SelectTable("SELECT * FROM PLAN_KeHoachLop WHERE ID_lop = " & objSV.ID_lop, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                If tbKeHoachNam.Rows.Count = 0 Then
                    strChuanBi = "Kế hoạch năm của lớp hành chính này: Chưa kéo kế hoạch năm"
                    lstThongTin.Items.Add(strChuanBi)
                Else
                    strChuanBi = "Kế hoạch năm của lớp hành chính này: Đã kéo kế hoạch năm"
                    lstThongTin.Items.Add(strChuanBi)
                End If
                ' The LEFT JOIN keeps a subject plan that has no detail rows, returning it with a
                ' null ID_kh_mon_ct. TOP 1 takes a single plan if the class has several for this
                ' subject.
                Dim tbKeHoachMon As DataTable = Connect.SelectTable("SELECT TOP 1 a.ID_kh_mon, b.ID_kh_mon_ct, a.Hoc_ky, a.Nam_hoc FROM PLAN_KeHoachMon a LEFT JOIN PLAN_KehoachMonChiTiet b ON b.ID_kh_mon = a.ID_kh_mon WHERE a.ID_lop =" & objSV.ID_lop & " AND a.ID_mon = " & mID_mon, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' No subject plan also means no schedule, so both lines report "not yet".
                If tbKeHoachMon.Rows.Count = 0 Then
                    strChuanBi = "Kế hoạch chi tiết trong kỳ của lớp hành chính này: Chưa kéo kế hoạch chi tiết kỳ"
                    lstThongTin.Items.Add(strChuanBi)
                    strChuanBi = "Dải tiến độ kế hoạch chi tiết trong kỳ của lớp hành chính này: Chưa dải tiến độ"
                    lstThongTin.Items.Add(strChuanBi)
                Else
                    lstThongTin.Items.Add("Kế hoạch môn này thuộc: Học kỳ: " & tbKeHoachMon.Rows(0)("Hoc_ky") & " Năm học: " & tbKeHoachMon.Rows(0)("Nam_hoc"))
                    strChuanBi = "Kế hoạch chi tiết trong kỳ của lớp hành chính này: Đã kéo kế hoạch chi tiết kỳ"
                    lstThongTin.Items.Add(strChuanBi)
                    ' A null detail id arrives as DBNull, which is not numeric, so a plan without
                    ' detail rows reads as not yet scheduled.
                    If IsNumeric(tbKeHoachMon.Rows(0)("ID_kh_mon_ct")) Then
                        strChuanBi = "Dải tiến độ kế hoạch chi tiết trong kỳ của lớp hành chính này: Đã dải tiến độ"
                        lstThongTin.Items.Add(strChuanBi)
                    Else
                        strChuanBi = "Dải tiến độ kế hoạch chi tiết trong kỳ của lớp hành chính này: Chưa dải tiến độ"
                        lstThongTin.Items.Add(strChuanBi)
                    End If
                End If
                lstThongTin.Items.Add("----------------------------------------")
                lstThongTin.Items.Add("Các môn sinh viên này được phép nhìn thấy ở tab phía bên")
            Else
                ' The else branch covers both a subject never entered and a subject code that was
                ' not found.
                strKetQua = "Phạm vi môn học: Không có, vì bạn chưa nhập mã môn cần tìm"
                strLyDo = "Lý do: Không có, vì bạn chưa nhập mã môn cần tìm"
                lstThongTin.Items.Add(strKetQua)
                lstThongTin.Items.Add(strLyDo)
                lstThongTin.Items.Add("Các môn sinh viên này được phép nhìn thấy ở tab phía bên")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged
        ' Keeps mKy_dang_ky in step with the period picked in luDot, including the selection made
        ' in Load.
        mKy_dang_ky = luDot.EditValue
    End Sub
End Class
