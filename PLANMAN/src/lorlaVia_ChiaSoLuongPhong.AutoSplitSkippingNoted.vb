' Reassigns every eligible student of the focused exam round, subject, component and group across
' that subject's rooms, and gives each one a zero-padded candidate number. It confirms with the
' user, asks for a sort mode and a number length, and loads the students numbered in the chosen
' order. It then loads the rooms, stops if CheckPhongThiKhoa reports a message for any room, and
' clears each room's candidates. Finally it fills the rooms in turn and refreshes each room's
' info, rethrowing an insert error only if some student is still unplaced.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports ESSConnect

Partial Public Class lorlaVia_ChiaSoLuongPhong
  Inherits System.Windows.Forms.Form

  Private Async Sub btnChiaTuDongLoaiBoGhiChuThi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnChiaTuDongLoaiBoGhiChuThi.ItemClick
    Try
      If MessageBox.Show("Thao tác này sẽ phân bổ lại tập sinh viên đều lên các phòng của môn và đánh số báo danh", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
        ' InputBox returns text, so a non-numeric entry or Cancel (an empty string) fails the
        ' Integer conversion and lands in the outer Catch before anything is changed.
        Dim type_sort As Integer = InputBox("Lựa chọn các trộn sinh viên.
1-Xếp theo danh sách lớp, chia tuần tự
2-Xếp theo Anphabe, chia tuần tự
3-Xếp theo mã sinh viên, chia tuần tự", "Nhập số", "1")
        ' Used as the width of the "D" format: SBD 7 with length 3 becomes "007", while 1234 stays
        ' "1234" because nothing is truncated.
        Dim level As Integer = InputBox("Nhập độ dài số báo danh", "Nhập số bắt đầu", "3")
        Dim idDotThi As Integer = grvDanhSach.GetFocusedDataRow().Item("ID_dot_thi")
        Dim idMon As Integer = grvDanhSach.GetFocusedDataRow().Item("ID_mons")
        Dim group As Integer = grvDanhSach.GetFocusedDataRow().Item("Group")
        Dim idThanhPhanThi As Integer = grvDanhSach.GetFocusedDataRow().Item("ID_thanh_phan_thi")
        SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
        SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

        Dim _orderBy As String = ""
        ' Any number other than 1 to 3 falls back to the class-list order of case 1.
        Select Case type_sort
          Case 1
            _orderBy = "ORDER BY x.Ten_lop, Left(dbo.getName(x.Ho_ten), 1), dbo.getName(x.Ho_ten)"
          Case 2
            _orderBy = "ORDER BY LEFT(dbo.getName(x.Ho_ten), 1), dbo.getName(x.Ho_ten)"
          Case 3
            _orderBy = "ORDER BY x.Ma_sv"
          Case Else
            _orderBy = "ORDER BY x.Ten_lop, Left(dbo.getName(x.Ho_ten), 1), dbo.getName(x.Ho_ten)"
        End Select

        ' ROW_NUMBER uses the same ORDER BY as the outer query, so rows arrive as SBD 1..n.
        ' isDa_chia starts False to track placement. DISTINCT stops a student in several credit
        ' classes from appearing twice. Students listed in STU_DanhSachKhongThi for the chosen
        ' term, year and subject are left out.
        Dim _query As String = String.Format("SELECT x.*, ROW_NUMBER() OVER ({4}) AS SBD, Convert(bit,0) AS isDa_chia, 0 ID_loai_doi_tuong_thi FROM ( 
Select DISTINCT a.ID_dot_thi, a.ID_mon, e.Ten_lop, c.ID_sv, d.Ma_sv, d.Ngay_sinh, d.Ho_ten 
FROM TCT_DotThi_Mon a JOIN 
STU_DanhSachLopTinChi b ON b.ID_lop_tc = a.ID_lop_tc AND b.Huy_dang_ky = 0 JOIN 
STU_DanhSach c ON c.ID_sv = b.ID_sv JOIN 
STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN 
STU_Lop e ON e.ID_lop = c.ID_lop JOIN 
PLAN_LopTinChi_TC f ON f.ID_lop_tc = b.ID_lop_tc 
WHERE c.Trang_thai IN(0,4) AND a.ID_dot_thi = {0} AND a.ID_mon = {1} AND a.ID_thanh_phan_thi = {2} AND a.[Group] = {3} AND 
c.ID_sv NOT IN (SELECT ID_sv FROM STU_DanhSachKhongThi WHERE Hoc_ky = '{5}' AND Nam_hoc = '{6}' AND ID_mon = '{1}')
) x {4}", idDotThi, idMon, idThanhPhanThi, group, _orderBy, cmbHoc_ky.Text.Replace("'", "''"), cmbNam_hoc.Text.Replace("'", "''"))
        Dim _tableDiff As DataTable = Connect.SelectTable(_query, False, CacheConnect.CacheExpiryTime.FiveMinutes)
        Dim _tableExecute As DataTable = Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & idDotThi & " And ID_mons = '" & idMon & "' AND ID_thanh_phan_thi = " & idThanhPhanThi & " AND [Group] = " & group, False, CacheConnect.CacheExpiryTime.FiveMinutes)

        ' Every room is checked before any delete, so a refusal returns with the existing
        ' assignments untouched; the Finally still closes the wait form.
        For Each _row As DataRow In _tableExecute.Rows
          Dim _checkPhongThiKhoa = CheckPhongThiKhoa(CInt(_row.Item("ID_dot_thi_phong")), mDanhSachKeHoachThiKhoa)
          If Not String.IsNullOrEmpty(_checkPhongThiKhoa) AndAlso Not isUpdatingCellValue Then
            MessageBox.Show(_checkPhongThiKhoa, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
          End If
        Next

        For Each item As DataRow In _tableExecute.Rows
          ' Clears the old candidates so the rooms are refilled from empty rather than added to.
          Connect.Execute("DELETE TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = " & item.Item("ID_dot_thi_phong"))
        Next

        Dim hoc_ky As Integer = cmbHoc_ky.Text
        Dim nam_hoc As String = cmbNam_hoc.Text
        Dim dot_thi = 1
        Dim loiChen As Exception = Nothing
        Dim i As Integer = 0
        ' Rooms are filled in table order. The cap in the inner loop applies to every room except
        ' the last, which takes all remaining students. For example, 3 rooms of Si_so 30 and 95
        ' students give 30, 30 and 35.
        While i <= _tableExecute.Rows.Count - 1
          Dim si_so As Integer = _tableExecute.Rows(i)("Si_so")
          Dim sl_da_chia_phong As Integer = 0

          Dim sv_index As Integer = 0
          ' Each room rescans from index 0 and skips students already placed, so rooms receive
          ' consecutive SBDs. A non-last room with Si_so 0 exits at once.
          While sv_index <= _tableDiff.Rows.Count - 1
            SplashScreenManager.Default.SetWaitFormDescription($"Phòng: {i + 1}/{_tableExecute.Rows.Count} Sinh viên: {sv_index + 1}/{_tableDiff.Rows.Count}")
            If i < _tableExecute.Rows.Count - 1 Then
              If sl_da_chia_phong = si_so Then
                Exit While
              End If
            End If
            If _tableDiff.Rows(sv_index).Item("isDa_chia") = False Then
              Try
                Dim sbd As Integer = _tableDiff.Rows(sv_index).Item("SBD")
                Connect.Execute(String.Format("INSERT INTO TCT_DotThi_ThiSinh(ID_dot_thi_phong,ID_sv,SBD,ID_loai_doi_tuong_thi,Hoc_ky_diem, Nam_hoc_diem, Dot_hoc_diem) VALUES ({0},'{1}','{2}',{3},{4}, '{5}', {6})",
                                                _tableExecute.Rows(i).Item("ID_dot_thi_phong"),
                                                _tableDiff.Rows(sv_index).Item("ID_sv"),
                                                sbd.ToString("D" & level),
                                                CInt(_tableDiff.Rows(sv_index).Item("ID_loai_doi_tuong_thi")),
                                                hoc_ky,
                                                nam_hoc.Replace("'", "''"),
                                                dot_thi))
                _tableDiff.Rows(sv_index).Item("isDa_chia") = True
                sl_da_chia_phong += 1
              Catch ex As Exception
                ' A failed insert leaves isDa_chia False, so the next room's scan tries that
                ' student again. Only the latest error is kept.
                loiChen = ex
              End Try
            End If
            sv_index += 1
          End While

          ' Runs once per room, after that room's inserts.
          Await UpdateThongTinPhongThi(idDotThi, idMon, CInt(_tableExecute.Rows(i).Item("ID_dot_thi_phong")))

          i += 1
        End While

        ' An error is raised only if some student ended up in no room. A student whose insert
        ' failed once but who was later placed does not count.
        If loiChen IsNot Nothing AndAlso _tableDiff.Select("isDa_chia = False").Length > 0 Then
          Throw loiChen
        End If
        SplashScreenManager.CloseForm(False)
        MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)

      End If
    Catch ex As Exception
      MessageBox.Show(ex.Message)
    Finally
      ' Also closes the wait form after the early Return or an exception; on success it was
      ' already closed before the message.
      SplashScreenManager.CloseForm(False)

    End Try
  End Sub

End Class
