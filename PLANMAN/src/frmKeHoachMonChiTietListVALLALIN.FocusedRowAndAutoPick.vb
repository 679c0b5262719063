' Keeps the side panels and grid headers in step with the focused row of grvDanhSach, and builds
' PLAN_MonTinChi_TC and PLAN_LopTinChi_TC records from that grid's plan rows.
' luDot_EditValueChanged loads dtDuBao, dtTongSoTheoKeHoach, dtSoLop and dtLop_tin_chi for the
' chosen Ky_dang_ky. grvDanhSach_FocusedRowChanged only reads these shared tables, so the
' tbLopTinChi page stays hidden until luDot has a value. The button handler first saves through
' LuuKeHoach. It then walks each ID_mon/ID_kh_mon pair in grcDanhSach's table, creating or reusing
' a PLAN_MonTinChi_TC row and then inserting or updating one PLAN_LopTinChi_TC row. At the end it
' reloads dtLop_tin_chi so the focused-row panel shows the result.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports ESS.Bussines
Imports ESS.DBManager
Imports ESS.Objects
Imports ESSConnect
Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form
    Private Sub grvDanhSach_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvDanhSach.FocusedRowChanged
        ' The outer Try has an empty Catch, so any error in this handler is dropped silently and
        ' the panels keep whatever they showed before.
        Try
            Try
                If grvDanhSach.DataSource Is Nothing Then Exit Sub
                ' The wait form stays up for the whole refresh. The Finally block closes it on
                ' every path, including the early Exit Sub and exceptions swallowed by the inner
                ' empty Catch.
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

                'Đổi màu tiêu đề lưới
                Dim id_lop As String = grvDanhSach.GetFocusedDataRow("ID_lop")
                ' Headers are rebuilt only when the focused ID_lop differs from the cached
                ' mID_lop. Moving between rows that share an ID_lop skips the column loop, and the
                ' cache is updated before the loop runs.
                If mID_lop <> CDbl(id_lop) Then
                    mID_lop = id_lop
                    If mdtKeHoachLop.Rows.Count > 0 Then
                        For Each colGrid As DevExpress.XtraGrid.Columns.GridColumn In grvDanhSach.Columns
                            colGrid.AppearanceHeader.Options.UseForeColor = True
                            colGrid.AppearanceHeader.Options.UseBackColor = True
                            colGrid.AppearanceHeader.ForeColor = Color.Black
                            colGrid.AppearanceHeader.BackColor = Color.Transparent
                            ' Only columns whose Name contains a dot are recoloured. The text
                            ' after the first dot is used as ID_kh_tuan in the Select, so a column
                            ' named "col.12" looks up ID_kh_tuan = 12. The caption is blanked
                            ' first, so a column with no matching mdtKeHoachLop row keeps a blank
                            ' caption on the black and transparent reset colours.
                            If colGrid.Name.Split(".").Length > 1 Then
                                colGrid.Caption = " "
                                Dim dr() As DataRow = mdtKeHoachLop.Select(" ID_lop = " & id_lop & " AND " & "ID_kh_tuan = " & colGrid.Name.Split(".")(1))
                                If dr.Length > 0 Then
                                    ' txtColor and bgColor are read as packed ARGB integers and
                                    ' passed straight to Color.FromArgb.
                                    colGrid.AppearanceHeader.ForeColor = Color.FromArgb(dr(0)("txtColor"))
                                    colGrid.AppearanceHeader.BackColor = Color.FromArgb(dr(0)("bgColor"))
                                    colGrid.Caption = dr(0)("Ky_hieu")
                                End If
                            End If
                        Next
                    End If
                End If

                ' When luDot is empty, the selected page is forced back to tbGiaoVien. The
                ' tbloptinchi branch below therefore cannot run while dtLop_tin_chi is Nothing.
                If luDot.Text = "" Then
                    tbLopTinChi.PageVisible = False
                    tb_GiaoVien_LopTC.SelectedPage = tbGiaoVien
                Else
                    tbLopTinChi.PageVisible = True
                End If

                Dim ID_mon As Integer = grvDanhSach.GetFocusedRow("ID_mon")

                ' Only the currently selected tab page is refreshed. The three page-name checks
                ' are exclusive, so at most one panel reloads per focus change.
                If tb_GiaoVien_LopTC.SelectedPage.Name.ToString.ToLower = "tbgiaovien" Then
                    If chkGiaoVien.Checked Then
                        ' A non-numeric ID_bo_mon, such as DBNull, becomes 0, so the filter
                        ' "ID_bm=0" applies. The filter runs on a Copy, which leaves
                        ' dtGiaoVienMain's own default view unfiltered for the unchecked branch
                        ' below.
                        Dim dataBoMon As Integer = IIf(IsNumeric(grvDanhSach.GetFocusedRow("ID_bo_mon")), grvDanhSach.GetFocusedRow("ID_bo_mon"), 0)
                        Dim dataView As DataView = dtGiaoVienMain.Copy.DefaultView
                        dataView.RowFilter = "ID_bm=" & dataBoMon
                        grcGiaoVien.DataSource = dataView.ToTable()
                        grvGiaoVien.ExpandAllGroups()
                    Else
                        grcGiaoVien.DataSource = dtGiaoVienMain
                        grvGiaoVien.ExpandAllGroups()
                    End If
                End If

                If tb_GiaoVien_LopTC.SelectedPage.Name.ToString.ToLower = "tbphonghoc" Then
                    ' The same pattern is used for rooms: ID_co_so falls back to 0, and dtPhongHoc
                    ' is copied before filtering so its default view stays untouched.
                    Dim dataBoMon As Integer = IIf(IsNumeric(grvDanhSach.GetFocusedRow("ID_co_so")), grvDanhSach.GetFocusedRow("ID_co_so"), 0)
                    Dim dataView As DataView = dtPhongHoc.Copy.DefaultView
                    dataView.RowFilter = "ID_co_so=" & dataBoMon
                    grcPhongHoc.DataSource = dataView.ToTable()
                    grvPhongHoc.ExpandAllGroups()
                End If

                If tb_GiaoVien_LopTC.SelectedPage.Name.ToString.ToLower = "tbloptinchi" Then
                    If IsNothing(dtLop_tin_chi) = False Then
                        lbMaMon.Text = grvDanhSach.GetFocusedDataRow("Ky_hieu").ToString
                        ' ID_mon is quoted in these Select strings. DataTable.Select converts the
                        ' string literal to the column's type, so numeric ID_mon columns still
                        ' match.
                        Dim dtRowDuBao As DataRow() = dtDuBao.Select("ID_mon='" & ID_mon & "'")
                        Dim dtRowTongSo As DataRow() = dtTongSoTheoKeHoach.Select("ID_mon='" & ID_mon & "'")
                        Dim dtRowTongLop As DataRow() = dtSoLop.Select("ID_mon='" & ID_mon & "'")
                        If dtRowTongSo.Length > 0 Then
                            lbHocMoi.Text = dtRowTongSo(0).Item("So_luong").ToString
                        Else
                            lbHocMoi.Text = "..."
                        End If
                        If dtRowTongLop.Length > 0 Then
                            lbSoLopKeHoach.Text = dtRowTongLop(0).Item("So_lop").ToString
                        Else
                            lbSoLopKeHoach.Text = "..."
                        End If
                        If dtRowDuBao.Length > 0 Then
                            lbHocLai.Text = dtRowDuBao(0).Item("Tong_so_hoc_lai").ToString
                            ' lbTongSV adds lbHocMoi to Tong_so_hoc_lai, using 0 for either side
                            ' when it is not numeric. For example, "40" and 5 give 45, while "..."
                            ' and 5 give 5.
                            lbTongSV.Text = IIf(IsNumeric(lbHocMoi.Text), lbHocMoi.Text, 0) + IIf(IsNumeric(dtRowDuBao(0).Item("Tong_so_hoc_lai")), dtRowDuBao(0).Item("Tong_so_hoc_lai"), 0)
                            lbSoLop.Text = dtRowDuBao(0).Item("So_lop_dukien_mo").ToString
                        Else
                            lbHocLai.Text = "..."
                            lbTongSV.Text = "..."
                            lbSoLop.Text = "..."
                        End If
                        ' dv is dtLop_tin_chi's own DefaultView, not a copy. The RowFilter
                        ' therefore stays on that table's default view until the next focus change
                        ' replaces it. lbDaMo shows how many rows match the ID_mon.
                        Dim dv As DataView = dtLop_tin_chi.DefaultView
                        dv.RowFilter = "ID_mon=" & ID_mon
                        lbDaMo.Text = dv.Count
                        Dim dtKhoiTao As New DataTable
                        dtKhoiTao.Columns.Add("ID_mon")
                        dtKhoiTao.Columns.Add("ID_lop")
                        dtKhoiTao.Columns.Add("ID_lop_tc")
                        dtKhoiTao.Columns.Add("Ten_lop_tc")
                        dtKhoiTao.Columns.Add("So_nhom_th")
                        dtKhoiTao.Columns.Add("Ten_lop")

                        ' Each row for the ID_mon is expanded into one output row per ID_lop in
                        ' its ID_lops list that exists in dtLopPhamVI. For example, ID_lops "3,7"
                        ' with both present gives two rows that share ID_lop_tc and Ten_lop_tc.
                        For iLopTinChi = 0 To dv.Count - 1
                            Dim ID_lops As String = dv.Item(iLopTinChi)("ID_lops").ToString
                            ' An empty ID_lops is replaced by "0" so the filter becomes "ID_lop
                            ' IN(0)". "IN()" would be an invalid filter expression.
                            If ID_lops.Trim = String.Empty Then
                                ID_lops = "0"
                            End If
                            Dim dataViewPhamVi As DataView = dtLopPhamVI.Copy.DefaultView
                            dataViewPhamVi.RowFilter = "ID_lop IN(" & ID_lops & ")"

                            ' If no listed ID_lop is found, one row is still added with ID_lop 0
                            ' and an empty Ten_lop, so every dtLop_tin_chi row for the ID_mon
                            ' appears in grcLopTinChi.
                            If dataViewPhamVi.Count = 0 Then
                                Dim addRowLT As DataRow = dtKhoiTao.NewRow
                                addRowLT("ID_mon") = ID_mon
                                addRowLT("ID_lop") = 0
                                addRowLT("ID_lop_tc") = dv.Item(iLopTinChi)("ID_lop_tc")
                                addRowLT("Ten_lop_tc") = dv.Item(iLopTinChi)("Ten_lop_tc")
                                addRowLT("So_nhom_th") = dv.Item(iLopTinChi)("So_nhom")
                                addRowLT("Ten_lop") = String.Empty
                                dtKhoiTao.Rows.Add(addRowLT)
                            Else
                                For I = 0 To dataViewPhamVi.Count - 1
                                    Dim addrrow = dtKhoiTao.NewRow
                                    addrrow("ID_mon") = ID_mon
                                    addrrow("ID_lop") = dataViewPhamVi.Item(I)("ID_lop")
                                    addrrow("ID_lop_tc") = dv.Item(iLopTinChi)("ID_lop_tc")
                                    addrrow("Ten_lop_tc") = dv.Item(iLopTinChi)("Ten_lop_tc")
                                    addrrow("So_nhom_th") = dv.Item(iLopTinChi)("So_nhom")
                                    addrrow("Ten_lop") = dataViewPhamVi.Item(I)("Ten_lop")
                                    dtKhoiTao.Rows.Add(addrrow)
                                Next
                            End If
                        Next
                        grcLopTinChi.DataSource = dtKhoiTao
                    End If
                End If
            Catch ex As Exception
            Finally
                SplashScreenManager.CloseForm()
            End Try
        Catch ex As Exception
        End Try
    End Sub

    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged
        Try
            ' The loader flag gates this handler: while it is False, a change to luDot loads
            ' nothing and does not call HienThiKeHoach.
            If loader = False Then Exit Sub
            If luDot.Text <> "" Then
                Ky_dang_ky = luDot.EditValue
                'Kiểm tra thông
                Dim sqlDuKien As String = "Select Ky_dang_ky,ID_mon,Tong_so_hoc_ct,Tong_so_hoc_lai,So_lop_dukien_mo FROM PLAN_ThongKeSoLieuDuBao_Duỵet WHERE Ky_dang_ky=" & Ky_dang_ky
                dtDuBao = Connect.SelectTable(sqlDuKien)
                ' So_luong counts stu_danhsach rows joined on ID_lop for every plan row of the
                ' ID_mon. So_lop in the next query counts plan rows per ID_mon.
                sqlDuKien = "Select count(ds.ID_sv) As So_luong,kh.ID_mon  from plan_Kehoachmon kh join stu_danhsach ds On kh.ID_lop= ds.ID_lop where Hoc_ky= " & mHoc_ky & " AND Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' group by kh.ID_mon"
                dtTongSoTheoKeHoach = Connect.SelectTable(sqlDuKien)
                sqlDuKien = "Select count(kh.ID_lop) As So_lop,kh.ID_mon from plan_Kehoachmon kh where Hoc_ky= " & mHoc_ky & " AND Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' group by kh.ID_mon"
                dtSoLop = Connect.SelectTable(sqlDuKien)
                Dim parameter(0) As SqlClient.SqlParameter
                parameter(0) = New SqlClient.SqlParameter("@Ky_dang_ky", Ky_dang_ky)
                dtLop_tin_chi = Connect.SelectTableSP("PLAN_LopTinChi_Load_TongHop_ByKy", parameter, False)
            Else
                ' Clearing luDot sets Ky_dang_ky to 0 and clears dtDuBao and dtLop_tin_chi.
                ' dtTongSoTheoKeHoach and dtSoLop keep their last values.
                Ky_dang_ky = 0
                dtDuBao = Nothing
                dtLop_tin_chi = Nothing
            End If
            HienThiKeHoach()
            ' mdtLopDaTaoLopTinChi is cleared after HienThiKeHoach runs, on both the loaded and
            ' the cleared path.
            mdtLopDaTaoLopTinChi = Nothing
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub btnChonMonHocTuDongChuyenNganh_Click(sender As Object, e As EventArgs) Handles btnChonMonHocTuDongChuyenNganh.Click
        Try
            Dim mon_BLL As New MonTinChi_Bussines
            ' Ky_dang_ky and luDot are both checked because the generation below reads
            ' PLAN_MonTinChi_TC and dtDuBao for the current Ky_dang_ky.
            If Ky_dang_ky = 0 Or luDot.Text = "" Then
                MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                Exit Sub
            End If
            Dim stringHoi As String = "Đối với các môn CHƯA tạo lớp tín chỉ, và chỉ có 1 lớp học môn đó, hệ thống sẽ tạo tự động lớp tín chỉ và phân phạm vi cho các môn này." & vbNewLine & "Bạn có muốn tiếp tục ?"
            Dim hoi As DialogResult = MessageBox.Show(stringHoi, "Vui lòng đọc nội dung bên dưới", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If hoi = Windows.Forms.DialogResult.No Then Exit Sub
            ' The plan is saved before generation so that the PLAN_KeHoachMon query below sees the
            ' current grid edits.
            LuuKeHoach("Lưu kế hoạch thành công, bắt đầu tạo tự động ?")
            ' _khTuan is built once from mTu_nam, mDen_nam, Tu_tuan and Den_tuan. Every
            ' GetTu_tuan, GetDen_nam, GetTuNgay and GetDanhSachGiaiDoan call in the loop reuses
            ' it.
            _khTuan = New KeHoachTuan_BLL(mTu_nam, mDen_nam, Tu_tuan, Den_tuan)

            Dim sqlOneLopTinChi As String = "Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & Ky_dang_ky
            Dim dtOneLopTinChi As DataTable = Connect.SelectTable(sqlOneLopTinChi)

            ' Only PLAN_LopTinChi_TC rows with ID_lop_lt = 0 are loaded. Existing-row detection
            ' and the name-suffix count below see only those rows.
            Dim sqlLopTinChi As String = "Select mtc.ID_mon_tc,mtc.Ky_dang_ky,mtc.ID_mon,mtc.So_tin_chi , ltc.STT_lop, ltc.ID_cb, ltc.ID_lop_tc, ltc.ID_dts, ltc.ID_lops, ltc.Tu_tuan, ltc.Den_tuan, ltc.Tu_ngay, ltc.Den_ngay, ltc.Ten_lop_hp FROM PLAN_MonTinChi_TC mtc JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc AND ltc.ID_lop_lt =0 AND mtc.Ky_dang_ky = " & Ky_dang_ky
            Dim dtLopTinChi As DataTable = Connect.SelectTable(sqlLopTinChi)

            Dim sqlViewKeHoachMon As String = "Select ID_kh_mon,ID_mon,ID_lop FROM PLAN_KeHoachMon WHERE Hoc_ky = " & mHoc_ky & " AND Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "'"
            Dim dtViewKeHoachMon As DataTable = Connect.SelectTable(sqlViewKeHoachMon)


            Dim dtViewKeHoachLop As DataTable = grcDanhSach.DataSource
            ' ToTable(True, ...) gives the distinct ID_mon/ID_kh_mon pairs, so each plan entry is
            ' handled once, however many grid rows share it.
            Dim dtLopMon As DataTable = dtViewKeHoachLop.DefaultView.ToTable(True, "ID_mon", "ID_kh_mon")
            For I As Integer = 0 To dtLopMon.Rows.Count - 1
                Dim ID_mon As Integer = dtLopMon.Rows(I).Item("ID_mon")

                Dim ID_kh_mon As Integer = dtLopMon.Rows(I)("ID_kh_mon")
                Dim dtRow1() As DataRow = dtViewKeHoachLop.Select("ID_kh_mon='" & ID_kh_mon & "'")
                Dim dtRow2() As DataRow = dtViewKeHoachMon.Select("ID_kh_mon='" & ID_kh_mon & "'")
                ' Work happens only when ID_kh_mon has exactly one grid row and exactly one
                ' PLAN_KeHoachMon row. Entries with zero or several matching rows are skipped.
                If dtRow2.Length = 1 And dtRow1.Length = 1 Then
                    Dim ID_lop As Integer = dtRow1(0).Item("ID_lop")
                    Dim ID_dt As Integer = dtRow1(0).Item("ID_dt")
                    Dim ID_cb As String = dtRow1(0).Item("ID_cb")
                    Dim Ten_lop As String = dtRow1(0).Item("Ten_lop")
                    Dim mID_co_so As Integer = dtRow1(0).Item("ID_co_so")

                    ' When the first four characters and the last character of Ten_lop are digits,
                    ' the first two characters and the last character are dropped. For example,
                    ' "2021CNTT1" gives Substring(2, 6) = "21CNTT".
                    If IsNumeric(Ten_lop.Substring(0, 4)) And IsNumeric(Ten_lop.Substring(Ten_lop.Length - 1, 1)) Then
                        Ten_lop = Ten_lop.Substring(2, Ten_lop.Length - 1 - 2)
                    End If
                    'Kiểm tra tồn tại một lớp môn & còn tồn tại môn
                    Dim dr_mon_tc() As DataRow = dtOneLopTinChi.Select("ID_mon='" & ID_mon & "' AND ID_co_so_dao_tao = '" & mID_co_so & "'")
                    Dim ID_mon_tc As Integer = 0
                    Dim dtRowLopTinChi() As DataRow = Nothing
                    If dr_mon_tc.Length = 0 Then
                        Dim objE As New ESSLopTinChi
                        objE.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dtViewKeHoachLop, _khTuan)
                        objE.Den_tuan = GetDen_tuan(ID_mon, ID_lop, dtViewKeHoachLop, _khTuan)
                        objE.Tu_nam = GetTu_nam(ID_mon, ID_lop, dtViewKeHoachLop, _khTuan)
                        objE.Den_nam = GetDen_nam(ID_mon, ID_lop, dtViewKeHoachLop, _khTuan)
                        ' The product is positive only when both week bounds are nonzero and have
                        ' the same sign. If Tu_tuan is 3 and Den_tuan is 0, nothing is created and
                        ' Continue For moves to the next pair.
                        If objE.Tu_tuan * objE.Den_tuan > 0 Then
                            'Tạo môn tín chỉ
                            Dim objM As New ESSMonTinChi
                            objM.Ky_dang_ky = Ky_dang_ky
                            objM.Ky_hieu_lop_tc = GetValueFromMon(ID_mon, "Ky_hieu")
                            objM.So_tien = 0
                            objM.ID_mon = ID_mon
                            ' So_hoc_trinh, Ly_thuyet and Thuc_hanh default to 0 when
                            ' GetValueFromSource returns a non-numeric value. He_so and So_tien
                            ' are fixed at 1 and 0.
                            objM.So_hoc_trinh = CDbl(IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "So_hoc_trinh")), GetValueFromSource(ID_kh_mon, ID_mon, "So_hoc_trinh"), 0))
                            objM.He_so = 1
                            objM.Ly_thuyet = CDbl(IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Ly_thuyet")), GetValueFromSource(ID_kh_mon, ID_mon, "Ly_thuyet"), 0))
                            objM.Thuc_hanh = CDbl(IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Thuc_hanh")), GetValueFromSource(ID_kh_mon, ID_mon, "Thuc_hanh"), 0))
                            objM.ID_co_so = mID_co_so
                            ID_mon_tc = mon_BLL.ThemMoi_ESSMonTinChi(objM)
                            'MỚI THÊM => CẬP NHẬT DỮ LIỆU
                            ImportMonTinChi(objM, dtOneLopTinChi)
                        Else
                            Continue For
                        End If
                    Else
                        ID_mon_tc = dr_mon_tc(0).Item("ID_mon_tc")
                    End If

                    ' No PLAN_LopTinChi_TC row for this ID_mon_tc leads to the insert branch.
                    ' Otherwise the first matching row is updated in the Else branch.
                    dtRowLopTinChi = dtLopTinChi.Select("ID_mon_tc='" & ID_mon_tc & "'")

                    'xem môn đó đã tồn tại lớp tín chỉ chưa TỨc Kiểm tra thử có DTS,CB,ID_lops,lop_tc ỏ Count line=1 hay không

                    If dtRowLopTinChi.Length = 0 Then
                        'Tồn tại 1 lớp học 1 môn X' Sẽ tự động tạo: 1 lớp tính chỉ,với sinh sự kiện - keo dài lớp học theo môn học đó luôn
                        'Tạo 1 Lớp tín chỉ theo môn đó  
                        Dim objLop As New ESSLopTinChi
                        objLop.ID_mon_tc = ID_mon_tc
                        objLop.ID_mon = ID_mon
                        objLop.ID_lop_lt = 0
                        objLop.STT_lop = 1
                        ' The student range comes from dtDuBao when possible. The total of
                        ' Tong_so_hoc_lai and Tong_so_hoc_ct is divided by So_lop_dukien_mo. For
                        ' 83 students and 2 classes, CInt rounds half to even, giving a minimum of
                        ' CInt(41.5) = 42 and a maximum of CInt(46.5) = 46.
                        Dim dtRowDuKien As DataRow() = dtDuBao.Select("ID_mon='" & ID_mon & "'")
                        Dim So_sv_hoc_lai As Integer
                        If dtRowDuKien.Length > 0 Then
                            So_sv_hoc_lai = 0
                            Dim hoc_cai_thien As Integer = IIf(IsNumeric(dtRowDuKien(0).Item("Tong_so_hoc_lai")), dtRowDuKien(0).Item("Tong_so_hoc_lai"), 0)
                            Dim hoc_chinh_khoa As Integer = IIf(IsNumeric(dtRowDuKien(0).Item("Tong_so_hoc_ct")), dtRowDuKien(0).Item("Tong_so_hoc_ct"), 0)
                            So_sv_hoc_lai = hoc_cai_thien + hoc_chinh_khoa
                            Dim lop_du_kien As Integer = IIf(IsNumeric(dtRowDuKien(0).Item("So_lop_dukien_mo")), dtRowDuKien(0).Item("So_lop_dukien_mo"), 0)
                            If So_sv_hoc_lai > 0 And lop_du_kien > 0 Then
                                objLop.So_sv_min = CInt(So_sv_hoc_lai / lop_du_kien)
                                objLop.So_sv_max = CInt(So_sv_hoc_lai / lop_du_kien + 5)
                            Else
                                ' When dtDuBao has no row, or either total is 0, the range falls
                                ' back to GetSoLuongBYID_lop for this ID_lop, with the maximum 5
                                ' higher.
                                objLop.So_sv_min = GetSoLuongBYID_lop(ID_lop)
                                objLop.So_sv_max = GetSoLuongBYID_lop(ID_lop) + 5
                            End If

                        Else
                            objLop.So_sv_min = GetSoLuongBYID_lop(ID_lop)
                            objLop.So_sv_max = GetSoLuongBYID_lop(ID_lop) + 5
                        End If
                        objLop.Ca_hoc = -1
                        objLop.So_tiet_tuan = GetFirstSoTietTuan(ID_mon, ID_lop, dtViewKeHoachLop, _khTuan)

                        ' Only SOLVIVAN leaves the class name out of the credit-class name.
                        ' PELLEFEN and every other school get the same name.
                        If mdlCommon.gMa_truong = "PELLEFEN" Then
                            objLop.Ten_lop_hp = GetValueFromMon(ID_mon, "Ky_hieu") & "_" & Ten_lop
                        ElseIf mdlCommon.gMa_truong = "SOLVIVAN" Then
                            objLop.Ten_lop_hp = GetValueFromMon(ID_mon, "Ky_hieu") & "_"
                        Else
                            objLop.Ten_lop_hp = GetValueFromMon(ID_mon, "Ky_hieu") & "_" & Ten_lop
                        End If

                        'Kiểm tra xem lớp tín chỉ này có trên lưới đó trùng chưa và đếm xem có bao nhiêu lớp tín chỉ trùng
                        Dim count_equal As Integer = 0
                        ' A suffix number is chosen by counting dtLopTinChi names whose
                        ' space-separated tokens include the exact base name. If "ABC_21CNTT 1"
                        ' exists, the new name becomes "ABC_21CNTT 2". The count covers only rows
                        ' loaded before the loop.
                        For iLop As Integer = 0 To dtLopTinChi.Rows.Count - 1
                            Dim temp_string() As String = dtLopTinChi.Rows(iLop).Item("Ten_lop_hp").ToString.Split(" ")
                            If temp_string.Contains(objLop.Ten_lop_hp) Then
                                count_equal += 1
                            End If
                        Next
                        objLop.Ten_lop_hp &= " " & count_equal + 1
                        objLop.Nhom_nganh = ""
                        objLop.Nhom_chuyen_nganh = ""
                        objLop.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dtViewKeHoachLop, _khTuan)
                        objLop.Den_tuan = GetDen_tuan(ID_mon, ID_lop, dtViewKeHoachLop, _khTuan)
                        objLop.Tu_nam = GetTu_nam(ID_mon, ID_lop, dtViewKeHoachLop, _khTuan)
                        objLop.Den_nam = GetDen_nam(ID_mon, ID_lop, dtViewKeHoachLop, _khTuan)
                        'INSERT HET GIAI_DOAN can co count
                        Dim collectGiaiDoan As List(Of Giai_doan) = GetDanhSachGiaiDoan(ID_kh_mon, dtViewKeHoachLop, _khTuan)
                        ' The insert also requires at least one Giai_doan from
                        ' GetDanhSachGiaiDoan. The stage list is passed with the row, and
                        ' ThemMoi_ESSLopTinChi_SinhSuKienTuDongVALLALIN stores them together.
                        If objLop.Tu_tuan * objLop.Den_tuan > 0 And collectGiaiDoan.Count > 0 Then
                            objLop.Tu_ngay = GetTuNgay(objLop.Tu_nam, objLop.Tu_tuan, _khTuan)
                            objLop.Den_ngay = GetDenNgay(objLop.Den_nam, objLop.Den_tuan, _khTuan)
                            objLop.ID_dts = ID_dt.ToString
                            objLop.ID_lops = ID_lop.ToString
                            objLop.ID_cb = ID_cb.ToString
                            Dim ID_lop_tc As Integer = mon_BLL.ThemMoi_ESSLopTinChi_SinhSuKienTuDongVALLALIN(objLop, collectGiaiDoan)
                        End If
                    Else
                        ' For an existing row, only weeks, dates, ID_dts and ID_lops are
                        ' recomputed from this ID_lop. ID_cb and the name are not set on this
                        ' object.
                        Dim objLop As New ESSLopTinChi
                        objLop.ID_lop_tc = dtRowLopTinChi(0).Item("ID_lop_tc")
                        objLop.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dtViewKeHoachLop, _khTuan)
                        objLop.Den_tuan = GetDen_tuan(ID_mon, ID_lop, dtViewKeHoachLop, _khTuan)
                        objLop.Tu_nam = GetTu_nam(ID_mon, ID_lop, dtViewKeHoachLop, _khTuan)
                        objLop.Den_nam = GetDen_nam(ID_mon, ID_lop, dtViewKeHoachLop, _khTuan)
                        If objLop.Tu_tuan * objLop.Den_tuan > 0 Then
                            objLop.Tu_ngay = GetTuNgay(objLop.Tu_nam, objLop.Tu_tuan, _khTuan)
                            objLop.Den_ngay = GetDenNgay(objLop.Den_nam, objLop.Den_tuan, _khTuan)
                            objLop.ID_dts = ID_dt.ToString
                            objLop.ID_lops = ID_lop.ToString
                            Dim ID_lop_tc As Integer = mon_BLL.CapNhat_ESSLopTinChi_PhamVi_VALLALIN(objLop, objLop.ID_lop_tc)
                            objLop.ID_lop_tc = ID_lop_tc
                            ' ImportLopTinChi receives the updated object, carrying the ID_lop_tc
                            ' returned by the update, together with dtLopTinChi.
                            ImportLopTinChi(objLop, dtLopTinChi)
                        End If
                    End If
                End If
            Next
            ' An exception inside the loop goes to the Catch block, which skips this message and
            ' the reload. Records already written by earlier iterations stay in place.
            MessageBox.Show("Tạo tự động hoàn thành.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim parameter(0) As SqlClient.SqlParameter
            parameter(0) = New SqlClient.SqlParameter("@Ky_dang_ky", Ky_dang_ky)
            ' dtLop_tin_chi is reloaded with the same stored procedure and parameter as
            ' luDot_EditValueChanged, so the tbLopTinChi panel includes the new rows on the next
            ' focus change.
            dtLop_tin_chi = Connect.SelectTableSP("PLAN_LopTinChi_Load_TongHop_ByKy", parameter, False)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
End Class
