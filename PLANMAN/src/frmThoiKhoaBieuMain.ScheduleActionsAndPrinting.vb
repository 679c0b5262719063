' Shows the weekly timetable in the class and teacher grids, opens the scheduling, statistics and
' teacher dialogs, and builds printable report tables. The main shared state is us4, the schedule
' business object for the chosen week, semester and year. The department combo rebuilds us4 and
' the class grid, and the actions and print handlers then work through it. rptType is set when a
' grid is filled and later decides which print layout is built. Printing reshapes grid or
' business-layer tables into fixed report columns, adds notes and weekday captions to every row,
' and passes the table to frmReportView.
Imports C1.Win.C1FlexGrid
Imports ESS.Utilities
Imports ESS.Bussines
Imports ESS.Objects.PLANMAN
Partial Public Class frmThoiKhoaBieuMain
    Inherits System.Windows.Forms.Form

#Region "print"

#End Region
#Region "Show data len luoi"
    ''' <summary>
    ''' Binds dt to the class grid under three fixed header rows and one fixed caption column.
    ''' Setting rptType here makes the print handler use the class layout. Table columns from index
    ''' 2 on must be named "day.slot" with integer parts, or CInt throws. Each such column i lands
    ''' at grid column Cols.Fixed + i. For example, column "2.3" at table index 12 becomes grid
    ''' column 13, with Get_Thu(2) in header row 0 and Get_Ca(3) and Get_Nhom_tiet(3) in rows 1 and
    ''' 2.
    ''' </summary>
    Private Sub show_lop(ByVal dt As DataTable)
        rptType = EnumNConst.REPORT_TYPE.THEO_LOP
        fgLop.Rows.Fixed = 3
        fgLop.Cols.Fixed = 1
        fgLop.DataSource = dt
        fgLop.Cols("STT").Visible = False
        fgLop.Cols("Ten_lop").Visible = False
        Dim i As Integer
        ' Grid row i shows table row i - 3 because of the three fixed header rows, so grid row 3
        ' gets the name from table row 0.
        For i = fgLop.Rows.Fixed To fgLop.Rows.Count - 1
            fgLop(i, 0) = dt.Rows(i - fgLop.Rows.Fixed)("Ten_lop").ToString
        Next
        For i = 2 To dt.Columns.Count - 1
            Dim dayencode() As String = dt.Columns(i).ColumnName.Split(CChar("."))
            fgLop(0, fgLop.Cols.Fixed + i) = fonction.Get_Thu(CInt(dayencode(0)))
            fgLop(1, fgLop.Cols.Fixed + i) = fonction.Get_Ca(CInt(dayencode(1)))
            fgLop(2, fgLop.Cols.Fixed + i) = fonction.Get_Nhom_tiet(CInt(dayencode(1)))
        Next
        fgLop(0, 0) = "Tên Lớp"
        fgLop(1, 0) = "Tên Lớp"
        fgLop(2, 0) = "Tên Lớp"
        Set_WidHei(fgLop)
        Allow_merge(fgLop)
    End Sub

    ''' <summary>
    ''' Fills the teacher grid with the same header and column layout as show_lop, using
    ''' Ten_giaovien for the row captions. It sets rptType so that printing produces the teacher
    ''' report.
    ''' </summary>
    Private Sub show_giaovien(ByVal dt As DataTable)
        rptType = EnumNConst.REPORT_TYPE.THEO_GIAOVIEN
        fgGiaoVien.Rows.Fixed = 3
        fgGiaoVien.Cols.Fixed = 1
        fgGiaoVien.DataSource = dt
        fgGiaoVien.Cols("STT").Visible = False
        fgGiaoVien.Cols("Ten_giaovien").Visible = False
        Dim i As Integer
        For i = fgGiaoVien.Rows.Fixed To fgGiaoVien.Rows.Count - 1
            fgGiaoVien(i, 0) = dt.Rows(i - fgGiaoVien.Rows.Fixed)("Ten_giaovien").ToString
        Next
        For i = 2 To dt.Columns.Count - 1
            Dim dayencode() As String = dt.Columns(i).ColumnName.Split(CChar("."))
            fgGiaoVien(0, fgGiaoVien.Cols.Fixed + i) = fonction.Get_Thu(CInt(dayencode(0)))
            fgGiaoVien(1, fgGiaoVien.Cols.Fixed + i) = fonction.Get_Ca(CInt(dayencode(1)))
            fgGiaoVien(2, fgGiaoVien.Cols.Fixed + i) = fonction.Get_Nhom_tiet(CInt(dayencode(1)))
        Next
        fgGiaoVien(0, 0) = "Giáo viên"
        fgGiaoVien(1, 0) = "Giáo viên"
        fgGiaoVien(2, 0) = "Giáo viên"
        Set_WidHei(fgGiaoVien)
        Allow_merge(fgGiaoVien)
    End Sub

#End Region

#Region "action"
    ''' <summary>
    ''' Opens the class schedule dialog for the selected class and returns whether that dialog
    ''' reports a change. It returns False without opening anything while us4 is Nothing.
    ''' </summary>
    Private Function Lich_lop() As Boolean
        If us4 Is Nothing Then Return False
        Try
            ' RowSel - 3 turns the grid row into a data row index by skipping the three header
            ' rows, so grid row 5 refers to class row 2.
            Dim f As New frmLich_lop_ABC(us4, fgLop.RowSel - 3, cmbTuan.Text, CInt(Hoc_ky), Nam_hoc)
            f.ShowDialog()
            ' This runs after the modal dialog closes, so Update_SK_chua_xep_lich sees whatever
            ' the dialog changed.
            Update_SK_chua_xep_lich()
            Return f.Changed
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Works like Lich_lop for the selected teacher row and passes the week text, without the
    ''' semester and year.
    ''' </summary>
    Private Function Lich_gv() As Boolean
        If us4 Is Nothing Then Return False
        Try
            Dim f As New frmLich_gv(us4, fgGiaoVien.RowSel - 3, cmbTuan.Text)
            f.ShowDialog()
            Update_SK_chua_xep_lich()
            Return f.Changed
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Works like Lich_lop for the selected room row in fgPhong and subtracts the same three header
    ''' rows.
    ''' </summary>
    Private Function Lich_phong() As Boolean
        If us4 Is Nothing Then Return False
        Try
            Dim f As New frmLich_phong(us4, fgPhong.RowSel - 3, cmbTuan.Text)
            f.ShowDialog()
            Update_SK_chua_xep_lich()
            Return f.Changed
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Cancels the schedule through us4, redraws the event list from us4.List_su_kien, and then
    ''' refreshes in the same order as the dialog actions.
    ''' </summary>
    Private Sub Huy_lich()
        If us4 Is Nothing Then Return
        Try
            us4.Huy_lich()
            Me.show_sukien(us4.List_su_kien())
            Update_SK_chua_xep_lich()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Calls us4.DeleteDB once for each week number and does not check us4 for Nothing first.
    ''' </summary>
    Private Sub Xoa_nhieu_tuan(Tu_tuan As Integer, Den_tuan As Integer)
        Try
            ' The range is inclusive, and nothing runs when Tu_tuan > Den_tuan. A failure part way
            ' leaves the earlier weeks cleared.
            For i As Integer = Tu_tuan To Den_tuan
                us4.DeleteDB(i)
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Shows period statistics per class that us4 computes, in a modal form. us4 must already be
    ''' set.
    ''' </summary>
    Private Sub Thongke_lop()
        Dim Dt As DataTable = us4.Thongke_Sotiet_lop()
        Dim frm As frmThoiKhoaBieuThongKeLop = New frmThoiKhoaBieuThongKeLop(Dt)
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows the per-teacher counterpart of Thongke_lop.
    ''' </summary>
    Private Sub Thongke_gv()
        Dim Dt As DataTable = us4.Thongke_Sotiet_giaovien()
        Dim frm As frmThoiKhoaBieuThongKeGiaoVien = New frmThoiKhoaBieuThongKeGiaoVien(Dt)
        frm.ShowDialog()
    End Sub
#End Region

#Region "bo_mon"

    ''' <summary>
    ''' Does nothing until the form's Load flag is True or while no week is selected. A department
    ''' with blank text leaves us4 and the grid unchanged.
    ''' </summary>
    Private Sub cmbID_bo_mon_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_bo_mon.SelectedIndexChanged
        If Load = False Then Exit Sub
        If cmbTuan.Text = "" Then Exit Sub
        If cmbID_bo_mon.Text.Trim <> "" Then
            Try
                ' A new business object is built on every change from tuan_no, the semester and
                ' the year. It replaces us4, so later actions and printing use this department's
                ' data.
                us4 = New Xep_ThoiKhoaBieu_BLL(tuan_no, CInt(Hoc_ky), Nam_hoc)
                Me.show_lop(us4.Baocao_PLAN__bomon(CInt(cmbID_bo_mon.SelectedValue)))
                Set_Style(fgLop)
                Update_SK_chua_xep_lich()
            Catch ex As Exception
                Throw ex
            End Try
        End If

    End Sub

#End Region


#Region "In Theo Loai"
    ''' <summary>
    ''' Builds the report for whichever grid was filled last. Every error, including a failed cast
    ''' or a missing column, is shown in a message box and is not raised.
    ''' </summary>
    Private Sub cmdPrint_PLAN__Truong_Click(sender As Object, e As EventArgs) Handles cmdPrint_PLAN__Truong.Click
        Try
            If us4 Is Nothing Then Return
            Dim dtMain As DataTable
            dtMain = New DataTable
            Dim Tieu_de, FileName As String
            Tieu_de = ""
            FileName = ""
            Dim kh As New KeHoachTuan_BLL
            Dim tuan As Integer
            Dim tungay, denngay As Date
            ' Splits the week combo text into the week number and its first and last dates through
            ' the ByRef arguments.
            kh.Tach_Tuan_Ngay(cmbTuan.Text, tuan, tungay, denngay)

            Dim strGhiChu As String = ""
            Dim strDonVi As String = ""

            ' Only a chosen department produces the unit heading and the notes. These notes hold
            ' periods taught before this week and the department's exam information. Without a
            ' department both stay empty strings.
            If (cmbID_bo_mon.Text.Trim <> "") Then
                strDonVi = "Đơn vị: " & cmbID_bo_mon.Text.Trim

                Dim ktv As New KehoachMonChiTiet_BLL
                strGhiChu = "Số tiết đã thực hiện trước tuần này: Tên lớp - Tên môn - Số tiết đã thực hiện/ tổng số tiết" & vbCrLf
                strGhiChu += ktv.Get_SoTiet_BoMon(CInt(Hoc_ky), Nam_hoc, tuan, CInt(cmbID_bo_mon.SelectedValue))
                strGhiChu += vbCrLf
                strGhiChu += ("Thông tin lịch thi: " & us4.ThongTin_LichThi_TungBM_HKNam(CInt(cmbID_bo_mon.SelectedValue), CInt(Hoc_ky), Nam_hoc, CInt(cmbTuan.SelectedValue)))
            End If

            ' rptType comes from whichever show_ routine ran last. If it matches none of these
            ' cases, dtMain stays an empty table and the no-data message is shown.
            Select Case rptType
                Case EnumNConst.REPORT_TYPE.THEO_LOP
                    FileName = "TKB_TOAN_TRUONG_LOP"
                    ' The class report reads the table bound to fgLop, so it prints exactly what
                    ' show_lop bound and needs show_lop to have run.
                    Dim dtSource As DataTable = CType(Me.fgLop.DataSource, DataTable)
                    dtMain.Columns.Add("Ten_lop")
                    dtMain.Columns.Add("Tieu_de")
                    dtMain.Columns.Add("N1")
                    dtMain.Columns.Add("N2")
                    dtMain.Columns.Add("N3")
                    dtMain.Columns.Add("N4")
                    dtMain.Columns.Add("N5")
                    dtMain.Columns.Add("N6")
                    dtMain.Columns.Add("N7")
                    dtMain.Columns.Add("N8")
                    dtMain.Columns.Add("N9")
                    dtMain.Columns.Add("N10")
                    dtMain.Columns.Add("N11")
                    dtMain.Columns.Add("N12")
                    dtMain.Columns.Add("N13")
                    dtMain.Columns.Add("N14")
                    dtMain.Columns.Add("N15")
                    dtMain.Columns.Add("N16")
                    dtMain.Columns.Add("N17")
                    dtMain.Columns.Add("N18")
                    dtMain.Columns.Add("N19")
                    dtMain.Columns.Add("N20")
                    dtMain.Columns.Add("N21")
                    dtMain.Columns.Add("N22")
                    dtMain.Columns.Add("N23")
                    dtMain.Columns.Add("N24")
                    ' Each source column named "d.s" (day d and slot s, both counting from 0) is
                    ' copied to N(d*4+s+1). For example, "2.3" lands in N12. If a source column is
                    ' missing, the lookup throws and the error ends up in the message box below.
                    ' Saturday columns ("5.s") are copied only when the source has them.
                    For Each row As DataRow In dtSource.Rows
                        Dim rnew As DataRow = dtMain.NewRow
                        rnew("Ten_lop") = row("Ten_lop")
                        rnew("Tieu_de") = strDonVi
                        rnew("N1") = row("0.0")
                        rnew("N2") = row("0.1")
                        rnew("N3") = row("0.2")
                        rnew("N4") = row("0.3")
                        rnew("N5") = row("1.0")
                        rnew("N6") = row("1.1")
                        rnew("N7") = row("1.2")
                        rnew("N8") = row("1.3")
                        rnew("N9") = row("2.0")
                        rnew("N10") = row("2.1")
                        rnew("N11") = row("2.2")
                        rnew("N12") = row("2.3")
                        rnew("N13") = row("3.0")
                        rnew("N14") = row("3.1")
                        rnew("N15") = row("3.2")
                        rnew("N16") = row("3.3")
                        rnew("N17") = row("4.0")
                        rnew("N18") = row("4.1")
                        rnew("N19") = row("4.2")
                        rnew("N20") = row("4.3")
                        If dtSource.Columns.Contains("5.0") Then
                            rnew("N21") = row("5.0")
                            rnew("N22") = row("5.1")
                            rnew("N23") = row("5.2")
                            rnew("N24") = row("5.3")
                        End If
                        dtMain.Rows.Add(rnew)
                    Next
                    Tieu_de = "THỜI KHÓA BIỂU TUẦN THỨ " & tuan

                Case EnumNConst.REPORT_TYPE.THEO_GIAOVIEN
                    FileName = "TKB_TOAN_TRUONG_GIAO_VIEN"
                    ' Passes the department's value when one is chosen and Nothing otherwise.
                    If cmbID_bo_mon.Text.Trim <> "" Then
                        dtMain = us4.Baocao_PLAN__giaovien_Print(cmbID_bo_mon.SelectedValue)
                    Else
                        dtMain = us4.Baocao_PLAN__giaovien_Print(Nothing)
                    End If

                    Tieu_de = "THỜI KHÓA BIỂU THEO GIÁO VIÊN TUẦN THỨ " & tuan

                Case EnumNConst.REPORT_TYPE.THEO_PHONG
                    FileName = "TKB_TOAN_TRUONG_PHONG_HOC"
                    dtMain = us4.Baocao_PLAN__phong_Print()
                    Tieu_de = "THỜI KHÓA BIỂU THEO PHÒNG TUẦN THỨ " & tuan
            End Select
            ' These columns are added after the Select so every layout gets them. If the business
            ' table already has a column with one of these names, Add throws and the message box
            ' shows the error.
            dtMain.Columns.Add("Ghi_chu")
            dtMain.Columns.Add("Thu2")
            dtMain.Columns.Add("Thu3")
            dtMain.Columns.Add("Thu4")
            dtMain.Columns.Add("Thu5")
            dtMain.Columns.Add("Thu6")
            dtMain.Columns.Add("Thu7")
            If dtMain.Rows.Count > 0 Then
                Dim fr As New frmReportView
                Dim tungay_denngay As String = "Từ ngày " & tungay & " đến ngày " & denngay
                Dim thu2, thu3, thu4, thu5, thu6, thu7 As String
                thu2 = "" : thu3 = "" : thu4 = "" : thu5 = "" : thu6 = "" : thu7 = ""
                ' Walks six consecutive days from the first date and captions each weekday it
                ' meets. A week starting on Monday fills Thứ 2 through Thứ 7. A start on Sunday
                ' covers Sunday to Friday, so thu7 stays empty.
                For i As Integer = 0 To 5
                    If tungay.DayOfWeek = DayOfWeek.Monday Then thu2 = "Thứ 2 (" & tungay & ")"
                    If tungay.DayOfWeek = DayOfWeek.Tuesday Then thu3 = "Thứ 3 (" & tungay & ")"
                    If tungay.DayOfWeek = DayOfWeek.Wednesday Then thu4 = "Thứ 4 (" & tungay & ")"
                    If tungay.DayOfWeek = DayOfWeek.Thursday Then thu5 = "Thứ 5 (" & tungay & ")"
                    If tungay.DayOfWeek = DayOfWeek.Friday Then thu6 = "Thứ 6 (" & tungay & ")"
                    If tungay.DayOfWeek = DayOfWeek.Saturday Then thu7 = "Thứ 7 (" & tungay & ")"
                    ' tungay is advanced here, but tungay_denngay was built before the loop and
                    ' keeps the original start date.
                    tungay = tungay.AddDays(1)
                Next
                ' The same notes and weekday captions are copied into every row, so the report
                ' gets them from the data table itself.
                For i As Integer = 0 To dtMain.Rows.Count - 1
                    dtMain.Rows(i)("Ghi_chu") = strGhiChu
                    dtMain.Rows(i)("Thu2") = thu2
                    dtMain.Rows(i)("Thu3") = thu3
                    dtMain.Rows(i)("Thu4") = thu4
                    dtMain.Rows(i)("Thu5") = thu5
                    dtMain.Rows(i)("Thu6") = thu6
                    dtMain.Rows(i)("Thu7") = thu7
                Next
                ' FileName chosen in the Select selects the report layout that frmReportView
                ' opens.
                fr.ShowDialog(FileName, dtMain, Tieu_de, tungay_denngay, "", Nothing, "", Nothing, "", Nothing, Nothing)
            Else
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the semester's exam schedule for classes. If us4 is Nothing, the resulting exception
    ''' ends in the message box.
    ''' </summary>
    Private Sub cmdPrint_LichThi_Click(sender As Object, e As EventArgs) Handles cmdPrint_LichThi.Click
        Try
            Dim frm = New frmReportView
            Dim dt As DataTable = Me.us4.getLichThi_HKNam(CInt(Hoc_ky), Nam_hoc)
            Dim Tieu_de, Ngay As String
            Tieu_de = "LỊCH THI KẾT THÚC HỌC PHẦN"
            Ngay = "Học kỳ " & Hoc_ky.ToString & " - Năm học " & Nam_hoc
            Dim filename As String = "LichThi_Lop"
            ' Adds an empty string column Tieu_de3 to the returned table before it is passed to
            ' the report.
            dt.Columns.Add("Tieu_de3", GetType(String))
            frm.ShowDialog(filename, dt, Tieu_de, Ngay, "", Nothing, "", Nothing, "", Nothing, Nothing)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the class exam print, but it uses the per-department exam table and the
    ''' LichThi_BoMon layout.
    ''' </summary>
    Private Sub cmdPrint_LichThi_BM_Click(sender As Object, e As EventArgs) Handles cmdPrint_LichThi_BM.Click
        Try
            Dim frm = New frmReportView
            Dim dt As DataTable = Me.us4.getLichThi_BM_HKNam(CInt(Hoc_ky), Nam_hoc)
            Dim Tieu_de, Ngay As String
            Tieu_de = "LỊCH THI KẾT THÚC HỌC PHẦN"
            Ngay = "Học kỳ " & Hoc_ky.ToString & " - Năm học " & Nam_hoc
            Dim filename As String = "LichThi_BoMon"
            dt.Columns.Add("Tieu_de3", GetType(String))
            frm.ShowDialog(filename, dt, Tieu_de, Ngay, "", Nothing, "", Nothing, "", Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Leaves the choice of department and the printing to frmInLichThi_BoMon, passing only the
    ''' semester and year.
    ''' </summary>
    Private Sub cmdPrint_TungBoMon_Click(sender As Object, e As EventArgs) Handles cmdPrint_TungBoMon.Click
        Try
            Dim frt As New frmInLichThi_BoMon
            frt.ShowDialog(CInt(Hoc_ky), Nam_hoc)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Reads the current user's lock flag for the selected week and opens the teacher assignment
    ''' dialog with us4 and that flag.
    ''' </summary>
    Private Sub cmdXepGiaoVien_Click(sender As Object, e As EventArgs) Handles cmdXepGiaoVien.Click
        If cmbTuan.Text.Trim = "" Then Exit Sub
        Dim Frm As New frmPhanGiaoVienTKB
        Dim IsLock As Boolean = False
        Dim sSQL As String = "SELECT Lock FROM PLAN_KeHoachTuan_Lock a INNER JOIN PLAN_KeHoachTuan b ON a.ID_kh_tuan=b.ID_kh_tuan WHERE UserID=" & gobjUser.UserID & " AND a.ID_kh_tuan=" & tuan_no
        Dim objBLL As New DanhMuc_Bussines
        Dim dt As DataTable = objBLL.DanhMuc_Load(sSQL)

        ' No lock row means the week counts as unlocked. Otherwise the Lock value of the first row
        ' decides.
        If dt.Rows.Count = 0 Then
            IsLock = False
        Else
            IsLock = CBool(dt.Rows(0)("Lock"))
        End If
        Frm.ShowDialog(us4, IsLock)
    End Sub

    ''' <summary>
    ''' Opens the per-subject teacher count dialog for the semester.
    ''' </summary>
    Private Sub cmdSoLuong_GiangVien_Click(sender As Object, e As EventArgs) Handles cmdSoLuong_GiangVien.Click
        Dim Frm As New frmMonGiaoVien
        Frm.ShowDialog(CInt(Hoc_ky), Nam_hoc)
        ' The teacher data in us4 is reloaded only when the dialog reports a save, so us4 must be
        ' set at that point.
        If Frm.Save Then
            us4.Load_GiaoVien_day(CInt(Hoc_ky), Nam_hoc)
        End If
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub
End Class
