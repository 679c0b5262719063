' Loads credit-class rows for the current registration term, filters them in memory by the form's
' selections and binds the result to the banded grid. btnReload_Click fetches the class list and
' the subject-scope data through a new Scheduling_TC_Bussines, then calls RefreshData. RefreshData
' copies the source table and removes rows that fail the child-class, practice-class, class-list,
' system, faculty, cohort and major checks. When scope filtering applies, it also removes rows
' whose class IDs fall outside the set that AddPhamvi builds. mLoader is cleared while data is
' loaded and while Row_Changed writes, so that Row_Changed ignores changes made by the code
' itself.
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports ESS.Bussines
Imports System.ComponentModel
Imports DevExpress.Export
Imports DevExpress.XtraGrid.Views.Base
Imports ESSV3Client.Connect
Imports ESSV3Client.Connect.ESSServices
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

    Dim So_sv_tren_1_lop As Integer = 40 ' custom sĩ số mở lớp

    Dim isKyPhu As Boolean = False
    Dim mliColNotEdit As New List(Of String)
    Dim misDataChanged As Boolean = False
    Dim mTableFileName As String = "PLAN_ThietLapThongTinLopTinChiFieldName"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        DevExpress.XtraGrid.Localization.GridLocalizer.Active = New VietNameseGridView

    End Sub

    Private Sub FillComboDaoTao()
        mdlCommon.FillHe(cmbHe)
        mdlCommon.FillKhoa(cmbKhoa, 0, 0)
        mdlCommon.FillKhoahoc(cmbKhoaHoc, 0, 0)
        mdlCommon.FillLop(cmdThucTap, 0, 0, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' The top row and focused row are saved before the table is rebuilt and restored afterwards,
    ''' so the user keeps their scroll position. mLoader stays False during the load so Row_Changed
    ''' ignores the rebinding. The Finally block turns it back on and closes the wait form even when
    ''' loading throws.
    ''' </summary>
    Private Sub btnReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReload.Click
        Dim vTopIndex, vFocus As Integer
        Try
            mLoader = False
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            vTopIndex = bgrvDanhSach.TopRowIndex
            vFocus = bgrvDanhSach.FocusedRowHandle
            plan = New Scheduling_TC_Bussines(mKy_dang_ky)

            dtSouce = plan.DanhSachLopTinChi_TC(Nothing)
            ' An empty term box passes 0 as the term, while the year is passed as typed.
            dtPhamViMon = plan.PLAN_KeHoachMon_LoadPhamVi(IIf(cmbHocKy.Text <> "", cmbHocKy.Text, 0), cmbNamHoc.Text)
            RefreshData()
            'Gan hien thi CN KH, Khoa Hoc, CT theo ck hien thi tat ca
            colChuongTrinh.Visible = ckHienThiTatCa.Checked
            colChuyenNganh.Visible = ckHienThiTatCa.Checked
            colKhoaHoc.Visible = ckHienThiTatCa.Checked
            bgrvDanhSach.TopRowIndex = vTopIndex
            bgrvDanhSach.FocusedRowHandle = vFocus
            bgrvDanhSach.BestFitColumns()
            colTen_lop_tc.BestFit()
            bSoTiet.Visible = ckSoTiet.Checked
            ' When the term is not locked this sets ReadOnly to False on every column, which
            ' overrides any read-only setting a column had before.
            Dim mbLockKy As Boolean = mdlCommon.GetLockKyDangKy(mKy_dang_ky)
            For Each col As BandedGridColumn In bgrvDanhSach.Columns
                col.OptionsColumn.ReadOnly = mbLockKy
            Next

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            mLoader = True
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Filters a copy made with DefaultView.ToTable, so dtSouce keeps every row and a later refresh
    ''' can show rows that were hidden. Rows are visited from last to first so that RemoveAt does
    ''' not shift rows that have not been checked yet. Each check that removes a row skips the
    ''' remaining checks with Continue For.
    ''' </summary>
    Private Sub RefreshData()
        If IsNothing(dtSouce) Then Exit Sub
        Dim dtTemp As DataTable = dtSouce.DefaultView.ToTable
        Dim r As Integer
        'Loc du lieu
        For r = dtTemp.Rows.Count - 1 To 0 Step -1
            ' A positive ID_lop_con marks a child class. A missing column or a non-numeric value
            ' keeps the row.
            If chkHienThiLopMonCon.Checked = False Then
                If dtTemp.Columns.Contains("ID_lop_con") Then
                    If IsNumeric(dtTemp.Rows(r)("ID_lop_con").ToString) Then
                        If CInt(dtTemp.Rows(r)("ID_lop_con").ToString) > 0 Then
                            dtTemp.Rows.RemoveAt(r)
                            Continue For
                        End If
                    End If
                End If
            End If
            If chkHienThiLopThucHanh.Checked = False Then
                If dtTemp.Columns.Contains("ID_lop_lt") Then
                    If IsNumeric(dtTemp.Rows(r)("ID_lop_lt").ToString) Then
                        If CInt(dtTemp.Rows(r)("ID_lop_lt").ToString) > 0 Then
                            dtTemp.Rows.RemoveAt(r)
                            Continue For
                        End If
                    End If
                End If
            End If
            ' mID_lops is a comma-separated list of selected classes. A row stays if any of its
            ' own ID_lops tokens equals any selected token. For example, a selection of "3,7"
            ' keeps a row with "5,7" and removes a row with "5". A row with empty ID_lops is
            ' always removed. The match compares text, so a token such as " 7" with a space does
            ' not equal "7".
            If mID_lops <> "0" And mID_lops <> "" Then
                If String.IsNullOrEmpty(dtTemp.Rows(r)("ID_lops").ToString) Then
                    dtTemp.Rows.RemoveAt(r)
                    Continue For
                Else
                    Dim IDLops As String = dtTemp.Rows(r)("ID_lops").ToString()
                    Dim mLopList() As String = mID_lops.Split(",")
                    Dim IsRemove As Boolean = True
                    For iLopLoc As Integer = 0 To mLopList.Count - 1
                        If IDLops.Split(",").Contains(mLopList(iLopLoc)) Then
                            IsRemove = False
                            Exit For
                        End If
                    Next
                    If IsRemove Then
                        dtTemp.Rows.RemoveAt(r)
                        Continue For
                    End If
                End If
            End If


            ' In this check and the next two, a selection of 0 means no filter. A row whose value
            ' is missing or non-numeric is kept.
            If Not Me.mID_he = 0 Then
                If dtTemp.Columns.Contains("ID_he") Then
                    If IsNumeric(dtTemp.Rows(r)("ID_he").ToString) Then
                        If Not CInt(dtTemp.Rows(r)("ID_he").ToString) = Me.mID_he Then
                            dtTemp.Rows.RemoveAt(r)
                            Continue For
                        End If
                    End If
                End If
            End If

            If Not Me.mID_khoa = 0 Then
                If dtTemp.Columns.Contains("ID_khoa") Then
                    If IsNumeric(dtTemp.Rows(r)("ID_khoa").ToString) Then
                        If Not CInt(dtTemp.Rows(r)("ID_khoa").ToString) = Me.mID_khoa Then
                            dtTemp.Rows.RemoveAt(r)
                            Continue For
                        End If
                    End If
                End If
            End If

            If Not Me.mKhoa_hoc = 0 Then
                If dtTemp.Columns.Contains("Khoa_hoc") Then
                    If IsNumeric(dtTemp.Rows(r)("Khoa_hoc").ToString) Then
                        If Not CInt(dtTemp.Rows(r)("Khoa_hoc").ToString) = Me.mKhoa_hoc Then
                            dtTemp.Rows.RemoveAt(r)
                            Continue For
                        End If
                    End If
                End If
            End If
            ' A row is removed only when its numeric major differs from the selected one. Every
            ' other branch goes on to the next row.
            If Not Me.mID_chuyen_nganh = 0 Then
                If dtTemp.Columns.Contains("ID_chuyen_nganh") Then
                    If IsNumeric(dtTemp.Rows(r)("ID_chuyen_nganh").ToString) Then
                        If Not CInt(dtTemp.Rows(r)("ID_chuyen_nganh").ToString) = Me.mID_chuyen_nganh Then
                            dtTemp.Rows.RemoveAt(r)
                        Else
                            Continue For
                        End If
                    Else
                        Continue For
                    End If
                Else
                    Continue For
                End If
            Else
                Continue For
            End If
        Next

        Dim vTopIndex, vFocus As Integer
        vTopIndex = bgrvDanhSach.TopRowIndex
        vFocus = bgrvDanhSach.FocusedRowHandle
        ' Scope filtering runs unless this is a secondary term and ckLopPhamViMon is checked. It
        ' also requires ckPhamVi to be checked.
        If (Not isKyPhu) Or (ckLopPhamViMon.Checked = False) Then
            If ckPhamVi.Checked Then
                Call AddPhamvi()
                ' For each row, positive numeric IDs are collected one at a time and the set is
                ' tested after each addition. The row survives as soon as any of its IDs is in the
                ' scope set. For example, "0,12,15" with 12 in scope stops at 12, because 0 is
                ' skipped.
                For iRow As Integer = dtTemp.Rows.Count - 1 To 0 Step -1
                    Dim arrLops() As String = dtTemp.Rows(iRow)("ID_lops").ToString().Split(",")
                    Dim arrSubLop As New List(Of Integer)
                    Dim bFound As Boolean = False
                    For i As Integer = 0 To arrLops.Length - 1
                        If (IsNumeric(arrLops(i))) Then
                            Dim idLop As Integer = Convert.ToInt32(arrLops(i).ToLower)
                            If (idLop > 0) Then
                                arrSubLop.Add(idLop)
                                If (IsContainPhamVi(arrSubLop)) Then
                                    bFound = True
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                    If (Not bFound) Then
                        dtTemp.Rows.RemoveAt(iRow)
                    End If
                Next
            End If
        End If
        ' The filtered copy becomes the grid source. The view position is restored because
        ' rebinding resets it.
        grcDanhSach.DataSource = dtTemp
        bgrvDanhSach.TopRowIndex = vTopIndex
        bgrvDanhSach.FocusedRowHandle = vFocus
    End Sub
    ''' <summary>
    ''' Returns True when no scope set has been built yet. An empty list returns True only when
    ''' scope filtering is off. Otherwise the result is True if at least one ID is in
    ''' dsID_lop_pham_vi.
    ''' </summary>
    Private Function IsContainPhamVi(ByVal listID_lop As List(Of Integer)) As Boolean
        If IsNothing(dsID_lop_pham_vi) Then Return True
        If listID_lop.Count = 0 And ckPhamVi.Checked = False Then
            Return True
        Else
            For Each idLop As Integer In listID_lop
                If dsID_lop_pham_vi.Contains(idLop) Then
                    Return True
                End If
            Next
        End If
        Return False
    End Function
    ''' <summary>
    ''' Builds the scope set from the administrative classes that match the same selections
    ''' RefreshData uses. The filter starts with "1=1" so each clause can be appended with AND. For
    ''' example, system 2 and faculty 5 give "1=1 AND ID_he=2 AND ID_khoa=5".
    ''' </summary>
    Private Sub AddPhamvi()
        Dim sFilter As String = "1=1"
        If Not Me.mID_he = 0 Then sFilter &= " AND ID_he=" & Me.mID_he
        If Not Me.mID_khoa = 0 Then sFilter &= " AND ID_khoa=" & Me.mID_khoa
        If Not Me.mKhoa_hoc = 0 Then sFilter &= " AND Khoa_hoc=" & Me.mKhoa_hoc
        If Not Me.mID_chuyen_nganh = 0 Then sFilter &= " AND ID_chuyen_nganh=" & Me.mID_chuyen_nganh
        ' The class list is placed inside IN (...) as written, so it must be a comma-separated
        ' list of numbers for RowFilter to parse it.
        If mID_lops <> "0" And mID_lops <> "" Then
            sFilter &= " AND ID_lop IN (" & mID_lops & ")"
        End If
        ' Filtering a view of a copy leaves the DefaultView of dtLopHanhChinh untouched.
        Dim dOn As DataView = dtLopHanhChinh.Copy.DefaultView
        dOn.RowFilter = sFilter
        ' The list is seeded with "0" so the set is never empty. RefreshData passes only positive
        ' IDs, so the seed never keeps a row by itself.
        Dim strSublop As String = "0"
        For i As Integer = 0 To dOn.Count - 1
            Dim idLop As String = dOn(i)("ID_lop").ToString()
            strSublop &= "," & idLop
        Next
        dsID_lop_pham_vi = strSublop.Split(",")
    End Sub
    ''' <summary>
    ''' Marks Changed on every source row whose ID_lop_tc matches the changed row, so all rows of
    ''' one credit class are flagged together. It does nothing while mLoader is False. CInt throws
    ''' if the changed row's ID_lop_tc is DBNull.
    ''' </summary>
    Private Sub Row_Changed(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        Dim iID_mon_tc As Integer
        If mLoader = False Then Exit Sub
        iID_mon_tc = CInt(e.Row("ID_lop_tc"))
        For Each rowView As DataRow In dtSouce.Rows
            If rowView("ID_lop_tc") = iID_mon_tc Then
                ' mLoader is cleared around the write so that any re-entrant row-change call
                ' caused by setting Changed returns at once instead of looping.
                mLoader = False
                rowView("Changed") = True
                mLoader = True

            End If
        Next
    End Sub

    Private mRowHandle As Integer

    ''' <summary>
    ''' Builds an empty table holding a subject and its credit-class details: periods, weeks,
    ''' lecturer, rooms, program, major and student count. The Changed column is the same flag that
    ''' Row_Changed sets, and Chon is a Boolean selection column.
    ''' </summary>
    Private Function CreatSource() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Chon", GetType(Boolean))
        dt.Columns.Add("ID_mon", GetType(Integer))
        dt.Columns.Add("ID_mon_tc", GetType(Integer))
        dt.Columns.Add("Ky_hieu", GetType(String))
        dt.Columns.Add("Ten_mon", GetType(String))
        dt.Columns.Add("So_hoc_trinh", GetType(Integer))
        dt.Columns.Add("So_tiet_tuan", GetType(Integer))
        dt.Columns.Add("So_buoi_tuan", GetType(Integer))
        dt.Columns.Add("So_tiet_tuan_thuc_hanh", GetType(Integer))
        dt.Columns.Add("STT_Lop", GetType(Integer))
        dt.Columns.Add("Ten_lop_tc", GetType(String))
        dt.Columns.Add("Tu_tuan", GetType(Integer))
        dt.Columns.Add("Den_tuan", GetType(Integer))
        dt.Columns.Add("ID_cb", GetType(String))
        dt.Columns.Add("Ma_cb", GetType(String))
        dt.Columns.Add("Ho_ten", GetType(String))
        dt.Columns.Add("ID_phong", GetType(Integer))
        dt.Columns.Add("Ten_phong", GetType(String))
        dt.Columns.Add("ID_phong_th", GetType(Integer))
        dt.Columns.Add("Ten_phong_th", GetType(String))
        dt.Columns.Add("Tong_tiet", GetType(Integer))
        dt.Columns.Add("Ly_thuyet", GetType(Integer))
        dt.Columns.Add("Thuc_hanh", GetType(Integer))
        dt.Columns.Add("Bai_tap", GetType(Integer))
        dt.Columns.Add("Bai_tap_lon", GetType(Integer))
        dt.Columns.Add("Khoa_hoc", GetType(Integer))
        dt.Columns.Add("ID_chuong_trinh", GetType(String))
        dt.Columns.Add("Chuong_trinh", GetType(String))
        dt.Columns.Add("ID_chuyen_nganh", GetType(String))
        dt.Columns.Add("Chuyen_nganh", GetType(String))
        dt.Columns.Add("So_sv", GetType(Integer))
        dt.Columns.Add("Changed", GetType(Boolean))
        Return dt
    End Function
End Class
