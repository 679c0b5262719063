' Takes the classes a user picks in a selection dialog and either creates unscheduled credit-class
' sessions for them or copies their teacher and room onto the matching sections and sessions. Each
' path reads the current registration period's sessions and sections through Connect.SelectTable
' with a five-minute cache. It then matches sections by ID_mon and ID_lops text, and writes
' through SuKien_TinChi_OISP.Insert or through SQL run by Connect.Execute. The form state
' Ky_dang_ky, luDot and the year and week fields must be set first, since they are used to build
' _khTuan and every query. The two buttons depend on the dialog leaving a DataTable in its Tag,
' and ChuaMaLop narrows the loose matching used when sessions are created.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraSplashScreen
Imports ESS.Objects
Imports ESS.Bussines
Imports ESSConnect
Imports System.Text.RegularExpressions
Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates missing unplaced sessions for every section matched to the chosen classes, one batch
    ''' per plan phase, and counts sessions already stored for the same section and weeks so they
    ''' are not created twice.
    ''' </summary>
    Private Sub btnTaoSuKien_Click(sender As Object, e As EventArgs) Handles btnTaoSuKien.Click
        Try
            Dim dtSukien As DataTable = grcDanhSach.DataSource
            ' The dialog works on a copy of the grid's table, so its edits do not reach the grid.
            ' It reports a choice by leaving a DataTable in Tag, and a Nothing Tag means nothing
            ' happens.
            Dim frm As New lorlaVia_LuaChonLopMonHanhChinh(dtSukien.Copy)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If frm.Tag IsNot Nothing Then
                ' The wait form opens before the period check, so the early Exit Sub paths below
                ' depend on the Finally block to close it.
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                Dim danhsachChecked As New List(Of Integer)
                Dim mMonTinChiBusiness As New MonTinChi_Bussines
                ' Ky_dang_ky of 0 or an empty period box means no registration period is chosen,
                ' and every query below filters on Ky_dang_ky.
                If Ky_dang_ky = 0 Or luDot.Text = "" Then
                    MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                    Exit Sub
                End If
                Dim Mess = "Xác nhận gen sự kiện theo tiến độ " & vbCrLf & "Bạn có muốn tiếp tục ?"
                If DialogResult.No = MessageBox.Show(Mess, "Vui lòng đọc nội dung bên dưới", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then Exit Sub
                ' _khTuan is rebuilt from the form's current year and week range on each run and
                ' passed to GetDanhSachGiaiDoan, so phases follow the present settings.
                _khTuan = New KeHoachTuan_BLL(mTu_nam, mDen_nam, Tu_tuan, Den_tuan)
                ' Holds every session already stored for the period. It is the tally of existing
                ' sessions per section and week span, and rows inserted below are added to it.
                Dim dtCheck As DataTable = Connect.SelectTable(" SELECT a.* FROM PLAN_SukiensTinChi_TC a JOIN " &
                                                       " PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " &
                                                       " PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc " &
                                                       " WHERE c.Ky_dang_ky = " & Ky_dang_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim dtMonTinChi As DataTable = Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & Ky_dang_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim scl As String = "Select mtc.ID_mon_tc,mtc.Ky_dang_ky,mtc.ID_mon,mtc.So_tin_chi,ltc.isThuc_hanh, " &
                    "ltc.STT_lop, ltc.ID_cb, ltc.ID_phong, ltc.ID_lop_tc, ltc.ID_lop_lt, ltc.Ten_lop_hp, ltc.ID_dts, ltc.ID_lops, " &
                    "ltc.Tu_tuan, ltc.Den_tuan, " &
                    "ltc.Tu_ngay, ltc.Den_ngay " &
                    "FROM PLAN_MonTinChi_TC mtc " &
                    "JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc " &
                    "AND mtc.Ky_dang_ky = " & Ky_dang_ky
                ' Every section of the period together with its subject's ID_mon and the ID_lops
                ' text used for matching classes to sections.
                Dim tbLoptinchi As DataTable = Connect.SelectTable(scl, False, CacheConnect.CacheExpiryTime.FiveMinutes)

                Dim dtLops As DataTable = frm.Tag
                For i As Integer = 0 To dtLops.Rows.Count - 1
                    Dim dro As DataRow = dtLops.Rows(i)
                    ' Each dialog row must carry ID_lop, ID_mon, ID_kh_mon and ID_lops. A DBNull
                    ' in any of them throws and ends the run through the Catch.
                    Dim ID_lop As Integer = dro("ID_lop")
                    Dim ID_mon As Integer = dro("ID_mon")
                    Dim ID_kh_mon As Integer = dro("ID_kh_mon")
                    Dim ID_lops As String = dro("ID_lops")
                    Dim drsltcs() As DataRow
                    ' With a non-empty ID_lops, a section matches on either the single class id or
                    ' the class's whole ID_lops text.
                    If ID_lops <> "" Then
                        ' The wildcards make this a contains match on the section's ID_lops text,
                        ' unlike the update handlers, which use no wildcards. Matches that sit
                        ' inside a longer number are then dropped.
                        drsltcs = tbLoptinchi.Select("ID_mon = " & ID_mon & " AND (ID_lops Like '%" & ID_lop & "%' OR ID_lops Like '%" & ID_lops & "%')")
                        ' For example, ID_lop 13 against a section whose ID_lops is "12,135"
                        ' passes the Like filter but fails ChuaMaLop, because the 13 is followed
                        ' by the digit 5.
                        drsltcs = drsltcs.Where(Function(r) ChuaMaLop(r("ID_lops"), ID_lop.ToString()) OrElse ChuaMaLop(r("ID_lops"), ID_lops)).ToArray()
                    Else
                        drsltcs = tbLoptinchi.Select("ID_mon = " & ID_mon & " AND (ID_lops Like '%" & ID_lop & "%')")
                        drsltcs = drsltcs.Where(Function(r) ChuaMaLop(r("ID_lops"), ID_lop.ToString())).ToArray()
                    End If
                    For j As Integer = 0 To drsltcs.Count - 1
                        Dim ID_lop_tc As Integer = drsltcs(j).Item("ID_lop_tc")
                        ' ID_cb and ID_phong are copied from the section onto each new session,
                        ' and a DBNull in either throws into the Catch.
                        Dim ID_cb As String = drsltcs(j).Item("ID_cb")
                        Dim ID_phong As Integer = drsltcs(j).Item("ID_phong")
                        ' Phases come from the plan of ID_kh_mon and are fetched again for each
                        ' matched section. A section whose plan has no phases gets no sessions.
                        Dim dsgd As List(Of Giai_doan) = GetDanhSachGiaiDoan(ID_kh_mon, dtLops, _khTuan)

                        If dsgd.Count > 0 Then
                            Dim mSuKien As New SuKien_TinChi_OISP
                            For Each gd As Giai_doan In dsgd
                                ' Noi_dung is read as slash-separated period counts and only the
                                ' numeric pieces are summed, so "3/4" gives mTiet 7 and a
                                ' non-numeric piece adds nothing.
                                Dim tiet() As String = gd.Noi_dung.Split("/")
                                Dim mTiet As Integer = 0
                                For idx As Integer = 0 To tiet.Length - 1
                                    If IsNumeric(tiet(idx)) Then
                                        mTiet += tiet(idx)
                                    End If
                                Next

                                ' buoi is the ceiling of mTiet / 5 and xBuoi is the even share per
                                ' session. mTiet 7 gives buoi 2 and xBuoi 3, and mTiet 10 gives
                                ' buoi 2 and xBuoi 5. With mTiet 0, buoi stays 0 and no session is
                                ' made.
                                Dim buoi As Integer = Fix(mTiet / 5)
                                If (buoi * 5) < mTiet Then buoi += 1
                                Dim xTiet As Integer = 0
                                Dim xBuoi As Integer = 0
                                If buoi > 0 Then xBuoi = Fix(mTiet / buoi)


                                ' Stored sessions of this section with exactly these phase weeks
                                ' are taken off buoi, and their periods start the xTiet total, so
                                ' running the button again adds only what is still missing.
                                Dim dr() As DataRow = dtCheck.Select("ID_lop_tc = " & ID_lop_tc & " AND Tu_tuan = " & gd.Tu_tuan & " AND Den_tuan = " & gd.Den_tuan)
                                Dim sbuoi As Integer = dr.Count
                                For xx As Integer = 0 To dr.Length - 1
                                    xTiet += CInt(dr(xx).Item("So_tiet"))
                                Next
                                buoi -= sbuoi
                                ' When stored sessions already meet or exceed the planned count,
                                ' buoi is floored at zero and this phase adds nothing.
                                If buoi < 0 Then
                                    buoi = 0
                                End If
                                For heso As Integer = 1 To buoi
                                    xTiet = xTiet + xBuoi
                                    Dim Su_kienBO As New Su_kienModel()
                                    Su_kienBO.ID_lop_tc = ID_lop_tc
                                    Su_kienBO.isXep = False
                                    Su_kienBO.So_phong = String.Empty
                                    Su_kienBO.So_phong_th = String.Empty
                                    Su_kienBO.So_tiet = xBuoi
                                    ' xTiet counts periods handed out so far. When what is left
                                    ' after this session is below a full share, the leftover is
                                    ' added here. Tracing mTiet 7 and xBuoi 3 with no stored
                                    ' sessions: the first session leaves 4 and gets 3, and the
                                    ' second leaves 1 and gets 3 + 1 = 4, for a total of 7.
                                    If (mTiet - xTiet) < xBuoi Then
                                        Su_kienBO.So_tiet = xBuoi + (mTiet - xTiet)
                                    End If

                                    ' Thu and Tiet of -1 together with isXep False mark the
                                    ' session as created but not yet placed on a weekday or
                                    ' period.
                                    Su_kienBO.Thu = -1
                                    Su_kienBO.Tiet = -1
                                    Su_kienBO.ID_cb = ID_cb
                                    Su_kienBO.ID_phong = ID_phong
                                    Su_kienBO.Tu_tuan = gd.Tu_tuan
                                    Su_kienBO.Den_tuan = gd.Den_tuan

                                    ' Insert returns the new session's ID, which is kept on the
                                    ' model and written into the tally row below.
                                    Su_kienBO.ID = mSuKien.Insert(Su_kienBO)
                                    ' Adding the new session to dtCheck stops a later selected
                                    ' class that matches the same section and phase weeks from
                                    ' creating these sessions a second time within this run.
                                    Dim drt As DataRow = dtCheck.NewRow
                                    drt("ID") = Su_kienBO.ID
                                    drt("ID_lop_tc") = Su_kienBO.ID_lop_tc
                                    drt("So_tiet") = Su_kienBO.So_tiet
                                    drt("Thu") = -1
                                    drt("Tiet") = -1
                                    drt("ID_cb") = Su_kienBO.ID_cb
                                    drt("ID_phong") = Su_kienBO.ID_phong
                                    drt("Tu_tuan") = Su_kienBO.Tu_tuan
                                    drt("Den_tuan") = Su_kienBO.Den_tuan
                                    dtCheck.Rows.Add(drt)
                                Next
                            Next
                        End If
                    Next
                Next
                MessageBox.Show("Tạo tự động hoàn thành.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' An exception stops the run at that point, and sessions inserted before it are not
            ' removed here.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Copies each chosen class's teacher and room, taken from the dialog's rows, onto its matching
    ''' sections and all of their sessions.
    ''' </summary>
    Private Sub btnUpdateGiaoVienTheoKeHoach_Click(sender As Object, e As EventArgs) Handles btnUpdateGiaoVienTheoKeHoach.Click
        Try
            Dim dtSukien As DataTable = grcDanhSach.DataSource
            Dim frm As New lorlaVia_LuaChonLopMonHanhChinh(dtSukien.Copy)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If frm.Tag IsNot Nothing Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                Dim danhsachChecked As New List(Of Integer)
                Dim mMonTinChiBusiness As New MonTinChi_Bussines
                ' This is the same period check as in the generate handler, and the Finally block
                ' closes the wait form on this early exit.
                If Ky_dang_ky = 0 Or luDot.Text = "" Then
                    MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                    Exit Sub
                End If
                Dim Mess = "Xác nhận update sự kiện" & vbCrLf & "Bạn có muốn tiếp tục ?"
                If DialogResult.No = MessageBox.Show(Mess, "Vui lòng đọc nội dung bên dưới", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then Exit Sub
                _khTuan = New KeHoachTuan_BLL(mTu_nam, mDen_nam, Tu_tuan, Den_tuan)

                Dim dtCheck As DataTable = Connect.SelectTable(" SELECT a.* FROM PLAN_SukiensTinChi_TC a JOIN " &
                                                       " PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " &
                                                       " PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc " &
                                                       " WHERE c.Ky_dang_ky = " & Ky_dang_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim dtMonTinChi As DataTable = Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & Ky_dang_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim scl As String = " Select mtc.ID_mon_tc,mtc.Ky_dang_ky,mtc.ID_mon,mtc.So_tin_chi,ltc.isThuc_hanh, " &
                    " ltc.STT_lop, ltc.ID_cb, ltc.ID_phong, ltc.ID_lop_tc, ltc.ID_lop_lt, ltc.Ten_lop_hp, ltc.ID_dts, ltc.ID_lops, " &
                    " ltc.Tu_tuan, ltc.Den_tuan, " &
                    " ltc.Tu_ngay, ltc.Den_ngay " &
                    " FROM PLAN_MonTinChi_TC mtc " &
                    " JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc " &
                    " AND mtc.Ky_dang_ky = " & Ky_dang_ky
                Dim tbLoptinchi As DataTable = Connect.SelectTable(scl, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim dtLops As DataTable = frm.Tag
                For index As Integer = 0 To dtLops.Rows.Count - 1
                    Dim dro = dtLops.Rows(index)
                    Dim ID_lop As Integer = dro("ID_lop")
                    Dim ID_mon As Integer = dro("ID_mon")
                    Dim ID_kh_mon As Integer = dro("ID_kh_mon")
                    Dim ID_lops As String = dro("ID_lops")
                    ' CStr(CLng(...)) turns the numeric cell into plain integer text for the SQL
                    ' below. A DBNull cell throws and ends the whole run through the Catch.
                    Dim ID_cb As String = CStr(CLng(dro("ID_cb")))
                    Dim ID_phong_hoc As Integer = dro("ID_phong_hoc")
                    Dim drsltcs() As DataRow
                    If ID_lops <> "" Then
                        ' Without wildcards, Like is a comparison of the whole text, so a section
                        ' matches only when its ID_lops equals the class id or the class's full
                        ' ID_lops text.
                        drsltcs = tbLoptinchi.Select("ID_mon = " & ID_mon & " AND (ID_lops Like '" & ID_lop & "' OR ID_lops Like '" & ID_lops & "')")
                    Else
                        drsltcs = tbLoptinchi.Select("ID_mon = " & ID_mon & " AND (ID_lops Like '" & ID_lop & "')")
                    End If

                    For j As Integer = 0 To drsltcs.Count - 1
                        Dim ID_lop_tc As Integer = drsltcs(j).Item("ID_lop_tc")

                        ' Each value is written only when it is greater than zero, so a class row
                        ' with ID_cb or ID_phong_hoc of 0 leaves that field unchanged. Both tables
                        ' are updated together, so the sessions and their section carry the same
                        ' teacher and room.
                        Connect.Execute(" IF " & ID_cb & " > 0 " &
                                         " BEGIN " &
                                         "     UPDATE PLAN_SukiensTinChi_TC SET ID_cb = " & ID_cb &
                                         " WHERE ID_lop_tc = " & ID_lop_tc & "     UPDATE PLAN_LopTinChi_TC SET ID_cb = " & ID_cb & " WHERE ID_lop_tc = " & ID_lop_tc &
                                         " END " &
                                         " IF " & ID_phong_hoc & " > 0 " &
                                         " BEGIN " &
                                         "     UPDATE PLAN_SukiensTinChi_TC SET ID_phong = " & ID_phong_hoc & " WHERE ID_lop_tc = " & ID_lop_tc & "     UPDATE PLAN_LopTinChi_TC SET ID_phong = " & ID_phong_hoc & " WHERE ID_lop_tc = " & ID_lop_tc &
                                         " END")
                    Next
                Next
                Thongbao("Update hoàn thành.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' An exception ends the loop, and updates already run for earlier sections are not
            ' undone here.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Copies only the row's teacher to its matching sections and their sessions. Any exception is
    ''' shown in a message, and a failure partway leaves earlier sections updated.
    ''' </summary>
    Private Sub UpdateGiaoVienChoLopTinChiSuKien(dr As DataRow)
        Try
            ' Period data is reloaded on each call, so the current Ky_dang_ky decides which
            ' sections can match.
            _khTuan = New KeHoachTuan_BLL(mTu_nam, mDen_nam, Tu_tuan, Den_tuan)
            Dim dtCheck As DataTable = Connect.SelectTable(" SELECT a.* FROM PLAN_SukiensTinChi_TC a JOIN " &
                                                           " PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " &
                                                           " PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc " &
                                                           " WHERE c.Ky_dang_ky = " & Ky_dang_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim dtMonTinChi As DataTable = Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & Ky_dang_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim scl As String = " Select mtc.ID_mon_tc,mtc.Ky_dang_ky,mtc.ID_mon,mtc.So_tin_chi,ltc.isThuc_hanh, " &
                    " ltc.STT_lop, ltc.ID_cb, ltc.ID_phong, ltc.ID_lop_tc, ltc.ID_lop_lt, ltc.Ten_lop_hp, ltc.ID_dts, ltc.ID_lops, " &
                    " ltc.Tu_tuan, ltc.Den_tuan, " &
                    " ltc.Tu_ngay, ltc.Den_ngay " &
                    " FROM PLAN_MonTinChi_TC mtc " &
                    " JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc " &
                    " AND mtc.Ky_dang_ky = " & Ky_dang_ky
            Dim tbLoptinchi As DataTable = Connect.SelectTable(scl, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' The row must carry ID_lop, ID_mon, ID_kh_mon, ID_lops and ID_cb, and a missing
            ' column or DBNull value throws into the Catch.
            Dim ID_lop As Integer = dr("ID_lop")
            Dim ID_mon As Integer = dr("ID_mon")
            Dim ID_kh_mon As Integer = dr("ID_kh_mon")
            Dim ID_lops As String = dr("ID_lops")
            Dim ID_cb As String = CStr(CLng(dr("ID_cb")))
            Dim drsltcs() As DataRow
            ' Matching is the whole-text comparison used by the update button, not the contains
            ' match used when sessions are created.
            If ID_lops <> "" Then
                drsltcs = tbLoptinchi.Select("ID_mon = " & ID_mon & " AND (ID_lops Like '" & ID_lop & "' OR ID_lops Like '" & ID_lops & "')")
            Else
                drsltcs = tbLoptinchi.Select("ID_mon = " & ID_mon & " AND (ID_lops Like '" & ID_lop & "')")
            End If

            For j As Integer = 0 To drsltcs.Count - 1
                Dim ID_lop_tc As Integer = drsltcs(j).Item("ID_lop_tc")

                ' Nothing is written when ID_cb is 0 or less, so a row without a teacher keeps the
                ' current assignments.
                Connect.Execute(" IF " & ID_cb & " > 0 " &
                                " BEGIN " &
                                "     UPDATE PLAN_SukiensTinChi_TC SET ID_cb = " & ID_cb &
                                " WHERE ID_lop_tc = " & ID_lop_tc & "     UPDATE PLAN_LopTinChi_TC SET ID_cb = " & ID_cb & " WHERE ID_lop_tc = " & ID_lop_tc &
                                " END ")
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Copies only the row's room to its matching sections and their sessions. Any exception is
    ''' shown in a message, and a failure partway leaves earlier sections updated.
    ''' </summary>
    Private Sub UpdatePhongHocChoLopTinChiSuKien(dr As DataRow)

        Try
            _khTuan = New KeHoachTuan_BLL(mTu_nam, mDen_nam, Tu_tuan, Den_tuan)
            Dim dtCheck As DataTable = Connect.SelectTable(" SELECT a.* FROM PLAN_SukiensTinChi_TC a JOIN " &
                                                           " PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " &
                                                           " PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc " &
                                                           " WHERE c.Ky_dang_ky = " & Ky_dang_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            Dim dtMonTinChi As DataTable = Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & Ky_dang_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim scl As String = " Select mtc.ID_mon_tc,mtc.Ky_dang_ky,mtc.ID_mon,mtc.So_tin_chi,ltc.isThuc_hanh, " &
                " ltc.STT_lop, ltc.ID_cb, ltc.ID_phong, ltc.ID_lop_tc, ltc.ID_lop_lt, ltc.Ten_lop_hp, ltc.ID_dts, ltc.ID_lops, " &
                " ltc.Tu_tuan, ltc.Den_tuan, " &
                " ltc.Tu_ngay, ltc.Den_ngay " &
                " FROM PLAN_MonTinChi_TC mtc " &
                " JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc " &
                " AND mtc.Ky_dang_ky = " & Ky_dang_ky
            Dim tbLoptinchi As DataTable = Connect.SelectTable(scl, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            Dim ID_lop As Integer = dr("ID_lop")
            Dim ID_mon As Integer = dr("ID_mon")
            Dim ID_kh_mon As Integer = dr("ID_kh_mon")
            Dim ID_lops As String = dr("ID_lops")
            ' ID_phong_hoc must hold a non-null number, and a DBNull cell throws into the Catch
            ' before any update runs.
            Dim ID_phong_hoc As Integer = dr("ID_phong_hoc")
            Dim drsltcs() As DataRow
            If ID_lops <> "" Then
                drsltcs = tbLoptinchi.Select("ID_mon = " & ID_mon & " AND (ID_lops Like '" & ID_lop & "' OR ID_lops Like '" & ID_lops & "')")
            Else
                drsltcs = tbLoptinchi.Select("ID_mon = " & ID_mon & " AND (ID_lops Like '" & ID_lop & "')")
            End If

            For j As Integer = 0 To drsltcs.Count - 1
                Dim ID_lop_tc As Integer = drsltcs(j).Item("ID_lop_tc")
                ' Only a room id above zero is written, to the sessions and to their section
                ' together.
                Connect.Execute(" IF " & ID_phong_hoc & " > 0 " &
                                 " BEGIN " &
                                 "     UPDATE PLAN_SukiensTinChi_TC SET ID_phong = " & ID_phong_hoc & " WHERE ID_lop_tc = " & ID_lop_tc & "     UPDATE PLAN_LopTinChi_TC SET ID_phong = " & ID_phong_hoc & " WHERE ID_lop_tc = " & ID_lop_tc &
                                 " END ")
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when ma appears in danhSach with no digit directly on either side, so "12" is
    ''' found in "12,135" but "13" is not. A Nothing or DBNull list or an empty ma gives False, and
    ''' ma is escaped so it is matched literally.
    ''' </summary>
    Private Shared Function ChuaMaLop(ByVal danhSach As Object, ByVal ma As String) As Boolean
        If danhSach Is Nothing OrElse IsDBNull(danhSach) OrElse String.IsNullOrEmpty(ma) Then Return False
        Return Regex.IsMatch(CStr(danhSach), "(^|\D)" & Regex.Escape(ma) & "(\D|$)")
    End Function
End Class
