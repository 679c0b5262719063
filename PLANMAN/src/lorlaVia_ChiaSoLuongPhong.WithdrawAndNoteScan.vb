' Holds the ribbon and button handlers of the room-allocation form, which act on the subjects
' ticked in grvDanhSach as returned by GetChonGirdView. One handler withdraws generated exam
' organizations. For each ticked subject with isGen set, it checks the subject's exam rooms and
' sealed-bag state, deletes the organization rows in one batch, clears isGen in
' TCT_DotThi_DuKienMoPhong, and then mirrors that change in the grid's DataView. The other handler
' rebuilds each candidate's Ghi_chu from score and tuition data for the semester and year chosen
' in cmbHoc_ky and cmbNam_hoc. Both show a DevExpress wait form and close it in Finally, so every
' early Exit Sub and error path removes it.
Imports DevExpress.XtraSplashScreen
Imports ESSConnect

Partial Public Class lorlaVia_ChiaSoLuongPhong
    Inherits System.Windows.Forms.Form

#Region "Constanst lÃ m viá»‡c vá»›i dá»¯ liá»‡u"

#End Region

    ''' <summary>
    ''' Withdraws subjects one at a time. If a locked room or a sealed bag blocks a subject, the
    ''' user can skip to the next one (Yes, jumping to TiepTheoMon) or stop the whole run (No).
    ''' Subjects already withdrawn stay withdrawn when the run is stopped, because each subject's
    ''' deletes are executed before the next subject is examined.
    ''' </summary>
    Private Sub btnThuHoiToChucThiNhieu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnThuHoiToChucThiNhieu.ItemClick
        Try
            Dim mLstTOChucThi As New List(Of Integer)
            ' Keeps the bound rows so the loop at the end can update them in place, and the grid
            ' shows the withdrawal without a reload.
            Dim dtv = CType(grvDanhSach.DataSource, DataView)
            Dim dataMonThi As DataTable = GetChonGirdView(grvDanhSach)
            dataMonThi.Columns.Add("Trang_thai")
            If dataMonThi.Rows.Count = 0 Then
                MessageBox.Show("Chưa chọn môn nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If MessageBox.Show("Bạn đang thực hiện thao tác thu hồi " & dataMonThi.Rows.Count & " tổ chức thi, tổ chức thi sẽ bị xóa khỏi hệ thống ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            For index As Integer = 0 To dataMonThi.Rows.Count - 1
                Dim drMon As DataRow = dataMonThi.Rows(index)
                ' Subjects whose organization was never generated are passed over silently.
                If Not drMon("isGen") Then
                    Continue For
                End If
                Dim dataCaThi As DataTable = ESSConnect.Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & drMon("ID_dot_thi") & " AND ID_mons = " & drMon("ID_mons") & " AND ID_thanh_phan_thi = " & drMon("ID_thanh_phan_thi") & " AND [Group] = " & drMon("Group"))
                For Each dr As DataRow In dataCaThi.Rows
                    ' A non-empty result is text appended to the subject name in the prompt. While
                    ' isUpdatingCellValue is set, the prompt is skipped and a locked room does not
                    ' stop the withdrawal.
                    Dim strPhongThiKhoa As String = CheckPhongThiKhoa(dr("ID_dot_thi_phong"), mDanhSachKeHoachThiKhoa)

                    If Not String.IsNullOrEmpty(strPhongThiKhoa) AndAlso Not isUpdatingCellValue Then
                        If MessageBox.Show("Môn " & drMon("Ten_mon") & strPhongThiKhoa & ". Nhấn Yes để tiếp tục thu hồi các môn còn lại, nhấn No để dừng hẳn tiến trình thu hồi", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            GoTo TiepTheoMon
                        Else
                            Exit Sub
                        End If
                    End If
                Next
                ' Collects the IDs of the MARK_TochucThi_TC organizations linked to this subject's
                ' rooms.
                Dim dataPhach As New List(Of Integer)

                ' Rooms are scanned in order, and the loop stops at the first room that has any
                ' organization rows, so only that room's distinct ID_thi_main values are
                ' collected. If no room has rows, the list stays empty and only the isGen flag is
                ' cleared below.
                For I As Integer = 0 To dataCaThi.Rows.Count - 1
                    Dim dataToChuc As DataTable = ESSConnect.Connect.SelectTable("SELECT DISTINCT ID_thi_main FROM MARK_ToChucThiPhong_TC WHERE ID_dot_thi_phong = " & dataCaThi.Rows(I)("ID_dot_thi_phong"))
                    If dataToChuc.Rows.Count > 0 Then
                        For Each item As DataRow In dataToChuc.Rows
                            dataPhach.Add(item("ID_thi_main"))
                        Next
                        Exit For
                    End If
                Next

                For I As Integer = 0 To dataPhach.Count - 1
                    ' Every ID is checked before anything is deleted, so a sealed bag on any one
                    ' organization leaves the whole subject untouched.
                    If CheckDongTuiLapPhach(dataPhach(I)) Then
                        If MessageBox.Show("Môn " & drMon("Ten_mon") & " đã đóng túi lập phách, không thể thu hồi!. Nhấn Yes để tiếp tục thu hồi các môn còn lại, nhấn No để dừng hẳn tiến trình thu hồi", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            GoTo TiepTheoMon
                        Else
                            Exit Sub
                        End If
                    End If
                Next
                ' For each ID, the detail and room rows are removed before the main
                ' MARK_TochucThi_TC row. With two IDs this yields six statements, joined by line
                ' breaks and sent in a single Execute call.
                Dim listQue As New List(Of String)
                For I As Integer = 0 To dataPhach.Count - 1
                    listQue.Add("DELETE MARK_TochucThiChiTiet_TC WHERE ID_thi = " & dataPhach(I))
                    listQue.Add("DELETE MARK_ToChucThiPhong_TC WHERE ID_thi_main = " & dataPhach(I))
                    listQue.Add("DELETE MARK_TochucThi_TC WHERE ID_thi = " & dataPhach(I))
                Next
                Try
                    If (listQue.Count > 0) Then
                        ESSConnect.Connect.Execute(String.Join(vbCrLf, listQue))
                    End If
                    ESSConnect.Connect.Execute(" UPDATE TCT_DotThi_DuKienMoPhong SET isGen = 0 WHERE ID_dot_thi_du_kien = " & drMon("ID_dot_thi_du_kien"))
                    ' The ID is recorded only after both statements succeed. A failure here is
                    ' shown and the run goes on to the next subject.
                    mLstTOChucThi.Add(drMon("ID_dot_thi_du_kien"))
                    SaveLog(701037, LoaiSuKien.Xoa, gobjUser.FullName & " thu hồi tổ chức thi " & drMon("Ten_mon"))
                Catch ex As Exception
                    ' The error is caught per subject, so the wait form stays open and the loop
                    ' moves on to the next subject.
                    MessageBox.Show("Môn " & drMon("Ten_mon") & ": " & ex.Message)
                End Try
TiepTheoMon:
            Next

            ' Shown once the loop finishes, even if some subjects were skipped or failed.
            MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If mLstTOChucThi.Count > 0 Then
                ' Every row in the view is unticked, not only the withdrawn ones. isGen is cleared
                ' only for rows whose ID_dot_thi_du_kien was recorded above.
                For I As Integer = 0 To dtv.Count - 1
                    dtv.Item(I)("Chon") = False
                    Dim mID_dot_thi_du_kien As Integer = dtv.Item(I)("ID_dot_thi_du_kien")
                    If mLstTOChucThi.Contains(mID_dot_thi_du_kien) Then
                        dtv.Item(I)("isGen") = False
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub


    ''' <summary>
    ''' For each ticked subject, rewrites the note of every candidate seated in its exam rooms. The
    ''' note gets "TTP" when the candidate has fewer score rows than the subject has distinct
    ''' components, and "NHP" when any tuition row shows Thieu_thua below zero, joined by a comma. A
    ''' candidate matching neither gets an empty note, replacing whatever was stored, which is what
    ''' the confirmation warns about.
    ''' </summary>
    Private Sub btnQuetGhiChuThi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnQuetGhiChuThi.ItemClick
        Try
            Dim dataMonThi As DataTable = GetChonGirdView(grvDanhSach)
            If dataMonThi.Rows.Count = 0 Then
                MessageBox.Show("Chưa chọn môn nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If MessageBox.Show("Xác nhận quét thông tin điểm, học phí để lấy ghi chú thi. Ghi chú có thể đè vào dữ liệu ghi chú đang có. Xác nhận tiếp tục ??", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            For index As Integer = 0 To dataMonThi.Rows.Count - 1
                ' The caption tracks the subject, while the description set per student below
                ' tracks progress inside it.
                SplashScreenManager.Default.SetWaitFormCaption("Môn " & index + 1 & "/" & dataMonThi.Rows.Count)
                Dim dr As DataRow = dataMonThi.Rows(index)
                ' Scores are limited to the semester and year chosen in the combos, with quotes in
                ' the year doubled for the SQL literal. They are also limited to students seated
                ' in this subject's rooms for the same round, subject, component and group.
                Dim dataDiem As DataTable = ESSConnect.Connect.SelectTable("SELECT DISTINCT a.ID_sv, b.ID_thanh_phan, b.Nhom, b.Ty_le_nhom, b.Diem, c.Ten_thanh_phan, c.Ky_hieu FROM dbo.MARK_Diem_TC a JOIN " & vbCrLf &
                                                                           "dbo.MARK_DiemThanhPhan_TC b ON b.ID_diem = a.ID_diem JOIN " & vbCrLf &
                                                                           "dmThanhPhanMon c ON c.ID_thanh_phan = b.ID_thanh_phan " & vbCrLf &
                                                                           "WHERE b.Hoc_ky_TP = " & Val(cmbHoc_ky.Text) & " AND b.Nam_hoc_TP = '" & cmbNam_hoc.Text.Replace("'", "''") &
                                                                           "' AND a.ID_mon = " & dr("ID_mons") & " AND a.ID_sv IN " & vbCrLf &
                                                                           "( " & vbCrLf &
                                                                           "   SELECT b.ID_sv FROM TCT_DotThi_Phong a JOIN " & vbCrLf &
                                                                           "   dbo.TCT_DotThi_ThiSinh b ON b.ID_dot_thi_phong = a.ID_dot_thi_phong " & vbCrLf &
                                                                           "   WHERE ID_dot_thi = " & dr("ID_dot_thi") & " AND ID_mons = " & dr("ID_mons") & " AND ID_thanh_phan_thi = " & dr("ID_thanh_phan_thi") & " AND [Group] = " & dr("Group") & vbCrLf & ")")


                ' Fetches tuition rows for the same set of students, with no semester or year
                ' filter.
                Dim dataHP As DataTable = ESSConnect.Connect.SelectTable("SELECT * FROM ACC_TongHopCongNoHocPhi WHERE ID_sv IN " & vbCrLf &
                                                                           "( " & vbCrLf &
                                                                           "    SELECT b.ID_sv FROM TCT_DotThi_Phong a JOIN " & vbCrLf &
                                                                           "    dbo.TCT_DotThi_ThiSinh b ON b.ID_dot_thi_phong = a.ID_dot_thi_phong " & vbCrLf &
                                                                           "    WHERE ID_dot_thi = " & dr("ID_dot_thi") & " AND ID_mons = " & dr("ID_mons") & " AND ID_thanh_phan_thi = " & dr("ID_thanh_phan_thi") & " AND [Group] = " & dr("Group") & vbCrLf & ")")

                ' Returns one row per seating record; its ID is the key the note is written back
                ' to.
                Dim dataSV As DataTable = ESSConnect.Connect.SelectTable("SELECT b.ID, b.ID_sv FROM TCT_DotThi_Phong a JOIN " & vbCrLf &
                                                                                "dbo.TCT_DotThi_ThiSinh b ON b.ID_dot_thi_phong = a.ID_dot_thi_phong " & vbCrLf &
                                                                                "WHERE ID_dot_thi = " & dr("ID_dot_thi") & " AND ID_mons = " & dr("ID_mons") & " AND ID_thanh_phan_thi = " & dr("ID_thanh_phan_thi") & " AND [Group] = " & dr("Group"))
                ' Gathers the distinct component IDs seen across all of the subject's scores,
                ' which serve as the expected count for each student.
                Dim dataChiTiet As DataTable = dataDiem.DefaultView.ToTable(True, "ID_thanh_phan")
                Dim ghiChu As String = ""
                For I As Integer = 0 To dataSV.Rows.Count - 1
                    SplashScreenManager.Default.SetWaitFormDescription("Sinh viên " & I + 1 & "/" & dataSV.Rows.Count)
                    ghiChu = ""
                    Dim drSV As DataRow = dataSV.Rows(I)
                    If drSV("ID_sv") = "68CBB812-F7E3-4063-B37E-02BDF8606607" Then
                        drSV("ID_sv") = "68CBB812-F7E3-4063-B37E-02BDF8606607"
                    End If
                    Dim dataKQ() As DataRow = dataDiem.Select("ID_sv = '" & drSV("ID_sv") & "'")
                    ' Example: if the subject's scores cover components A, B and C but this
                    ' student has rows only for A and B, then 2 is less than 3 and the note starts
                    ' with "TTP,".
                    If dataKQ.Length < dataChiTiet.Rows.Count Then
                        ghiChu = "TTP,"
                    End If
                    Dim dataHPSV() As DataRow = dataHP.Select("ID_sv = '" & drSV("ID_sv") & "'")
                    If dataHPSV.Length > 0 Then
                        ' One negative balance is enough, and Exit For keeps NHP from being added
                        ' twice.
                        For Each itemHP In dataHPSV
                            If CInt(itemHP("Thieu_thua")) < 0 Then
                                ghiChu = ghiChu & "NHP,"
                                Exit For
                            End If
                        Next
                    End If
                    ' Drops the trailing comma, so "TTP,NHP," becomes "TTP,NHP" and an empty note
                    ' stays empty.
                    If ghiChu.Length > 0 Then
                        ghiChu = ghiChu.Substring(0, ghiChu.Length - 1)
                    End If
                    ' Each candidate is updated by its own statement. An exception keeps the
                    ' earlier updates and ends the run through the outer Catch.
                    ESSConnect.Connect.Execute("UPDATE TCT_DotThi_ThiSinh SET Ghi_chu = N'" & ghiChu & "' WHERE ID =" & drSV("ID"))
                Next
            Next
            MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub btnReLoad_Click(sender As Object, e As EventArgs) Handles btnReLoad.Click
        LoadDuLieu()
    End Sub

End Class
