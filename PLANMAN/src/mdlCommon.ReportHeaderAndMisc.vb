Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports ESS.Bussines
Imports ESSConnect

Partial Module mdlCommon
    ''' <summary>
    ''' Reads the report titles and signers of the user's unit into the gTieu_de_* values that the
    ''' reports print.
    ''' </summary>
    Public Sub GetReportHeader()
        Dim bc As New BaoCaoTieuDe_Bussines(gobjUser.ID_dv, gobjUser.UserID)
        If bc.Count = 0 Then Exit Sub
        With bc.BaoCaoTieuDe(0)
            gTieu_de_ten_bo = .Tieu_de_ten_bo
            gTieu_de_ten_truong = .Tieu_de_Ten_truong
            gTieu_de_noi_ky = .Tieu_de_noi_ky
            gTieu_de_chuc_danh1 = .Tieu_de_chuc_danh1
            gTieu_de_chuc_danh2 = .Tieu_de_chuc_danh2
            gTieu_de_chuc_danh3 = .Tieu_de_chuc_danh3
            gTieu_de_chuc_danh4 = .Tieu_de_chuc_danh4
            gTieu_de_nguoi_ky1 = .Tieu_de_nguoi_ky1
            gTieu_de_nguoi_ky2 = .Tieu_de_nguoi_ky2
            gTieu_de_nguoi_ky3 = .Tieu_de_nguoi_ky3
            gTieu_de_nguoi_ky4 = .Tieu_de_nguoi_ky4
        End With
    End Sub

    ''' <summary>
    ''' As SetPermissToolStrip does for tool strips: a bar item whose Tag lists school codes is
    ''' hidden unless gMa_truong is among them.
    ''' </summary>
    Public Function SetPermissBarManager(BarManager As BarManager) As Task
        If BarManager Is Nothing Then Return Task.CompletedTask
        For Each item As BarItem In BarManager.Items
            If Not IsNothing(item.Tag) AndAlso Not item.Tag.ToString.ToUpper.Split(",").Contains(gMa_truong.ToUpper) Then
                item.Visibility = BarItemVisibility.Never
            End If
        Next
        Return Task.CompletedTask
    End Function

    ''' <summary>
    ''' Common look of the plain DataGridViews: columns come from the designer or from the screen's
    ''' own Format routine (bound by DataPropertyName), whole rows are selected, rows alternate colour.
    ''' </summary>
    Public Sub SetUpDataGridView(ByVal grd As DataGridView)
        With grd
            .AutoGenerateColumns = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeRows = False
            .BackgroundColor = Color.White
            .EnableHeadersVisualStyles = False
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersDefaultCellStyle.Font = New Font(.Font, FontStyle.Bold)
            .AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
            .DefaultCellStyle.SelectionBackColor = Color.SteelBlue
            .DefaultCellStyle.SelectionForeColor = Color.White
        End With
    End Sub

    ''' <summary>Terms 1 to 3 (value = the term); as Add_Hocky, the stored term or the term of the month is selected.</summary>
    Public Sub FillComboHocky(ByVal cmb As ComboBox)
        Dim ls As New ArrayList
        For i As Integer = 1 To 3
            ls.Add(New cboData(i, CStr(i)))
        Next
        cmb.DataSource = Nothing
        cmb.Items.Clear()
        cmb.DataSource = ls
        cmb.DisplayMember = "GetText"
        cmb.ValueMember = "GetValue"
        cmb.SelectedValue = If(gHocKy > 0, gHocKy, If(Today.Month >= 9 Or Today.Month <= 1, 1, 2))
    End Sub

    ''' <summary>
    ''' School years "yyyy-yyyy" (value = text): five years either side of this one plus every year
    ''' that has registration periods. The stored year, else the current school year, is selected.
    ''' </summary>
    Public Sub FillComboNamhoc(ByVal cmb As ComboBox)
        Dim years As New SortedSet(Of Integer)
        For y As Integer = Today.Year - 5 To Today.Year + 5
            years.Add(y)
        Next
        Dim dt As DataTable = Connect.SelectTable("SELECT DISTINCT Nam_hoc FROM PLAN_HocKyDangKy_TC", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        For Each r As DataRow In dt.Rows
            If IsNienKhoa(r("Nam_hoc").ToString.Trim) Then years.Add(CInt(r("Nam_hoc").ToString.Trim.Split("-"c)(0)))
        Next
        Dim ls As New ArrayList
        For Each y As Integer In years
            ls.Add(New cboData(y & "-" & (y + 1), y & "-" & (y + 1)))
        Next
        cmb.DataSource = Nothing
        cmb.Items.Clear()
        cmb.DataSource = ls
        cmb.DisplayMember = "GetText"
        cmb.ValueMember = "GetValue"
        Dim nam As Integer = If(Today.Month >= 9, Today.Year, Today.Year - 1)
        If Not String.IsNullOrEmpty(gNamHoc) AndAlso IsNumeric(getGlobalNamHoc) Then nam = CInt(getGlobalNamHoc)
        cmb.SelectedValue = nam & "-" & (nam + 1)
    End Sub

    ''' <summary>The registration rounds (Dot) that PLAN_HocKyDangKy_TC holds, in order.</summary>
    Public Sub FillComboDot(ByVal cmb As ComboBox)
        Dim dt As DataTable = Connect.SelectTable("SELECT DISTINCT Dot FROM PLAN_HocKyDangKy_TC WHERE Dot IS NOT NULL ORDER BY Dot", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        Dim ls As New ArrayList
        For Each r As DataRow In dt.Rows
            ls.Add(New cboData(CInt(r("Dot")), CStr(r("Dot"))))
        Next
        cmb.DataSource = Nothing
        cmb.Items.Clear()
        If ls.Count = 0 Then Exit Sub
        cmb.DataSource = ls
        cmb.DisplayMember = "GetText"
        cmb.ValueMember = "GetValue"
    End Sub

    ''' <summary>
    ''' Writes a registration (Dang_ky True) or a cancellation of a student in a credit class to
    ''' Log_DangKy_TC; a registration then gets its fee through UpdateDonGia.
    ''' </summary>
    Public Sub SaveLogDangKyAndUpdateDonGia(ByVal ID_sv As String, ByVal ID_lop_tc As Integer, ByVal Dang_ky As Boolean)
        Dim tenLop As Object = Connect.ExecuteScalar("SELECT Ten_lop_hp FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = @ID_lop_tc", New SqlParameter("@ID_lop_tc", ID_lop_tc))
        Dim noiDung As String = String.Format("{0} lớp học phần {1} (ID_lop_tc = {2}), người thực hiện: {3}",
                                              If(Dang_ky, "Đăng ký", "Hủy đăng ký"), If(IsDBNull(tenLop), "", tenLop), ID_lop_tc, gobjUser.UserName)
        Connect.Execute("INSERT INTO Log_DangKy_TC([Date], ID_sv, Noidung) VALUES (GETDATE(), @ID_sv, @Noidung)",
                        New SqlParameter("@ID_sv", ID_sv), New SqlParameter("@Noidung", noiDung))
        If Dang_ky Then UpdateDonGia(ID_sv, ID_lop_tc)
    End Sub

    ''' <summary>
    ''' The lesson types of a subject: Loai_tiet is the column name that plans and classes use for
    ''' it, Ten_loai_tiet its caption, He_so its weight in the total (1 until set).
    ''' </summary>
    Public Function KhoiTaoThanhPhanMon() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Loai_tiet", GetType(String))
        dt.Columns.Add("Ten_loai_tiet", GetType(String))
        dt.Columns.Add("He_so", GetType(Double))
        Dim loai() As String = {"Ly_thuyet", "Thuc_hanh", "Bai_tap", "Bai_tap_lon", "Thao_luan", "Thi_nghiem", "Thuc_tap", "Kiem_tra", "Tu_hoc", "Tich_hop"}
        Dim ten() As String = {"Lý thuyết", "Thực hành", "Bài tập", "Bài tập lớn", "Thảo luận", "Thí nghiệm", "Thực tập", "Kiểm tra", "Tự học", "Tích hợp"}
        For i As Integer = 0 To loai.Length - 1
            dt.Rows.Add(loai(i), ten(i), 1)
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Total periods of a class or subject row: each lesson type set up in dtThietLap (Loai_tiet,
    ''' He_so) times its count in dr. With no set-up, every lesson type counts once.
    ''' </summary>
    Public Function GetTongTietTheoThanhPhan(ByVal dr As DataRow, ByVal dtThietLap As DataTable) As Integer
        If dr Is Nothing Then Return 0
        If dtThietLap Is Nothing OrElse dtThietLap.Rows.Count = 0 Then dtThietLap = KhoiTaoThanhPhanMon()
        Dim tong As Double = 0
        For Each r As DataRow In dtThietLap.Rows
            Dim col As String = r("Loai_tiet").ToString
            If dr.Table.Columns.Contains(col) AndAlso IsNumeric(dr(col)) Then
                tong += CDbl(dr(col)) * If(IsNumeric(r("He_so")), CDbl(r("He_so")), 1)
            End If
        Next
        Return CInt(Math.Round(tong))
    End Function

    ''' <summary>A date as the number yyyyMMdd, so that dates compare as integers.</summary>
    Public Function MyGetByTimeInt(ByVal d As Date) As Integer
        Return d.Year * 10000 + d.Month * 100 + d.Day
    End Function

    ''' <summary>The Monday of the week (Monday to Sunday) that holds d.</summary>
    Public Function MondayOfWeek(ByVal d As Date) As Date
        Return d.Date.AddDays(-ConvertDateToInteger(d))
    End Function

    ''' <summary>The Sunday of the week (Monday to Sunday) that holds d.</summary>
    Public Function SundayOfWeek(ByVal d As Date) As Date
        Return MondayOfWeek(d).AddDays(6)
    End Function

    ''' <summary>
    ''' Reloads the signed-in lecturer's subject scope (PLAN_GiaoVienMonDay) into gobjUser.dtPhamViMonDay,
    ''' which the scheduling screens test; Nothing (no rows) means no restriction, as at sign-in.
    ''' </summary>
    Public Sub NapDanhSachMonPhamViGiaoVien()
        Dim dt As DataTable = Connect.SelectTable("SELECT DISTINCT ID_mon FROM PLAN_GiaoVienMonDay WHERE ID_cb = @ID_cb AND ISNULL(isDelete, 0) = 0",
                                                 {New SqlParameter("@ID_cb", gobjUser.UserID)})
        gobjUser.dtPhamViMonDay = If(dt.Rows.Count > 0, dt, Nothing)
    End Sub

    ''' <summary>
    ''' Students put into a practice class (ID_lop_lt &gt; 0) are also registered, approved, in its
    ''' theory class ID_lop_lt, unless they already hold a live registration there.
    ''' </summary>
    Public Sub ChiaSinhVienTuDongChoLopLyThuyet(ByVal ListID_sv As List(Of String), ByVal ID_lop_tc As Integer)
        If ListID_sv Is Nothing OrElse ListID_sv.Count = 0 Then Exit Sub
        Dim lt As Object = Connect.ExecuteScalar("SELECT ID_lop_lt FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = @ID_lop_tc", New SqlParameter("@ID_lop_tc", ID_lop_tc))
        If lt Is Nothing OrElse IsDBNull(lt) OrElse CInt(lt) <= 0 Then Exit Sub
        Dim ID_lop_lt As Integer = CInt(lt)
        For Each ID_sv As String In ListID_sv.Distinct
            Dim dk As DataTable = Connect.SelectTable("SELECT Huy_dang_ky FROM STU_DanhSachLopTinChi WHERE ID_sv = @ID_sv AND ID_lop_tc = @ID_lop_tc",
                                                     {New SqlParameter("@ID_sv", ID_sv), New SqlParameter("@ID_lop_tc", ID_lop_lt)})
            If dk.Select("Huy_dang_ky = False").Length > 0 Then Continue For
            If dk.Rows.Count > 0 Then
                Connect.Execute("UPDATE STU_DanhSachLopTinChi SET Duyet = 1, Huy_dang_ky = 0, Ly_do = '' WHERE ID_sv = @ID_sv AND ID_lop_tc = @ID_lop_tc",
                                New SqlParameter("@ID_sv", ID_sv), New SqlParameter("@ID_lop_tc", ID_lop_lt))
            Else
                Connect.Execute("INSERT INTO STU_DanhSachLopTinChi(ID_lop_tc, ID_sv, Hoc_lai, Duyet, Huy_dang_ky, Ngay_dang_ky) VALUES (@ID_lop_tc, @ID_sv, 0, 1, 0, GETDATE())",
                                New SqlParameter("@ID_lop_tc", ID_lop_lt), New SqlParameter("@ID_sv", ID_sv))
            End If
            SaveLogDangKyAndUpdateDonGia(ID_sv, ID_lop_lt, True)
        Next
    End Sub

    ''' <summary>
    ''' As GetChonGirdView, but only the rows that the view's filter and find panel let through,
    ''' in the view's order.
    ''' </summary>
    Public Function GetFilterChonGirdView(ByVal view As ColumnView) As DataTable
        If view Is Nothing Then Return Nothing
        Dim rTable As DataTable = CType(view.DataSource, DataView).Table.Clone
        For h As Integer = 0 To view.DataRowCount - 1
            Dim dr As DataRow = view.GetDataRow(h)
            If dr Is Nothing Then Continue For
            If rTable.Columns.Contains("Chon") AndAlso Not (dr("Chon").ToString <> "" AndAlso CBool(dr("Chon"))) Then Continue For
            rTable.ImportRow(dr)
        Next
        Return rTable
    End Function

    ''' <summary>
    ''' Converts the text of a table read from a file typed in a legacy Vietnamese font to Unicode.
    ''' TCVN3 (ABC, .VnTime) has one code per letter and goes through ConvertVNToUnicode.
    ''' </summary>
    Public Sub Convert_font(ByVal Strfont As String, ByVal dt As DataTable)
        Select Case Strfont.Trim.ToUpper
            Case "TCVN3", "ABC", ".VNTIME"
                ' Pairs: TCVN3 code, Unicode letter.
                Dim map() As Integer = {&HB5, &HE0, &HB6, &H1EA3, &HB7, &HE3, &HB8, &HE1, &HB9, &H1EA1,
                    &HA8, &H103, &HBB, &H1EB1, &HBC, &H1EB3, &HBD, &H1EB5, &HBE, &H1EAF, &HC6, &H1EB7,
                    &HA9, &HE2, &HC7, &H1EA7, &HC8, &H1EA9, &HC9, &H1EAB, &HCA, &H1EA5, &HCB, &H1EAD,
                    &HAE, &H111, &HCC, &HE8, &HCE, &H1EBB, &HCF, &H1EBD, &HD0, &HE9, &HD1, &H1EB9,
                    &HAA, &HEA, &HD2, &H1EC1, &HD3, &H1EC3, &HD4, &H1EC5, &HD5, &H1EBF, &HD6, &H1EC7,
                    &HD7, &HEC, &HD8, &H1EC9, &HDC, &H129, &HDD, &HED, &HDE, &H1ECB,
                    &HDF, &HF2, &HE1, &H1ECF, &HE2, &HF5, &HE3, &HF3, &HE4, &H1ECD,
                    &HAB, &HF4, &HE5, &H1ED3, &HE6, &H1ED5, &HE7, &H1ED7, &HE8, &H1ED1, &HE9, &H1ED9,
                    &HAC, &H1A1, &HEA, &H1EDD, &HEB, &H1EDF, &HEC, &H1EE1, &HED, &H1EDB, &HEE, &H1EE3,
                    &HEF, &HF9, &HF1, &H1EE7, &HF2, &H169, &HF3, &HFA, &HF4, &H1EE5,
                    &HAD, &H1B0, &HF5, &H1EEB, &HF6, &H1EED, &HF7, &H1EEF, &HF8, &H1EE9, &HF9, &H1EF1,
                    &HFA, &H1EF3, &HFB, &H1EF7, &HFC, &H1EF9, &HFD, &HFD, &HFE, &H1EF5,
                    &HA1, &H102, &HA2, &HC2, &HA3, &HCA, &HA4, &HD4, &HA5, &H1A0, &HA6, &H1AF, &HA7, &H110}
                ' StringToString takes the letter two places after the code's position.
                Dim vowels As String = "", uVowels As String = "  "
                For i As Integer = 0 To map.Length - 1 Step 2
                    vowels &= ChrW(map(i))
                    uVowels &= ChrW(map(i + 1))
                Next
                ConvertVNToUnicode(vowels, uVowels, 1, dt)
            Case Else
                Thongbao("Chưa hỗ trợ chuyển đổi từ font " & Strfont, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Select
    End Sub
End Module
