' Splits the students of each selected exam subject into one exam room per credit class, replacing
' any rooms already made for that subject. The click handler first checks the grid selection.
' Then, for each subject, it deletes the old rooms and their candidates and loads the eligible
' enrolled students with a running number. It inserts one room per credit class plus one batched
' insert of that class's candidates, and finally writes the largest class size and the room count
' back to the planning row. A wait form shows progress and is closed on both success and failure.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSplashScreen
Imports ESS.Business
Imports ESSConnect

Partial Public Class lorlaVia_ChiaSoLuongPhong
    Inherits System.Windows.Forms.Form

    Private Async Sub btnChiaTheoSoLuongLopTinChi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnChiaTheoSoLuongLopTinChi.ItemClick
        Try
            Dim tblChon = GetChonGirdView(grvDanhSach)
            If tblChon.Rows.Count = 0 Then
                MessageBox.Show("Chưa chọn môn nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            ' The first generated or locked subject stops the whole run before anything is
            ' deleted, so the selection is handled all-or-nothing at this stage.
            For Each dr As DataRow In tblChon.Rows
                If CType(dr("isGen"), Boolean) Then
                    MessageBox.Show(dr("Ten_mon") & " đã gen không thể thao tác", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If
                If CType(dr("isLock"), Boolean) Then
                    MessageBox.Show(dr("Ten_mon") & " đã khóa không thể thao tác", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If
            Next
            If MessageBox.Show("Xác nhận thao tác này sẽ xóa danh sách đã chia (nếu đã được chia trước đó) và thực hiện chia phòng thi theo số lượng của lớp học phần trong môn học./.", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            ' Subjects are committed one by one. If a later subject fails, the rooms already built
            ' for earlier subjects stay in place.
            For iiMon = 0 To tblChon.Rows.Count - 1
                SplashScreenManager.Default.SetWaitFormDescription($"Môn: {iiMon + 1}/{tblChon.Rows.Count}")
                Dim drMon = tblChon.Rows(iiMon)
                Dim SoTiet = getSoTietThi(CInt(drMon("ID_mons")))
                Dim dt As DataTable
                ' Old rooms are found with the same four keys the new rooms are inserted with.
                ' Rerunning the split on a subject therefore replaces its rooms instead of adding
                ' to them.
                dt = Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & drMon("ID_dot_thi") & " AND ID_mons = " & drMon("ID_mons") & " AND ID_thanh_phan_thi = " & drMon("ID_thanh_phan_thi") & " AND [Group] = " & drMon("Group"), False, ESSConnect.CacheConnect.CacheExpiryTime.Custom)
                If dt.Rows.Count > 0 Then
                    Dim sIDPhong = GetTableList(dt, "ID_dot_thi_phong")
                    ' This delete runs before the students are loaded. If a later step fails, the
                    ' old rooms for this subject are already gone.
                    Connect.Execute($"DELETE TCT_DotThi_Phong WHERE ID_dot_thi_phong IN ({sIDPhong})" + vbCrLf + $"DELETE TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong IN ({sIDPhong})")
                End If
                Dim Dieu_kien_du_thi = ""
                If chkLocSinhVienKhongDuDieuKienDuThi.Checked Then
                    ' Only applied when the checkbox is ticked. It excludes students listed as
                    ' barred for this subject in the chosen semester and year. The semester combo
                    ' must hold an integer or CInt throws, which the outer handler reports.
                    Dieu_kien_du_thi = $"AND NOT EXISTS ( SELECT * FROM STU_DanhSachKhongThi dsKhongThi WHERE dsKhongThi.Hoc_ky = {CInt(cmbHoc_ky.Text)} AND dsKhongThi.Nam_hoc = '{cmbNam_hoc.Text.Replace("'", "''")}' AND dsKhongThi.ID_mon = a.ID_mon AND c.ID_sv = dsKhongThi.ID_sv)"
                End If
                ' SBD numbers all of the subject's students in one sequence, ordered by class name
                ' and then by the name value from getName. For example, if the first class has 30
                ' students, the first student of the second class gets 31.
                Dim sSql = String.Format("SELECT x.*, ROW_NUMBER() OVER (ORDER BY x.Ten_lop_hp, Left(dbo.getName(x.Ho_ten), 1), dbo.getName(x.Ho_ten)) AS SBD, Convert(bit,0) AS isDa_chia, 0 ID_loai_doi_tuong_thi FROM ( 
SELECT DISTINCT a.ID_dot_thi, a.ID_mon, f.ID_lop_tc, f.Ten_lop_hp, e.Ten_lop, c.ID_sv, d.Ma_sv, d.Ngay_sinh, d.Ho_ten 
FROM TCT_DotThi_Mon a JOIN 
STU_DanhSachLopTinChi b ON b.ID_lop_tc = a.ID_lop_tc AND b.Huy_dang_ky = 0 JOIN 
STU_DanhSach c ON c.ID_sv = b.ID_sv JOIN 
STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN 
STU_Lop e ON e.ID_lop = c.ID_lop JOIN 
PLAN_LopTinChi_TC f ON f.ID_lop_tc = b.ID_lop_tc 
WHERE c.Trang_thai IN(0,4) AND a.ID_dot_thi = {0} AND a.ID_mon = {1} AND a.ID_thanh_phan_thi = {2} AND a.[Group] = {3}
" & Dieu_kien_du_thi & "
) x ORDER BY x.Ten_lop_hp", drMon("ID_dot_thi"), drMon("ID_mons"), drMon("ID_thanh_phan_thi"), drMon("Group"))
                Dim dtSV = Connect.SelectTable(sSql, False, ESSConnect.CacheConnect.CacheExpiryTime.Custom)
                ' Gets the distinct credit classes. Each one becomes one room, so a subject with
                ' no eligible students gets no rooms and records zero rooms and a zero maximum.
                Dim dtLHP = dtSV.DefaultView.ToTable(True, "ID_lop_tc")
                ' Despite its name, this holds the largest class size seen so far. It becomes
                ' Si_so_max.
                Dim curSBD As Integer = 0
                Dim Hoc_ky = CInt(cmbHoc_ky.Text)
                Dim Nam_hoc = cmbNam_hoc.Text
                Dim Dot_hoc = 1
                For iiLop = 0 To dtLHP.Rows.Count - 1
                    Dim dtLHPSV = SelectToTable(dtSV, "ID_lop_tc = " & dtLHP.Rows(iiLop)("ID_lop_tc"))
                    ' Rooms are named P 1, P 2, … in credit-class order, and Si_so is that class's
                    ' student count. The identity returned here links the candidate rows to the
                    ' room.
                    Dim newID = CInt(Connect.ExecuteScalar("INSERT INTO TCT_DotThi_Phong(ID_dot_thi, ID_mons, Ten_phong, Si_so, ID_thanh_phan_thi, [Group], So_tiet) VALUES (" & drMon("ID_dot_thi") & ", " & drMon("ID_mons") & ", N'P " & (iiLop + 1) & "'," & dtLHPSV.Rows.Count & ", " & drMon("ID_thanh_phan_thi") & ", " & drMon("Group") & "," & SoTiet & ") SELECT @@identity"))
                    Dim lsSQL As New List(Of String)

                    If dtLHPSV.Rows.Count > curSBD Then
                        curSBD = dtLHPSV.Rows.Count
                    End If
                    For iiSV = 0 To dtLHPSV.Rows.Count - 1
                        SplashScreenManager.Default.SetWaitFormDescription($"Môn: {iiMon + 1}/{tblChon.Rows.Count} | Lớp tín chỉ: {iiLop + 1}/{dtLHP.Rows.Count} | Sinh viên: {iiSV + 1}/{dtLHPSV.Rows.Count}")
                        ' The split yields a single entry, so this only checks gMa_truong against
                        ' that one string. On a match, numbering restarts in each room (the 5th
                        ' student gets "005"). Otherwise the subject-wide SBD is kept, padded to
                        ' three digits.
                        If "RENLANOR".Split(",").Contains(gMa_truong) Then
                            lsSQL.Add($"INSERT INTO TCT_DotThi_ThiSinh(ID_dot_thi_phong,ID_sv,SBD,ID_loai_doi_tuong_thi,Hoc_ky_diem, Nam_hoc_diem, Dot_hoc_diem) VALUES ({newID},'{dtLHPSV.Rows(iiSV)("ID_sv")}','{(iiSV + 1).ToString("D3")}',{CInt(dtLHPSV.Rows(iiSV)("ID_loai_doi_tuong_thi"))},{Hoc_ky}, '{Nam_hoc.Replace("'", "''")}', {Dot_hoc})")
                        Else
                            lsSQL.Add($"INSERT INTO TCT_DotThi_ThiSinh(ID_dot_thi_phong,ID_sv,SBD,ID_loai_doi_tuong_thi,Hoc_ky_diem, Nam_hoc_diem, Dot_hoc_diem) VALUES ({newID},'{dtLHPSV.Rows(iiSV)("ID_sv")}','{CInt(dtLHPSV.Rows(iiSV)("SBD")).ToString("D3")}',{CInt(dtLHPSV.Rows(iiSV)("ID_loai_doi_tuong_thi"))},{Hoc_ky}, '{Nam_hoc.Replace("'", "''")}', {Dot_hoc})")
                        End If
                    Next
                    ' If the insert batch fails, the room and any of its candidates are removed and
                    ' the error ends the run.
                    Try
                        Connect.Execute(String.Join(vbCrLf, lsSQL))
                    Catch ex As Exception
                        Connect.Execute($"DELETE TCT_DotThi_Phong WHERE ID_dot_thi_phong = {newID}" + vbCrLf + $"DELETE TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = {newID}")
                        Throw
                    End Try
                    ' Runs after each room's candidates are stored, with the new room's id.
                    Await UpdateThongTinPhongThi(CInt(drMon("ID_dot_thi")), CInt(drMon("ID_mons")), newID)
                Next
                Try
                    ' Matched by the selected row's ID_dot_thi_du_kien. It records the largest
                    ' class as the maximum room size and the class count as the room count.
                    Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET Si_so_max = " & curSBD & ", So_luong_phong = " & dtLHP.Rows.Count & " WHERE ID_dot_thi_du_kien = " & drMon("ID_dot_thi_du_kien"))
                Catch ex As Exception
                    Throw
                End Try
            Next
            SplashScreenManager.CloseForm(False)
            MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Calls the period-change handler with no sender or arguments once every subject is
            ' done.
            luDot_EditValueChanged(Nothing, Nothing)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Ensures the wait form closes when an exception leaves the loop. On success it runs
            ' after the earlier close.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
