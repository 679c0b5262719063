' Two toolbar handlers redistribute the candidates of the focused exam session, subject, exam
' component and group across that group's rooms, and give each candidate a zero-padded candidate
' number. Each handler asks for an ordering mode and a number width, loads the candidates already
' numbered by ROW_NUMBER in that order, and loads the rooms. It stops if any room is locked;
' otherwise it clears every room's candidate rows, then fills the rooms in table order up to each
' room's Si_so. The first handler draws students registered in the linked credit classes; the
' second draws approved entries from TCT_DsDoiTuongDuThi together with each entry's own category
' and grade term.
Imports ESSConnect
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports C1.Win.C1FlexGrid
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraPrinting.Export.Pdf
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Tile
Imports ESS.Objects
Imports Newtonsoft.Json

Partial Public Class lorlaVia_ChiaSoLuongPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only after the Yes confirmation. If either InputBox is left empty or cancelled, CInt
    ''' throws, and the outer Catch shows that error before anything is deleted.
    ''' </summary>
    Private Async Sub btnChiaTuDong_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnChiaTuDong.ItemClick

        Try
            If MessageBox.Show("Thao tác này sẽ phân bổ lại tập sinh viên đều lên các phòng của môn và đánh số báo danh", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                ' Any number other than 1, 2 or 3 falls to Case Else, which uses the same ordering
                ' as mode 1.
                Dim kieu_tron = CInt(InputBox("Lựa chọn các trộn sinh viên." & vbCrLf & "1-Xếp theo danh sách lớp, chia tuần tự" & vbCrLf &
                                              "2-Xếp theo Anphabe, chia tuần tự" & vbCrLf &
                                              "3-Xếp theo mã sinh viên, chia tuần tự", "Nhập số", "1"))
                ' The value is the digit width of the candidate number, not a start value; it
                ' becomes the "D" format used at the insert.
                Dim so_bat_dau = CInt(InputBox("Nhập độ dài số báo danh", "Nhập số bắt đầu", "3"))

                ' All four keys come from grvDanhSach's focused row, so a row must be focused
                ' before clicking.
                Dim id_dot_thi = CInt(grvDanhSach.GetFocusedDataRow("ID_dot_thi"))
                Dim id_mon = CInt(grvDanhSach.GetFocusedDataRow("ID_mons"))
                Dim Group = CInt(grvDanhSach.GetFocusedDataRow("Group"))
                Dim id_thanh_phan_thi = CInt(grvDanhSach.GetFocusedDataRow("ID_thanh_phan_thi"))

                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

                Dim sql_order_sv = ""
                ' The same clause drives both ROW_NUMBER and the outer ORDER BY. Candidate numbers
                ' therefore rise in the order rows are handed out to rooms.
                Select Case kieu_tron
                    Case 1 'Xếp theo danh sách lớp, chi tuần tự
                        sql_order_sv = "ORDER BY x.Ten_lop, Left(dbo.getName(x.Ho_ten), 1), dbo.getName(x.Ho_ten)"
                    Case 2 'Xếp theo Anphabe, chia tuần tự
                        sql_order_sv = "ORDER BY LEFT(dbo.getName(x.Ho_ten), 1), dbo.getName(x.Ho_ten)"
                    Case 3 'Xếp theo mã sinh viên, chia tuần tự
                        sql_order_sv = "ORDER BY x.Ma_sv"
                    Case Else 'Xếp theo danh sách lớp, chi tuần tự
                        sql_order_sv = "ORDER BY x.Ten_lop, Left(dbo.getName(x.Ho_ten), 1), dbo.getName(x.Ho_ten)"
                End Select

                ' DISTINCT in the inner query keeps a student registered in several matching
                ' credit classes to one row. Every row starts with isDa_chia = 0 and category 0,
                ' and SBD runs from 1 to N across the whole group, not per room.
                Dim sql_dssv = String.Format("SELECT x.*, ROW_NUMBER() OVER ({4}) AS SBD, Convert(bit,0) AS isDa_chia, 0 ID_loai_doi_tuong_thi FROM ( 
Select DISTINCT a.ID_dot_thi, a.ID_mon, e.Ten_lop, c.ID_sv, d.Ma_sv, d.Ngay_sinh, d.Ho_ten 
FROM TCT_DotThi_Mon a JOIN 
STU_DanhSachLopTinChi b ON b.ID_lop_tc = a.ID_lop_tc AND b.Huy_dang_ky = 0 JOIN 
STU_DanhSach c ON c.ID_sv = b.ID_sv JOIN 
STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN 
STU_Lop e ON e.ID_lop = c.ID_lop JOIN 
PLAN_LopTinChi_TC f ON f.ID_lop_tc = b.ID_lop_tc 
WHERE c.Trang_thai IN(0,4) AND a.ID_dot_thi = {0} AND a.ID_mon = {1} AND a.ID_thanh_phan_thi = {2} AND a.[Group] = {3}
) x {4}", id_dot_thi, id_mon, id_thanh_phan_thi, Group, sql_order_sv)

                Dim dssv = Connect.SelectTable(sql_dssv)
                ' The rooms come back in whatever order the table returns them. That order decides
                ' which room receives the first candidate numbers.
                Dim dskl = Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & id_dot_thi & " And ID_mons = '" & id_mon & "' AND ID_thanh_phan_thi = " & id_thanh_phan_thi & " AND [Group] = " & Group)

                'Neu da duyet bang diem -> khong cho cap nhat
                For Each row As DataRow In dskl.Rows
                    ' Every room is checked before any delete runs. One locked room therefore
                    ' leaves all rooms untouched, unless isUpdatingCellValue is set.
                    Dim ret = mdlCommon.CheckPhongThiKhoa(CInt(row("ID_dot_thi_phong")), mDanhSachKeHoachThiKhoa)
                    If Not String.IsNullOrEmpty(ret) AndAlso Not isUpdatingCellValue Then
                        MessageBox.Show(ret, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' Exit Sub inside the Try still runs Finally, so the wait form is closed.
                        Exit Sub
                    End If
                Next

                'Xoá danh sách thí sinh của phòng
                For Each row As DataRow In dskl.Rows
                    ' Old candidate rows are cleared for every room first. Rooms are then refilled
                    ' from scratch rather than topped up.
                    Connect.Execute("DELETE TCT_DotThi_ThiSinh" & " WHERE " & "ID_dot_thi_phong" & " = " & row("ID_dot_thi_phong"))
                Next

                ' Term and year come from the form's combo boxes and are the same for every
                ' inserted row; the batch is fixed at 1.
                Dim hoc_ky_diem = CInt(cmbHoc_ky.Text)
                Dim nam_hoc_diem = cmbNam_hoc.Text
                Dim dot_hoc_diem As Integer = 1

                For i As Integer = 0 To dskl.Rows.Count - 1
                    Dim si_so_max = CInt(dskl.Rows(i)("Si_so"))
                    Dim dem As Integer = 0

                    ' The student scan restarts at 0 for each room. isDa_chia is what skips
                    ' students already placed in earlier rooms.
                    For j As Integer = 0 To dssv.Rows.Count - 1
                        SplashScreenManager.Default.SetWaitFormDescription(String.Format("Phòng: {0}/{1} Sinh viên: {2}/{3}", i + 1, dskl.Rows.Count, j + 1, dssv.Rows.Count))
                        ' The capacity cap applies to every room except the last, which takes all
                        ' remaining students. Example: rooms of 30, 30 and 30 with 95 students get
                        ' SBD 1–30, 31–60 and 61–95, so the last room holds 35.
                        If i < dskl.Rows.Count - 1 AndAlso dem = si_so_max Then
                            Exit For
                        End If

                        ' Only unplaced students are inserted. A student whose insert failed in an
                        ' earlier room is still unplaced and is tried again here.
                        If dssv.Rows(j)("isDa_chia") = False Then
                            Try
                                Dim CmdText As String = "INSERT INTO TCT_DotThi_ThiSinh(ID_dot_thi_phong,ID_sv,SBD,ID_loai_doi_tuong_thi,Hoc_ky_diem,Nam_hoc_diem,Dot_hoc_diem) VALUES ({0},'{1}','{2}',{3},{4}, '{5}', {6})"
                                Connect.Execute(String.Format(CmdText, _
                                                  dskl.Rows(i)("ID_dot_thi_phong"), _
                                                  dssv.Rows(j)("ID_sv"),
                                                  CInt(dssv.Rows(j)("SBD")).ToString("D" & so_bat_dau), _
                                                  CInt(dssv.Rows(j)("ID_loai_doi_tuong_thi")), _
                                                  hoc_ky_diem,
                                                  Replace(nam_hoc_diem, "'", "''"),
                                                  dot_hoc_diem))
                                ' The flag and the counter change only after a successful insert,
                                ' so a failed row uses none of the room's capacity.
                                dssv.Rows(j)("isDa_chia") = True

                                dem += 1
                            Catch ex As Exception
                                ' Insert errors are swallowed for every room but the last. In the
                                ' last room the error reaches the outer Catch, and rows inserted
                                ' before it are not undone here.
                                If i = dskl.Rows.Count - 1 Then Throw
                            End Try

                        End If

                    Next

                    ' Runs once per room, after that room's inserts and before the next room
                    ' starts, including rooms that received no one.
                    Await mdlCommon.UpdateThongTinPhongThi(id_dot_thi, id_mon, dskl.Rows(i)("ID_dot_thi_phong"))

                Next

                SplashScreenManager.CloseForm(False)
                MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If


        Catch ex As Exception
            ' Any error, including a bad InputBox value or a failed last-room insert, is shown as
            ' its message only.
            MessageBox.Show(ex.Message)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same flow as btnChiaTuDong_ItemClick, but the candidate source and the per-row
    ''' values differ; it also leaves the wait-form text unchanged during the loop.
    ''' </summary>
    Private Async Sub btnChiaTuDong_ThiLaiCaiThien_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnChiaTuDong_ThiLaiCaiThien.ItemClick

        Try
            If MessageBox.Show("Thao tác này sẽ phân bổ lại tập sinh viên đều lên các phòng của môn và đánh số báo danh", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                Dim kieu_tron = CInt(InputBox("Lựa chọn các trộn sinh viên." & vbCrLf & "1-Xếp theo danh sách lớp, chia tuần tự" & vbCrLf &
                                              "2-Xếp theo Anphabe, chia tuần tự" & vbCrLf &
                                              "3-Xếp theo mã sinh viên, chia tuần tự", "Nhập số", "1"))
                Dim so_bat_dau = CInt(InputBox("Nhập độ dài số báo danh", "Nhập số bắt đầu", "3"))

                Dim id_dot_thi = CInt(grvDanhSach.GetFocusedDataRow("ID_dot_thi"))
                Dim id_mon = CInt(grvDanhSach.GetFocusedDataRow("ID_mons"))
                Dim Group = CInt(grvDanhSach.GetFocusedDataRow("Group"))
                Dim id_thanh_phan_thi = CInt(grvDanhSach.GetFocusedDataRow("ID_thanh_phan_thi"))

                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

                ' The aliases here refer to the joins in the query below (b for the student
                ' record, d for the class), not to an inner derived table.
                Dim sql_order_doi_tuong As String = ""
                Select Case kieu_tron
                    Case 1 'Xếp theo danh sách lớp, chi tuần tự
                        sql_order_doi_tuong = "ORDER BY d.Ten_lop, Left(dbo.getName(b.Ho_ten), 1), dbo.getName(b.Ho_ten)"
                    Case 2 'Xếp theo Anphabe, chia tuần tự
                        sql_order_doi_tuong = "ORDER BY Left(dbo.getName(b.Ho_ten), 1), dbo.getName(b.Ho_ten)"
                    Case 3 'Xếp theo mã sinh viên, chia tuần tự
                        sql_order_doi_tuong = "ORDER BY b.Ma_sv"
                    Case Else 'Xếp theo danh sách lớp, chi tuần tự
                        sql_order_doi_tuong = "ORDER BY d.Ten_lop, Left(dbo.getName(b.Ho_ten), 1), dbo.getName(b.Ho_ten)"
                End Select

                ' Only approved entries (Duyet = 1) whose credit class is attached to the focused
                ' session, subject, component and group are taken. ISNULL gives missing term, year
                ' and batch the values 0, empty and 1.
                Dim sql_doi_tuong_du_thi = String.Format("SELECT DISTINCT d.Ten_lop, b.ID_sv, a.ID_loai_doi_tuong_thi, a.Noi_dung, a.Ly_do, b.Ma_sv, b.Ngay_sinh, b.Ho_ten, LEFT(dbo.getName(b.Ho_ten),1) Chu_cai_dau, dbo.getName(b.Ho_ten) Ten,
ROW_NUMBER() OVER ({4}) As SBD, Convert(bit, 0) As isDa_chia, ISNULL(a.Hoc_ky,0) Hoc_ky_diem, ISNULL(a.Nam_hoc,'') Nam_hoc_diem, ISNULL(a.Dot_hoc,1) Dot_hoc_diem  
FROM dbo.TCT_DsDoiTuongDuThi a JOIN 
dbo.STU_HoSoSinhVien b ON b.ID_sv = a.ID_sv JOIN 
dbo.STU_DanhSach c ON c.ID_sv = a.ID_sv JOIN 
dbo.STU_Lop d ON d.ID_lop = c.ID_lop JOIN 
dbo.TCT_DotThi_Mon e ON e.ID_dot_thi = a.ID_dot_thi AND e.ID_mon = a.ID_mon AND e.ID_lop_tc = a.ID_lop_tc AND e.ID_mon = {0} AND e.ID_thanh_phan_thi = {1} AND e.[Group] = {2} 
WHERE c.Trang_thai IN (0,4) AND a.Duyet = 1 And e.ID_dot_thi = {3} 
{4}", id_mon, id_thanh_phan_thi, Group, id_dot_thi, sql_order_doi_tuong)

                Dim dsdtduthi = Connect.SelectTable(sql_doi_tuong_du_thi)

                ' This is the same room query as in the first handler, with the same table-order
                ' dependence.
                Dim dskl = Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & id_dot_thi & " AND ID_mons = '" & id_mon & "' AND ID_thanh_phan_thi = " & id_thanh_phan_thi & " AND [Group] = " & Group)

                'Neu da duyet bang diem -> khong cho cap nhat
                For Each row As DataRow In dskl.Rows
                    ' As before, a single locked room aborts the whole run before any delete.
                    Dim ret = mdlCommon.CheckPhongThiKhoa(CInt(row("ID_dot_thi_phong")), mDanhSachKeHoachThiKhoa)
                    If Not String.IsNullOrEmpty(ret) AndAlso Not isUpdatingCellValue Then
                        MessageBox.Show(ret, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                Next

                'Xoá danh sách thí sinh của phòng
                For Each row As DataRow In dskl.Rows
                    ' All existing candidates of the group's rooms are removed before the
                    ' reallocation.
                    Connect.Execute("DELETE TCT_DotThi_ThiSinh" & " WHERE " & "ID_dot_thi_phong" & " = " & row("ID_dot_thi_phong"))
                Next

                ' Rooms fill in order up to Si_so, and the last room takes every remaining entry.
                For i As Integer = 0 To dskl.Rows.Count - 1
                    Dim si_so_max = CInt(dskl.Rows(i)("Si_so"))
                    Dim dem As Integer = 0

                    For j As Integer = 0 To dsdtduthi.Rows.Count - 1
                        If i < dskl.Rows.Count - 1 AndAlso dem = si_so_max Then
                            Exit For
                        End If

                        If dsdtduthi.Rows(j)("isDa_chia") = False Then
                            Try
                                ' The category, term, year and batch come from each entry rather
                                ' than from the combo boxes.
                                Dim CmdText As String = "INSERT INTO TCT_DotThi_ThiSinh(ID_dot_thi_phong,ID_sv,SBD,Ghi_chu,ID_loai_doi_tuong_thi,Hoc_ky_diem, Nam_hoc_diem, Dot_hoc_diem) VALUES ({0},'{1}','{2}',N'',{3},{4}, '{5}', {6})"
                                Connect.Execute(String.Format(CmdText, _
                                                  dskl.Rows(i)("ID_dot_thi_phong"), _
                                                  dsdtduthi.Rows(j)("ID_sv"),
                                                  CInt(dsdtduthi.Rows(j)("SBD")).ToString("D" & so_bat_dau), _
                                                  dsdtduthi.Rows(j)("ID_loai_doi_tuong_thi"), _
                                                  dsdtduthi.Rows(j)("Hoc_ky_diem"),
                                                  dsdtduthi.Rows(j)("Nam_hoc_diem"),
                                                  dsdtduthi.Rows(j)("Dot_hoc_diem")))
                                ' The entry is marked placed only after its insert succeeds, so a
                                ' failure leaves it available for the next room.
                                dsdtduthi.Rows(j)("isDa_chia") = True
                                dem += 1
                            Catch ex As Exception
                                ' As in the first handler, only an insert failure in the last room
                                ' stops the run.
                                If i = dskl.Rows.Count - 1 Then Throw
                            End Try
                        End If
                    Next

                    Await mdlCommon.UpdateThongTinPhongThi(id_dot_thi, id_mon, dskl.Rows(i)("ID_dot_thi_phong"))

                Next

                SplashScreenManager.CloseForm(False)
                MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If


        Catch ex As Exception
            ' Rows already deleted or inserted before the error are not restored by this handler.
            MessageBox.Show(ex.Message)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

End Class
