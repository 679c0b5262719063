''' <summary>
''' Lists students' second-major credit-class registrations for one registration period and lets
''' staff approve selected ones. On load it fills the semester and year combos, then sets mLoader.
''' After that, changing either combo refills the period combo. The summary button or the
''' approved/unapproved radio reruns the query into the grid. The grid's Chon column drives both
''' select-all and approval, and approval writes Duyet = 1 for each ticked row ID.
''' </summary>
Public Class lorlaVia_DuyetDangKyNganhHai
    ''' <summary>
    ''' Stays False until both combos are filled, so any selection changes raised while they are
    ''' being populated skip the period query.
    ''' </summary>
    Private mLoader As Boolean = False
    Private Sub lorlaVia_ThongKeCoVanDuyetDangKy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Add_Hocky(cmbHocKy)
        Call Add_Namhoc(cmbNamHoc)
        mLoader = True
    End Sub

    Private Sub cmbNamHoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNamHoc.SelectedIndexChanged
        If mLoader = True Then Call FillDot()
    End Sub

    Private Sub cmbHocKy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHocKy.SelectedIndexChanged
        If mLoader = True Then Call FillDot()
    End Sub

    ''' <summary>
    ''' The semester text is spliced in unquoted, so it must be numeric or the query fails. The year
    ''' text is quoted with each ' doubled to ''. Style 103 renders Tu_ngay and Den_ngay as
    ''' dd/mm/yyyy in the Dot_show label.
    ''' </summary>
    Private Sub FillDot()
        Dim sql As String = " Select Ky_dang_ky, " & " N'Đợt ' + CONVERT(nvarchar(3),Dot) + N', từ ngày ' + CONVERT(nvarchar(15),Tu_ngay,103)  +N' đến ngày ' +  CONVERT(nvarchar(15),Den_ngay,103) AS Dot_show" & " , Hoc_ky,Nam_hoc,Tu_tuan,Den_tuan,Dot FROM PLAN_HocKyDangKy_TC where Hoc_ky = " & cmbHocKy.Text & " AND Nam_hoc = '" & Replace(cmbNamHoc.Text, "'", "''") & "'"
        Dim Tb As DataTable = ESSConnect.Connect.SelectTable(sql)
        mdlCommon.FillCombo(cmbDot, Tb)
    End Sub

    Private Sub btnExecl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecl.Click
        Try
            ExportGirdControlToFile(grcDanhSach)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTongHop.Click
        Call Load()
    End Sub

    ''' <summary>
    ''' Does nothing but warn until a period is chosen. The period combo's SelectedValue is compared
    ''' with Ky_dang_ky, and Chon is forced to bit 0, so every reload starts with nothing ticked.
    ''' </summary>
    Private Sub Load()
        Try
            If cmbDot.Text <> "" Then
                ' Only registrations flagged Chuyen_nganh2 = 1 and not cancelled are kept. The
                ' inner join on STU_DanhSach also drops students absent from that table.
                Dim sql As String = " SELECT CONVERT(BIT,0) AS Chon, b.ID, f.Ma_sv, f.Ho_ten as Ho_ten_sv, a.ID_dt," & _
                    " d.ID_mon, CONVERT(BIT,b.Duyet) AS Duyet, b.Chuyen_nganh2, c.Ten_lop_hp, e.Ten_mon, e.Ky_hieu " & _
                    " FROM STU_DanhSachNganh2 a" & _
                          " JOIN  STU_DanhSachLopTinChi b ON b.ID_sv = a.ID_sv" & _
                          " JOIN  PLAN_LopTinChi_TC c ON c.ID_lop_tc = b.ID_lop_tc" & _
                          " JOIN  PLAN_MonTinChi_TC d ON d.ID_mon_tc = c.ID_mon_tc" & _
                          " JOIN  MARK_MonHoc e ON e.ID_mon = d.ID_mon" & _
                          " JOIN  STU_HoSoSinhVien f ON f.ID_sv = b.ID_sv" & _
                          " JOIN  STU_DanhSach g ON g.ID_sv = f.ID_sv" & _
                     "  WHERE d.Ky_dang_ky = " & cmbDot.SelectedValue & " AND b.Chuyen_nganh2 = 1 AND b.Huy_dang_ky = 0"
                ' The radio decides both the Duyet filter and the grid caption, so the caption
                ' always matches the rows shown.
                If rdDuyet.Checked = True Then
                    sql &= " AND b.Duyet = 1"
                    grvDanhSach.ViewCaption = "DANH SÁCH NGÀNH HAI ĐÃ ĐƯỢC DUYỆT ĐĂNG KÝ"
                Else
                    sql &= " AND b.Duyet = 0"
                    grvDanhSach.ViewCaption = "DANH SÁCH NGÀNH HAI CHƯA ĐƯỢC DUYỆT ĐĂNG KÝ"
                End If
                sql &= " ORDER BY f.Ma_sv"
                Dim dtSource As DataTable = ESSConnect.Connect.SelectTable(sql)
                grcDanhSach.DataSource = dtSource
            Else
                Thongbao("Chưa chọn đợt", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' CheckedChanged fires when rdDuyet is checked and again when it is unchecked, so picking the
    ''' other option reloads too.
    ''' </summary>
    Private Sub rdDuyet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdDuyet.CheckedChanged
        Call Load()
    End Sub

    ''' <summary>
    ''' Ticks or unticks only rows that pass the grid's current filter; hidden rows keep their Chon
    ''' value. Each underlying row is matched by ID against the filtered copy. The code expects the
    ''' grid's DataSource to be a DataView.
    ''' </summary>
    Private Sub chkCheckAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCheckAll.CheckedChanged
        Try
            Dim view As DataView
            Dim dtFilter As DataTable
            view = grvDanhSach.DataSource
            dtFilter = GetFilteredGirdView(grvDanhSach).ToTable
            For i As Integer = 0 To view.Count - 1
                Dim r() As DataRow
                r = dtFilter.Select("ID = " & view.Item(i)("ID").ToString)
                If r.Length > 0 Then
                    view.Item(i)("Chon") = chkCheckAll.Checked
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sends one UPDATE per ticked row, keyed on the registration ID from Load. An exception
    ''' partway through leaves the earlier rows already approved.
    ''' </summary>
    Private Sub btnDuyet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDuyet.Click
        Try
            Dim dtChon As DataTable = GetFilterChonGirdView(grvDanhSach)
            If dtChon.Rows.Count = 0 Then
                Thongbao("Bạn chưa chọn đối tượng nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                For Each r As DataRow In dtChon.Rows
                    ESSConnect.Connect.Execute("UPDATE STU_DanhSachLopTinChi SET Duyet = 1 WHERE ID = " & r("ID"))
                Next
                Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
