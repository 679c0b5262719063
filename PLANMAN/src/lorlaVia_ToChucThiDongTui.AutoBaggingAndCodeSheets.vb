' Assigns exam candidates to bags, writes each one a bag number and a code (So_phach) into
' MARK_ToChucThiChiTiet_TC, and prints the sheets that match candidates to those codes.
' DongTuiThi_Automatic sets Tui_so on the caller's DataTable. It copies the rows into a working
' table in bagging order, then numbers them in that order with one UPDATE per row. Through a ByRef
' string it returns the bag numbers it used. The print handler picks one of three layouts by
' gMa_truong, and each one loads the focused exam's rows from the database. Each layout splits
' those rows by room or by bag with DataView filters, builds one report per group and merges the
' pages into a single preview or print job.
Imports DevExpress.XtraReports.UI
Imports ESS.Bussines
Imports ESSConnect

Partial Public Class lorlaVia_ToChucThiDongTui
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Bags every row of dt_dsthi, numbering bags from Tu_tui_so and codes from So_phach_tu with
    ''' the prefix Tien_to. dt_dsthi needs the columns Tui_so, OrderBy, So_phach, ID_sv, ID_ds_thi,
    ''' ID_phong_thi and So_bao_danh, and its Tui_so values are overwritten. dsTui_da_dong is read
    ''' as well as written: a bag number already in the comma list is not added again.
    ''' </summary>
    Sub DongTuiThi_Automatic(dt_dsthi As DataTable, SoSvMotTui_Max As Integer, SoSV_LanChia_TuiThi As Integer, So_phach_tu As Integer, Tien_to As String, Tu_tui_so As Integer, ByRef dsTui_da_dong As String)
        Try
            Dim i, j As Integer
            Dim SoSV As Integer
            Dim dem As Integer = dt_dsthi.Rows.Count
            Dim dem_tong = 0
            Dim dem_tuihien_tai = 0
            Dim SoSv_tuihientai = 0
            Dim dt_dsthiPhong As DataTable
            Dim phong_thi = 0
            ' Clears every bag number so that the Tui_so = 0 filter below sees all rows as
            ' unbagged. OrderBy gets a hash of ID_sv and ID_ds_thi, and within a room that hash,
            ' not the candidate number, sets the order in which rows are drawn into bags.
            For j = 0 To dt_dsthi.DefaultView.Count - 1
                dt_dsthi.DefaultView(j)("Tui_so") = 0
                dt_dsthi.DefaultView(j)("OrderBy") = (dt_dsthi.Rows(j)("ID_sv").ToString & dt_dsthi.Rows(j)("ID_ds_thi")).GetHashCode
            Next
            dt_dsthi.DefaultView.Sort = "ID_phong_thi,OrderBy,So_bao_danh" ' sắp xếp theo số báo danh để đóng túi thi sao cho 2 môn học sv đỗi 1 tuis giống nhau
            ' One row per distinct room, in the order the sorted view meets them; the round-robin
            ' below walks the rooms in this order.
            dt_dsthiPhong = dt_dsthi.DefaultView.ToTable(True, "ID_phong_thi")
            ' Same columns and no rows. It receives a copy of each row as the row is bagged, and
            ' its order drives the code numbering at the end.
            Dim dt_Tui As DataTable = dt_dsthi.Clone
            SoSV = SoSvMotTui_Max
            ' Code width is the digit count of the largest number that could be used. For example,
            ' 95 rows starting from So_phach_tu 10 reach 105, so every code is zero-padded to 3
            ' digits.
            Dim lentg_soBaoDanh = (dt_dsthi.DefaultView.Count + So_phach_tu).ToString.Length
            ' Bag count is a ceiling division. With 95 rows and 30 per bag the remainder is 5, (95
            ' - 5) / 30 gives 3 full bags, and one more holds the 5, so there are 4 bags.
            Dim SoSv_Chot2Tui = dem Mod SoSvMotTui_Max
            Dim TongSoTui As Integer = (dem - SoSv_Chot2Tui) / SoSvMotTui_Max
            ' If lenh Thêm 1 tuis de chứa part le phần lẻ ko đủ 1 tuis
            If SoSv_Chot2Tui > 0 Then TongSoTui = TongSoTui + 1
            ' Tính số túi nếu chia 2 ca am, pm theo số sv từng phong và lien tục cho các phòng
            If TongSoTui > 1 Then
                ' One pass per bag. The bag number written is x + Tu_tui_so - 1, so with Tu_tui_so
                ' 7 the bags are 7, 8, 9 and so on.
                For x = 1 To TongSoTui
                    dem_tuihien_tai = 0
                    ' The last bag's target drops to the remainder. With 95 rows and 30 per bag,
                    ' the fourth bag stops at 5 instead of waiting for rows that do not exist.
                    If x = TongSoTui And SoSv_Chot2Tui > 0 Then
                        SoSvMotTui_Max = SoSv_Chot2Tui
                    End If
' Re-entry point for another round over all rooms when one round did not fill the current bag.
EndController:
                    For j = 0 To dt_dsthiPhong.Rows.Count - 1
                        dt_dsthi.DefaultView.RowFilter = "Tui_so > 0"
                        dt_dsthi.DefaultView.RowFilter = "Tui_so > 0" & " AND " & "ID_phong_thi=" & dt_dsthiPhong.Rows(j)("ID_phong_thi")

                        Dim SoSvPhongNay = 0
                        ' mỗi tuis nhận số sv từ 1 phòng của SoSV_LanChia_TuiThi Sv
                        dt_dsthi.DefaultView.RowFilter = "Tui_so = 0 " & " AND " & "ID_phong_thi=" & dt_dsthiPhong.Rows(j)("ID_phong_thi")
                        ' Takes at most SoSV_LanChia_TuiThi rows from this room before moving to
                        ' the next room. With 30 per bag, 5 per turn and three rooms, the first
                        ' round puts 15 rows into bag 1 and a second round adds 5 more from each
                        ' room.
                        For i = 0 To SoSV_LanChia_TuiThi - 1
                            If dt_dsthi.DefaultView.Count > 0 Then
                                Try
                                    Dim dr_Add As DataRow = dt_Tui.NewRow
                                    ' The copy is made before Tui_so is set on the source row,
                                    ' because setting it removes that row from the filtered view.
                                    dr_Add.ItemArray = dt_dsthi.DefaultView.ToTable.Rows(0).ItemArray
                                    dt_dsthi.DefaultView(0)("Tui_so") = x + Tu_tui_so - 1
                                    dr_Add("Tui_so") = x + Tu_tui_so - 1
                                    dt_Tui.Rows.Add(dr_Add)
                                    dt_Tui.AcceptChanges()

                                    dem_tuihien_tai += 1
                                    dem_tong += 1
                                    SoSvPhongNay += 1
                                    ' A full bag leaves the room loop at once, and the next bag
                                    ' starts again from the first room.
                                    If dem_tuihien_tai = SoSvMotTui_Max Then
                                        GoTo OutFor ' Đủ số lượng Sv mỗi tuis  đang đóng thì next sang tuis khác
                                    End If
                                Catch ex As Exception
                                End Try
                            End If
                        Next
                    Next
                    ' Loops back while the bag is short and unbagged rows remain. dem_tong counts
                    ' rows taken across all bags, so once it reaches dem the current bag is closed
                    ' with whatever it holds.
                    If dem_tuihien_tai < SoSvMotTui_Max And dem_tong < dem Then
                        GoTo EndController
                    End If
OutFor:
                    ' next dò đong Sv cho túi mới
                Next
            Else
                ' With zero or one bag, every row goes into bag Tu_tui_so. So_phach is filled with
                ' a hash here only so that dt_Tui can be sorted below; the stored codes come from
                ' the UPDATE loop.
                For j = 0 To dt_dsthi.DefaultView.Count - 1
                    dt_dsthi.DefaultView(j)("Tui_so") = Tu_tui_so
                    dt_dsthi.DefaultView(j)("So_phach") = (dt_dsthi.DefaultView(j)("ID_sv") & dt_dsthi.DefaultView(j)("ID_ds_thi")).GetHashCode
                Next
                dt_Tui = dt_dsthi.DefaultView.ToTable
                dt_dsthi.DefaultView.RowFilter = "1=1"
                dt_dsthi.DefaultView.Sort = "Tui_so,OrderBy,So_bao_danh" ' sắp xếp theo số báo danh để đóng túi thi sao cho 2 môn học sv đỗi 1 tuis giống nhau
                ' Within the single bag, code order follows the hash in So_phach rather than the
                ' candidate number, so codes do not follow seating order.
                dt_Tui.DefaultView.Sort = "Tui_so,So_phach,So_bao_danh"
            End If

            ' Đóng túi theo hình mẫu để tạo ra so_phacch, túi rồi update bảng CT chi tiet

            Dim sp = 0
            ' sp runs in dt_Tui.DefaultView order, so codes are consecutive in bagging order. In
            ' the multi-bag case dt_Tui has no sort, so this is insertion order. For Tien_to "A",
            ' So_phach_tu 1 and width 3, the codes are A001, A002, and so on. An update that
            ' throws stops the run and goes to the caller, which shows the error.
            For i = 0 To dt_Tui.DefaultView.Count - 1
                Try
                    ' Records each bag once. With dsTui_da_dong "3,4", the first row of bag 5
                    ' makes it "3,4,5", and later rows of bag 5 leave it unchanged.
                    If Not dsTui_da_dong.Split(",").Contains(CStr(dt_Tui.DefaultView(i)("Tui_so"))) Then
                        dsTui_da_dong = IIf(dsTui_da_dong <> "", dsTui_da_dong & ",", "") & dt_Tui.DefaultView(i)("Tui_so")
                    End If
                    Dim ID_ds_thi As Integer = dt_Tui.DefaultView(i)("ID_ds_thi")
                    ' Single quotes in the prefix are doubled so that it stays inside one SQL
                    ' string literal. The row is found by ID_ds_thi alone, and both So_phach and
                    ' Tui_so are overwritten.
                    Dim strSql = String.Format("UPDATE MARK_ToChucThiChiTiet_TC SET So_phach = '{0}', Tui_so = {1} WHERE ID_ds_thi = {2}", Replace(Tien_to, "'", "''") & (sp + So_phach_tu).ToString("D" & lentg_soBaoDanh), dt_Tui.DefaultView(i)("Tui_so"), ID_ds_thi)
                    Connect.Execute(strSql)
                    sp = sp + 1

                Catch ex As Exception
                    Throw ex
                End Try
            Next

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub print_BangDoiChieuSBD_Phach_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles print_BangDoiChieuSBD_Phach.ItemClick
        ' The layout is chosen by gMa_truong. Any other code uses the PriteLix layout.
        If gMa_truong = "BRILERIX" Then
            Print_BangDoiChieuPhach_BRILERIX()
        ElseIf gMa_truong = "BELTAREX" Then
            Print_BangDoiChieuPhach_BELTAREX()
        Else
            Print_BangDoiChieuPhach_PriteLix()
        End If
    End Sub

    ''' <summary>
    ''' Prints one candidate-number-to-code sheet per room for the focused exam, and only for the
    ''' rooms ticked in Chon when any are ticked.
    ''' </summary>
    Private Sub Print_BangDoiChieuPhach_PriteLix()
        Try
            Dim dv As DataView = GetFilteredGirdView(grvDanhSachChiTiet)
            Dim ID_thi As String = grvDanhSach.GetFocusedRowCellValue("ID_thi")
            ' Stops with a message when the detail grid gives no view or the focused exam's ID_thi
            ' is 0.
            If dv Is Nothing Or ID_thi = 0 Then
                Thongbao("Vui lòng chọn tổ chức thi để in !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If

            Dim ID_phong_thi As String = ""
            Dim dvphong As DataView = grvDanhSachPhong.DataSource
            ' Builds a comma list of ticked room ids such as "12,15" for the IN clause. With none
            ' ticked the list stays empty and every room of the exam is printed.
            For i As Integer = 0 To dvphong.Count - 1
                If dvphong(i)("Chon") Then
                    ID_phong_thi = ID_phong_thi & IIf(ID_phong_thi = "", "", ",") & dvphong(i)("ID_phong_thi")
                End If
            Next

            Dim bus = New DanhMuc_Bussines
            Dim strOrderBy As String = ""
            ' The position of the chosen sort option in cmbSapXepTheo picks the ORDER BY, and a
            ' value not in that list gives -1 and falls to Case Else. Every choice sorts by room
            ' name first, which keeps each room's rows together.
            Select Case cmbSapXepTheo.Items.IndexOf(btnSapXepTheo.EditValue)
                Case 0
                    strOrderBy = " ORDER BY c.Ten_phong, CONVERT(INT,b.So_bao_danh)"
                Case 1
                    strOrderBy = " ORDER BY c.Ten_phong, n.Ma_sv"
                Case 2
                    strOrderBy = " ORDER BY c.Ten_phong , f.Ten_lop, Left(dbo.getName(n.Ho_ten), 1), dbo.getName(n.Ho_ten), n.Ho_ten "
                Case 3
                    strOrderBy = " ORDER BY c.Ten_phong, Left(dbo.getName(n.Ho_ten), 1), dbo.getName(n.Ho_ten), n.Ho_ten"
                Case Else
                    strOrderBy = " ORDER BY c.Ten_phong ,LEFT(dbo.getName(n.Ho_ten),1), dbo.getName(n.Ho_ten), N.Ho_ten, Ma_sv"
            End Select

            ' When tgLocDanhSachCoGhiChuThi is checked, rows that carry any exam note
            ' (Ghi_chu_thi) are left out.
            Dim dt As DataTable = bus.LoadDanhMuc("SELECT g.Ten_khoa, h.Ten_he, i.Chuyen_nganh, f.Khoa_hoc, a.Hoc_ky, a.Nam_hoc, a.Lan_thi, a.Dot_thi, k.Ten_mon, a.Ngay_thi, m.Ten_ca AS Ca_thi , C.Gio_thi , " & _
                    "CONCAT(j.So_phong, '/' , c.Ten_phong) So_phong, B.So_phach, c.ID_phong_thi, Tui_so, " & _
                    "n.Ma_sv, n.Ho_ten, n.Ngay_sinh, dbo.getName(n.Ho_ten) Ten, dbo.getHoDem(n.Ho_ten) Ho_dem " & _
                    "FROM dbo.MARK_TochucThi_TC a " & _
                    "JOIN dbo.MARK_TochucThiChiTiet_TC B ON A.ID_thi = b.ID_thi " & _
                    "JOIN dbo.MARK_ToChucThiPhong_TC C ON C.ID_phong_thi = B.ID_phong_thi " & _
                    "JOIN dbo.STU_DanhSach d ON d.ID_sv = B.ID_sv " & _
                    "JOIN dbo.STU_Lop f ON f.ID_lop = d.ID_lop " & _
                    "JOIN dbo.dmKhoa g ON g.ID_khoa = f.ID_khoa " & _
                    "JOIN dbo.dmHe h ON H.ID_he = F.ID_he " & _
                    "JOIN dbo.dmChuyenNganh i ON i.ID_chuyen_nganh  = f.ID_chuyen_nganh " & _
                    "LEFT JOIN dbo.dmPhongHoc j ON j.ID_phong = c.ID_phong " & _
                    "JOIN dbo.dmMonHoc k ON k.ID_mon = a.ID_mon " & _
                    "LEFT JOIN dmGioThi l ON l.Tiet = c.Tu_tiet " & _
                    "LEFT JOIN dbo.dmCaHoc m ON m.Ca = l.Ca " & _
                    "JOIN STU_HoSoSinhVien n ON n.ID_sv = b.ID_sv " & _
                    "WHERE a.ID_thi = " & ID_thi & _
                    IIf(ID_phong_thi <> "", " AND b.ID_phong_thi IN (" & ID_phong_thi & ")", "") & _
                    IIf(tgLocDanhSachCoGhiChuThi.Checked, " And ISNULL(b.Ghi_chu_thi,'') = ''", "") & strOrderBy)

            ' Distinct keeps first-seen order, so the rooms, and therefore the pages, come out in
            ' the query's room-name order.
            Dim dtPhong = dt.DefaultView.ToTable(True, "ID_phong_thi")
            If dtPhong.Rows.Count > 0 Then
                Dim report_Act As New XtraReport
                ' The empty container report is rendered first so that it has a Pages collection
                ' to receive each room's pages.
                report_Act.CreateDocument()
                For j As Integer = 0 To dtPhong.Rows.Count - 1
                    ' Each filter replaces the previous one, so ToTable hands the room report only
                    ' that room's rows.
                    dt.DefaultView.RowFilter = "ID_phong_thi = " & dtPhong.Rows(j)("ID_phong_thi")
                    Dim rpt_1phong = New rptBangDoiChieuSoPhach(dt.DefaultView.ToTable)
                    rpt_1phong.CreateDocument()
                    report_Act.Pages.AddRange(rpt_1phong.Pages)
                Next
                ' Nothing is shown when the query returns no rows.
                report_Act.ShowPreview()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints one sheet per bag for the whole exam, with no room selection.
    ''' </summary>
    Private Sub Print_BangDoiChieuPhach_BRILERIX()
        Try
            Dim dv As DataView = GetFilteredGirdView(grvDanhSachChiTiet)
            Dim ID_thi As String = grvDanhSach.GetFocusedRowCellValue("ID_thi")
            If dv Is Nothing Or ID_thi = 0 Then
                Thongbao("Vui lòng chọn tổ chức thi để in !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            Dim bus = New DanhMuc_Bussines
            Dim dt As DataTable = bus.LoadDanhMuc("SELECT g.Ten_khoa, h.Ten_he, i.Chuyen_nganh, f.Khoa_hoc, a.Hoc_ky, a.Nam_hoc, a.Lan_thi, a.Dot_thi, k.Ten_mon, a.Ngay_thi, m.Ten_ca AS Ca_thi , C.Gio_thi , " & _
                                    "CONCAT(j.So_phong, '/' , c.Ten_phong) So_phong, B.So_phach, b.So_bao_danh, c.ID_phong_thi, Tui_so, " & _
                                    "n.Ma_sv, n.Ho_ten, n.Ngay_sinh, dbo.getName(n.Ho_ten) Ten, dbo.getHoDem(n.Ho_ten) Ho_dem " & _
                                    "FROM dbo.MARK_TochucThi_TC a " & _
                                    "JOIN dbo.MARK_TochucThiChiTiet_TC B ON A.ID_thi = b.ID_thi " & _
                                    "JOIN dbo.MARK_ToChucThiPhong_TC C ON C.ID_phong_thi = B.ID_phong_thi " & _
                                    "JOIN dbo.STU_DanhSach d ON d.ID_sv = B.ID_sv " & _
                                    "JOIN dbo.STU_Lop f ON f.ID_lop = d.ID_lop " & _
                                    "JOIN dbo.dmKhoa g ON g.ID_khoa = f.ID_khoa " & _
                                    "JOIN dbo.dmHe h ON H.ID_he = F.ID_he " & _
                                    "JOIN dbo.dmChuyenNganh i ON i.ID_chuyen_nganh  = f.ID_chuyen_nganh " & _
                                    "LEFT JOIN dbo.dmPhongHoc j ON j.ID_phong = c.ID_phong " & _
                                    "JOIN dbo.dmMonHoc k ON k.ID_mon = a.ID_mon " & _
                                    "LEFT JOIN dmGioThi l ON l.Tiet = c.Tu_tiet " & _
                                    "LEFT JOIN dbo.dmCaHoc m ON m.Ca = l.Ca " & _
                                    "JOIN STU_HoSoSinhVien n ON n.ID_sv = b.ID_sv " & _
                                    "WHERE a.ID_thi = " & ID_thi & IIf(tgLocDanhSachCoGhiChuThi.Checked, " And ISNULL(b.Ghi_chu_thi,'') = ''", "") & _
                                    "ORDER BY Tui_so, b.So_bao_danh")
            ' Rows not yet bagged have Tui_so 0 and are left off; if no row is bagged, nothing is
            ' printed.
            dt.DefaultView.RowFilter = "Tui_so > 0"
            Dim dtty = dt.DefaultView.ToTable(True, "Tui_so")
            If dtty.Rows.Count > 0 Then
                Dim report_Act As New XtraReport
                report_Act.CreateDocument()
                For j As Integer = 0 To dtty.Rows.Count - 1
                    dt.DefaultView.RowFilter = "Tui_so > 0  AND Tui_so = " & dtty.Rows(j)("Tui_so")
                    Dim dtChiTiet As DataTable
                    dtChiTiet = New DataTable
                    dtChiTiet.Columns.Add("Tui_so")
                    dtChiTiet.Columns.Add("STT1")
                    dtChiTiet.Columns.Add("So_bao_danh1")
                    dtChiTiet.Columns.Add("So_phach1")
                    dtChiTiet.Columns.Add("STT2")
                    dtChiTiet.Columns.Add("So_bao_danh2")
                    dtChiTiet.Columns.Add("So_phach2")
                    dtChiTiet.Columns.Add("STT3")
                    dtChiTiet.Columns.Add("So_bao_danh3")
                    dtChiTiet.Columns.Add("So_phach3")
                    dtChiTiet.Columns.Add("STT4")
                    dtChiTiet.Columns.Add("So_bao_danh4")
                    dtChiTiet.Columns.Add("So_phach4")
                    ' Each bag is laid out in four side-by-side columns. Up to 15 rows all go into
                    ' the first column; above that, each column holds ceil(count / 4) rows. For 50
                    ' rows that is 13: rows 1–13, 14–26 and 27–39 fill the first three columns,
                    ' and rows 40–50 fill the fourth.
                    Dim SoDong4Col As Integer = IIf(dt.DefaultView.Count > 15,
                                                    Math.Ceiling(dt.DefaultView.Count / 4), 15)
                    ' Only the first column creates table rows. The other columns write into rows
                    ' made earlier, which exist because the first column is full before t reaches
                    ' SoDong4Col.
                    For t As Integer = 0 To dt.DefaultView.Count - 1
                        If t < SoDong4Col Then
                            Dim drNew As DataRow = dtChiTiet.NewRow
                            drNew("Tui_so") = dt.DefaultView(t)("Tui_so")
                            drNew("STT1") = t + 1
                            drNew("So_bao_danh1") = dt.DefaultView(t)("So_bao_danh")
                            drNew("So_phach1") = dt.DefaultView(t)("So_phach")
                            dtChiTiet.Rows.Add(drNew)
                        ElseIf t < SoDong4Col * 2 Then
                            dtChiTiet.Rows(t - SoDong4Col)("STT2") = t + 1
                            dtChiTiet.Rows(t - SoDong4Col)("So_bao_danh2") = dt.DefaultView(t)("So_bao_danh")
                            dtChiTiet.Rows(t - SoDong4Col)("So_phach2") = dt.DefaultView(t)("So_phach")
                        ElseIf t < SoDong4Col * 3 Then
                            dtChiTiet.Rows(t - SoDong4Col * 2)("STT3") = t + 1
                            dtChiTiet.Rows(t - SoDong4Col * 2)("So_bao_danh3") = dt.DefaultView(t)("So_bao_danh")
                            dtChiTiet.Rows(t - SoDong4Col * 2)("So_phach3") = dt.DefaultView(t)("So_phach")
                        Else
                            dtChiTiet.Rows(t - SoDong4Col * 3)("STT4") = t + 1
                            dtChiTiet.Rows(t - SoDong4Col * 3)("So_bao_danh4") = dt.DefaultView(t)("So_bao_danh")
                            dtChiTiet.Rows(t - SoDong4Col * 3)("So_phach4") = dt.DefaultView(t)("So_phach")
                        End If
                    Next

                    ' Khóa and Môn thi are taken from the first row of the whole result, not from
                    ' the current bag.
                    Dim rpt_1tui = New rptBRILERIX_BangDoiChieuSoPhach(dtChiTiet, "Khóa: " & dt.Rows(0)("Khoa_hoc"), "Môn thi: " & dt.Rows(0)("Ten_mon").ToString)
                    rpt_1tui.CreateDocument()
                    report_Act.Pages.AddRange(rpt_1tui.Pages)
                Next
                report_Act.ShowPreview()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints a two-column sheet per bag listing Ma_sv, code and exam note in code order. All bags
    ''' go to one print job with page numbers running across bags.
    ''' </summary>
    Private Sub Print_BangDoiChieuPhach_BELTAREX()
        Try
            Dim dv As DataView = GetFilteredGirdView(grvDanhSachChiTiet)
            Dim ID_thi As String = grvDanhSach.GetFocusedRowCellValue("ID_thi")
            If dv Is Nothing Or ID_thi = 0 Then
                Thongbao("Vui lòng chọn tổ chức thi để in !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            Dim bus = New DanhMuc_Bussines
            ' Unlike the other two layouts, this query has no exam-note filter; the note is
            ' printed instead. Ky_hieu_ca_thi is matched on both Tu_tiet and So_tiet of the room's
            ' session.
            Dim dt As DataTable = bus.LoadDanhMuc("SELECT g.Ten_khoa, h.Ten_he, i.Chuyen_nganh, f.Khoa_hoc, a.Hoc_ky, a.Nam_hoc, a.Lan_thi, a.Dot_thi, k.Ky_hieu, k.Ten_mon, 
a.Ngay_thi, m.Ten_ca AS Ca_thi , C.Gio_thi , kht.Ky_hieu AS Ky_hieu_ca_thi , CONCAT(j.So_phong, '/' , c.Ten_phong) So_phong, B.So_phach, b.So_bao_danh, c.ID_phong_thi, Tui_so, Ghi_chu_thi,
n.Ma_sv, n.Ho_ten, n.Ngay_sinh, dbo.getName(n.Ho_ten) Ten, dbo.getHoDem(n.Ho_ten) Ho_dem 
FROM dbo.MARK_TochucThi_TC a 
JOIN dbo.MARK_TochucThiChiTiet_TC B ON A.ID_thi = b.ID_thi 
JOIN dbo.MARK_ToChucThiPhong_TC C ON C.ID_phong_thi = B.ID_phong_thi 
JOIN dbo.STU_DanhSach d ON d.ID_sv = B.ID_sv 
JOIN dbo.STU_Lop f ON f.ID_lop = d.ID_lop 
JOIN dbo.dmKhoa g ON g.ID_khoa = f.ID_khoa 
JOIN dbo.dmHe h ON H.ID_he = F.ID_he 
JOIN dbo.dmChuyenNganh i ON i.ID_chuyen_nganh  = f.ID_chuyen_nganh 
LEFT JOIN dbo.dmPhongHoc j ON j.ID_phong = c.ID_phong 
JOIN dbo.dmMonHoc k ON k.ID_mon = a.ID_mon 
LEFT JOIN dmGioThi l ON l.Tiet = c.Tu_tiet 
LEFT JOIN dbo.dmCaHoc m ON m.Ca = l.Ca 
JOIN STU_HoSoSinhVien n ON n.ID_sv = b.ID_sv 
LEFT JOIN TCT_KyHieuGioThi kht ON c.Tu_tiet = kht.Tu_tiet AND c.So_tiet = kht.So_tiet
WHERE a.ID_thi = " & ID_thi & "ORDER BY Tui_so, b.So_bao_danh")
            dt.DefaultView.RowFilter = "Tui_so > 0"
            Dim dtty = dt.DefaultView.ToTable(True, "Tui_so")
            If dtty.Rows.Count > 0 Then
                Dim report_Act As New XtraReport
                report_Act.CreateDocument()
                For j As Integer = 0 To dtty.Rows.Count - 1
                    dt.DefaultView.RowFilter = "Tui_so > 0  AND Tui_so = " & dtty.Rows(j)("Tui_so")
                    ' Codes with the same prefix and zero-padded width, such as those written by
                    ' DongTuiThi_Automatic, sort as text in numeric order.
                    dt.DefaultView.Sort = "So_phach"
                    Dim dtChiTiet As DataTable
                    dtChiTiet = New DataTable
                    ' Header values become column defaults taken from the bag's first row, so
                    ' every row added below carries them without being set.
                    dtChiTiet.Columns.Add("Hoc_ky").DefaultValue = dt.DefaultView(0)("Hoc_ky")
                    dtChiTiet.Columns.Add("Nam_hoc").DefaultValue = dt.DefaultView(0)("Nam_hoc")
                    dtChiTiet.Columns.Add("Ky_hieu").DefaultValue = dt.DefaultView(0)("Ky_hieu")
                    dtChiTiet.Columns.Add("Ten_mon").DefaultValue = dt.DefaultView(0)("Ten_mon")
                    dtChiTiet.Columns.Add("Ky_hieu_ca_thi").DefaultValue = dt.DefaultView(0)("Ky_hieu_ca_thi").ToString
                    dtChiTiet.Columns.Add("Tui_so").DefaultValue = dtty.Rows(j)("Tui_so").ToString
                    dtChiTiet.Columns.Add("STT1")
                    dtChiTiet.Columns.Add("Ma_sv1")
                    dtChiTiet.Columns.Add("So_phach1")
                    dtChiTiet.Columns.Add("Ghi_chu_thi1")
                    dtChiTiet.Columns.Add("STT2")
                    dtChiTiet.Columns.Add("Ma_sv2")
                    dtChiTiet.Columns.Add("So_phach2")
                    dtChiTiet.Columns.Add("Ghi_chu_thi2")
                    ' The left column takes the larger half. For 7 rows dongHalf is 4, so rows 1–4
                    ' go on the left and rows 5–7 on the right, leaving the fourth line's right
                    ' side empty.
                    Dim SoDong4Col As Integer = dt.DefaultView.Count \ 2
                    Dim SoDu1 = dt.DefaultView.Count Mod 2
                    Dim dongHalf As Integer = IIf(SoDu1 > 0, SoDong4Col + 1, SoDong4Col)
                    For t As Integer = 0 To dt.DefaultView.Count - 1
                        If t < dongHalf Then
                            Dim drNew As DataRow = dtChiTiet.NewRow
                            drNew("STT1") = t + 1
                            drNew("Ma_sv1") = dt.DefaultView(t)("Ma_sv")
                            drNew("So_phach1") = dt.DefaultView(t)("So_phach")
                            drNew("Ghi_chu_thi1") = dt.DefaultView(t)("Ghi_chu_thi").ToString
                            dtChiTiet.Rows.Add(drNew)
                        End If
                    Next
                    ' Right-hand entries go into lines made by the first loop. t - dongHalf always
                    ' stays below dongHalf, so the line exists.
                    For t As Integer = dongHalf To dt.DefaultView.Count - 1
                        dtChiTiet.Rows(t - dongHalf)("STT2") = t + 1
                        dtChiTiet.Rows(t - dongHalf)("Ma_sv2") = dt.DefaultView(t)("Ma_sv")
                        dtChiTiet.Rows(t - dongHalf)("So_phach2") = dt.DefaultView(t)("So_phach")
                        dtChiTiet.Rows(t - dongHalf)("Ghi_chu_thi2") = dt.DefaultView(t)("Ghi_chu_thi").ToString
                    Next
                    ' In design mode the designer opens on an empty report and the method returns
                    ' during the first bag, so nothing is printed.
                    If gAllowDesign Then
                        DesignXtraReport(New rptBELTAREX_BangDoiChieuSoPhach(Nothing))
                        Return
                    End If
                    Dim rpt_1tui = New rptBELTAREX_BangDoiChieuSoPhach(dtChiTiet)
                    AddPageRange(report_Act, rpt_1tui)
                Next
                ' Page numbers run on across bags instead of restarting with each bag's report.
                report_Act.PrintingSystem.ContinuousPageNumbering = True
                PrintXtraReport(report_Act)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
