' Lets a user pick classes in the tree and a term, then checks every course each student
' registered that term against its prerequisite rule in the student's training program. The
' violations, with a reason, are listed in the grid. trvLop_Select stores the tree selection in
' the m fields, which cmdThongKe_Click passes to the business objects. The Loader flag keeps that
' handler idle until Load has finished. Ticked rows can then be cancelled through
' LopTinChi_Bussines or exported to Excel, so the check has to run before either action has rows
' to work on.
Imports ESSUtility
Imports ESS.Bussines
Public Class lorlaVia_KiemTraRangBuocHocPhan
    ''' <summary>
    ''' Stays False until Load has filled the combos and the tree, so selection events raised while
    ''' the tree is being built are ignored.
    ''' </summary>
    Dim Loader As Boolean = False
    Private mID_he As Integer = 0
    Private mID_khoa As Integer = 0
    Private mKhoa_hoc As Integer = 0
    Private mID_nganh As Integer = 0
    Private mID_chuyen_nganh As Integer = 0
    ''' <summary>
    ''' Holds the tree's class list as a string and goes back to "0" when the tree reports no list;
    ''' it is handed unchanged to DanhSachSinhVien_BLL.
    ''' </summary>
    Private mID_lops As String = "0"

    Private Sub lorlaVia_KiemTraRangBuocHocPhan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillComboNamhoc(cmbNam_hoc)
        FillComboHocky(cmbHoc_ky)

        SetUpDataGridView(grdLopTinChi)

        ' The tree is populated before Loader is set, so any node events it raises here leave the
        ' m fields at their initial values.
        trvLop.HienThi_ESSTreeView()

        Loader = True
    End Sub

    Private Sub lorlaVia_KiemTraRangBuocHocPhan_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Angle 90 makes the gradient run vertically from gBgColor1 to gBgColor2 across the whole
        ' client size; the brush is disposed right after the fill.
        Dim tmpBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(tmpBrush, 0, 0, Me.Width, Me.Height)
        tmpBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Copies the current tree selection into the fields read by cmdThongKe_Click; when ID_lop_list
    ''' is Nothing only the class list is reset, and the other fields keep their previous values.
    ''' </summary>
    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        Try
            If Loader Then
                If Not trvLop.ID_lop_list Is Nothing Then
                    mID_he = trvLop.ID_he
                    mID_khoa = trvLop.ID_khoa
                    mKhoa_hoc = trvLop.Khoa_hoc
                    mID_chuyen_nganh = trvLop.ID_chuyen_nganh
                    mID_lops = trvLop.ID_lop_list
                Else
                    mID_lops = "0"
                End If

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Dim i As Integer
        Dim dv As DataView

        ' The cast works because cmdThongKe_Click binds dt.DefaultView; before any check has run,
        ' DataSource is Nothing and the handler returns.
        dv = grdLopTinChi.DataSource
        If dv Is Nothing Then Exit Sub
        For i = 0 To dv.Count - 1
            ' Writing through the view updates the underlying table rows, so the bound check
            ' column follows.
            dv(i)("Chon") = chkAll.Checked
        Next
    End Sub

    Private Sub cmdThongKe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThongKe.Click
        Try
            Dim Ky_dang_ky As String = "0"
            Dim Phan_he As String = "P1"
            Dim Ly_do As String
            Dim dt As New DataTable
            Dim dtSV As DataTable
            Dim dtBangDiem As DataTable
            Dim dtCTDT As DataTable
            Dim dtMonDaDK As DataTable
            Dim objDangKy As PortalDangKyLopTinChi_Bussines
            Dim sinhvien As DanhSachSinhVien_BLL
            ' Tạo cấu trúc lưu trữ 
            dt.Columns.Add("Chon", GetType(Boolean))
            ' ID_sv, ID_lop_tc and Ly_do are kept even though FormatDataView shows no column for
            ' the first two, because cmdHuyDangKy_Click reads all three back from the view.
            dt.Columns.Add("ID_sv", GetType(String))
            dt.Columns.Add("Ma_sv", GetType(String))
            dt.Columns.Add("Ho_ten", GetType(String))
            dt.Columns.Add("Ngay_sinh", GetType(DateTime))
            dt.Columns.Add("Ten_lop", GetType(String))
            dt.Columns.Add("ID_lop_tc", GetType(Integer))
            dt.Columns.Add("Ky_hieu", GetType(String))
            dt.Columns.Add("Ten_mon", GetType(String))
            dt.Columns.Add("So_hoc_trinh", GetType(String))
            dt.Columns.Add("Ly_do", GetType(String))


            '-----------------------------------------------------
            '0. Xác định học kỳ năm học đăng ký
            Dim dangky As PortalDangKyLopTinChi_Bussines = New PortalDangKyLopTinChi_Bussines
            ' The term is sent as SelectedIndex + 1, so the first list item becomes 1. An empty
            ' result means that term and year have no registration period, and the check stops
            ' before any student is loaded.
            Ky_dang_ky = dangky.Get_dsKyDangKy(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text)
            If Ky_dang_ky = "" Then
                Thongbao("Học kỳ và năm học này chưa đăng ký học, bạn chọn học kỳ khác", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            '------------------------------------------------------

            sinhvien = New DanhSachSinhVien_BLL(mID_lops)
            dtSV = sinhvien.Danh_sach_sinh_vien()

            ProgressBar1.Value = 0
            ' The maximum equals the student count and the loop adds 1 per student, so the bar is
            ' full when the loop ends; zero students leave it at 0/0.
            ProgressBar1.Maximum = dtSV.Rows.Count
            ' Duyệt sinh viên
            For i As Integer = 0 To dtSV.Rows.Count - 1
                ProgressBar1.Value += 1
                '------------------------------------------------------------------------------------------------------------------------------------------------------------------
                ' 2 Kiểm tra ràng buộc đăng ký
                Dim bangdiem As BangDiemCaNhan_Bussines = New BangDiemCaNhan_Bussines(Phan_he, dtSV.Rows(i)("ID_sv"), dtSV.Rows(i)("ID_dt"), 0, "", False)
                dtBangDiem = New DataTable
                dtCTDT = New DataTable
                dtMonDaDK = New DataTable
                ' Lay danh sach mon da hoan thanh
                dtBangDiem = bangdiem.BangDiem
                ' Lay danh sach mon da dang ky
                ' Lay chuong trinh khung
                objDangKy = New PortalDangKyLopTinChi_Bussines(dtSV.Rows(i)("ID_sv"), dtSV.Rows(i)("ID_dt"), mID_he, mID_khoa, mID_nganh, mID_chuyen_nganh, mKhoa_hoc)
                dtCTDT = objDangKy.ESSChuongTrinhDaotao
                ' The same registration table is also passed as dtMonDK, so a co-requisite counts
                ' as met when it was registered in the same term.
                dtMonDaDK = objDangKy.DanhSachLopDaDangKy(dtSV.Rows(i)("ID_sv"), Ky_dang_ky, "")
                For j As Integer = 0 To dtMonDaDK.Rows.Count - 1
                    Ly_do = KiemTraRangBuoc(dtMonDaDK.Rows(j)("ID_mon"), dtBangDiem, dtCTDT, dtMonDaDK)
                    ' Only a non-empty reason adds a row, one per failing course: a student with
                    ' two failing courses produces two rows. Chon starts False, so nothing is
                    ' cancelled until the user ticks it.
                    If Ly_do <> "" Then
                        Dim dr As DataRow = dt.NewRow
                        dr("Chon") = False
                        dr("ID_sv") = dtSV.Rows(i)("ID_sv")
                        dr("Ma_sv") = dtSV.Rows(i)("Ma_sv")
                        dr("Ho_ten") = dtSV.Rows(i)("Ho_ten")
                        dr("Ngay_sinh") = dtSV.Rows(i)("Ngay_sinh")
                        dr("Ten_lop") = dtSV.Rows(i)("Ten_lop")
                        dr("ID_lop_tc") = dtMonDaDK.Rows(j)("ID_lop_tc")
                        dr("Ky_hieu") = dtMonDaDK.Rows(j)("Ky_hieu")
                        dr("Ten_mon") = dtMonDaDK.Rows(j)("Ten_mon")
                        dr("So_hoc_trinh") = dtMonDaDK.Rows(j)("So_hoc_trinh")
                        dr("Ly_do") = Ly_do
                        dt.Rows.Add(dr)
                    End If
                Next
            Next

            grdLopTinChi.DataSource = dt.DefaultView
            ' Counts result rows, not distinct students; in the example above that student alone
            ' gives 2.
            txtSo_sv.Text = dt.Rows.Count
            ' Runs after binding, so the grid ends with exactly the six columns defined there.
            FormatDataView()
            Thongbao("Đã kiểm tra xong các ràng buộc học phần", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdHuyDangKy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHuyDangKy.Click
        Try
            If Thongbao("Chắc chắn bạn muốn hủy các học phần của những sinh viên này không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Dim dv As DataView = grdLopTinChi.DataSource
                Dim bus As LopTinChi_Bussines = New LopTinChi_Bussines
                For i As Integer = 0 To dv.Count - 1
                    ' Cancels only ticked rows, passing the class, the student and the stored
                    ' reason. If a call throws, the rows already processed stay cancelled and the
                    ' rest are skipped.
                    If dv(i)("Chon") Then
                        bus.CapNhat_ESSHuyDangKySV(dv(i)("ID_lop_tc"), dv(i)("ID_sv"), dv(i)("Ly_do"))
                    End If
                Next
                Thongbao("Đã cập nhật hủy lớp thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not grdLopTinChi.DataSource Is Nothing Then
                Dim ExcelDocument As New ESSUtility.ExportCommon
                '--------------------------
                Dim arrVisibleCols As ArrayList = Nothing

                ExcelDocument.ExportFromDataGridViewToExcel(grdLopTinChi, arrVisibleCols, 1, 1, "Arial", 10)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' Sits after the Try block, so the cursor is restored even when the export fails.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Takes the first program row for the course and reads its rule course, rule type and rule
    ''' course name. It returns a reason text, or "" when there is no rule or the rule is met. The
    ''' "0" &amp; prefix turns an empty or DBNull field into 0: "" becomes "0", which converts to 0,
    ''' and "12" becomes "012", which converts to 12.
    ''' </summary>
    Private Function KiemTraRangBuoc(ByVal ID_mon As Integer, ByVal dtDiem As DataTable, ByVal dtCTDT As DataTable, ByVal dtMonDK As DataTable) As String
        Dim ID_mon_rb As Integer
        Dim Loai_rang_buoc As Integer
        Dim Ten_mon_rb As String = ""
        For i As Integer = 0 To dtCTDT.Rows.Count - 1
            If dtCTDT.Rows(i)("ID_mon") = ID_mon Then
                ID_mon_rb = "0" & dtCTDT.Rows(i)("ID_mon_rb").ToString
                Loai_rang_buoc = "0" & dtCTDT.Rows(i)("Loai_rang_buoc").ToString
                Ten_mon_rb = dtCTDT.Rows(i)("Ten_mon_rb").ToString
                Exit For
            End If
        Next
        ' A course missing from the program, or one with no rule course, leaves ID_mon_rb at 0 and
        ' returns "". So does any rule type other than 1, 2 or 3.
        If ID_mon_rb > 0 Then
            'Loai_rang_buoc = 1: DLTBMH >= giá trị, 2:DDLMH TBCMH >=0, 3: Đang ký song hành
            Select Case Loai_rang_buoc
                Case 1
                    '----------------------------------------------------------------
                    ' 1 Đăng ký theo TBCMH 
                    Dim tsht As ThamSoHeThong_Bussines = New ThamSoHeThong_Bussines
                    ' The minimum is read even when inactive but only enforced while the parameter
                    ' is active. Example: minimum 4 and stored score 3.5 fails; no score row gives
                    ' -1, which fails any minimum of 0 or more.
                    Dim TBCMH_min As Double = tsht.Doc_tham_so("TBCMH_Min_dang_ky")
                    If tsht.Doc_tham_so_Active("TBCMH_Min_dang_ky") Then
                        If DiemMonRangBuoc(ID_mon_rb, dtDiem) < TBCMH_min Then
                            Return Ten_mon_rb & " phải có điểm TBCMH >=" & TBCMH_min.ToString
                        End If
                    End If
                Case 2
                    ' Only requires a score row to exist, so any stored value, including 0,
                    ' passes.
                    If DiemMonRangBuoc(ID_mon_rb, dtDiem) = -1 Then
                        Return Ten_mon_rb & " phải có điểm TBCMH>=0"
                    End If
                Case 3
                    ' The co-requisite must appear among the same term's registrations; the reason
                    ' text is just the co-requisite's name.
                    If Not ExistMonSongHanh(ID_mon_rb, dtMonDK) Then
                        Return Ten_mon_rb
                    End If
            End Select
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Returns the first matching score as it is stored, or -1 when the course has no score
    ''' row.
    ''' </summary>
    Private Function DiemMonRangBuoc(ByVal ID_mon_rb As Integer, ByVal dtDiem As DataTable) As Double
        ' Linear scan, so duplicate rows for one course resolve to the earliest in the table.
        For i As Integer = 0 To dtDiem.Rows.Count - 1
            If dtDiem.Rows(i)("ID_mon") = ID_mon_rb Then
                Return dtDiem.Rows(i)("TBCMH")
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' True as soon as any registered row carries the given course id; an empty table gives False.
    ''' </summary>
    Private Function ExistMonSongHanh(ByVal ID_mon As Integer, ByVal dtMonDK As DataTable) As Boolean
        For i As Integer = 0 To dtMonDK.Rows.Count - 1
            If dtMonDK.Rows(i)("ID_mon") = ID_mon Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Rebuilds the grid columns by hand: only Chon is editable, and fields such as ID_sv and
    ''' ID_lop_tc stay in the view without being shown.
    ''' </summary>
    Private Sub FormatDataView()
        Try
            Dim colCheck As DataGridViewCheckBoxColumn
            Dim colMaSV As DataGridViewTextBoxColumn
            Dim colHoTen As DataGridViewTextBoxColumn
            Dim colTenMon As DataGridViewTextBoxColumn
            Dim colSoHT As DataGridViewTextBoxColumn
            Dim colLyDo As DataGridViewTextBoxColumn


            ' Clearing first removes whatever columns the grid holds at this point, so calling
            ' this after each check never duplicates columns.
            grdLopTinChi.Columns.Clear()
            grdLopTinChi.AllowUserToOrderColumns = False

            colCheck = New DataGridViewCheckBoxColumn
            With colCheck
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 50
                ' The only writable column; ticks made here or by chkAll decide which rows
                ' cmdHuyDangKy_Click cancels.
                .ReadOnly = False
            End With
            grdLopTinChi.Columns.Add(colCheck)

            colMaSV = New DataGridViewTextBoxColumn
            With colMaSV
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
            End With
            grdLopTinChi.Columns.Add(colMaSV)

            colHoTen = New DataGridViewTextBoxColumn
            With colHoTen
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 150
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdLopTinChi.Columns.Add(colHoTen)

            colTenMon = New DataGridViewTextBoxColumn
            With colTenMon
                .Name = "Ten_mon"
                .DataPropertyName = "Ten_mon"
                .HeaderText = "Tên học phần"
                .Width = 200
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdLopTinChi.Columns.Add(colTenMon)

            colSoHT = New DataGridViewTextBoxColumn
            With colSoHT
                .Name = "So_hoc_trinh"
                .DataPropertyName = "So_hoc_trinh"
                .HeaderText = "Số tín chỉ"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdLopTinChi.Columns.Add(colSoHT)

            colLyDo = New DataGridViewTextBoxColumn
            With colLyDo
                .Name = "Ly_do"
                .DataPropertyName = "Ly_do"
                .HeaderText = "Lý do"
                ' The widest column, since reasons include the rule course name and, for rule type
                ' 1, the minimum score.
                .Width = 260
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdLopTinChi.Columns.Add(colLyDo)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
