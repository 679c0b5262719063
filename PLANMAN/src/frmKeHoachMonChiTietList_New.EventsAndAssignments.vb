' Toolbar handlers of a planning form that act on the credit classes of the registration term in
' mKy_dang_ky, sharing the form fields mKy_dang_ky, mTu_tuan, mDen_tuan and mID_kh. One handler
' lets only listed users run ThoiKhoaBieu_OISP.ChuanHoaMonTinChi_New over the rows of
' mdtLop_tin_chi. Two handlers pass a copy of the grid table through XoaDongKeHoachLop into a
' selection dialog and read the chosen rows back from the dialog's Tag. They match those rows to
' credit classes of the same subject through each class's ID_lops list. Then they either insert
' the missing events per plan phase or write teacher and room ids with UPDATE batches. Two private
' routines do the teacher or room update for a single row, and each selection-based path rebuilds
' _khTuan and reloads its tables when it runs.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSplashScreen
Imports ESS
Imports ESS.Bussines
Imports ESS.DBManager
Imports ESS.Objects
Imports ESSConnect

Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form


#Region "Quản lý kế hoạch tuần"
#End Region
    ''' <summary>
    ''' Runs ChuanHoaMonTinChi_New once per row of mdtLop_tin_chi. It uses a single
    ''' ThoiKhoaBieu_OISP built for the term and the week range mTu_tuan to mDen_tuan, and shows
    ''' progress in the wait form.
    ''' </summary>
    Private Sub btnChuanHoaMonTinChi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnChuanHoaMonTinChi.ItemClick
        Try

            ' The user name is lowercased before the check, so planuser, admin and siteadmin match
            ' in any letter case. Any other user only gets the notice in the Else branch.
            If "planuser,admin,siteadmin".Split(",").Contains(gobjUser.UserName.ToLower) Then
                ' With a term of zero or less nothing runs and no message is shown. The Finally
                ' block still calls CloseForm.
                If mKy_dang_ky > 0 Then
                    Dim typeTKB = New ThoiKhoaBieu_OISP(mKy_dang_ky, mTu_tuan, mDen_tuan, 0, True)
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                    ' Progress text counts from 1: with 40 rows it shows 1 / 40 on the first pass
                    ' and 40 / 40 on the last.
                    For j = 0 To mdtLop_tin_chi.Rows.Count - 1
                        SplashScreenManager.Default.SetWaitFormDescription("Chuẩn hóa: " & (j + 1) & " / " & mdtLop_tin_chi.Rows.Count)
                        Dim id_lop_tc = mdtLop_tin_chi.Rows(j).Item("ID_lop_tc")
                        Call typeTKB.ChuanHoaMonTinChi_New(id_lop_tc)
                    Next
                End If
            Else
                ' No wait form has been opened on this path. CloseForm(False) does not throw when
                ' no form is shown.
                SplashScreenManager.CloseForm(False)
                Call Thongbao("Chức năng này chỉ dùng cho quản trị", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Any error ends the loop with a message; this still closes the wait form.
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub
    ''' <summary>
    ''' Adds the missing events for the credit classes linked to the rows picked in the dialog, one
    ''' event per up to five periods of each plan phase. Events already stored for the same class
    ''' and week range are counted and kept.
    ''' </summary>
    Private Sub barTaoSuKienChoLopChiDinh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barTaoSuKienChoLopChiDinh.ItemClick
        Try
            Dim dt As DataTable = grcDanhSach.DataSource

            ' The grid's table is copied first, so XoaDongKeHoachLop and the dialog are handed a
            ' separate table rather than the grid's own data.
            Dim doc As New lorlaVia_LuaChonLopMonHanhChinh(XoaDongKeHoachLop(dt.Copy))
            doc.StartPosition = FormStartPosition.CenterScreen
            doc.ShowDialog()
            ' If Tag is left as Nothing, the handler ends with no change. Otherwise Tag must hold
            ' a DataTable, read below as dtResult, with ID_lop, ID_mon, ID_kh_mon and ID_lops
            ' columns.
            If doc.Tag IsNot Nothing Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                Dim lstMonTinChi As List(Of Integer) = New List(Of Integer)
                Dim mon_tc_bll As MonTinChi_Bussines = New MonTinChi_Bussines()
                ' This check runs after the wait form is shown, so the early Return relies on the
                ' Finally block to close it.
                If mKy_dang_ky = 0 Or luDot.Text = "" Then
                    MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                    Return
                End If
                Dim msg = "Xác nhận gen sự kiện theo tiến độ " & vbNewLine &
                   "Bạn có muốn tiếp tục ?"
                ' Answering No returns before any query is sent. Finally closes the open wait
                ' form.
                If Windows.Forms.DialogResult.No = MessageBox.Show(msg, "Vui lòng đọc nội dung bên dưới", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                    Return
                End If
                ' _khTuan is rebuilt from the plan id and week range on each run and is passed to
                ' GetDanhSachGiaiDoan for every matched class.
                _khTuan = New KeHoachTuan_BLL(mID_kh, mTu_tuan, mDen_tuan)
                ' All events of the term are loaded once. The loop below reads this table to count
                ' existing events and appends each new event to it.
                Dim dtAll_SuKien As DataTable = Connect.SelectTable(" SELECT a.* FROM PLAN_SukiensTinChi_TC a JOIN  PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN  PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc " &
                                                                    " WHERE c.Ky_dang_ky = " & mKy_dang_ky, False, 60 * 5)
                Dim dtAllMon As DataTable = Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & mKy_dang_ky, False, 60 * 5)
                Dim strSq_All_LopTinChi As String = "Select mtc.ID_mon_tc,mtc.Ky_dang_ky,mtc.ID_mon,mtc.So_tin_chi,ltc.isThuc_hanh, ltc.STT_lop, ltc.ID_cb, ltc.ID_phong, ltc.ID_lop_tc, ltc.ID_lop_lt, ltc.Ten_lop_hp, ltc.ID_dts, ltc.ID_lops, ltc.Tu_tuan, ltc.Den_tuan, ltc.Tu_ngay, ltc.Den_ngay " &
                "FROM PLAN_MonTinChi_TC mtc " &
                "JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc AND mtc.Ky_dang_ky = " & mKy_dang_ky
                ' Every credit class of the term with its subject and ID_lops list. Each selected
                ' row is matched against this table in memory with DataTable.Select.
                Dim dtAll_LopMon As DataTable = Connect.SelectTable(strSq_All_LopTinChi, False, 60 * 5)
                Dim dtResult As DataTable = doc.Tag

                ' One selected row may match several credit classes, and two selected rows may
                ' match the same class. On the second match, events created by the first are
                ' already in dtAll_SuKien and count as existing.
                For i As Integer = 0 To dtResult.Rows.Count - 1
                    Dim dr As DataRow = dtResult.Rows(i)
                    Dim id_lop_tc As Integer = dr("ID_lop")
                    Dim id_mon As Integer = dr("ID_mon")
                    Dim id_kh_mon As Integer = dr("ID_kh_mon")
                    Dim id_lops As String = dr("ID_lops")
                    Dim drSK As DataRow()
                    If id_lops <> "" Then
                        ' ID_lops is tested as a list holding the selected class id or its class
                        ' list, so several credit classes of the same subject can match one
                        ' selected row.
                        drSK = dtAll_LopMon.Select("ID_mon = " & id_mon & " AND ((',' + ID_lops + ',') Like '%," & id_lop_tc & ",%' OR (',' + ID_lops + ',') Like '%," & id_lops & ",%')")

                    Else
                        ' Without a class list, only the selected class id is looked for. Wrapping
                        ' ID_lops in commas lets the first and last entries match: for id 12 and
                        ' ID_lops '12,30' the test is ',12,30,' Like '%,12,%', which is true,
                        ' while '112,30' does not match.
                        drSK = dtAll_LopMon.Select("ID_mon = " & id_mon & " AND ((',' + ID_lops + ',') Like '%," & id_lop_tc & ",%')")

                    End If


                    ' drSK holds rows of dtAll_LopMon. An empty result creates nothing for this
                    ' selected row.
                    For l As Integer = 0 To drSK.Count - 1
                        Dim id_lop As Integer = drSK(l)("ID_lop_tc")
                        Dim id_cb As String = drSK(l)("ID_cb")
                        Dim id_phong As Integer = drSK(l)("ID_phong")
                        ' The phase list depends only on id_kh_mon, dtResult and _khTuan, so every
                        ' class matched for this row gets the same phases. An empty list skips the
                        ' class.
                        Dim _lstGiaiDoan As List(Of Giai_doan) = GetDanhSachGiaiDoan(id_kh_mon, dtResult, _khTuan)

                        If _lstGiaiDoan.Count > 0 Then
                            Dim bll As New SuKien_TinChi_OISP
                            For Each gd As Giai_doan In _lstGiaiDoan
                                ' Noi_dung is split on '/' and only numeric pieces are added. So
                                ' '12/10/x' gives 22 periods, and 'x' alone gives 0, which creates
                                ' no events.
                                Dim listNoiDung() As String = gd.Noi_dung.Split("/")
                                Dim tongsotiet As Integer = 0
                                For h As Integer = 0 To listNoiDung.Length - 1
                                    If IsNumeric(listNoiDung(h)) Then
                                        tongsotiet += listNoiDung(h)
                                    End If
                                Next

                                ' The event count is the ceiling of periods divided by five. For
                                ' 22 periods, Fix(4.4) gives 4, and since 4 * 5 < 22 it becomes 5;
                                ' 20 periods stays at 4.
                                Dim so_su_kien_can_tao As Integer = Fix(tongsotiet / 5)
                                If (so_su_kien_can_tao * 5) < tongsotiet Then
                                    so_su_kien_can_tao += 1
                                End If
                                ' tongsotietTemp counts periods already given to this class and
                                ' phase: it starts with the stored events and grows by so_tiet per
                                ' new event. so_tiet is the even share, Fix(22 / 5) = 4 in the
                                ' 22-period case, and 0 when no events are needed.
                                Dim tongsotietTemp As Integer = 0
                                ' so tiet mac dinh te vong for 
                                Dim so_tiet As Integer = If(so_su_kien_can_tao > 0, Fix(tongsotiet / so_su_kien_can_tao), 0)

                                'Lay danh sach su kien cua giai doan nay da tao de kiem tra
                                Dim drSelectSK As DataRow() = dtAll_SuKien.Select("ID_lop_tc = " & id_lop & " AND Tu_tuan = " & gd.Tu_tuan & " AND Den_tuan = " & gd.Den_tuan)
                                ' Existing events are matched on the class and on exact Tu_tuan
                                ' and Den_tuan. Events of the same class in another week range are
                                ' not counted.
                                Dim count_sukien_da_ton_tai As Integer = drSelectSK.Count
                                'kiem tra so tiet da chia
                                For idx = 0 To drSelectSK.Length - 1
                                    tongsotietTemp += drSelectSK(idx)("So_tiet")
                                Next

                                'Tru cac su kien da ton tai
                                so_su_kien_can_tao = so_su_kien_can_tao - count_sukien_da_ton_tai
                                ' When there are already as many events as needed or more, none
                                ' are added and the extra ones stay as they are.
                                If so_su_kien_can_tao < 0 Then
                                    so_su_kien_can_tao = 0
                                End If
                                ' tao su kien tinh theo so tiet
                                For k As Integer = 1 To so_su_kien_can_tao Step 1
                                    tongsotietTemp = tongsotietTemp + so_tiet

                                    Dim svm As New Su_kienModel
                                    svm.ID_lop_tc = id_lop
                                    svm.isXep = False
                                    svm.So_phong = String.Empty
                                    svm.So_phong_th = String.Empty
                                    svm.So_tiet = so_tiet
                                    ' The running total is raised before this test, so only the
                                    ' last new event takes the remainder. For 22 periods and no
                                    ' stored events the totals go 4, 8, 12, 16, 20; at 20 only 2
                                    ' remain, fewer than 4, so the fifth event gets 4 + 2 = 6 and
                                    ' the phase sums to 22. With two stored 4-period events, the
                                    ' total starts at 8 and the three new events get 4, 4 and 6.
                                    If tongsotiet - tongsotietTemp < so_tiet Then
                                        svm.So_tiet = so_tiet + tongsotiet - tongsotietTemp
                                    End If
                                    ' New events get Thu and Tiet of -1 and isXep False. They take
                                    ' the matched class's teacher and room and the phase's week
                                    ' range.
                                    svm.Thu = -1
                                    svm.Tiet = -1
                                    svm.ID_cb = id_cb
                                    svm.ID_phong = id_phong
                                    svm.Tu_tuan = gd.Tu_tuan
                                    svm.Den_tuan = gd.Den_tuan
                                    ' Insert returns the new event's id, which is then stored in
                                    ' the in-memory row.
                                    svm.ID = bll.Insert(svm)
                                    ' Appending the inserted event to dtAll_SuKien keeps the
                                    ' existing-event count current. A later selected row that
                                    ' matches the same class and phase therefore does not create
                                    ' the same events again.
                                    Dim drInsertSk = dtAll_SuKien.NewRow
                                    drInsertSk("ID") = svm.ID
                                    drInsertSk("ID_lop_tc") = svm.ID_lop_tc
                                    drInsertSk("So_tiet") = svm.So_tiet
                                    drInsertSk("Thu") = -1
                                    drInsertSk("Tiet") = -1
                                    drInsertSk("ID_cb") = svm.ID_cb
                                    drInsertSk("ID_phong") = svm.ID_phong
                                    drInsertSk("Tu_tuan") = svm.Tu_tuan
                                    drInsertSk("Den_tuan") = svm.Den_tuan
                                    dtAll_SuKien.Rows.Add(drInsertSk)
                                Next
                            Next
                        End If
                    Next

                Next
                ' The wait form is closed before the completion message. The later close in
                ' Finally then finds none open and, called with False, does nothing.
                SplashScreenManager.CloseForm(False)
                MessageBox.Show("Tạo tự động hoàn thành.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            ' A failure stops processing at the current row. Nothing here removes events inserted
            ' before the failure.
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the teacher ids and the room chosen for each selected row onto the matching credit
    ''' classes and their events.
    ''' </summary>
    Private Sub barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon.ItemClick
        Try
            Dim dt As DataTable = grcDanhSach.DataSource

            Dim doc As New lorlaVia_LuaChonLopMonHanhChinh(XoaDongKeHoachLop(dt.Copy))
            doc.StartPosition = FormStartPosition.CenterScreen
            doc.ShowDialog()
            ' Same selection flow as the event-creating handler. Here dtResult must also carry
            ' ID_cb and ID_phong_hoc, while ID_cb2 to ID_cb5 are optional.
            If doc.Tag IsNot Nothing Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                Dim lstMonTinChi As List(Of Integer) = New List(Of Integer)
                Dim mon_tc_bll As MonTinChi_Bussines = New MonTinChi_Bussines()
                ' As in the other handler, this Return leaves the wait form open for Finally to
                ' close.
                If mKy_dang_ky = 0 Or luDot.Text = "" Then
                    MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                    Return
                End If
                Dim msg = "Xác nhận update sự kiện. Bạn có muốn tiếp tục ?"
                If Windows.Forms.DialogResult.No = MessageBox.Show(msg, "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                    Return
                End If
                _khTuan = New KeHoachTuan_BLL(mID_kh, mTu_tuan, mDen_tuan)
                Dim dtAllMon As DataTable = Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & mKy_dang_ky, False, 60 * 5)
                Dim strSq_All_LopTinChi As String = "Select mtc.ID_mon_tc,mtc.Ky_dang_ky,mtc.ID_mon,mtc.So_tin_chi,ltc.isThuc_hanh, ltc.STT_lop, ltc.ID_cb, ltc.ID_phong, ltc.ID_lop_tc, ltc.ID_lop_lt, ltc.Ten_lop_hp, ltc.ID_dts, ltc.ID_lops, ltc.ID_kh_mon, " & vbNewLine &
                                                    "ltc.Tu_tuan, ltc.Den_tuan, " & vbNewLine &
                                                    "ltc.Tu_ngay, ltc.Den_ngay " & vbNewLine &
                                                    "FROM PLAN_MonTinChi_TC mtc " & vbNewLine &
                                                    "JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc " & vbNewLine &
                                                    "AND mtc.Ky_dang_ky = " & mKy_dang_ky
                ' ID_kh_mon is selected as well because the match below also accepts classes with
                ' the same ID_kh_mon.
                Dim dtAll_LopMon As DataTable = Connect.SelectTable(strSq_All_LopTinChi, False, 60 * 5)
                Dim dtResult As DataTable = doc.Tag

                For i As Integer = 0 To dtResult.Rows.Count - 1
                    Dim dr As DataRow = dtResult.Rows(i)
                    ' Each value goes through ToString and then converts to Integer. A DBNull or
                    ' empty cell therefore raises a conversion error, the Catch shows it, and the
                    ' remaining rows are skipped.
                    Dim id_lop_tc As Integer = dr("ID_lop").ToString()
                    Dim id_mon As Integer = dr("ID_mon").ToString()
                    Dim id_kh_mon As Integer = dr("ID_kh_mon").ToString()
                    Dim id_lops As String = dr("ID_lops").ToString()
                    Dim id_cb As String = dr("ID_cb").ToString() 'Giao vien chu nhiem
                    Dim id_cb2 As String = ""
                    Dim id_cb3 As String = ""
                    Dim id_cb4 As String = ""
                    Dim id_cb5 As String = ""

                    ' Extra teacher columns are read only if the dialog's table has them. When a
                    ' column is absent its value stays empty, and the class's matching column is
                    ' later set to ''.
                    If dtResult.Columns.Contains("ID_cb2") Then
                        id_cb2 = dr("ID_cb2").ToString() 'Giao vien 1
                    End If
                    If dtResult.Columns.Contains("ID_cb3") Then
                        id_cb3 = dr("ID_cb3").ToString() 'Giao vien 2
                    End If
                    If dtResult.Columns.Contains("ID_cb4") Then
                        id_cb4 = dr("ID_cb4").ToString() 'Giao vien 3
                    End If
                    If dtResult.Columns.Contains("ID_cb5") Then
                        id_cb5 = dr("ID_cb5").ToString() 'Giao vien 4
                    End If

                    ' A room id of 0 or less leaves the room of classes and events unchanged,
                    ' because the SQL batch below tests it.
                    Dim id_phong_hoc As Integer = dr("ID_phong_hoc").ToString()

                    Dim drSK As DataRow()
                    If id_lops <> "" Then
                        ' Besides the comma-list tests, a class also matches when its ID_kh_mon
                        ' equals the row's. This lets classes whose list lacks the selected id
                        ' still be updated.
                        drSK = dtAll_LopMon.Select("ID_mon = " & id_mon & " AND ((',' + ID_lops + ',') Like '%," & id_lop_tc & ",%' OR (',' + ID_lops + ',') Like '%," & id_lops & ",%' OR ID_kh_mon = '" & id_kh_mon & "')")
                    Else
                        drSK = dtAll_LopMon.Select("ID_mon = " & id_mon & " AND ((',' + ID_lops + ',') Like '%," & id_lop_tc & ",%' OR ID_kh_mon = '" & id_kh_mon & "')")
                    End If

                    For l As Integer = 0 To drSK.Count - 1
                        ' The batch sets ID_cb on all events of the class only when the teacher id
                        ' is non-empty. It sets ID_phong on both the events and the class only
                        ' when the room is positive. Quotes in id_cb are doubled so the id stays
                        ' one SQL string literal.
                        Dim id_lop As Integer = drSK(l)("ID_lop_tc")

                        'Update giao vien
                        Connect.Execute(" IF Len('" & Replace(id_cb, "'", "''") & "') > 0 " & vbNewLine &
                                         " BEGIN " & vbNewLine &
                                         "     UPDATE PLAN_SukiensTinChi_TC SET ID_cb = '" & Replace(id_cb, "'", "''") & "' WHERE ID_lop_tc = " & id_lop & vbNewLine &
                                         " END " & vbNewLine &
                                         " IF " & id_phong_hoc & " > 0 " & vbNewLine &
                                         " BEGIN " & vbNewLine &
                                         "     UPDATE PLAN_SukiensTinChi_TC SET ID_phong = " & id_phong_hoc & " WHERE ID_lop_tc = " & id_lop & vbNewLine &
                                         "     UPDATE PLAN_LopTinChi_TC SET ID_phong = " & id_phong_hoc & " WHERE ID_lop_tc = " & id_lop & vbNewLine &
                                         " END")

                        ' Unlike the batch above, this update always runs and overwrites all five
                        ' teacher columns of the class. An empty id_cb therefore clears the
                        ' class's ID_cb, while its events keep their old teacher.
                        Connect.Execute(String.Format("UPDATE PLAN_LopTinChi_TC SET ID_cb = '{0}',ID_cb2 ='{1}', ID_cb3 ='{2}', ID_cb4 ='{3}', ID_cb5 = '{4}' WHERE ID_lop_tc = ", Replace(id_cb, "'", "''"), Replace(id_cb2, "'", "''"), Replace(id_cb3, "'", "''"), Replace(id_cb4, "'", "''"), Replace(id_cb5, "'", "''")) & id_lop)

                    Next

                Next
                SplashScreenManager.CloseForm(False)
                MessageBox.Show("Update hoàn thành.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            ' Each class gets two separate Execute calls, and nothing here undoes those already
            ' sent if a later row fails.
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    'Sub to update su kien cho lop chi dinh - khac voi su kien cua lop duoc tao theo giai doan cua ke hoach
    'Giao vien chu nhiem duoc update cho tat ca su kien cua tat ca lop
    Private Sub UpdateGiaoVienChoLopTinChiSuKien(ByVal dr As DataRow)
        ' Copies the homeroom teacher onto every event and onto the class itself, for each class
        ' of the same subject matched below. Any error is shown in a message.
        Try
            Dim id_lop As Integer
            Dim id_mon As Integer
            Dim id_kh_mon As Integer
            Dim id_lops As String
            Dim id_cb As String

            ' Each call reloads the term's events, subjects and classes from the database before
            ' matching a single row.
            _khTuan = New KeHoachTuan_BLL(mID_kh, mTu_tuan, mDen_tuan)
            'Lay danh sach su kien tin chi da dinh nghia
            Dim dtAll_SuKien As DataTable = Connect.SelectTable(" SELECT a.* FROM PLAN_SukiensTinChi_TC a JOIN  PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN  PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc " &
                                                                    " WHERE c.Ky_dang_ky = " & mKy_dang_ky, False, 60 * 5)


            'Lay thong tin ky mon tin chi

            Dim dtAllMon As DataTable = Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & mKy_dang_ky, False, 60 * 5)

            'Lay tat ca lop tin chi cua mot mon
            Dim strSq_All_LopTinChi As String = " Select mtc.ID_mon_tc,mtc.Ky_dang_ky,mtc.ID_mon,mtc.So_tin_chi,ltc.isThuc_hanh, " &
                " ltc.STT_lop, ltc.ID_cb, ltc.ID_phong, ltc.ID_lop_tc, ltc.ID_lop_lt, ltc.Ten_lop_hp, ltc.ID_dts, ltc.ID_lops, " &
                " ltc.Tu_tuan, ltc.Den_tuan, " &
                " ltc.Tu_ngay, ltc.Den_ngay " &
                " FROM PLAN_MonTinChi_TC mtc " &
                " JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc " &
                " AND mtc.Ky_dang_ky = " & mKy_dang_ky

            Dim dtAll_LopMon As DataTable = Connect.SelectTable(strSq_All_LopTinChi, False, 60 * 5)

            ' The row must hold ID_lop, ID_mon, ID_kh_mon, ID_lops and ID_cb. A DBNull in any of
            ' them fails the assignment and ends in the Catch message.
            id_lop = dr("ID_lop")
            id_mon = dr("ID_mon")
            id_kh_mon = dr("ID_kh_mon")
            id_lops = dr("ID_lops")
            id_cb = dr("ID_cb")

            Dim drSK As DataRow()
            If id_lops <> "" Then
                ' Like with no wildcard is an exact comparison, unlike the comma tests in the
                ' button handlers. With ID_lop 12, a class whose ID_lops is '12' matches, but one
                ' with '12,30' does not.
                drSK = dtAll_LopMon.Select("ID_mon = " & id_mon & " AND (ID_lops Like '" & id_lop & "' OR ID_lops Like '" & id_lops & "')")

            Else
                drSK = dtAll_LopMon.Select("ID_mon = " & id_mon & " AND (ID_lops Like '" & id_lop & "')")

            End If

            ' Every matched class of the subject is updated with the same teacher id.
            For l = 0 To drSK.Count - 1
                Dim id_lop_cu_mot_mon As Integer = drSK(l)("ID_lop_tc")

                ' The non-empty test runs on the server against the literal, so an empty teacher
                ' id changes neither the events nor the class.
                Connect.Execute(" IF Len('" & Replace(id_cb, "'", "''") & "') > 0 " & vbNewLine &
                                 " BEGIN " & vbNewLine &
                                 "     UPDATE PLAN_SukiensTinChi_TC SET ID_cb = '" & Replace(id_cb, "'", "''") & "' WHERE ID_lop_tc = " & id_lop_cu_mot_mon & vbNewLine &
                                 "     UPDATE PLAN_LopTinChi_TC SET ID_cb = '" & Replace(id_cb, "'", "''") & "' WHERE ID_lop_tc = " & id_lop_cu_mot_mon & vbNewLine &
                                 " END " _
                                 )
            Next
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    'Sub to update su kien cho lop chi dinh - khac voi su kien cua lop duoc tao theo giai doan cua ke hoach
    Private Sub UpdatePhongHocChoLopTinChiSuKien(ByVal dr As DataRow)
        ' Copies the chosen room onto the events and the class of each matched class of the same
        ' subject. Any error is shown in a message.
        Try
            ' The match below uses the same exact ID_lops comparison as the teacher routine. Here
            ' ID_phong_hoc must also convert to Integer, or the Catch shows the error.
            Dim id_lop As Integer
            Dim id_mon As Integer
            Dim id_kh_mon As Integer
            Dim id_lops As String
            Dim id_phong_hoc As Integer

            _khTuan = New KeHoachTuan_BLL(mID_kh, mTu_tuan, mDen_tuan)
            'Lay danh sach su kien tin chi da dinh nghia
            Dim dtAll_SuKien As DataTable = Connect.SelectTable(" SELECT a.* FROM PLAN_SukiensTinChi_TC a JOIN " &
                                                                " PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " &
                                                                " PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc " &
                                                                " WHERE c.Ky_dang_ky = " & mKy_dang_ky, False, 60 * 5)


            'Lay thong tin ky mon tin chi

            Dim dtAllMon As DataTable = Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & mKy_dang_ky, False, 60 * 5)

            'Lay tat ca lop tin chi cua mot mon
            Dim strSq_All_LopTinChi As String = " Select mtc.ID_mon_tc,mtc.Ky_dang_ky,mtc.ID_mon,mtc.So_tin_chi,ltc.isThuc_hanh, " &
                " ltc.STT_lop, ltc.ID_cb, ltc.ID_phong, ltc.ID_lop_tc, ltc.ID_lop_lt, ltc.Ten_lop_hp, ltc.ID_dts, ltc.ID_lops, " &
                " ltc.Tu_tuan, ltc.Den_tuan, " &
                " ltc.Tu_ngay, ltc.Den_ngay " &
                " FROM PLAN_MonTinChi_TC mtc " &
                " JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc " &
                " AND mtc.Ky_dang_ky = " & mKy_dang_ky

            Dim dtAll_LopMon As DataTable = Connect.SelectTable(strSq_All_LopTinChi, False, 60 * 5)

            ' These reads fail on DBNull or non-numeric ids, and then no class is updated.
            id_lop = dr("ID_lop")
            id_mon = dr("ID_mon")
            id_kh_mon = dr("ID_kh_mon")
            id_lops = dr("ID_lops")
            id_phong_hoc = dr("ID_phong_hoc")

            Dim drSK As DataRow()
            If id_lops <> "" Then
                drSK = dtAll_LopMon.Select("ID_mon = " & id_mon & " AND (ID_lops Like '" & id_lop & "' OR ID_lops Like '" & id_lops & "')")

            Else
                drSK = dtAll_LopMon.Select("ID_mon = " & id_mon & " AND (ID_lops Like '" & id_lop & "')")

            End If

            ' Every matched class of the subject gets the same room id.
            For l = 0 To drSK.Count - 1
                Dim id_lop_cu_mot_mon As Integer = drSK(l)("ID_lop_tc")

                ' The fragments have no line breaks, so the leading spaces are what separate the
                ' IF, BEGIN and both UPDATE statements. A room of 0 or less leaves events and
                ' class unchanged.
                Connect.Execute(" IF " & id_phong_hoc & " > 0 " &
                                 " BEGIN " &
                                 "     UPDATE PLAN_SukiensTinChi_TC SET ID_phong = " & id_phong_hoc & " WHERE ID_lop_tc = " & id_lop_cu_mot_mon &
                                 "     UPDATE PLAN_LopTinChi_TC SET ID_phong = " & id_phong_hoc & " WHERE ID_lop_tc = " & id_lop_cu_mot_mon &
                                 " END " _
                                 )
            Next
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
