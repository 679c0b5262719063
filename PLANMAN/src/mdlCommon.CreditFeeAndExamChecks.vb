' Helpers for several features. One function totals the credits a curriculum requires from its
' detail rows, elective groups and shared elective groups. Others add programme IDs to the comma
' list in gobjUser.dsID_dt, check locked fee prices, and decide whether tuition debt blocks
' registration. There are also exam-organisation helpers and table and date utilities.
' CheckCongNoTaiChinhSinhVien calls the two debt readers in turn: whole debt first, then the term
' debt when a term is given. DanhSachKeHoachThiKhoa builds the lock table that CheckPhongThiKhoa
' looks rows up in. Every query goes through Connect.SelectTable with a cache expiry, so results
' can lag recent writes.
Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices
Imports C1.Win.C1FlexGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports ESSConnect
Imports ESSConnect.CacheConnect
Imports ESS.Objects
Imports DevExpress.XtraBars
Imports DevExpress.XtraCharts
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Imports C1.C1PrintDocument
Imports System.Net.Mail
Imports ADODB
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Security.Cryptography
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Export
Imports Attribute = DevExpress.Utils.Attribute
Imports DataTable = System.Data.DataTable
Imports API

Partial Module mdlCommon

    ''' <summary>
    ''' Builds the total credits from three parts that are added in order. First come non-elective
    ''' courses with both flags false. Then comes the graduation part from Mon_tot_nghiep rows. Last
    ''' come the elective and shared-elective groups among rows whose Khong_tinh_TBCHT and
    ''' Mon_tot_nghiep are both false. Any exception, including a flag column that cannot convert to
    ''' Boolean, makes the function return 0.
    ''' </summary>
    Public Function getTongSoTin(ByVal ID_dt As Integer) As Integer
        Try
            Dim total As Integer

            ' The ORDER BY sorts by shared group, then by group. The DISTINCT projections and the
            ' loop at 138 follow that order, so it decides which subgroups are counted first.
            Dim tableMonHoc = Connect.SelectTable("SELECT a.ID_mon, a.So_hoc_trinh, a.Tu_chon, a.Khong_tinh_TBCHT, a.Mon_tot_nghiep, a.Nhom_tu_chon_chung, c.So_nhom_tu_chon, c.So_nhom_tu_chon_dang_ky, a.Nhom_tu_chon, b.So_mon_tu_chon, b.So_mon_dang_ky, b.So_tin_chi_tu_chon  
FROM dbo.PLAN_ChuongTrinhDaoTaoChiTiet a JOIN 
dmMonHoc mh ON a.ID_mon = mh.ID_mon LEFT JOIN 
dbo.PLAN_ChuongTrinhDaoTaoNhomTuChon b ON b.ID_dt = a.ID_dt AND b.Nhom_tu_chon = a.Nhom_tu_chon LEFT JOIN 
dbo.PLAN_ChuongTrinhDaoTaoNhomTuChonChung c ON c.ID_dt = a.ID_dt AND a.Nhom_tu_chon_chung = c.Nhom_tu_chon_chung 
WHERE a.ID_dt = " & ID_dt & "
ORDER BY a.Khong_tinh_TBCHT, a.Nhom_tu_chon_chung, a.Nhom_tu_chon", False, CacheExpiryTime.ShortTime)


            ' Both clones keep the full schema, so the Select filters and column reads below work
            ' on them unchanged.
            Dim tableMonTotNghiep As DataTable = tableMonHoc.Clone
            Dim tableMonKhongTinhTBCHT As DataTable = tableMonHoc.Clone
            For Each row As DataRow In tableMonHoc.Rows
                ' The string "True" or "False" is converted back to Boolean. An empty value from a
                ' null cell fails that conversion and lands in the catch.
                If row("Mon_tot_nghiep").ToString Then tableMonTotNghiep.Rows.Add(row.ItemArray)
                If Not CBool(row("Khong_tinh_TBCHT").ToString) And row("Mon_tot_nghiep").ToString = False Then tableMonKhongTinhTBCHT.Rows.Add(row.ItemArray)
                ' Only mandatory, counted, non-graduation rows add their credits here. Every
                ' group-based credit is added later, once per group.
                If CBool(row("Khong_tinh_TBCHT").ToString) Or CBool(row("Mon_tot_nghiep").ToString) Or CBool(row("Tu_chon").ToString) Then Continue For

                total += row("So_hoc_trinh")
            Next

            Dim monBatBuocTot = 0

            If (tableMonTotNghiep.Rows.Count > 0) Then
                ' When the graduation set has mandatory courses, the result is their average
                ' credit, not their sum. Only one of them is counted toward the total.
                Dim listMonBatBuocTotNghiep = tableMonTotNghiep.Select("Mon_tot_nghiep = True AND Tu_chon = False")
                If (listMonBatBuocTotNghiep.Length > 0) Then
                    For Each row As DataRow In listMonBatBuocTotNghiep
                        monBatBuocTot += row("So_hoc_trinh")
                    Next

                    ' The Double quotient is stored in an Integer, so it is rounded to even:
                    ' credits 3 and 4 give 7 / 2 = 3.5, which becomes 4.
                    monBatBuocTot = monBatBuocTot / listMonBatBuocTotNghiep.Length
                Else
                    ' Each distinct (shared group, group) pair is visited once. The two lists keep
                    ' a group's credits from being added again when it appears in several pairs.
                    Dim tableMonTotNghiepNhomChung = tableMonTotNghiep.DefaultView.ToTable(True, {"Nhom_tu_chon_chung", "Nhom_tu_chon"})
                    Dim arrNhomChungDaGen As New List(Of Integer)
                    Dim arrNhomDaGen As New List(Of Integer)
                    For Each row As DataRow In tableMonTotNghiepNhomChung.Rows
                        If row("Nhom_tu_chon_chung") = 0 And row("Nhom_tu_chon") = 0 Then Continue For

                        ' For a plain elective group, its first row supplies the group credit
                        ' total when positive. Otherwise it takes courses to register times that
                        ' row's credits, so 2 courses of 3 credits give 6.
                        If row("Nhom_tu_chon_chung") = 0 And row("Nhom_tu_chon") > 0 Then
                            If arrNhomDaGen.Contains(row("Nhom_tu_chon")) = False Then
                                Dim arrSelect = tableMonTotNghiep.Select("Nhom_tu_chon = " & row("Nhom_tu_chon"))

                                If arrSelect.Length > 0 Then
                                    If IsNumeric(arrSelect(0)("So_tin_chi_tu_chon")) AndAlso arrSelect(0)("So_tin_chi_tu_chon") > 0 Then
                                        monBatBuocTot += arrSelect(0)("So_tin_chi_tu_chon")
                                    Else
                                        monBatBuocTot += arrSelect(0)("So_mon_dang_ky") * arrSelect(0)("So_hoc_trinh")
                                    End If
                                    arrNhomDaGen.Add(row("Nhom_tu_chon"))
                                End If
                            End If
                        Else
                            If arrNhomChungDaGen.Contains(row("Nhom_tu_chon_chung")) = False Then
                                If arrNhomChungDaGen.Contains(row("Nhom_tu_chon_chung")) = False Then
                                    Dim arrSelect = tableMonTotNghiep.Select("Nhom_tu_chon_chung = " & row("Nhom_tu_chon_chung"))
                                    If arrSelect.Length > 0 Then
                                        ' A shared group counts subgroups to pick times courses
                                        ' per subgroup times credits, all taken from its first
                                        ' row: 2 × 2 × 3 gives 12.
                                        monBatBuocTot += arrSelect(0)("So_nhom_tu_chon_dang_ky") * arrSelect(0)("So_mon_dang_ky") * arrSelect(0)("So_hoc_trinh")
                                        arrNhomChungDaGen.Add(row("Nhom_tu_chon_chung"))
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If
            End If

            ' The graduation part is added only once, after the loop over the graduation rows.
            total = total + monBatBuocTot

            If tableMonKhongTinhTBCHT.Rows.Count > 0 Then
                ' These rows include the mandatory ones already summed above. Their (0, 0) pair is
                ' skipped at 109, so they are not counted twice.
                Dim tableMonKhongTinhTBCHTNhomChung = tableMonKhongTinhTBCHT.DefaultView.ToTable(True, {"Nhom_tu_chon_chung", "Nhom_tu_chon"})
                Dim arrNhomChungDaGen As New List(Of Integer)
                Dim arrNhomDaGen As New List(Of Integer)
                For Each row As DataRow In tableMonKhongTinhTBCHTNhomChung.Rows
                    If row("Nhom_tu_chon_chung") = 0 And row("Nhom_tu_chon") = 0 Then
                    Else
                        If (row("Nhom_tu_chon_chung") = 0 And row("Nhom_tu_chon") > 0) Then
                            If arrNhomDaGen.Contains(row("Nhom_tu_chon")) = False Then
                                Dim arrSelect = tableMonKhongTinhTBCHT.Select("Nhom_tu_chon = " & row("Nhom_tu_chon"))

                                If arrSelect.Length > 0 Then
                                    ' The same rule as the graduation groups, with an extra
                                    ' fallback. When the number of courses to register is not
                                    ' numeric, one course's credits are used.
                                    If IsNumeric(arrSelect(0)("So_tin_chi_tu_chon")) AndAlso arrSelect(0)("So_tin_chi_tu_chon") > 0 Then
                                        total += arrSelect(0)("So_tin_chi_tu_chon")
                                    Else
                                        If IsNumeric(arrSelect(0)("So_mon_dang_ky")) Then
                                            total += arrSelect(0)("So_mon_dang_ky") * arrSelect(0)("So_hoc_trinh")
                                        Else
                                            total += arrSelect(0)("So_hoc_trinh")
                                        End If
                                    End If

                                    arrNhomDaGen.Add(row("Nhom_tu_chon"))
                                End If
                            End If
                        Else
                            If Not arrNhomChungDaGen.Contains(row("Nhom_tu_chon_chung")) Then
                                Dim tableTuChonChungKTTBCHT = SelectToTable(tableMonKhongTinhTBCHT, "Nhom_tu_chon_chung = " & row("Nhom_tu_chon_chung"))
                                If tableTuChonChungKTTBCHT.Rows.Count > 0 Then
                                    ' A shared group with a non-numeric subgroup count adds
                                    ' nothing.
                                    If IsNumeric(tableTuChonChungKTTBCHT.Rows(0)("So_nhom_tu_chon_dang_ky").ToString) Then
                                        Dim soNhomTuChonDangKy As Integer = tableTuChonChungKTTBCHT.Rows(0)("So_nhom_tu_chon_dang_ky")
                                        Dim soNhomTuChonDaDem As Integer = 0

                                        ' Each distinct subgroup row is taken in table order. Only
                                        ' the first So_nhom_tu_chon_dang_ky of them are counted;
                                        ' the check at 139 stops the loop after that.
                                        Dim tableGroupTuChon = tableTuChonChungKTTBCHT.DefaultView.ToTable(True, "Nhom_tu_chon", "So_mon_tu_chon", "So_mon_dang_ky")
                                        For Each tableRow As DataRow In tableGroupTuChon.Rows
                                            If soNhomTuChonDaDem = soNhomTuChonDangKy Then Exit For

                                            Dim tableMonTuChonKhongTinhTBCHT As DataTable = SelectToTable(tableTuChonChungKTTBCHT, "Nhom_tu_chon = " & tableRow("Nhom_tu_chon"))
                                            If tableMonTuChonKhongTinhTBCHT.Rows.Count > 0 Then
                                                ' When every course in the subgroup must be taken,
                                                ' all its credits are summed. Otherwise, register
                                                ' count times the first row's credits is used. For
                                                ' example, a subgroup that needs 2 of 4 three-credit
                                                ' courses gives 6, and one needing both of its 2-
                                                ' and 3-credit courses gives 5.
                                                If tableMonTuChonKhongTinhTBCHT.Rows(0)("So_mon_dang_ky") = tableMonTuChonKhongTinhTBCHT.Rows(0)("So_mon_tu_chon") Then
                                                    total += Convert.ToInt32(tableMonTuChonKhongTinhTBCHT.Compute("SUM(So_hoc_trinh)", String.Empty))
                                                Else
                                                    ' A non-numeric register count is treated as 1.
                                                    total = total + (IIf(IsNumeric(tableMonTuChonKhongTinhTBCHT.Rows(0)("So_mon_dang_ky")), tableMonTuChonKhongTinhTBCHT.Rows(0)("So_mon_dang_ky"), 1) * tableMonTuChonKhongTinhTBCHT.Rows(0)("So_hoc_trinh"))
                                                End If

                                                arrNhomChungDaGen.Add(row("Nhom_tu_chon_chung"))
                                                soNhomTuChonDaDem += 1

                                            End If
                                        Next
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            End If

            Return total
        Catch ex As Exception
            ' A failure yields 0, which callers cannot tell apart from a curriculum with no
            ' credits.
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Keeps gobjUser.dsID_dt as a comma list without repeats. Adding 7 to "5,12" gives "5,12,7",
    ''' while adding 12 leaves it unchanged.
    ''' </summary>
    Public Sub mdlAddID_dt(ByVal ID_dt As Integer)
        If gobjUser.dsID_dt.Length = 0 Then
            gobjUser.dsID_dt = ID_dt

        Else
            ' The ID is compared as text against each split entry, so only an exact entry matches
            ' and 2 does not match 12.
            If gobjUser.dsID_dt.Split(",").Contains(ID_dt) = False Then
                gobjUser.dsID_dt += "," & ID_dt
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True once any active registration in the credit class has a positive unit price and
    ''' a locked fee. A query failure returns False.
    ''' </summary>
    Public Function CheckChotDonGiaLopTinChi(ByVal ID_lop_tc As Integer) As Boolean
        Try
            Dim soLuong As Integer = Connect.SelectTable("SELECT count(ID_sv) FROM STU_DanhSachLopTinChi WHERE Don_gia > 0 and Huy_dang_ky = 0 AND Chot_hp = 1 AND ID_lop_tc = " & ID_lop_tc, False, CacheExpiryTime.ShortTime).Rows(0)(0)

            If soLuong > 0 Then Return True

            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True means registration is allowed. Settings come from ACC_BienLaiThietLap rows that match
    ''' the student's class type (ID_he), and only the first row is read. A missing setting, the
    ''' check switched off, or any error all allow registration.
    ''' </summary>
    Public Function CheckCongNoTaiChinhSinhVien(ByVal ID_sv As String, Optional ByVal Hoc_ky As Integer = 0, Optional ByVal Nam_hoc As String = "") As Boolean
        Try
            Dim maSinhVien As String = Replace(ID_sv, "'", "''")
            Dim tableThietLap = Connect.SelectTable($"SELECT * FROM dbo.ACC_BienLaiThietLap tl 
WHERE EXISTS 
( 
    SELECT * FROM dbo.STU_DanhSach a JOIN 
    STU_Lop b ON b.ID_lop = a.ID_lop 
    WHERE a.ID_sv = '{maSinhVien}' AND b.ID_he = tl.ID_he  
)", False, CacheExpiryTime.ShortTime)
            If tableThietLap.Rows.Count = 0 Then Return True

            ' Both columns must be absent to exit here. If only one exists, reading the other
            ' throws, and the catch returns True.
            If Not tableThietLap.Columns.Contains("isCheckCongNoDangKyTrenPM") And Not tableThietLap.Columns.Contains("CongNoToiDaKhiDangKy") Then Return True

            Dim ischeckCongNoKhiDangKy As Boolean = False
            Dim CongNoToiDaKhiDangKy As Integer = 0
            Dim CongNoHienTai As Integer = 0

            If Not String.IsNullOrEmpty(tableThietLap.Rows(0)("isCheckCongNoDangKyTrenPM").ToString) Then ischeckCongNoKhiDangKy = tableThietLap.Rows(0)("isCheckCongNoDangKyTrenPM")

            If ischeckCongNoKhiDangKy Then
                ' The limit stays 0 when it is empty, so any positive debt blocks. For example, a
                ' limit of 500000 against a debt of 600000 returns False.
                If Not String.IsNullOrEmpty(tableThietLap.Rows(0)("CongNoToiDaKhiDangKy").ToString) Then CongNoToiDaKhiDangKy = tableThietLap.Rows(0)("CongNoToiDaKhiDangKy")

                'Check nợ học cũ
                CongNoHienTai = GetCongNoTaiChinhSinhVien(ID_sv)

                If CongNoHienTai > CongNoToiDaKhiDangKy Then Return False

                'Nếu không phải đang đăng ký học phần học kỳ phụ thì check nợ kỳ hiện tại
                If Hoc_ky > 0 And Not String.IsNullOrEmpty(Nam_hoc) Then
                    ' The term check runs only when both term and year are given. It reuses the
                    ' same limit.
                    CongNoHienTai = GetCongNoTaiChinhTrongKySinhVien(ID_sv, Hoc_ky, Nam_hoc)
                    If CongNoHienTai > CongNoToiDaKhiDangKy Then Return False
                End If
            End If

            Return True
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Returns the Thieu_thua value from the debt summary table, or 0 when the table or the
    ''' student's row does not exist. Quotes in ID_sv are doubled so the value stays inside its SQL
    ''' string literal.
    ''' </summary>
    Public Function GetCongNoTaiChinhSinhVien(ByVal ID_sv As String) As Integer
        Try
            ID_sv = Replace(ID_sv, "'", "''")
            Dim _table = Connect.SelectTable($"IF EXISTS(SELECT * FROM SYS.tables WHERE [name] = 'ACC_TongHopCongNoHocPhi') 
BEGIN 
    IF EXISTS(SELECT * FROM dbo.ACC_TongHopCongNoHocPhi WHERE ID_sv = '{ID_sv}') 
    BEGIN 
        SELECT TOP 1 Thieu_thua FROM dbo.ACC_TongHopCongNoHocPhi WHERE ID_sv = '{ID_sv}' 
    END 
    ELSE 
    BEGIN 
        SELECT 0 
    END 
END 
ELSE 
BEGIN 
    SELECT 0 
END", False, CacheExpiryTime.ShortTime)

            ' The text is converted implicitly to Integer. A null value, or one outside the
            ' Integer range, ends in the catch and returns 0.
            Return _table.Rows(0)(0).ToString
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same lookup as GetCongNoTaiChinhSinhVien, restricted to one term and year in the per-term
    ''' summary table.
    ''' </summary>
    Public Function GetCongNoTaiChinhTrongKySinhVien(ByVal ID_sv As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Integer
        Try
            ID_sv = Replace(ID_sv, "'", "''")
            Nam_hoc = Replace(Nam_hoc, "'", "''")
            Dim _table = Connect.SelectTable($"IF EXISTS(SELECT * FROM SYS.tables WHERE [name] = 'ACC_TongHopCongNoHocPhiTheoKy') 
BEGIN 
    IF EXISTS(SELECT * FROM dbo.ACC_TongHopCongNoHocPhiTheoKy WHERE ID_sv = '{ID_sv}' AND Hoc_ky = {Hoc_ky} AND Nam_hoc = '{Nam_hoc}') 
    BEGIN 
        SELECT TOP 1 Thieu_thua FROM dbo.ACC_TongHopCongNoHocPhiTheoKy WHERE ID_sv = '{ID_sv}' AND Hoc_ky = {Hoc_ky} AND Nam_hoc = '{Nam_hoc}' 
    END 
    ELSE 
    BEGIN 
        SELECT 0 
    END 
END 
ELSE 
BEGIN 
    SELECT 0 
END", False, CacheExpiryTime.ShortTime)

            Return _table.Rows(0)(0).ToString
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Runs three deletes in one batch, and errors are ignored. Exam-list rows whose room rows
    ''' point to a missing TCT_DotThi_Phong entry are removed first. The first statement finds those
    ''' rows through the room rows, so the room rows can only be deleted after it. Last, exam-list
    ''' rows linked to a planned room entry with isGen = 0 are removed, while their room rows are
    ''' kept.
    ''' </summary>
    Public Sub XoaDanhSachThiGenHoacThuHoiSai()
        Try
            Connect.Execute("DELETE a 
FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main 
WHERE b.ID_dot_thi_phong > 0 And Not EXISTS 
(SELECT * FROM TCT_DotThi_Phong tdtp WHERE tdtp.ID_dot_thi_phong = b.ID_dot_thi_phong) 
 
DELETE FROM 
MARK_ToChucThiPhong_TC 
WHERE ID_dot_thi_phong > 0 AND NOT EXISTS 
(SELECT * FROM TCT_DotThi_Phong tdtp WHERE tdtp.ID_dot_thi_phong = MARK_ToChucThiPhong_TC.ID_dot_thi_phong) 
 
DELETE a 
FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN 
TCT_DotThi_Phong c ON b.ID_dot_thi_phong = c.ID_dot_thi_phong JOIN 
TCT_DotThi_DuKienMoPhong d ON c.ID_dot_thi = d.ID_dot_thi AND c.ID_mons = d.ID_mons AND c.[Group] = d.[Group] AND c.ID_thanh_phan_thi = d.ID_thanh_phan_thi 
WHERE d.isGen = 0")
        Catch ex As Exception

        End Try
    End Sub

    Public Function DanhSachKeHoachThiKhoa(Optional ByVal Hoc_ky As Integer = 0, Optional ByVal Nam_hoc As String = "", Optional ByVal ID_dot_thi As Integer = 0) As DataTable
        ' WHERE 1=1 lets each optional filter below append with AND. Lock_level_1 comes from the
        ' exam list and Lock_level_2 from the planned room split.
        Dim sql As String = "SELECT DISTINCT a.ID_thi, b.ID_phong_thi, c.ID_dot_thi_phong, c.ID_dot_thi, a.ID_mon, a.Locked AS Lock_level_1, d.isLock AS Lock_level_2 
FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN 
TCT_DotThi_Phong c ON b.ID_dot_thi_phong = c.ID_dot_thi_phong JOIN 
TCT_DotThi_DuKienMoPhong d ON c.ID_dot_thi = d.ID_dot_thi AND c.ID_mons = d.ID_mons AND c.ID_thanh_phan_thi = d.ID_thanh_phan_thi AND c.[Group] = d.[Group] 
WHERE 1=1"

        Nam_hoc = Replace(Nam_hoc, "'", "''")
        ' A zero or empty argument means that filter is not applied.
        If Hoc_ky > 0 Then sql += " AND a.Hoc_ky = " & Hoc_ky
        If Not String.IsNullOrEmpty(Nam_hoc) Then sql += $" AND a.Nam_hoc = '{Nam_hoc}'"
        If ID_dot_thi > 0 Then sql += " AND c.ID_dot_thi = " & ID_dot_thi

        Return Connect.SelectTable(sql, True, CacheExpiryTime.LongTime)
    End Function

    Public Function CheckPhongThiKhoa(ByVal ID_dot_thi_phong As Integer, ByVal dt As DataTable) As String
        ' Split on a string with no comma yields a single-entry list, so only an exact gMa_truong
        ' match skips the lock check.
        If "PRITELIX".Split(",").Contains(gMa_truong) = True Then Return ""

        If Not IsNothing(dt) Then
            ' dt is expected to contain the ID_dot_thi_phong, Lock_level_1 and Lock_level_2
            ' columns that DanhSachKeHoachThiKhoa returns. A missing row or a null table returns
            ' "".
            Dim row = dt.Select("ID_dot_thi_phong = " & ID_dot_thi_phong).FirstOrDefault

            If Not IsNothing(row) Then
                ' The level-1 lock is checked first, so its message wins when both locks are set.
                If row("Lock_level_1").ToString Then Return "Môn thi được khóa ở tổ chức thi danh sách không thể chỉnh sửa"
                If row("Lock_level_2").ToString Then Return "Môn thi được khóa ở tổ chức thi chia phòng bạn không thể chỉnh sửa"
            End If
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Splits the table into runs of consecutive equal values, not full groups. A column reading A,
    ''' A, B, A gives three tables, so the input must be sorted for one table per value. An empty
    ''' input gives an empty list.
    ''' </summary>
    Public Function SplitTableByColumn(ByVal table As DataTable, ByVal columnName As String) As List(Of DataTable)
        Dim result As List(Of DataTable) = New List(Of DataTable)()
        Dim currentValue As Object = Nothing
        Dim currentTable As DataTable = Nothing
        For Each row As DataRow In table.Rows()
            Dim cellValue As Object = row.Item(columnName)
            ' Cell values are never Nothing (nulls are DBNull), so the first row always opens a
            ' new table.
            If Not Object.Equals(cellValue, currentValue) Then
                If currentTable IsNot Nothing Then
                    result.Add(currentTable)
                End If

                currentTable = New DataTable
                ' Each piece is a clone of the source schema, so ImportRow copies the row values
                ' into matching columns.
                currentTable = table.Clone
                currentValue = cellValue
            End If

            currentTable.ImportRow(row)
        Next

        If currentTable IsNot Nothing Then
            result.Add(currentTable)
        End If

        Return result
    End Function

    Public Function GetDanhSachThang(ByVal TuNgay As DateTime, ByVal DenNgay As DateTime) As DataTable
        Dim tableResult As New DataTable
        tableResult.Columns.Add("Thang", GetType(Integer))
        tableResult.Columns.Add("Nam", GetType(Integer))

        ' Year 1 is the default DateTime value, so an unset date gives an empty month list.
        If IsNothing(TuNgay) Or IsNothing(DenNgay) Then Return tableResult
        If TuNgay.Year = 1 Or DenNgay.Year = 1 Then Return tableResult

        TuNgay = GetNgayDauThang(TuNgay)

        ' The loop steps one month at a time from the value returned by GetNgayDauThang. It keeps
        ' going while that date is not past DenNgay, and each step adds one (month, year) row.
        Do While TuNgay <= DenNgay
            tableResult.Rows.Add(TuNgay.Month, TuNgay.Year)
            TuNgay = TuNgay.AddMonths(1)
        Loop

        Return tableResult
    End Function

    Public Function GetDanhSachNgay(ByVal TuNgay As Date, ByVal DenNgay As Date) As DataTable
        Dim tableResult As New DataTable
        tableResult.Columns.Add("ThuID", GetType(Integer))
        tableResult.Columns.Add("Thu", GetType(String))
        tableResult.Columns.Add("Ngay", GetType(Date))

        ' One row is added per day, from TuNgay to DenNgay inclusive, and a reversed range gives
        ' no rows.
        If IsNothing(TuNgay) Or IsNothing(DenNgay) Then Return tableResult
        Dim thu As Integer = 0
        Do While TuNgay <= DenNgay
            thu = ConvertDateToInteger(TuNgay)
            ' + binds tighter than &, so the number 6 gives "Chủ nhật" and any other number n
            ' gives "Thứ " followed by n + 2: 0 gives "Thứ 2".
            tableResult.Rows.Add(thu, IIf(thu = 6, "Chủ nhật", "Thứ " & thu + 2), TuNgay)
            TuNgay = TuNgay.AddDays(1)
        Loop

        Return tableResult
    End Function

    Public Function TinhSoTuan(ByVal TuNgay As Date, ByVal DenNgay As Date) As Integer
        ' DayOfWeek numbers Sunday as 0, so the raw values are shifted before they are compared.
        Dim day1 As Integer = TuNgay.DayOfWeek
        Dim day2 As Integer = DenNgay.DayOfWeek

        ' Weekdays are counted from Monday (0) to Sunday (6), and the weeks counted are the Monday
        ' to Sunday weeks that the range touches: one more when DenNgay's weekday is earlier than
        ' TuNgay's. Monday to the Monday 14 days later gives 14 \ 7 + 1 = 3; Monday to the Sunday
        ' 13 days later gives 2; Thursday to the Monday 11 days later gives 3.
        day1 = (day1 - CInt(DayOfWeek.Monday) + 7) Mod 7
        day2 = (day2 - CInt(DayOfWeek.Monday) + 7) Mod 7

        ' Days counts whole days only, so a DenNgay whose time of day is earlier than TuNgay's
        ' loses the final partial day.
        Dim sotuan As Integer = (DenNgay - TuNgay).Days \ 7 + 1
        If day1 > day2 Then sotuan += 1

        Return sotuan
    End Function

End Module
