' Lists the credit-class sessions within the selected administrative classes and draws a
' period-by-weekday timetable for one chosen session, marking clashes in each cell. The
' constructor stores the business object and reads the credit-class and session lists into
' mListLopTinChi and mListSuKien, which both loaders read, so it must run before either loader.
' FillComboDaoTao fills the filter combos and attaches a checkbox selection to the class lookup.
' Each change to that selection rewrites mID_lops and calls LoadLopTinChi to rebuild the session
' grid. LoadLich uses mID and mID_lop_tc to build the timetable grid and then calls
' LoadLichPhamVi.
Imports API.CommonMessage
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports Newtonsoft.Json
Imports ESS.Bussines
Imports ESS.Objects
Imports ESS.Utils
Imports ESS.DBManager
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Session
Imports DevExpress.XtraGrid.Columns
Partial Public Class frmXepLichThuCong_New_List
    Inherits System.Windows.Forms.Form

    Private mClearly As Boolean = True
    Private mAutoSouce As New AutoCompleteStringCollection
    ''' <summary>
    ''' Credit class whose scheduled sessions LoadLich writes as "#n" labels into the timetable
    ''' cells; the constructor sets it.
    ''' </summary>
    Private mID_lop_tc As Integer = 0
    ''' <summary>
    ''' Session ID that LoadLich looks up; while it is -1 and no session has that ID, the timetable
    ''' grid is cleared.
    ''' </summary>
    Private mID As Integer = -1
    Private mTu_tuan As Integer = 0
    Private mDen_tuan As Integer = 100
    Public mListSuKienThayDoi As New List(Of Su_kienModel)
    Public mListSuKienReThayDoi As New List(Of Su_kienModel)
    ''' <summary>
    ''' Period range 0 to 16 gives LoadLich 17 rows, shown as periods 1 to 17.
    ''' </summary>
    Private mTiet_bat_dau As Integer = 0
    Private mTiet_ket_thuc As Integer = 16
    ''' <summary>
    ''' Day range 0 to 6 gives seven column groups, Thu_0 to Thu_6, in the timetable table.
    ''' </summary>
    Private mThu_bat_dau As Integer = 0
    Private mThu_ket_thuc As Integer = 6
    Private loader As Boolean = False

    ''' <summary>
    ''' Fills the program, faculty and intake combos and the class lookup for the current term, then
    ''' attaches a checkbox selection to that lookup.
    ''' </summary>
    Private Sub FillComboDaoTao()
        FillHe(cmbHe)
        FillKhoa(cmbKhoa, 0, 0)
        FillKhoahoc(cmbKhoaHoc, 0, 0)

        FillLockUpEditLopTKB(luLop, 0, 0, 0, 0, 0, Hoc_ky, Nam_hoc)

        ' The handler is attached before the selection object exists; it returns early until Tag
        ' is set below.
        AddHandler luLop.CustomDisplayText, AddressOf luLop_CustomColumnDisplayText
        luLop.Properties.PopulateViewColumns()
        gridCheckLopHanhChinh = New GridCheckMarksSelection(luLop.Properties)
        AddHandler gridCheckLopHanhChinh.SelectionChanged, AddressOf luLop_SelectionChanged
        ' The display-text handler finds the selection through this Tag, so Tag must hold the same
        ' object that raises SelectionChanged.
        luLop.Properties.Tag = gridCheckLopHanhChinh
        ' The combos are filled first and only then set to the values passed to the constructor,
        ' so each value is chosen from a loaded list.
        cmbHe.SelectedValue = mID_he
        cmbKhoa.SelectedValue = mID_khoa
        cmbKhoaHoc.SelectedValue = mKhoa_hoc
    End Sub

    ''' <summary>
    ''' Builds the lookup's display text from the checked rows and stores their IDs in mID_lops. It
    ''' handles both the editor itself and its repository item, because the selection is kept in a
    ''' different Tag for each.
    ''' </summary>
    Private Sub luLop_CustomColumnDisplayText(ByVal sender As Object, ByVal e As CustomDisplayTextEventArgs)
        Try
            Dim tbname As New System.Text.StringBuilder
            Dim tbid As New System.Text.StringBuilder
            Dim edit As GridCheckMarksSelection
            If TypeOf sender Is GridLookUpEdit Then
                edit = TryCast(TryCast(sender, GridLookUpEdit).Properties.Tag, GridCheckMarksSelection)
            Else
                edit = TryCast(TryCast(sender, RepositoryItemGridLookUpEdit).Tag, GridCheckMarksSelection)
            End If
            If edit Is Nothing Then
                Return
            End If

            ' A separator is added only once text exists. Rows "A" (ID 3) and "B" (ID 7) give the
            ' text "A, B" and the IDs "3,7".
            For Each row As DataRowView In edit.Selection
                If (tbname.ToString().Length > 0) Then
                    tbname.Append(", ")
                    tbid.Append(",")
                End If
                Dim r As DataRow
                r = row.Row
                tbname.Append(r.Item("Ten_lop"))
                tbid.Append(r.Item("ID_lop"))
            Next row
            e.DisplayText = tbname.ToString
            mID_lops = tbid.ToString
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Runs when the checked rows change. It writes the same name and ID lists as the display-text
    ''' handler and then reloads the session grid.
    ''' </summary>
    Private Sub luLop_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Only acts while a grid lookup has focus, because the text is written to
            ' ActiveControl.
            If TypeOf ActiveControl Is GridLookUpEdit Then
                Dim tbname As New System.Text.StringBuilder
                Dim tbid As New System.Text.StringBuilder
                For Each row As DataRowView In (TryCast(sender, GridCheckMarksSelection)).Selection
                    If (tbname.ToString().Length > 0) Then
                        tbname.Append(", ")
                        tbid.Append(",")
                    End If
                    Dim r As DataRow
                    r = row.Row
                    tbname.Append(r.Item("Ten_lop"))
                    tbid.Append(r.Item("ID_lop"))
                Next row

                TryCast(ActiveControl, GridLookUpEdit).Text = tbname.ToString
                mID_lops = tbid.ToString

                ' mID_lops has just been updated, so the class list is rebuilt for the new
                ' selection.
                LoadLopTinChi()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Keeps the business object and the filter values. The credit-class and session lists are read
    ''' here once, and the loaders below work from these lists.
    ''' </summary>
    Public Sub New(bllThoiKhoaBieu As ThoiKhoaBieu_OISP, Optional mkhMonCT As KehoachMonChiTiet_BLL = Nothing, Optional ID_lop_tc As Integer = 0, Optional ID_kh_tuan As Integer = 0, Optional ID_he As Integer = 0, Optional ID_khoa As Integer = 0, Optional Khoa_hoc As Integer = 0, Optional ID_chuyen_nganh As Integer = 0, Optional ID_lops As String = "")
        InitializeComponent()
        mbllThoiKhoaBieu = bllThoiKhoaBieu
        mListLopTinChi = mbllThoiKhoaBieu.bllLopTinChi.GetListLopTinChi
        mID_lop_tc = ID_lop_tc
        mListSuKien = mbllThoiKhoaBieu.GetListSuKien

        mID_kh_tuan = ID_kh_tuan
        mID_he = ID_he
        mID_khoa = ID_khoa
        mID_chuyen_nganh = ID_chuyen_nganh
        mID_lops = ID_lops
        mKhoa_hoc = Khoa_hoc
        mKy_dang_ky = Ky_dang_ky
        Me.mkhMonCT = mkhMonCT

    End Sub
    ''' <summary>
    ''' Rebuilds the session grid, one row per session of each credit class that passes the scope
    ''' and subject checks, and restores the previous scroll position.
    ''' </summary>
    Private Sub LoadLopTinChi()
        ' Runs before the loop, ahead of the IsContainPhamVi checks on each class.
        AddPhamvi()
        Dim dtSuKien As New DataTable
        ' Taken before rebinding so the same top row can be restored afterwards.
        Dim top As Integer = grvSuKien.TopRowIndex
        dtSuKien.TableName = "dtSuKien"
        dtSuKien.Columns.Add("Chon", GetType(Boolean))
        dtSuKien.Columns.Add("Locked", GetType(Boolean))
        dtSuKien.Columns.Add("ID_lop_tc", GetType(Integer))
        dtSuKien.Columns.Add("Loai_lop", GetType(String))
        dtSuKien.Columns.Add("Ten_lop_tc", GetType(String))
        dtSuKien.Columns.Add("Si_so", GetType(Integer))
        dtSuKien.Columns.Add("ID", GetType(Integer))
        dtSuKien.Columns.Add("Tu_tuan", GetType(Integer))
        dtSuKien.Columns.Add("Den_tuan", GetType(Integer))
        dtSuKien.Columns.Add("ID_cb", GetType(String))
        dtSuKien.Columns.Add("ID_phong", GetType(Integer))
        dtSuKien.Columns.Add("So_tiet", GetType(Integer))
        dtSuKien.Columns.Add("Buoi_hoc", GetType(String))
        dtSuKien.Columns.Add("So_phong", GetType(String))
        dtSuKien.Columns.Add("Ma_cb", GetType(String))
        dtSuKien.Columns.Add("Ho_ten", GetType(String))
        dtSuKien.Columns.Add("Ten_mon", GetType(String))
        dtSuKien.Columns.Add("ID_mon", GetType(Integer))
        dtSuKien.Columns.Add("Thu", GetType(String))
        dtSuKien.Columns.Add("Tiet", GetType(String))
        dtSuKien.Columns.Add("Nhom_tu_chon", GetType(Integer))
        dtSuKien.Columns.Add("Ca_hoc", GetType(String))
        dtSuKien.Columns.Add("So_tiet_da_xep", GetType(Integer))

        ' Returns before binding, so the grid keeps whatever data it showed before.
        If IsNothing(mListLopTinChi) Then
            Return
        End If

        For Each bcb In mListLopTinChi
            Dim containsPhamVi As Boolean = False
            If IsContainPhamVi(bcb.ID_lops) Then
                containsPhamVi = True
            End If
            ' A class is listed only when its classes fall within scope and IsKhoaBoMon accepts
            ' its subject; if either check fails, the class is skipped.
            If IsKhoaBoMon(bcb.ID_mon) = False And containsPhamVi = True Then
                containsPhamVi = False
            End If
            If Not IsNothing(bcb) And containsPhamVi Then
                Dim lstSuKien = mListSuKien.Where(Function(x) x.ID_lop_tc = bcb.ID_lop_tc).OrderBy(Function(x) x.Buoi_so).ToList
                Dim So_tiet_da_xep As Integer = 0
                For Each sk In lstSuKien
                    ' A negative day or period, or a week of 0 or less, skips the session, so it
                    ' adds nothing to the blocked-day count.
                    If sk.Thu < 0 Then

                        Continue For
                    End If
                    If sk.Tiet < 0 Then

                        Continue For
                    End If
                    If sk.Tu_tuan <= 0 Then

                        Continue For
                    End If
                    If sk.Den_tuan <= 0 Then

                        Continue For
                    End If
                    ' The list of counted weeks starts empty for each session, so the
                    ' de-duplication applies within one session only.
                    Dim tuanDaTru As New List(Of String)
                    For Each _LichBanPhanBo As DataRow In mdtLichBanNgayNghi.Rows
                        If IsNumeric(_LichBanPhanBo("Tu_tuan").ToString) = False Then

                            Continue For
                        End If
                        If IsNumeric(_LichBanPhanBo("Den_tuan").ToString) = False Then

                            Continue For
                        End If
                        ' A blocked-day row counts when its day list contains the session's day
                        ' and the week ranges overlap. For a session in weeks 3 to 10 and a row
                        ' for week 5, 5 <= 10 and 5 >= 3, so the session's periods are added.
                        If _LichBanPhanBo("Thus").ToString.Split(",").Contains(sk.Thu) _
                            And _LichBanPhanBo("Tu_tuan") <= sk.Den_tuan And _LichBanPhanBo("Den_tuan") >= sk.Tu_tuan _
                            And Not tuanDaTru.Contains(_LichBanPhanBo("Tu_tuan").ToString) Then
                            ' Periods are added once per blocked week, so a day covered by two
                            ' blocked-day rows is counted once.
                            tuanDaTru.Add(_LichBanPhanBo("Tu_tuan").ToString)
                            So_tiet_da_xep += sk.So_tiet

                        End If

                    Next


                Next
                For Each class_Event In lstSuKien
                    Dim r As DataRow = dtSuKien.NewRow
                    Dim Tuan_thu_trong_ky = GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue)
                    r("Chon") = False

                    ' A session tied to a lecture class (ID_lop_lt > 0), or a class flagged as
                    ' practical, is shown as TH; every other session is LT.
                    If class_Event.ID_lop_lt > 0 Or bcb.isThuc_hanh Then
                        r("Loai_lop") = "TH"
                    Else
                        r("Loai_lop") = "LT"
                    End If

                    r("ID_lop_tc") = class_Event.ID_lop_tc
                    r("Ten_lop_tc") = bcb.Ten_lop_tc
                    r("Si_so") = bcb.Si_so
                    r("ID_cb") = class_Event.ID_cb.ToString
                    r("ID_phong") = class_Event.ID_phong
                    r("Ho_ten") = class_Event.Ho_ten
                    r("Ma_cb") = class_Event.Ma_cb
                    r("Ten_mon") = bcb.Ten_mon & " ( TC: " & bcb.So_tin_chi & "/ LT: " & bcb.Ly_thuyet & "/ TH: " & bcb.Thuc_hanh & " )"
                    r("ID_mon") = bcb.ID_mon
                    If bcb.Nhom_tu_chon > 0 Then
                        r("Nhom_tu_chon") = bcb.Nhom_tu_chon

                    End If
                    r("ID") = class_Event.ID

                    r("Buoi_hoc") = "#" & class_Event.Buoi_so
                    ' Week numbers pass through unchanged, so these columns hold the session's
                    ' week numbers within the term.
                    r("Tu_tuan") = ConvertTuanThu_OISP_ToNamViet(class_Event.Tu_tuan_trong_dot)
                    r("Den_tuan") = ConvertTuanThu_OISP_ToNamViet(class_Event.Den_tuan_trong_dot)
                    r("So_tiet") = class_Event.So_tiet
                    r("So_phong") = class_Event.So_phong


                    ' Tiet is zero-based. Tiet 2 with So_tiet 3 shows as "3-5"; a negative Tiet
                    ' leaves the cell empty.
                    If class_Event.Tiet > -1 Then
                        r("Tiet") = class_Event.Tiet + 1 & "-" & class_Event.Tiet + class_Event.So_tiet
                    End If
                    ' Thu is zero-based and shown as a weekday number: 0 shows as 2, and so on.
                    If class_Event.Thu > -1 Then
                        r("Thu") = class_Event.Thu + 2
                    End If
                    ' Thu 6 gives 8, which replaces the number with "CN".
                    If class_Event.Thu + 2 = 8 Then
                        r("Thu") = "CN"
                    End If
                    r("Ca_hoc") = bcb.Ca_hoc

                    'tổng số tiết đã xếp lịch khác ( đã xếp toàn bộ tất cả các buổi, hoặc một buổi bất kỳ )
                    r("So_tiet_da_xep") = bcb.So_tiet_da_xep - So_tiet_da_xep
                    ' The class's scheduled-period total minus the periods of its sessions that
                    ' fall on blocked days.
                    r("Locked") = class_Event.Locked
                    dtSuKien.Rows.Add(r)
                Next

            End If
        Next

        Dim dv As DataView = dtSuKien.DefaultView
        ' Thu and Tiet are string columns, so they sort as text; for example "10-12" sorts before
        ' "3-5".
        dv.Sort = "Ten_mon,Ten_lop_tc,Loai_lop,Tu_tuan,Thu,Tiet"
        If Not IsNothing(grvSuKien.DataSource) And Not IsNothing(grvSuKien.GetFocusedDataRow) Then
            Dim ID As Integer = IIf(IsNothing(grvSuKien.GetFocusedDataRow.Item("ID")), -1, grvSuKien.GetFocusedDataRow.Item("ID"))
            grcSuKien.DataSource = dtSuKien
            ' Rebinding resets scrolling, so the saved top row is put back.
            grvSuKien.TopRowIndex = top
        Else
            grcSuKien.DataSource = dtSuKien
            grvSuKien.TopRowIndex = top
        End If
    End Sub

    Private Sub LoadTienDo()

    End Sub

    ''' <summary>
    ''' Builds the 17 by 7 timetable for the session with ID mID and flags each cell for teacher,
    ''' period, room, blocked-day and scope clashes. It then overlays the sessions of mID_lop_tc and
    ''' finally refreshes the scope view.
    ''' </summary>
    Private Sub LoadLich()
        Try

            Dim Tuan_thu_trong_ky = GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue)
            ' Teacher and room schedules are rebuilt before the per-cell clash checks below.
            mbllThoiKhoaBieu.KhoiTaoLichGiaoVien()
            mbllThoiKhoaBieu.KhoiTaoLichPhongHoc()
            Dim suKien = mListSuKien.FirstOrDefault(Function(x) x.ID = mID)
            Dim dtTKB As New DataTable
            If Not IsNothing(suKien) Then
                dtTKB.TableName = "dtTKB"
                dtTKB.Columns.Add(New DataColumn("Tiet", GetType(String)))
                ' Each day gets six columns: the teacher-clash flag, the label text and four
                ' further flags, all named Thu_<day> with a suffix.
                For i As Integer = mThu_bat_dau To mThu_ket_thuc
                    dtTKB.Columns.Add(New DataColumn("Thu_" & i.ToString, GetType(Boolean)))
                    dtTKB.Columns.Add(New DataColumn("Thu_" & i.ToString & "_show", GetType(String)))
                    dtTKB.Columns.Add(New DataColumn("Thu_" & i.ToString & "_checktiet", GetType(String)))
                    dtTKB.Columns.Add(New DataColumn("Thu_" & i.ToString & "_checkphong", GetType(Boolean)))
                    dtTKB.Columns.Add(New DataColumn("Thu_" & i.ToString & "_checkngaynghi", GetType(Boolean)))
                    dtTKB.Columns.Add(New DataColumn("Thu_" & i.ToString & "_checkphamvi", GetType(Boolean)))
                Next

                For iTiet As Integer = mTiet_bat_dau To mTiet_ket_thuc

                    Dim row As DataRow = dtTKB.NewRow

                    For iThu As Integer = mThu_bat_dau To mThu_ket_thuc
                        row.Item("Tiet") = (iTiet + 1).ToString
                        row.Item("Thu_" & iThu.ToString & "_show") = String.Empty
                        ' The teacher and room checks use the session's full week range, Tu_tuan
                        ' to Den_tuan.
                        If isTrungLichGiaoVien(suKien, iThu, iTiet, suKien.Tu_tuan, suKien.Den_tuan) Then
                            row.Item("Thu_" & iThu.ToString) = True
                        Else
                            row.Item("Thu_" & iThu.ToString) = False
                        End If
                        ' When gMa_truong is "SOLVIVAN", the period check is not run and every
                        ' cell is marked False.
                        If gMa_truong = "SOLVIVAN" Then
                            row.Item("Thu_" & iThu.ToString & "_checktiet") = False
                        Else
                            If isNotTietOK(suKien, iThu, iTiet) Then
                                row.Item("Thu_" & iThu.ToString & "_checktiet") = True
                            Else
                                row.Item("Thu_" & iThu.ToString & "_checktiet") = False
                            End If
                        End If
                        If isTrungLichPhongHoc(suKien, iThu, iTiet, suKien.Tu_tuan, suKien.Den_tuan) Then
                            row.Item("Thu_" & iThu.ToString & "_checkphong") = True
                        Else
                            row.Item("Thu_" & iThu.ToString & "_checkphong") = False
                        End If

                        row.Item("Thu_" & iThu.ToString & "_checkngaynghi") = isTrungNgayNghi(suKien, iThu)

                        row.Item("Thu_" & iThu.ToString & "_checkphamvi") = isTrungPhamVi(suKien, iThu, iTiet, suKien.Tu_tuan, suKien.Den_tuan)


                    Next

                    dtTKB.Rows.Add(row)
                Next


                ' The labels come from all sessions of mID_lop_tc, found by class and not by mID.
                Dim lstSuKien = mListSuKien.Where(Function(x) x.ID_lop_tc = mID_lop_tc).OrderBy(Function(x) x.Buoi_so).ToList

                For Each class_Event In lstSuKien
                    If IsNothing(class_Event) Then
                        Continue For
                    End If

                    For iTiet As Integer = mTiet_bat_dau To mTiet_ket_thuc

                        ' A scheduled session covers the periods from Tiet to Tiet + So_tiet - 1.
                        ' Tiet 2 with So_tiet 3 fills rows "3", "4" and "5".
                        If class_Event.isXep AndAlso iTiet >= class_Event.Tiet AndAlso iTiet <= (class_Event.Tiet + class_Event.So_tiet) - 1 Then
                            Dim dr = dtTKB.Select("Tiet='" & (iTiet + 1) & "'")
                            ' Days outside 0 to 6 have no column and are skipped. A cell already
                            ' holding a label gets another one appended, for example "#1#2".
                            If dr.Length > 0 And dtTKB.Columns.Contains("Thu_" & class_Event.Thu & "_show") Then
                                If dr(0)("Thu_" & class_Event.Thu.ToString & "_show").ToString.Trim = String.Empty Then
                                    dr(0)("Thu_" & class_Event.Thu.ToString & "_show") = "#" & class_Event.Buoi_so
                                Else
                                    dr(0)("Thu_" & class_Event.Thu.ToString & "_show") += "#" & class_Event.Buoi_so
                                End If
                            End If

                        End If
                    Next
                Next


                grcTKB.DataSource = dtTKB
            Else
                ' With no matching session, the grid is cleared rather than showing an empty
                ' table.
                grcTKB.DataSource = Nothing
            End If
            ' Runs whether or not a session was found.
            LoadLichPhamVi()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub

    ''' <summary>The week number as shown here; the scheduler's numbering is the same, as in frmXepLichThuCong_New_ListVALLALIN.</summary>
    Public Function ConvertTuanThu_OISP_ToNamViet(ByVal Tuan_thu As Integer) As Integer
        ' The value is returned unchanged, so every caller gets the scheduler's own week number.
        Return Tuan_thu
    End Function

End Class
