' Handles the buttons and menu items of the credit-class list form that add and remove theory and
' practice classes and their pairs of periods, build the printable timetable table, and tidy
' duplicate period rows. The editing handlers read the focused row of the course grid grvHocPhanTC
' and of the theory or practice class grid, then call the plan or clsMonTC objects or open a
' dialog form. After a change they call HienThi_ESSData_MonTinChi so the grids reload and show it.
' Each handler catches its own errors and shows them through Thongbao instead of passing them on.
' The print item calls InBaoCao_TKB_TinChi, which queries the courses, then each course's classes,
' then each class's period rows, and flattens them into one report table.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors

Partial Public Class lorlaVia_LopHocPhanTinChi_DanhSach
    Inherits System.Windows.Forms.Form

#Region "Khai bao bien"
#End Region

    ''' <summary>
    ''' Removes the period pair of the focused theory-class row by passing its idx_sk and ID to
    ''' plan.SuKiensTinChi_Remove, then reloads the grids so the removed pair disappears.
    ''' </summary>
    Private Sub Del_CapTiet_LT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Del_CapTiet_LT.Click
        Try
            Dim myView As DataView = grvHocPhanTC.DataSource
            ' A negative row handle means no data row of the course grid is focused, so the
            ' handler stops without a message.
            If grvHocPhanTC.FocusedRowHandle < 0 Then Exit Sub
            Dim myView_LT As DataView = grvLopTinChiLT_List.DataSource
            If grvLopTinChiLT_List.FocusedRowHandle >= 0 Then
                Dim idx_sk As Integer = grvLopTinChiLT_List.GetFocusedDataRow().Item("idx_sk")
                plan.SuKiensTinChi_Remove(idx_sk, grvLopTinChiLT_List.GetFocusedDataRow().Item("ID"))
                Thongbao("Xóa cặp tiết lớp tín chỉ thành công !", MsgBoxStyle.Information, "Thông báo")
                HienThi_ESSData_MonTinChi()
            Else
                Thongbao("Bạn hãy chọn lớp tín chỉ !", MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            ' Any failure, such as an idx_sk that cannot convert to Integer, shows only this
            ' generic message, and the grids are not reloaded.
            Thongbao("Xóa cặp tiết lớp tín chỉ không thành công !", MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    Private Sub cmdAdd_LopLyThuyet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd_LopLyThuyet.Click
        Try
            ' A theory class is added to the focused course (ID_lop_lt 0), with the first theory class's figures offered.
            If Not grvHocPhanTC.GetFocusedDataRow Is Nothing Then
                Dim myView_LT As DataView = grvLopTinChiLT_List.DataSource
                Dim frm As New lorlaVia_LopHocPhanTinChi_ThemLop()
                frm.ShowDialog(0, Me.clsMonTC, grvHocPhanTC.GetFocusedDataRow.Item("ID_mon_tc"), myView_LT.Table, 0, False)
                ' The dialog's result is not checked, so the grids reload whether the dialog was
                ' confirmed or cancelled.
                HienThi_ESSData_MonTinChi()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    Private Sub Add_Lop_TH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Add_Lop_TH.Click
        Try
            Dim myView As DataView = grvHocPhanTC.DataSource
            Dim myView_LT As DataView = grvLopTinChiLT_List.DataSource
            ' A practice class needs a theory class as its parent: the focused theory row is
            ' passed to the dialog together with the practice grid's table.
            If Not grvLopTinChiLT_List.GetFocusedDataRow Is Nothing Then
                Dim myView_TH As DataView = grvLopTinChiTH_List.DataSource
                Dim frm As New lorlaVia_LopHocPhanTinChi_ThemLopTH()
                frm.ShowDialog(grvLopTinChiLT_List.GetFocusedDataRow, Me.clsMonTC, grvHocPhanTC.GetFocusedDataRow.Item("ID_mon_tc"), myView_TH.Table, 0, False)
                HienThi_ESSData_MonTinChi()
            Else
                Thongbao("Bạn hãy chọn lớp lý thuyết để tạo lớp thực hành", MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    Private Sub Del_Lop_TH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Del_Lop_TH.Click
        Try

            Dim myView_TH As DataView = grvLopTinChiTH_List.DataSource
            ' Only an empty practice view is checked here; the focused practice row is taken as
            ' the class to delete.
            If myView_TH.Count > 0 Then
                If Thongbao("Bạn có muốn xoá nhóm tín chỉ này không ?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo") = MsgBoxResult.Yes Then

                    ' The whole practice class is deleted by its ID_lop_tc, not a single period
                    ' pair; compare Del_CapTiet_TH_Click.
                    clsMonTC.Xoa_ESSLopTinChi(grvLopTinChiTH_List.GetFocusedDataRow.Item("ID_lop_tc"))
                    HienThi_ESSData_MonTinChi()
                    Thongbao("Xoá thành công lớp tín chỉ !", MsgBoxStyle.Information, "Thông báo")
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try

    End Sub
    ''' <summary>
    ''' Both add-pair buttons share this handler, and sender chooses the grid and the period type.
    ''' Each ticked class (Chon = 1) is topped up so it has as many period pairs as the number
    ''' entered in the dialog.
    ''' </summary>
    Private Sub Add_CapTiet_TH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Add_CapTiet_TH.Click, Add_CapTiet_LT.Click
        Try
            Dim myView As DataView = grvHocPhanTC.DataSource
            If Not grvHocPhanTC.GetFocusedDataRow Is Nothing Then
                ' The theory list's item adds the pairs of periods to its ticked theory classes.
                Dim myView_TH As DataView = If(sender Is Add_CapTiet_LT, grvLopTinChiLT_List, grvLopTinChiTH_List).DataSource
                Dim mSo_cap_tiet As Integer = 0
                Dim frm As New lorlaVia_LopHocPhan_SoCapTiet
                frm.ShowDialog()
                Dim Flag As Boolean = False
                'Tao cap tiet lop thuc hanh
                For i As Integer = 0 To myView_TH.Count - 1
                    If myView_TH(i).Item("Chon") = 1 Then
                        Dim ID_lop_tc As Integer = myView_TH(i).Item("ID_lop_tc")
                        ' A Tag of 1 means the dialog was confirmed; any other value inserts
                        ' nothing, and the loop still visits every row.
                        If frm.Tag = 1 Then
                            mSo_cap_tiet = frm.mSo_cap_tiet
                            Dim clsLopTC As New ESS.Bussines.Scheduling_TC_Bussines
                            Dim tbCapTiet As DataTable = clsLopTC.Load_CapTiet_LopTinChi(ID_lop_tc)
                            ' Worked example: entering 3 for a class that already has 1 pair runs
                            ' j from 0 to 1 and inserts 2 rows; a class with 3 or more pairs gets
                            ' an upper bound below 0 and none.
                            For j As Integer = 0 To mSo_cap_tiet - tbCapTiet.Rows.Count - 1
                                ' Each new pair copies the class row's current room, lecturer,
                                ' session, day, start period and length, using 0 for a blank id or
                                ' length and -1 for a blank day or period.
                                Dim sk As New ESS.Objects.ESSSu_kien
                                sk.ID_lop_tc = ID_lop_tc
                                If myView_TH(i).Item("ID_phong").ToString <> "" Then
                                    sk.ID_phong = myView_TH(i).Item("ID_phong")
                                Else : sk.ID_phong = 0
                                End If
                                If myView_TH(i).Item("ID_cb").ToString <> "" Then
                                    sk.ID_cb = myView_TH(i).Item("ID_cb")
                                Else : sk.ID_cb = 0
                                End If
                                If myView_TH(i).Item("CaID").ToString <> "" Then
                                    sk.Ca_hoc = myView_TH(i).Item("CaID")
                                Else : sk.Ca_hoc = 0

                                End If
                                If myView_TH(i).Item("Thu").ToString <> "" Then
                                    ' The day is stored zero-based, so grid value 2 becomes 0 and
                                    ' 8 becomes 6; the report query adds 2 back.
                                    sk.Thu = myView_TH(i).Item("Thu") - 2 '0->6
                                Else
                                    sk.Thu = -1
                                End If
                                If myView_TH(i).Item("Tu_tiet").ToString <> "" Then
                                    ' The start period is stored zero-based: Tu_tiet 1 becomes
                                    ' Tiet 0, and the report shows Tiet+1 to Tiet+So_tiet, e.g.
                                    ' 1-3 for So_tiet 3.
                                    sk.Tiet = myView_TH(i).Item("Tu_tiet") - 1
                                Else
                                    sk.Tiet = -1
                                End If
                                If myView_TH(i).Item("So_tiet").ToString <> "" Then
                                    sk.So_tiet = myView_TH(i).Item("So_tiet")
                                Else
                                    sk.So_tiet = 0
                                End If
                                sk.Loai_tiet = If(sender Is Add_CapTiet_LT, ESS.EnumNConst_TC.eLOAI_TIET.LT, ESS.EnumNConst_TC.eLOAI_TIET.eCO_TC)
                                sk.Da_xep_lich = True
                                sk.Tu_ngay = myView_TH(i).Item("Tu_ngay")
                                sk.Den_ngay = myView_TH(i).Item("Den_ngay")
                                ' A start date with a year before 1900 replaces both dates with
                                ' one fixed date.
                                If sk.Tu_ngay.Year < 1900 Then
                                    sk.Tu_ngay = CDate("1/1/2011")
                                    sk.Den_ngay = CDate("1/1/2011")
                                End If

                                ' Each pair goes straight to the database through plan. Flag
                                ' records that at least one row went in, so the success message
                                ' and reload happen only then.
                                Me.plan.SuKiensTinChi_InsertDB(sk)
                                Flag = True
                            Next

                        End If

                    End If
                Next
                If Flag Then
                    Thongbao("Thêm mới ca lớp tín chỉ thành công !", MsgBoxStyle.Information, "Thông báo")
                    HienThi_ESSData_MonTinChi()
                End If

            End If
        Catch ex As Exception
            ' Pairs inserted before a failure stay in the database, and the grids are not reloaded
            ' here.
            Thongbao("Thêm mới lớp tín chỉ không thành công !", MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' Removes a practice class's period pair the same way Del_CapTiet_LT_Click removes a theory
    ''' one, but checks the focused rows for Nothing rather than testing the row handle.
    ''' </summary>
    Private Sub Del_CapTiet_TH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Del_CapTiet_TH.Click
        Try
            Dim myView As DataView = grvHocPhanTC.DataSource
            If grvHocPhanTC.GetFocusedDataRow Is Nothing Then Exit Sub
            Dim myView_TH As DataView = grvLopTinChiTH_List.DataSource
            If grvLopTinChiTH_List.GetFocusedDataRow Is Nothing Then
                Thongbao("Bạn hãy ca lớp thực hành cần xóa !", MsgBoxStyle.Information, "Thông báo")
            Else
                Dim idx_sk As Integer = grvLopTinChiTH_List.GetFocusedDataRow().Item("idx_sk")
                plan.SuKiensTinChi_Remove(idx_sk, grvLopTinChiTH_List.GetFocusedDataRow().Item("ID"))
                Thongbao("Xóa cặp tiết lớp tín chỉ thực hành thành công !", MsgBoxStyle.Information, "Thông báo")
                HienThi_ESSData_MonTinChi()
            End If
        Catch ex As Exception
            Thongbao("Xóa cặp tiết lớp tín chỉ không thành công !", MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    'In danh sách mở lớp tín chỉ

    Public Function InBaoCao_TKB_TinChi(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Ky_phu As Integer) As DataTable
        ' Builds one report row per stored period row. It uses the courses of the given term, year
        ' and Ky_phu, repeats each course's figures on every row of its classes, and gives every
        ' row the same Ten_he header and Thong_bao notice.
        Try
            Dim tb As New DataTable
            tb.Columns.Add("Hoc_ky")
            tb.Columns.Add("Nam_hoc")
            tb.Columns.Add("TuDen_Ngay")
            tb.Columns.Add("Bo_mon")
            tb.Columns.Add("Ten_mon")
            tb.Columns.Add("Ten_lop_tc")
            tb.Columns.Add("So_tin_chi")
            tb.Columns.Add("Giao_vien")
            tb.Columns.Add("Phong_hoc")
            tb.Columns.Add("Thoi_gian")
            tb.Columns.Add("Ten_he")
            tb.Columns.Add("Thong_bao")

            ' The header joins only the filter combos that are not blank, e.g. system and course
            ' year alone give "<system> Khoá <year>" with no faculty or major part.
            Dim Ten_he As String = ""
            If cmbID_he.Text.Trim <> "" Then Ten_he = cmbID_he.Text
            If cmbKhoa_hoc.Text.Trim <> "" Then Ten_he = Ten_he & " Khoá " & cmbKhoa_hoc.Text
            If cmbID_khoa.Text.Trim <> "" Then Ten_he = Ten_he & " - Khoa " & cmbID_khoa.Text
            If cmbID_chuyen_nganh.Text.Trim <> "" Then Ten_he = Ten_he & " - Chuyên ngành " & cmbID_chuyen_nganh.Text

            Dim Thong_bao As String = ""
            Dim ckhChung As New ESS.Bussines.KeHoachKhac_BLL
            ' The notice uses the plan's own term and year rather than the parameters, and
            ' cmbID_he's selected value; if that value cannot convert to Integer, the catch below
            ' shows the error.
            Thong_bao = ckhChung.ThongBaoKeHoachKhac(Me.plan.Hoc_ky, Me.plan.Nam_hoc, CInt(cmbID_he.SelectedValue))
            ' DISTINCT gives one row per course even when the joins match many period, class or
            ' scope rows. A course with no stored period rows is left out. The year has its quotes
            ' doubled before it is concatenated into the text.
            Dim mCommand As String = "SELECT DISTINCT Hoc_ky,Nam_hoc,c.ID_mon_tc,'' AS TuDen_Ngay,Bo_mon,Ten_mon,'' AS Ten_lop_tc,So_tin_chi " & _
                                    ",'' AS Giao_vien,'' AS Phong_hoc ,'' AS Thoi_gian,'' AS Thong_bao " & _
                                    "FROM PLAN_SukiensTinChi_TC a INNER JOIN PLAN_LopTinChi_TC b ON a.ID_lop_tc=b.ID_lop_tc " & _
                                    "INNER JOIN PLAN_MonTinChi_TC c ON b.ID_mon_tc=c.ID_mon_tc " & _
                                    "INNER JOIN PLAN_HocKyDangKy_TC d ON c.Ky_dang_ky=d.Ky_dang_ky INNER JOIN dmMonHoc e ON c.ID_mon=e.ID_mon " & _
                                    "INNER JOIN PLAN_PhamViDangKy_TC f ON c.ID_mon_tc=f.ID_mon_tc " & _
                                    "LEFT JOIN dmBoMon bm ON e.ID_bm=bm.ID_bm " & _
                                    "WHERE Ky_phu=" & Ky_phu & " AND Hoc_ky=" & Hoc_ky & " AND Nam_hoc='" & Replace(Nam_hoc, "'", "''") & "' ORDER By Ten_mon"

            Dim clsDanhMuc As New ESS.Bussines.DanhMuc_Bussines()
            Dim tbMon As DataTable = clsDanhMuc.LoadDanhMuc(mCommand)
            For i As Integer = 0 To tbMon.Rows.Count - 1
                ' The class name is its symbol followed by "(N" and its group number, e.g. symbol
                ' K1 with STT_lop 2 gives K1(N2).
                mCommand = "SELECT ID_lop_tc,Ky_hieu_lop_tc + '(N'+ convert(nvarchar(3),STT_lop)+')' AS Ten_lop_tc " & _
                            " FROM PLAN_MonTinChi_TC a INNER JOIN PLAN_LopTinChi_TC b ON a.ID_mon_tc=b.ID_mon_tc" & _
                            " WHERE a.ID_mon_tc=" & tbMon.Rows(i)("ID_mon_tc")

                Dim tbLop As DataTable = clsDanhMuc.LoadDanhMuc(mCommand)
                For j As Integer = 0 To tbLop.Rows.Count - 1
                    ' This reverses the zero-based storage used when pairs are added: Thu+2,
                    ' Tiet+1 and Tiet+So_tiet, with -1 for an unset day or start. Dates with a
                    ' year up to 1990 come back as NULL.
                    mCommand = "SELECT CASE WHEN Thu>=0 THEN Thu+2 ELSE '-1' END AS Thu, " & _
                        "CASE WHEN Tiet>=0 THEN Tiet+1 ELSE '-1' END AS Tu_tiet, " & _
                        "CASE WHEN Tiet>=0 THEN Tiet+So_tiet ELSE '-1' END AS Den_tiet, " & _
                        "CASE WHEN YEAR(Tu_ngay)>1990 THEN Tu_ngay ELSE NULL END AS Tu_ngay, " & _
                        "CASE WHEN YEAR(Den_ngay)>1990 THEN Den_ngay ELSE NULL END AS Den_ngay," & _
                        "Ho_ten,So_phong" & _
                        " FROM PLAN_SukiensTinChi_TC a LEFT JOIN PLAN_GiaoVien b ON a.ID_cb=b.ID_cb" & _
                        " LEFT JOIN dmPhongHoc c ON a.ID_phong=c.ID_phong" & _
                        " WHERE ID_lop_tc=" & tbLop.Rows(j)("ID_lop_tc")
                    Dim tbSuKien As DataTable = clsDanhMuc.LoadDanhMuc(mCommand)
                    ' A class with no period rows adds nothing to the report.
                    For k As Integer = 0 To tbSuKien.Rows.Count - 1
                        Dim newrow As DataRow = tb.NewRow
                        newrow("Hoc_ky") = Hoc_ky
                        newrow("Nam_hoc") = Nam_hoc
                        ' Each missing date leaves its side empty, so a row with neither date
                        ' shows just "-".
                        newrow("TuDen_Ngay") = If(IsDBNull(tbSuKien.Rows(k)("Tu_Ngay")), "", CStr(CDate(tbSuKien.Rows(k)("Tu_Ngay")).Date)) & "-" & If(IsDBNull(tbSuKien.Rows(k)("Den_Ngay")), "", CStr(CDate(tbSuKien.Rows(k)("Den_Ngay")).Date))
                        newrow("Bo_mon") = tbMon.Rows(i)("Bo_mon")
                        newrow("Ten_mon") = tbMon.Rows(i)("Ten_mon")
                        newrow("Ten_lop_tc") = tbLop.Rows(j)("Ten_lop_tc")
                        newrow("So_tin_chi") = tbMon.Rows(i)("So_tin_chi")
                        newrow("Giao_vien") = tbSuKien.Rows(k)("Ho_ten").ToString
                        newrow("Phong_hoc") = tbSuKien.Rows(k)("So_phong").ToString
                        ' Thoi_gian stays empty when no day is set and holds only the day number
                        ' when the periods are unset. Otherwise it reads, e.g., "Thứ 3(1-3)" for
                        ' stored Thu 1, Tiet 0 and So_tiet 3.
                        If tbSuKien.Rows(k)("Thu").ToString <> "-1" Then
                            newrow("Thoi_gian") = tbSuKien.Rows(k)("Thu")
                            If tbSuKien.Rows(k)("Tu_tiet").ToString <> "-1" And tbSuKien.Rows(k)("Den_tiet").ToString <> "-1" Then
                                newrow("Thoi_gian") = "Thứ " & tbSuKien.Rows(k)("Thu").ToString & "(" & tbSuKien.Rows(k)("Tu_tiet").ToString & "-" & tbSuKien.Rows(k)("Den_tiet").ToString & ")"
                            End If
                        End If
                        newrow("Ten_he") = Ten_he.Trim
                        newrow("Thong_bao") = Thong_bao
                        tb.Rows.Add(newrow)
                    Next
                Next
            Next

            Return tb
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
        ' Any exception while building the table is shown and returns Nothing instead of a
        ' partial table, and the print menu then opens no report.
        Return Nothing
    End Function

    Private Sub InThờiKhóaBiểuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InThờiKhóaBiểuToolStripMenuItem.Click
        ' Before a period is opened there is no plan to print, as the views of the same menu say.
        If mKy_dang_ky <= 0 Then
            Thongbao("Bạn chọn kỳ đăng ký !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return
        End If

        ' The mKy_phu flag becomes the 0 or 1 Ky_phu filter of the course query.
        Dim tb As DataTable = InBaoCao_TKB_TinChi(plan.Hoc_ky, plan.Nam_hoc, IIf(mKy_phu, 1, 0))
        ' A table that is Nothing after an error, or one with no rows, opens no report.
        If tb IsNot Nothing AndAlso tb.Rows.Count > 0 Then
            ' The view is sorted by department and then course name. The title takes its term and
            ' year from the first row, which are the same on every row.
            tb.DefaultView.Sort = "Bo_mon,Ten_mon"
            Dim frm As New TorvoLor.lorlaVia_ReportView(mdlCommon.gobjUser, "rptPLAN_ThoiKhoaBieu", tb.DefaultView, "LỊCH GIẢNG DẠY HỌC KỲ " & tb.Rows(0)("Hoc_ky") & " NĂM HỌC " & tb.Rows(0)("Nam_hoc"), "", "", "", "", "", "")
            frm.ShowDialog_TKB_TC()
        End If
    End Sub

    ''' <summary>
    ''' Removes duplicate period rows from the whole table, whatever course or period is selected.
    ''' Errors are swallowed, so the user gets no message either way.
    ''' </summary>
    Private Sub ChuẩnHóaTKBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChuẩnHóaTKBToolStripMenuItem.Click
        Try
            Dim clsChung As New ESS.Bussines.DanhMuc_Bussines()
            Dim mCommand As String = "SELECT * FROM PLAN_SukiensTinChi_TC"
            Dim tb As DataTable = clsChung.LoadDanhMuc(mCommand)
            ' Worked example: identical rows with ID 5 and 9; row 5's delete removes row 9. When
            ' the loop reaches row 9 in the snapshot, its delete looks only at higher IDs and
            ' removes nothing more.
            For i As Integer = 0 To tb.Rows.Count - 1
                ' Deletes every later row (higher ID) that has this row's ID_lop_tc, room, session, day, start
                ' period and length. Rows are read from the snapshot loaded above, not re-read
                ' after each delete.
                mCommand = "DELETE PLAN_SukiensTinChi_TC WHERE ID_lop_tc=" & tb.Rows(i)("ID_lop_tc") & _
                                " AND ID_phong=" & tb.Rows(i)("ID_phong") & _
                                " AND Ca_hoc=" & tb.Rows(i)("Ca_hoc") & _
                                " AND Thu=" & tb.Rows(i)("Thu") & _
                                " AND Tiet=" & tb.Rows(i)("Tiet") & _
                                " AND So_tiet=" & tb.Rows(i)("So_tiet") & _
                                " AND ID>" & tb.Rows(i)("ID")
                Try
                    clsChung.Execute(mCommand)
                Catch ' a session with no room, day or period has nothing to match: the next one is tidied
                End Try
            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Opens the class-creation dialog only when a registration period is chosen. A Tag of "1"
    ''' means classes were created, and then the period combo's change handler is run again to
    ''' reload everything for that period.
    ''' </summary>
    Private Sub cmdTaoMoi_LopTinChi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Them_HocPhan.Click
        Try
            If Me.mKy_dang_ky > 0 Then
                Dim frm As New lorlaVia_LopHocPhanTinChi_TaoLop()
                frm.ShowDialog(Me.clsMonTC)
                If frm.Tag = "1" Then
                    cmbKy_dang_ky_SelectedIndexChanged(sender, e)
                End If
            Else : Thongbao("Bạn chọn kỳ đăng ký !", MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

End Class
