' Form logic behind a forecast grid `fg` whose DataSource is a DataView. Every handler reads this
' view, and the RowFilter set by the search button decides which rows the other handlers see until
' the capacity report resets it. Key presses build multi-digit numbers in two grid columns, using
' `_selectedRow`/`_selectedCol` to remember the last cell typed into. The automatic creation
' routine walks the view, finds the scope classes for each subject and inserts or updates credit
' subjects, credit classes and scope links through `MonTinChi_Bussines`. Other handlers open a
' class-list dialog, filter by name or code, and compare per-class student counts with room
' capacities.
Imports System.Data.SqlClient
Imports ESSConnect
Imports C1.Win.C1FlexGrid
Imports ESS
Imports ESS.Bussines
Imports ESS.Objects
Imports ESS.Objects.Enums
Imports ESSUtility
Partial Public Class lorlaVia_ThongKe_SoLieu_DuBao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Typed digits accumulate in the same cell, so typing "1" then "2" in one cell gives 12, while
    ''' the first digit in a newly selected cell replaces its value.
    ''' </summary>
    Private Sub fg_KeyPress(sender As Object, e As KeyPressEventArgs) Handles fg.KeyPress
        Try
            Dim row As Integer = fg.RowSel
            Dim col As Integer = fg.ColSel
            ' Only grid columns 24 and 25 take this numeric typing; keys in other columns leave
            ' the remembered cell unchanged.
            If fg.ColSel = 24 Or fg.ColSel = 25 Then
                If Char.IsNumber(e.KeyChar) Then
                    ' The remembered cell starts a new number when it differs from the current
                    ' selection, so moving to another cell and typing "7" stores 7 rather than
                    ' appending.
                    If col <> _selectedCol Or row <> _selectedRow Then
                        fg.SetData(row, col, Integer.Parse(e.KeyChar.ToString))
                    Else
                        Dim so As String = fg.GetData(row, col)
                        so &= e.KeyChar.ToString
                        ' If the appended text exceeds the Integer range, Integer.Parse throws,
                        ' the empty Catch swallows it, and the cell keeps its previous value.
                        fg.SetData(row, col, Integer.Parse(so))
                    End If
                Else
                    ' Any non-digit key resets the remembered cell to -1, so the next digit starts
                    ' a fresh number even in the same cell.
                    _selectedCol = -1
                    _selectedRow = -1
                    Exit Sub
                End If
                ' The cell is remembered only after a digit was stored, which is what the next key
                ' press compares against.
                _selectedCol = col
                _selectedRow = row
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub fg_Paint(sender As Object, e As PaintEventArgs) Handles fg.Paint
        ' Each control in `_al` is repositioned on every repaint, so hosted controls follow the
        ' grid when it scrolls or resizes.
        For Each HC As HostedControl In _al
            HC.UpdatePosition()
        Next
    End Sub

    Private Sub btnChiTiet_Click(sender As Object, e As EventArgs) Handles btnChiTiet.Click
        Try
            ' ToTable copies the rows in the view's current order and filter, so table indexes
            ' match the visible rows, including a search filter.
            Dim dt As DataTable = CType(fg.DataSource, DataView).ToTable
            Dim rowSel As Integer = fg.RowSel
            Dim ColSel As Integer = fg.ColSel
            ' The grid row is shifted by 4 to reach the table row, so grid row 4 maps to table row
            ' 0 and selections above row 4 give a negative index that the Catch reports.
            Dim stQuery As String = "SELECT a.ID_lop,Ten_lop FROM STU_LOP a " _
                & " INNER JOIN PLAN_ChuongTrinhDaoTaoChiTiet b ON a.Id_dt=b.Id_dt " _
                & " WHERE ID_mon=" & dt.Rows(rowSel - 4)("ID_mon") _
                & " AND a.ID_dt=" & dt.Rows(rowSel - 4)("ID_dt")
            ' The class list for the subject and training program is read through a five-minute
            ' cache, so repeated clicks on the same row within that time may reuse the earlier
            ' result.
            Dim dtDSL As DataTable = Connect.SelectTable(stQuery, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' The dialog is reloaded with the new list before it is shown, because `_frmChiTiet`
            ' is one shared instance reused across clicks.
            _frmChiTiet.ReLoad(dtDSL)
            _frmChiTiet.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdTaoKy_Click(sender As Object, e As EventArgs)
        Try
            Dim ESSFunc As New MonTinChi_Bussines
            Dim frmTaoHKDK As New lorlaVia_TaoHocKyDangKy
            ' The registration-term dialog is seeded with the term values exposed by a fresh
            ' MonTinChi_Bussines instance.
            frmTaoHKDK.ShowDialog(ESSFunc.Dot, ESSFunc.Hoc_ky, ESSFunc.Nam_hoc, ESSFunc.Tu_ngay, ESSFunc.Den_ngay, ESSFunc.Ky_phu)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdTaoLopTuDong_Click(sender As Object, e As EventArgs)
        Try
            Dim stQuery As String = ""
            Dim Dm As New DanhMuc_Bussines
            ' The semester combo text must parse as an integer or CInt throws and the Catch shows
            ' the message; apostrophes in the year are doubled for the SQL literal.
            stQuery = "SELECT * FROM PLAN_HocKyDangKy_TC WHERE Hoc_ky=" & CInt(cmbHoc_ky.Text) & " AND Nam_hoc='" & cmbNam_hoc.Text.Replace("'", "''") & "'"
            Dim dt As DataTable = Dm.LoadDanhMuc(stQuery)
            Dim dv As DataView = CType(fg.DataSource, DataView)
            Dim dvView As DataView = dv
            Dim ESSMonTC As New MonTinChi_Bussines
            ' An empty grid view ends the routine silently, as does a missing term row below,
            ' since no success message is reached.
            If dvView.Count = 0 Then Exit Sub

            If dt.Rows.Count > 0 Then
                ' Only the first matching term row is used; its Ky_dang_ky keys the credit
                ' subjects and its Tu_ngay/Den_ngay become every new class's dates.
                Dim kyDangKy As Integer = dt.Rows(0)("Ky_dang_ky")

                For i As Integer = 0 To dvView.Count - 1
                    ' Rows with a null or non-positive planned class count are skipped, which also
                    ' keeps the later divisions by So_lop_dukien_mo away from zero.
                    If Not IsDBNull(dvView.Item(i)("So_lop_dukien_mo")) AndAlso dvView.Item(i)("So_lop_dukien_mo") > 0 Then
                        stQuery = "SELECT DISTINCT Khoa_hoc FROM STU_Lop a" _
                            & " INNER JOIN PLAN_ChuongTrinhDaoTaoChiTiet b ON a.ID_dt=b.ID_dt" _
                            & " WHERE ID_mon=" & dvView.Item(i)("ID_mon")
                        Dim dtCTDT As DataTable = Dm.LoadDanhMuc(stQuery)
                        Dim strKhoaHoc As String = ""
                        For j As Integer = 0 To dtCTDT.Rows.Count - 1
                            If strKhoaHoc.Trim = "" Then
                                ' Each cohort adds one bracketed group with the Ky_thu computed
                                ' for it. With cohorts 2020 and 2021 the filter becomes " AND
                                ' ((a.ID_he=.. AND Khoa_hoc=2020 AND Ky_thu=..) OR (a.ID_he=.. AND
                                ' Khoa_hoc=2021 AND Ky_thu=..))".
                                strKhoaHoc = " AND ((a.ID_he=" & cmbID_he.SelectedValue & " AND Khoa_hoc=" & dtCTDT.Rows(j)("Khoa_hoc") & " AND Ky_thu=" & Ky_thu(CInt(cmbHoc_ky.Text), cmbNam_hoc.Text, CInt(cmbID_he.SelectedValue), CInt(dtCTDT.Rows(j)("Khoa_hoc"))) & ")"
                            Else
                                strKhoaHoc &= " OR (a.ID_he=" & cmbID_he.SelectedValue & " AND Khoa_hoc=" & dtCTDT.Rows(j)("Khoa_hoc") & " AND Ky_thu=" & Ky_thu(CInt(cmbHoc_ky.Text), cmbNam_hoc.Text, CInt(cmbID_he.SelectedValue), CInt(dtCTDT.Rows(j)("Khoa_hoc"))) & ")"
                            End If
                        Next
                        ' The outer bracket is closed only when a group was opened; with no
                        ' cohorts the scope query below has no extra condition and returns every
                        ' class whose program has the subject.
                        If strKhoaHoc <> "" Then strKhoaHoc &= ")"
                        stQuery = "SELECT DISTINCT ID_lop FROM STU_Lop a" _
                            & " INNER JOIN PLAN_ChuongTrinhDaoTaoChiTiet b ON a.ID_dt=b.ID_dt" _
                            & " WHERE ID_mon=" & dvView.Item(i)("ID_mon") & strKhoaHoc
                        ' The rows of dtPhamVi are the scope classes; their order decides which
                        ' class gets N01, N02 and so on.
                        Dim dtPhamVi As DataTable = Dm.LoadDanhMuc(stQuery)

                        stQuery = "SELECT ID_mon_tc " _
                            & " FROM PLAN_MonTinChi_TC WHERE ID_mon=" & dvView.Item(i)("ID_mon") _
                            & " AND Ky_dang_ky=" & kyDangKy
                        ' An existing credit subject for this subject and term selects the update
                        ' branch, so rerunning the routine updates instead of inserting a second
                        ' subject.
                        Dim dtMonTC As DataTable = Dm.LoadDanhMuc(stQuery)

                        If dvView.Item(i)("ID_mon") = 1777 Then
                            dvView.Item(i)("ID_mon") = 1777
                        End If

                        If dtMonTC.Rows.Count = 0 Then
                            Dim ESSMTC As New ESSMonTinChi
                            ESSMTC.Ky_dang_ky = kyDangKy
                            ESSMTC.Ky_hieu_lop_tc = dvView.Item(i)("Ky_hieu")
                            ESSMTC.So_tien = 0
                            ESSMTC.ID_mon = dvView.Item(i)("ID_mon")
                            ESSMTC.So_hoc_trinh = dvView.Item(i)("So_hoc_trinh")
                            ESSMTC.He_so = 1
                            ESSMTC.Ly_thuyet = dvView.Item(i)("Ly_thuyet")
                            ESSMTC.Thuc_hanh = dvView.Item(i)("Thuc_hanh")
                            ' The returned id links every credit class created below to this new
                            ' credit subject.
                            Dim id = ESSMonTC.ThemMoi_ESSMonTinChi(ESSMTC)
                            ' The number of classes created is the smaller of the planned count
                            ' and the scope size: planned 3 with 5 scope classes gives N01–N03,
                            ' and planned 6 with 4 scope classes gives N01–N04. An empty scope
                            ' creates none.
                            If dvView.Item(i)("So_lop_dukien_mo") < dtPhamVi.Rows.Count Then
                                For j As Integer = 0 To dvView.Item(i)("So_lop_dukien_mo") - 1
                                    Dim ESSLTC As New ESSLopTinChi
                                    ESSLTC.ID_mon_tc = id
                                    ESSLTC.ID_lop_lt = 0
                                    ESSLTC.STT_lop = j + 1
                                    ' The minimum size is the total divided by the planned count,
                                    ' and the maximum is that value plus 5. Total 90 with 3
                                    ' planned classes gives 30 and 35, even when fewer classes are
                                    ' created.
                                    ESSLTC.So_sv_min = dvView.Item(i)("Tong_so") / dvView.Item(i)("So_lop_dukien_mo")
                                    ESSLTC.So_sv_max = (dvView.Item(i)("Tong_so") / dvView.Item(i)("So_lop_dukien_mo")) + 5
                                    ESSLTC.Tu_ngay = dt.Rows(0)("Tu_ngay")
                                    ESSLTC.Den_ngay = dt.Rows(0)("Den_ngay")
                                    ESSLTC.Ca_hoc = -1
                                    ESSLTC.So_tiet_tuan = 0
                                    ' Numbers below 10 get a leading zero, so j=0 gives "Ky_hieu
                                    ' (N01)" and j=9 gives "Ky_hieu (N10)".
                                    ESSLTC.Ten_lop_hp = dvView.Item(i)("Ky_hieu") + " (N" + IIf(j + 1 > 9, CStr(j + 1), "0" & CStr(j + 1)) + ")"
                                    ESSLTC.Nhom_dang_ky = dtPhamVi.Rows(j)("ID_lop")
                                    ESSLTC.Nhom_nganh = ""
                                    ESSLTC.Nhom_chuyen_nganh = ""
                                    Dim idLTC = ESSMonTC.ThemMoi_ESSLopTinChi(ESSLTC)
                                    ' Each new class gets one scope link to the scope class at the
                                    ' same position, which is also stored as its Nhom_dang_ky.
                                    ESSMonTC.ThemMoi_ESStkbPhamViDangKyLop(idLTC, dtPhamVi.Rows(j)("ID_lop"))
                                Next
                            Else
                                For j As Integer = 0 To dtPhamVi.Rows.Count - 1
                                    Dim ESSLTC As New ESSLopTinChi
                                    ESSLTC.ID_mon_tc = id
                                    ESSLTC.ID_lop_lt = 0
                                    ESSLTC.STT_lop = j + 1
                                    ESSLTC.So_sv_min = dvView.Item(i)("Tong_so") / dvView.Item(i)("So_lop_dukien_mo")
                                    ESSLTC.So_sv_max = (dvView.Item(i)("Tong_so") / dvView.Item(i)("So_lop_dukien_mo")) + 5
                                    ESSLTC.Tu_ngay = dt.Rows(0)("Tu_ngay")
                                    ESSLTC.Den_ngay = dt.Rows(0)("Den_ngay")
                                    ESSLTC.Ca_hoc = -1
                                    ESSLTC.So_tiet_tuan = 0
                                    ESSLTC.Ten_lop_hp = dvView.Item(i)("Ky_hieu") + " (N" + IIf(j + 1 > 9, CStr(j + 1), "0" & CStr(j + 1)) + ")"
                                    ESSLTC.Nhom_dang_ky = dtPhamVi.Rows(j)("ID_lop")
                                    ESSLTC.Nhom_nganh = ""
                                    ESSLTC.Nhom_chuyen_nganh = ""
                                    Dim idLTC = ESSMonTC.ThemMoi_ESSLopTinChi(ESSLTC)
                                    ESSMonTC.ThemMoi_ESStkbPhamViDangKyLop(idLTC, dtPhamVi.Rows(j)("ID_lop"))
                                Next
                            End If

                        Else
                            ' This branch updates existing classes. Each existing credit class is
                            ' rewritten with the number, name and Nhom_dang_ky of the scope class
                            ' at the same position, and a scope link is added for that pair of
                            ' class and scope class.
                            For j As Integer = 0 To dtPhamVi.Rows.Count - 1
                                ' The class list is reloaded for every scope position, and the
                                ' inner loop acts only where k equals j. Scope classes beyond the
                                ' existing class count get no class, and existing classes beyond
                                ' the scope count are left unchanged.
                                Dim stSql As String = "SELECT * FROM PLAN_LopTinChi_TC WHERE ID_mon_tc=" & dtMonTC.Rows(0)("ID_mon_tc")
                                Dim dtLTC_TC As DataTable = Dm.LoadDanhMuc(stSql)
                                For k As Integer = 0 To dtLTC_TC.Rows.Count - 1
                                    If k <> j Then Continue For
                                    Dim ESSLTC As New ESSLopTinChi
                                    ESSLTC.ID_mon_tc = dtMonTC.Rows(0)("ID_mon_tc")
                                    ESSLTC.ID_lop_lt = 0
                                    ESSLTC.STT_lop = j + 1
                                    ESSLTC.So_sv_min = dvView.Item(i)("Tong_so") / dvView.Item(i)("So_lop_dukien_mo")
                                    ESSLTC.So_sv_max = (dvView.Item(i)("Tong_so") / dvView.Item(i)("So_lop_dukien_mo")) + 5
                                    ESSLTC.Tu_ngay = dt.Rows(0)("Tu_ngay")
                                    ESSLTC.Den_ngay = dt.Rows(0)("Den_ngay")
                                    ESSLTC.Ca_hoc = -1
                                    ESSLTC.So_tiet_tuan = 0
                                    ESSLTC.Nhom_dang_ky = dtPhamVi.Rows(j)("ID_lop")
                                    ESSLTC.Ten_lop_hp = dvView.Item(i)("Ky_hieu") + " (N" + IIf(j + 1 > 9, CStr(j + 1), "0" & CStr(j + 1)) + ")"
                                    ESSLTC.Nhom_dang_ky = dtPhamVi.Rows(j)("ID_lop")
                                    ESSLTC.Nhom_nganh = ""
                                    ESSLTC.Nhom_chuyen_nganh = ""
                                    ESSMonTC.CapNhat_ESSLopTinChi(ESSLTC, dtLTC_TC.Rows(k)("ID_lop_tc"))
                                    ' The scope link is inserted only when that class/scope pair
                                    ' is missing, so repeated runs do not duplicate links.
                                    Dim stSql_PVDK As String = "SELECT ID_lop FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop=" & dtPhamVi.Rows(j)("ID_lop") & " AND ID_lop_tc=" & dtLTC_TC.Rows(k)("ID_lop_tc")
                                    Dim dtPVDK As DataTable = Dm.LoadDanhMuc(stSql_PVDK)
                                    If dtPVDK.Rows.Count = 0 Then
                                        ESSMonTC.ThemMoi_ESStkbPhamViDangKyLop(dtLTC_TC.Rows(k)("ID_lop_tc"), dtPhamVi.Rows(j)("ID_lop"))
                                    End If
                                Next
                            Next
                        End If
                    End If
                Next
                ' Success is reported once after all rows are processed; an exception in any row
                ' jumps to the Catch, leaving the inserts already made in place.
                Thongbao("Tạo lớp tín chỉ tự động thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Try
            Dim dv As DataView = CType(fg.DataSource, DataView)
            ' Both columns are matched by prefix with apostrophes doubled. Empty search text gives
            ' LIKE '%', which shows all rows with non-null values.
            dv.RowFilter = "Ten_mon LIKE '" & txtSearch.Text.Trim.Replace("'", "''") & "%' OR Ky_hieu LIKE '" & txtSearch.Text.Trim.Replace("'", "''") & "%' "
            ' The filter stays on the shared view, so the detail and capacity handlers then work
            ' only on the matching rows until the filter is replaced.
            fg.DataSource = dv
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdSySoLop_Click(sender As Object, e As EventArgs)
        Try
            Dim dv As New DataView
            dv = CType(fg.DataSource, DataView)
            ' The computed column is added to the underlying table once and reused on later
            ' clicks, keeping values from earlier runs for rows not recomputed.
            If Not dv.Table.Columns.Contains("So_sv_lop") Then dv.Table.Columns.Add("So_sv_lop", GetType(Integer))
            For j As Integer = 0 To dv.Count - 1
                ' Rows with an empty or zero planned count keep So_sv_lop null, and none of the band
                ' filters below counts them.
                If dv.Item(j)("So_lop_dukien_mo").ToString <> "" AndAlso CDbl(dv.Item(j)("So_lop_dukien_mo")) <> 0 Then
                    ' Only rows passing the current filter are recomputed. For example, 120
                    ' expected students over 3 planned classes gives 40, which lands in the
                    ' below-50 band.
                    dv.Item(j)("So_sv_lop") = dv.Item(j)("Tong_so_du_dk") / dv.Item(j)("So_lop_dukien_mo")
                End If
            Next
            ' Room capacities are counted over every room, not just those linked to any class, and
            ' are shown beside the class counts for the same band.
            Dim stSql As String = "SELECT Suc_chua FROM dmPhongHoc"
            Dim da As New ESS.Bussines.DanhMuc_Bussines
            Dim dtPH As DataTable = da.LoadDanhMuc(stSql)
            Dim KQ As String = ""
            ' The three bands are below 50, from 50 up to but not including 80, and 80 or more,
            ' applied identically to class sizes and room capacities.
            dv.RowFilter = "So_sv_lop<50"
            dtPH.DefaultView.RowFilter = "Suc_chua<50"
            KQ = "Số lớp <50 là " & CStr(dv.Count) & " Có " & CStr(dtPH.DefaultView.Count)
            dv.RowFilter = "1=1"
            dv.RowFilter = "So_sv_lop>=50 AND So_sv_lop<80"
            dtPH.DefaultView.RowFilter = "1=1"
            dtPH.DefaultView.RowFilter = "Suc_chua>=50 AND Suc_chua<80"
            KQ &= vbCrLf & "Số lớp >=50 và <80 là " & CStr(dv.Count) & " Có " & CStr(dtPH.DefaultView.Count)
            dv.RowFilter = "1=1"
            dv.RowFilter = "So_sv_lop>=80"
            dtPH.DefaultView.RowFilter = "1=1"
            dtPH.DefaultView.RowFilter = "Suc_chua>=80"
            KQ &= vbCrLf & "Số lớp >=80là " & CStr(dv.Count) & " Có " & CStr(dtPH.DefaultView.Count)
            Thongbao("Kết quả: " & KQ, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' Ending with "1=1" shows all rows again, which also removes any search filter set by
            ' btnSearch_Click.
            dv.RowFilter = "1=1"
        Catch ex As Exception
        End Try
    End Sub

End Class
