' Runs the actions of the exam room split form on the subjects ticked in grvDanhSach, and reloads
' the list when its filters change. Every action starts from the table of selected rows returned
' by GetChonGirdView and sends SQL through Connect. The long actions show a SplashScreenManager
' wait form with progress and close it in their Finally block. getSoTietThi reads the shared
' mdtMonThi table and mSoPhutMotTiet, and the filter and delete handlers rebuild the grid through
' LoadDuLieu.
Imports API
Imports DevExpress.Utils.Actions
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraSplashScreen
Imports ESS
Imports ESSConnect
Imports TorvoLor
Imports ESSUtility
Imports System.Text.RegularExpressions


Partial Public Class lorlaVia_ChiaSoLuongPhong
    Inherits System.Windows.Forms.Form

#Region "Khai bao"

#End Region

#Region "Private fucntions"
    
    ''' <summary>
    ''' Converts an exam's length in minutes into class periods and falls back to 2 when it cannot.
    ''' For example, 90 minutes with 45 per period gives 2, 75 / 50 = 1.5 rounds away from zero to
    ''' 2, and 60 / 50 = 1.2 gives 1. It also returns 2 when no row or several rows match, when
    ''' either value is not positive, or when reading the row throws, such as on a DBNull
    ''' So_phut_thi.
    ''' </summary>
    Private Function getSoTietThi(ByVal ID_mon As Integer) As Integer
        Try
            Dim rows As DataRow() = mdtMonThi.Select(String.Format("ID_mon = {0}", ID_mon))
            If rows.Length = 1 Then
                Dim SoPhutThi As Integer = rows(0)("So_phut_thi")
                ' This guard keeps the division away from a zero period length, which would give
                ' infinity and make CInt throw.
                If SoPhutThi > 0 And mSoPhutMotTiet > 0 Then
                    Return CInt(Math.Round(SoPhutThi / mSoPhutMotTiet, MidpointRounding.AwayFromZero))
                End If
            End If
        Catch ex As Exception
            Return 2
        End Try
        Return 2
    End Function
#End Region

#Region "Event"

    ''' <summary>
    ''' Numbers the candidates of each selected subject with sequential exam numbers (SBD). It asks
    ''' for an ordering, a start number and a digit length. For each subject it loads that subject's
    ''' rooms and the candidates in those rooms in the chosen order, runs a check pass over all
    ''' numbers, and then writes them. Numbering restarts at soBatDau for every subject.
    ''' </summary>
    Private Sub btnDanhSoBaoDanhCacMon_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnDanhSoBaoDanhCacMon.ItemClick
        Try
            Dim dtChon As DataTable = GetChonGirdView(grvDanhSach)
            If dtChon.Rows.Count > 0 Then
                Dim loaisapxep As String = InputBox("Lựa chọn các trộn sinh viên.
1-Xếp theo danh sách lớp hành chính, chia tuần tự
2-Xếp theo Anphabe, chia tuần tự
3-Xếp theo mã sinh viên, chia tuần tự
4-Xếp theo danh sách lớp tín chỉ, chia tuần tự", "Nhập số", "4")

                ' Cancelling the first InputBox returns an empty string, so nothing runs. A
                ' non-numeric start or length fails on conversion to Integer and ends in the
                ' Catch.
                If loaisapxep = "" Then Return

                Dim soBatDau As Integer = InputBox("Nhập số bắt đầu", "Nhập số bắt đầu", "1")
                Dim dodaiMD5 As Integer = InputBox("Nhập độ dài số báo danh", "Nhập số bắt đầu", "1")
                For indexMon As Integer = 0 To dtChon.Rows.Count - 1
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                    ' The caption shows the subject counter, for example "Môn: 2/5" while the
                    ' second of five subjects is processed.
                    SplashScreenManager.Default.SetWaitFormCaption(String.Format("Môn: {0}/{1}", indexMon + 1, dtChon.Rows.Count))
                    Dim rowMonChon As DataRow = dtChon.Rows(indexMon)
                    Dim ID_dot_thi As Integer = rowMonChon("ID_dot_thi")
                    Dim ID_mons As String = rowMonChon("ID_mons")
                    Dim Group_ As String = rowMonChon("Group")
                    Dim ID_thanh_phan_thi As Integer = rowMonChon("ID_thanh_phan_thi")
                    ' Rooms are sorted by the number left after removing "P " from Ten_phong. The
                    ' apostrophes in ID_mons are doubled, and Group is converted to an integer
                    ' before it goes into the query.
                    Dim str As String = String.Format("SELECT a.* 
FROM TCT_DotThi_Phong a 
WHERE a.ID_dot_thi = {0} And a.ID_mons = '{1}' AND a.ID_thanh_phan_thi = {2} AND a.[Group] = {3} 
ORDER BY CONVERT(INT, Replace(a.Ten_phong,'P ',''))", ID_dot_thi, ID_mons.Replace("'", "''"), ID_thanh_phan_thi, CInt(Group_))
                    Dim dt As DataTable = Connect.SelectTable(str, False, 300)
                    Dim flag As Boolean = False
                    ' The IDs of these rooms are used as the IN list of the candidate query and of
                    ' the check query below.
                    Dim ID_dot_thi_phongs As String = GetTableList(dt, "ID_dot_thi_phong")
                    Dim F As String = ""
                    ' CInt throws on non-numeric input, and any number other than 1 to 4 falls
                    ' back to the same ordering as option 1.
                    Select Case CInt(loaisapxep)
                        Case 1 'Xep theo danh sach lop hanh chinh
                            F = "ORDER BY d.Ten_lop, Left(dbo.getName(b.Ho_ten), 1), dbo.getName(b.Ho_ten)"
                        Case 2 'Xep theo Ten
                            F = "ORDER BY LEFT(dbo.getName(b.Ho_ten), 1), dbo.getName(b.Ho_ten)"
                        Case 3 'Xep theo ma sinh vien
                            F = "ORDER BY b.Ma_sv"
                        Case 4 'Xep theo danh sach lop tin chi
                            F = "ORDER BY h.Ten_lop_hp, Left(dbo.getName(b.Ho_ten), 1), dbo.getName(b.Ho_ten)"
                        Case Else
                            F = "ORDER BY d.Ten_lop, Left(dbo.getName(b.Ho_ten), 1), dbo.getName(b.Ho_ten)"
                    End Select
                    ' Only students whose STU_DanhSach status is 0 or 4 are included. A candidate
                    ' with no matching row in any joined table, such as the credit class list,
                    ' gets no number. The ORDER BY in F decides who receives which number.
                    Dim dtSV As DataTable = Connect.SelectTable("SELECT a.*, b.Ho_ten, b.Ma_sv 
FROM TCT_DotThi_ThiSinh a JOIN 
STU_HoSoSinhVien b ON b.ID_sv = a.ID_sv JOIN 
STU_DanhSach c ON c.ID_sv = b.ID_sv JOIN 
STU_Lop d ON d.ID_lop = c.ID_lop JOIN 
TCT_DotThi_Phong e ON a.ID_dot_thi_phong = e.ID_dot_thi_phong JOIN 
TCT_DotThi_Mon f ON e.ID_dot_thi = f.ID_dot_thi AND e.ID_mons = f.ID_mon AND e.[Group] = f.[Group] AND e.ID_thanh_phan_thi = f.ID_thanh_phan_thi JOIN 
STU_DanhSachLopTinChi g ON f.ID_lop_tc = g.ID_lop_tc And a.ID_sv = g.ID_sv JOIN 
PLAN_LopTinChi_TC h ON f.ID_lop_tc = h.ID_lop_tc 
WHERE c.Trang_thai IN(0,4) AND a.ID_dot_thi_phong IN (" & ID_dot_thi_phongs & ") 
" & F, False, 300)
                    For record As Integer = 0 To dtSV.Rows.Count - 1
                        SplashScreenManager.Default.SetWaitFormDescription($"Check đúng đắn SBD: {record + 1}/{dtSV.Rows.Count}")
                        ' With soBatDau 1 and length 4, record 0 becomes "0001" and record 11
                        ' becomes "0012". The D format pads but never truncates, so 12345 with
                        ' length 4 stays "12345".
                        Dim currentSBD As String = (soBatDau + record).ToString("D" & dodaiMD5)
                        Dim rowsCheck As DataTable = Connect.SelectTable("IF EXISTS(SELECT ID FROM TCT_DotThi_ThiSinh WHERE SBD = N'" & currentSBD & "' AND ID_dot_thi_phong IN (" & ID_dot_thi_phongs & ") AND ID_dot_thi_phong NOT IN (" & ID_dot_thi_phongs & ")) 
     BEGIN 
         SELECT 1 
     END 
ELSE 
     BEGIN 
         SELECT 0 
     END", False, 300)
                        ' A result of 1 stops the whole run with a message. Subjects handled
                        ' earlier keep their new numbers, and Finally still closes the wait form.
                        flag = rowsCheck.Rows(0)(0)
                        If flag = True Then 'Số báo danh đã có trong số phòng còn lại
                            MessageBox.Show("Số báo danh " & currentSBD & " đã tồn tại trong các phòng còn lại")
                            Return
                        End If

                    Next

                    ' The second pass runs only after every number of this subject has passed the
                    ' check. Each UPDATE runs on its own, so an exception partway leaves the
                    ' earlier rows already renumbered and jumps to the Catch.
                    For record As Integer = 0 To dtSV.Rows.Count - 1
                        SplashScreenManager.Default.SetWaitFormDescription($"Cập nhật SBD: {record + 1}/{dtSV.Rows.Count}")
                        Dim currentSBD As String = (soBatDau + record).ToString("D" & dodaiMD5)
                        Connect.Execute("UPDATE TCT_DotThi_ThiSinh SET SBD = N'" & currentSBD & "' WHERE ID = " & dtSV.Rows(record)("ID"))
                    Next
                Next
            Else
                MessageBox.Show("Chưa chọn môn nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Question)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' For subjects that are already generated, copies room, date, period and staff data from
    ''' TCT_DotThi_Phong into MARK_ToChucThiPhong_TC. It then sets the start time and refreshes the
    ''' exam form and date on MARK_TochucThi_TC. Each subject's outcome is written to a Trang_thai
    ''' column, and the selection is exported to Excel.
    ''' </summary>
    Private Sub btnCapNhatThongTinGiaoVienChoMonDaGen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnCapNhatThongTinGiaoVienChoMonDaGen.ItemClick
        Try
            Dim dtChon As DataTable = GetChonGirdView(grvDanhSach)
            Dim dt As DataView = CType(grvDanhSach.DataSource, DataView)
            ' The status column is added to the copy of the selection, not to the grid. Subjects
            ' that update without problems keep an empty status.
            dtChon.Columns.Add("Trang_thai")
            If dtChon.Rows.Count = 0 Then
                MessageBox.Show("Chưa chọn môn nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            If MessageBox.Show("Chỉ áp dụng các môn đã gen tổ chức thi. " &
                               "Chức năng này sẽ cập nhật lại thông tin giáo viên, phòng, thứ, tiết. " &
                               "Xác nhận bạn tiếp tục thao tác cho: " & dtChon.Rows.Count & " môn ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Return
            End If

            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            For i As Integer = 0 To dtChon.Rows.Count - 1

                Dim row As DataRow = dtChon.Rows(i)
                SplashScreenManager.Default.SetWaitFormDescription("Tiến độ: " & i + 1 & " / " & dtChon.Rows.Count)
                Dim ID_dot_thi As Integer = row("ID_dot_thi")
                Dim ID_mon As Integer = row("ID_mons")
                Dim Group_ As Integer = row("Group")
                Dim ID_thanh_phant_thi As Integer = row("ID_thanh_phan_thi")
                ' Subjects that have not been generated get a status message and are skipped
                ' without any SQL.
                If row("isGen") = False Then
                    row("Trang_thai") = "Môn này chưa gen, không cần cập nhật bằng chức năng này"
                    Continue For
                End If
                Dim dtInfo As DataTable = Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & ID_dot_thi & " AND ID_mons = '" & ID_mon & "' AND ID_thanh_phan_thi = " & ID_thanh_phant_thi & " AND [Group] = " & Group_, False, 300)
                Dim flag As Boolean = False
                For Each rowPhong As DataRow In dtInfo.Rows
                    ' A room with no room or date assigned is skipped, but the remaining rooms of
                    ' the same subject are still updated.
                    If IsDBNull(rowPhong("ID_phong")) OrElse IsDBNull(rowPhong("Ngay_thi")) Then
                        flag = True
                        Continue For
                    End If
                    Try
                        ' ISNULL writes 0 for a missing room and -1 for a missing start period or
                        ' period count.
                        Connect.Execute(String.Format("UPDATE a " &
                                                      "SET a.ID_phong = ISNULL(b.ID_phong,0), a.Ngay_thi = b.Ngay_thi, a.Tu_tiet = ISNULL(b.Tu_tiet,-1), a.So_tiet = ISNULL(b.So_tiet,-1), a.ID_cb_coi_thi1 = b.ID_cb_coi_thi1, a.ID_cb_coi_thi2 = b.ID_cb_coi_thi2, a.ID_cb_ho_tro = b.ID_cb_ho_tro, a.ID_cb_thu_ky_thi = b.ID_cb_thu_ky_thi, a.ID_cb_giam_sat_thi = b.ID_cb_giam_sat_thi 
FROM MARK_ToChucThiPhong_TC a JOIN 
TCT_DotThi_Phong b ON a.ID_dot_thi_phong = b.ID_dot_thi_phong 
WHERE b.ID_dot_thi_phong = {0}", rowPhong("ID_dot_thi_phong")))
                        ' This must run after the previous update because it joins on the Tu_tiet
                        ' value just copied. With no dmGioThi row for that period, such as -1,
                        ' Gio_thi is left unchanged.
                        Connect.Execute(String.Format("UPDATE a set a.Gio_thi = gt.Gio_bat_dau 
FROM MARK_ToChucThiPhong_TC a JOIN 
dmGioThi gt ON a.Tu_tiet = gt.Tiet 
WHERE a.ID_dot_thi_phong = {0}", rowPhong("ID_dot_thi_phong")))

                        ' Pushes the subject's exam form and the room's exam date up to the main
                        ' exam record linked through ID_thi_main.
                        Connect.Execute(String.Format("UPDATE d SET d.Hinh_thuc_thi = a.ID_hinh_thuc, d.Ngay_thi = c.Ngay_thi 
FROM TCT_DotThi_Mon a JOIN 
TCT_DotThi_Phong b ON a.ID_dot_thi = b.ID_dot_thi AND a.ID_mon = b.ID_mons AND a.[Group] = b.[Group] AND a.ID_thanh_phan_thi = b.ID_thanh_phan_thi JOIN 
MARK_ToChucThiPhong_TC c ON b.ID_dot_thi_phong = c.ID_dot_thi_phong JOIN 
MARK_TochucThi_TC d ON c.ID_thi_main = d.ID_thi AND a.ID_dot_thi = d.ID_dot_thi 
WHERE b.ID_dot_thi_phong = {0}", rowPhong("ID_dot_thi_phong")))
                    Catch ex As Exception
                        ' An error only marks the subject and moves on to the next room. A later
                        ' error replaces an earlier message, and the unassigned-room message below
                        ' replaces both.
                        row("Trang_thai") = "Lỗi: " & ex.Message
                    End Try
                Next

                If flag Then
                    row("Trang_thai") = "Các phòng thi chưa xếp phòng và ngày thi, chưa thể cập nhật bổ sung"
                End If
            Next
            MessageBox.Show("Hoàn thành, nhấn Ok để trích xuất kết quả", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The exported table holds every selected row, including skipped ones, with their
            ' status text.
            ExportDataTableToExcel(dtChon)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Toggling the ineligible-student filter always reloads the list.
    ''' </summary>
    Private Sub chkLocSinhVienKhongDuDieuKienDuThi_CheckedChanged(sender As Object, e As EventArgs) Handles chkLocSinhVienKhongDuDieuKienDuThi.CheckedChanged
        LoadDuLieu()
    End Sub

    Private Sub nrSiSoDuKienToiDaTrongPhongThi_ValueChanged(sender As Object, e As EventArgs) Handles nrSiSoDuKienToiDaTrongPhongThi.ValueChanged
        ' The list reloads only while the capacity filter is on and the limit is above zero.
        If chkLocSiSoDuKienToiDa.Checked And nrSiSoDuKienToiDaTrongPhongThi.Value > 0 Then
            LoadDuLieu()
        End If
    End Sub

    ''' <summary>
    ''' Turning the capacity filter off does not reload here, and turning it on with a zero limit
    ''' does not either.
    ''' </summary>
    Private Sub chkLocSiSoDuKienToiDa_CheckedChanged(sender As Object, e As EventArgs) Handles chkLocSiSoDuKienToiDa.CheckedChanged
        If chkLocSiSoDuKienToiDa.Checked And nrSiSoDuKienToiDaTrongPhongThi.Value > 0 Then
            LoadDuLieu()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the planned room-split rows of the selected subjects by ID_dot_thi_du_kien, then
    ''' reloads the grid.
    ''' </summary>
    Private Sub btnXoaMon_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnXoaMon.ItemClick
        Dim dtChon As DataTable
        Dim sqlCommand As String
        Try
            dtChon = GetChonGirdView(grvDanhSach)
            If dtChon.Rows.Count = 0 Then
                MessageBox.Show("Bạn chưa chọn môn nào./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            
            ' This deletes without asking for confirmation. An exception skips the reload and
            ' shows the error message.
            sqlCommand = String.Format("DELETE TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi_du_kien IN ({0})", GetTableList(dtChon, "ID_dot_thi_du_kien"))
            Connect.Execute(sqlCommand)
            LoadDuLieu()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region
End Class
