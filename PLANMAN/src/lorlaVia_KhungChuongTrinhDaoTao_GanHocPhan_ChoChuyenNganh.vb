' A modal form that lets the user tick which subjects of a training programme belong to one narrow
' specialisation of a major, save edited subject details together with those ticks, print the
' grid, and record subject constraints. The caller supplies the business object, IDs and header
' labels through the shadowing ShowDialog. Load fills the specialisation combo and then enables
' the selection handler. Each selection rebuilds the grid with an added Boolean column
' Mon_chuyen_nganh. The update, print and constraint handlers all read back whatever the grid is
' currently showing.
Option Strict Off
Public Class lorlaVia_KhungChuongTrinhDaoTao_GanHocPhan_ChoChuyenNganh

    ''' <summary>
    ''' These fields are set only by the shadowing ShowDialog below. If the form is opened any other
    ''' way, the IDs stay 0 and the strings stay Nothing.
    ''' </summary>
    Dim mID_dt, mID_chuyen_nganh As Integer
    Dim mclsCTDT As ESS.Bussines.ChuongTrinhDaoTao_Bussines
    Dim mTen_he, mTen_chuyen_nganh As String
    Dim mKhoa_hoc As Integer
    ''' <summary>
    ''' Stays False until the combo has been filled. If filling raises SelectedIndexChanged, the
    ''' handler ignores it and no grid query runs.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' The fields are assigned before MyBase.ShowDialog because Load runs inside that call and
    ''' reads mID_chuyen_nganh.
    ''' </summary>
    Public Shadows Sub ShowDialog(ByVal clsCTDT As ESS.Bussines.ChuongTrinhDaoTao_Bussines, ByVal ID_chuyen_nganh As Integer, ByVal ID_dt As Integer, ByVal Ten_he As String, ByVal Ten_chuyen_nganh As String, ByVal Khoa_hoc As Integer)
        mID_chuyen_nganh = ID_chuyen_nganh
        mID_dt = ID_dt
        mclsCTDT = clsCTDT
        mTen_he = Ten_he
        mTen_chuyen_nganh = Ten_chuyen_nganh
        mKhoa_hoc = Khoa_hoc
        MyBase.ShowDialog()
    End Sub
    Private Sub lorlaVia_KhungChuongTrinhDaoTao_GanHocPhan_ChoChuyenNganh_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim ssql As String
            ' Lists only the narrow specialisations whose ID_chuyen_nganh equals the major passed
            ' in.
            ssql = "Select ID_chuyen_nganh_hep,Chuyen_nganh_hep FROM dmChuyenNganhHep " & _
                " WHERE ID_chuyen_nganh = " & mID_chuyen_nganh
            Dim dt As DataTable = ESSConnect.Connect.SelectTable(ssql, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            FillCombo(cmbID_chuyen_nganh_hep, dt)
            ' Set after FillCombo so that only user selections reach the grid-loading code.
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmbID_chuyen_nganh_hep_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_chuyen_nganh_hep.SelectedIndexChanged
        Try
            If Loader = True Then
                ' An empty selection returns early and leaves the grid with its previous contents.
                If cmbID_chuyen_nganh_hep.Text = "" Then Exit Sub
                ' Refreshes the programme's detail in the business object before its list is bound
                ' to the grid.
                mclsCTDT.HienThi_ESSCTDTChiTiet(mID_dt)
                grcCTDTChiTiet.DataSource = mclsCTDT.DanhSachESSChuongTrinhDaoTaoChiTiet(mID_dt).DefaultView
                Dim dv As DataView = grcCTDTChiTiet.DataSource
                ' ToTable builds a separate table in the view's row order. That lets the column be
                ' added, and lets row index in dt match index in dv when the loop reads ID_dt_mon
                ' from dv and writes to dt.
                Dim dt As DataTable = dv.ToTable
                If Not dt.Columns.Contains("Mon_chuyen_nganh") Then
                    dt.Columns.Add("Mon_chuyen_nganh", GetType(Boolean))
                End If
                ' One lookup query runs per subject row, so 30 subjects mean 30 queries. A row
                ' gets True when at least one link row exists for that subject and the selected
                ' specialisation, otherwise False.
                For index = 0 To dt.Rows.Count - 1
                    Dim id_mondt As Integer = dv(index)("ID_dt_mon")
                    Dim ssql As String = "Select ID_chuyen_nganh_hep FROM PLAN_ChuyenNganhHep_Mon " & _
                                        " WHERE ID_chuyen_nganh_hep=" & CInt(cmbID_chuyen_nganh_hep.SelectedValue) & _
                                        " AND (ID_mon_dt = " & id_mondt & ")"
                    Dim dta As DataTable = ESSConnect.Connect.SelectTable(ssql, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                    If dta.Rows.Count > 0 Then
                        dt.Rows(index)("Mon_chuyen_nganh") = True
                    Else
                        dt.Rows(index)("Mon_chuyen_nganh") = False
                    End If
                Next
                ' Rebinds to the extended table so that Mon_chuyen_nganh is shown and can later be
                ' read by cmdCapNhat_Click.
                grcCTDTChiTiet.DataSource = dt.DefaultView
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdCapNhat_Click(sender As Object, e As EventArgs) Handles cmdCapNhat.Click
        ' Saves from the gridview's source; with no source bound there is nothing to save.
        Dim dv As DataView = grvCTDTChiTiet.DataSource
        If dv Is Nothing Then Exit Sub
        Dim clsDanhMuc As New ESS.Bussines.DanhMuc_Bussines
        ' Working indexes reused on every row. A negative result from either Tim_idx skips the row
        ' without any message.
        Dim idxMonDT As Integer = 0
        Dim idxCTDT As Integer = 0
        For index = 0 To dv.Count - 1
            idxCTDT = mclsCTDT.Tim_idx(dv(index)("ID_dt"))
            If idxCTDT >= 0 Then
                idxMonDT = mclsCTDT.get_ESSChuongTrinhDaoTao(idxCTDT).ESSChuongTrinhDaoTaoChiTiet.Tim_idx(dv(index)("ID_mon"))
                If idxMonDT >= 0 Then
                    Dim lESSChuongTrinhDaoTaoChiTiet As New ESS.Objects.ESSChuongTrinhDaoTaoChiTiet
                    ' The object fetched from the business collection receives the grid values and
                    ' is then passed to the update below.
                    lESSChuongTrinhDaoTaoChiTiet = mclsCTDT.get_ESSChuongTrinhDaoTao(idxCTDT).ESSChuongTrinhDaoTaoChiTiet.get_ESSChuongTrinhDaoTaoChiTiet(idxMonDT)
                    lESSChuongTrinhDaoTaoChiTiet.STT_mon = dv(index)("STT_mon")
                    lESSChuongTrinhDaoTaoChiTiet.So_hoc_trinh = dv(index)("So_hoc_trinh")
                    lESSChuongTrinhDaoTaoChiTiet.Ky_thu = dv(index)("Ky_thu")
                    lESSChuongTrinhDaoTaoChiTiet.He_so = dv(index)("He_so")
                    lESSChuongTrinhDaoTaoChiTiet.Ly_thuyet = dv(index)("Ly_thuyet")
                    lESSChuongTrinhDaoTaoChiTiet.Thuc_hanh = dv(index)("Thuc_hanh")
                    lESSChuongTrinhDaoTaoChiTiet.Bai_tap = dv(index)("Bai_tap")
                    lESSChuongTrinhDaoTaoChiTiet.Bai_tap_lon = dv(index)("Bai_tap_lon")
                    lESSChuongTrinhDaoTaoChiTiet.Tu_hoc = dv(index)("Tu_hoc")
                    lESSChuongTrinhDaoTaoChiTiet.Tu_chon = dv(index)("Tu_chon")
                    lESSChuongTrinhDaoTaoChiTiet.Khong_tinh_TBCHT = dv(index)("Khong_tinh_TBCHT")
                    lESSChuongTrinhDaoTaoChiTiet.Kien_thuc = dv(index)("Kien_thuc")
                    lESSChuongTrinhDaoTaoChiTiet.Nhom_tu_chon = dv(index)("Nhom_tu_chon")
                    lESSChuongTrinhDaoTaoChiTiet.So_hoc_trinh_tien_quyet = dv(index)("So_hoc_trinh_tien_quyet")
                    lESSChuongTrinhDaoTaoChiTiet.Mon_tot_nghiep = dv(index)("Mon_tot_nghiep")
                    lESSChuongTrinhDaoTaoChiTiet.Tin_chi_ly_thuyet = dv(index)("Tin_chi_ly_thuyet")
                    lESSChuongTrinhDaoTaoChiTiet.Tin_chi_thuc_hanh = dv(index)("Tin_chi_thuc_hanh")
                    lESSChuongTrinhDaoTaoChiTiet.Mon_nganh = dv(index)("Mon_nganh")
                    lESSChuongTrinhDaoTaoChiTiet.Mon_toan_truong = dv(index)("Mon_toan_truong")
                    ' The updated detail is written back keyed by the row's ID_dt_mon.
                    mclsCTDT.TKB_ESSChuongTrinhDaoTaoChiTiet_Update(lESSChuongTrinhDaoTaoChiTiet, dv(index)("ID_dt_mon"))
                    ' Delete-then-insert makes the link table follow the tick: a ticked subject
                    ' ends with exactly one link row for this specialisation, an unticked one with
                    ' none, and saving twice adds no duplicates.
                    clsDanhMuc.Execute("DELETE PLAN_ChuyenNganhHep_Mon WHERE ID_mon_dt=" & CInt(dv(index)("ID_dt_mon")) & " AND ID_chuyen_nganh_hep=" & CInt(cmbID_chuyen_nganh_hep.SelectedValue))
                    ' This handler has no Try, so an exception stops the loop with earlier rows
                    ' already written and the success message never shown.
                    If CBool(dv(index)("Mon_chuyen_nganh")) Then
                        clsDanhMuc.Execute("INSERT INTO PLAN_ChuyenNganhHep_Mon (ID_mon_dt,ID_chuyen_nganh_hep) VALUES (" & CInt(dv(index)("ID_dt_mon")) & "," & CInt(cmbID_chuyen_nganh_hep.SelectedValue) & ")")
                    End If
                End If
            End If
        Next
        ' Shown after the loop even when some rows were skipped.
        Thongbao("Cập nhật thành công", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
    End Sub

    Private Sub print_Ky_Click(sender As Object, e As EventArgs) Handles print_Ky.Click
        Try
            Dim dv As DataView = grvCTDTChiTiet.DataSource
            Dim strDetail As String = ""
            ' Nothing is printed when the grid is empty. A missing source raises an error that the
            ' Catch below reports.
            If dv.Count > 0 Then
                ' The report header joins programme type, cohort, major and the chosen
                ' specialisation, each upper-cased and separated by semicolons.
                strDetail = "HỆ: " + mTen_he.ToString().ToUpper() + ";  KHOÁ: " + mKhoa_hoc.ToString().ToUpper() + ";  NGÀNH: " + mTen_chuyen_nganh.ToString().ToUpper() + ";  CHUYÊN NGÀNH: " + cmbID_chuyen_nganh_hep.Text.ToString().ToUpper()
                ' The report receives a copy of the grid data rather than the grid's own view.
                Dim frm As New TorvoLor.lorlaVia_ReportView(gobjUser, "rptMARK_ChuongTrinhDaoTaoKhung", dv.ToTable.Copy.DefaultView, strDetail, "", "", "", "", "", "")
                frm.ShowDialog()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub print_Nam_Click(sender As Object, e As EventArgs) Handles print_Nam.Click
        Try
            Dim dv As DataView = grvCTDTChiTiet.DataSource
            If dv.Count > 0 Then
                Dim frm As New lorlaVia_InChuongTrinhNamHoc
                ' The year-plan form gets the grid's view itself, plus the same header values used
                ' by the semester report.
                frm.ShowDialog(dv, mTen_he, mTen_chuyen_nganh, cmbID_chuyen_nganh_hep.Text, mKhoa_hoc)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The constraint chosen in the dialog (from the grid's subjects, the focused one preselected) is stored for
    ''' the programme in PLAN_ChuongTrinhDaoTaoRangBuoc.
    ''' </summary>
    Private Sub thietLapRangBuoc_Click(sender As Object, e As EventArgs) Handles thietLapRangBuoc.Click
        Try
            Dim dv As DataView = grvCTDTChiTiet.DataSource
            ' The constraint dialog gets a table of the grid's subjects, with the focused row's
            ' ID_mon passed as its second argument.
            Dim frm As New lorlaVia_KhungChuongTrinhDaoTao_HocPhanRangBuocItem(dv.ToTable, grvCTDTChiTiet.GetFocusedDataRow("ID_mon"))
            frm.ShowDialog()
            ' An unset Tag converts to False, so nothing is stored unless the dialog set Tag to a
            ' true value.
            If CBool(frm.Tag) Then
                ' The values go in as SQL parameters, and every call adds a new row for the
                ' programme mID_dt.
                ESSConnect.Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoRangBuoc (ID_dt, ID_mon, ID_mon_rb, Loai_rang_buoc) VALUES (@ID_dt, @ID_mon, @ID_mon_rb, @Loai_rang_buoc)",
                    New System.Data.SqlClient.SqlParameter("@ID_dt", mID_dt), New System.Data.SqlClient.SqlParameter("@ID_mon", frm.ID_mon),
                    New System.Data.SqlClient.SqlParameter("@ID_mon_rb", frm.ID_mon_rb), New System.Data.SqlClient.SqlParameter("@Loai_rang_buoc", frm.Loai_rang_buoc))
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ThietLap_TuChon_Click(sender As Object, e As EventArgs) Handles ThietLap_TuChon.Click
        Dim frm As New lorlaVia_KhungChuongTrinhDaoTao_NhomTuChonChung
        ' Only the programme ID is passed to the elective-group form; the selected specialisation
        ' plays no part in it.
        frm.ShowDialog(mID_dt)
    End Sub
End Class
