' Rebuilds the grid of scheduled sessions for credit classes and binds it while keeping the user's
' scroll position and selected row. LoadLopTinChi first calls AddPhamvi, then walks
' mListLopTinChi. It drops classes outside the selected campus, department or scope, and pulls
' each remaining class's sessions from mListSuKien. It computes one remaining-periods figure per
' class and writes one DataTable row per session. FillGrcSuKien then binds the table with
' crdSuKien_FocusedRowChanged detached, so the rebind and refocus do not run that handler.
Imports C1.Win.C1FlexGrid
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports ESS.Bussines
Imports ESS.DataAccess
Imports ESS.Objects
Imports ESS.UIComponent

Partial Public Class lorlaVia_XepThoiKhoaBieuThuCong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Produces no rows if mListLopTinChi is Nothing. In that case the method exits before touching
    ''' the grid, so the old data stays visible.
    ''' </summary>
    Private Sub LoadLopTinChi()
        AddPhamvi()
        If IsNothing(mListLopTinChi) Then
            Exit Sub
        End If
        Dim dtSuKien As New DataTable
        ' The top row is captured before the table is rebuilt so that FillGrcSuKien can restore
        ' the scroll position after rebinding.
        Dim top As Int32 = grvSuKien.TopRowIndex
        dtSuKien.TableName = "dtSuKien"
        dtSuKien.Columns.Add("Chon", GetType(Boolean))
        dtSuKien.Columns.Add("Locked", GetType(Boolean))
        dtSuKien.Columns.Add("ID_lop_tc", GetType(Integer))
        dtSuKien.Columns.Add("Loai_lop", GetType(String))
        dtSuKien.Columns.Add("Ky_hieu_lop_tc", GetType(String))
        dtSuKien.Columns.Add("Ten_lop_tc", GetType(String))
        dtSuKien.Columns.Add("Si_so", GetType(Integer))
        dtSuKien.Columns.Add("So_sv_max", GetType(Integer))
        dtSuKien.Columns.Add("ID", GetType(Integer))
        dtSuKien.Columns.Add("Tu_tuan", GetType(Integer))
        dtSuKien.Columns.Add("Den_tuan", GetType(Integer))
        dtSuKien.Columns.Add("Tu_nam", GetType(Integer))
        dtSuKien.Columns.Add("Den_nam", GetType(Integer))
        dtSuKien.Columns.Add("Tu_ngay", GetType(Date))
        dtSuKien.Columns.Add("Den_ngay", GetType(Date))
        dtSuKien.Columns.Add("ID_cb", GetType(String))
        dtSuKien.Columns.Add("ID_phong", GetType(Integer))
        dtSuKien.Columns.Add("So_tiet", GetType(Integer))
        dtSuKien.Columns.Add("Buoi_hoc", GetType(String))
        dtSuKien.Columns.Add("So_phong", GetType(String))
        dtSuKien.Columns.Add("Ma_cb", GetType(String))
        dtSuKien.Columns.Add("Ho_ten", GetType(String))
        dtSuKien.Columns.Add("Ky_hieu", GetType(String))
        dtSuKien.Columns.Add("Ten_mon", GetType(String))
        dtSuKien.Columns.Add("ID_mon", GetType(Integer))
        dtSuKien.Columns.Add("ID_khoa_mon", GetType(Integer))
        dtSuKien.Columns.Add("Thu", GetType(String))
        dtSuKien.Columns.Add("Tiet", GetType(String))
        dtSuKien.Columns.Add("Nhom_tu_chon", GetType(Integer))
        dtSuKien.Columns.Add("Ca_hoc", GetType(String))
        dtSuKien.Columns.Add("So_tiet_da_xep", GetType(Integer))
        dtSuKien.Columns.Add("Loai_tiet", GetType(Integer))
        dtSuKien.Columns.Add("ID_loai_doi_tuong", GetType(Integer))
        dtSuKien.Columns.Add("ID_co_so_dao_tao", GetType(Integer))
        dtSuKien.Columns.Add("Ly_thuyet", GetType(Integer))
        dtSuKien.Columns.Add("Thuc_hanh", GetType(Integer))
        dtSuKien.Columns.Add("Bai_tap", GetType(Integer))
        dtSuKien.Columns.Add("Bai_tap_lon", GetType(Integer))
        dtSuKien.Columns.Add("Thuc_tap", GetType(Integer))
        dtSuKien.Columns.Add("Tu_chon", GetType(Integer))
        dtSuKien.Columns.Add("Tu_hoc", GetType(Integer))
        dtSuKien.Columns.Add("Thao_luan", GetType(Integer))
        dtSuKien.Columns.Add("Thi_nghiem", GetType(Integer))
        dtSuKien.Columns.Add("Tich_hop", GetType(Integer))
        dtSuKien.Columns.Add("Kiem_tra", GetType(Integer))
        dtSuKien.Columns.Add("Tong_tiet", GetType(Integer))
        For Each lopTC In mListLopTinChi

            If IsNothing(lopTC) Then Continue For
            If lopTC.ID_lop_tc = 39229 Then
                lopTC.ID_lop_tc = 39229
            End If
            ' A lookup filter applies only when its EditValue is numeric. An empty or non-numeric
            ' selection lets every class through.
            If IsNumeric(luID_co_so_tc.EditValue) Then
                If lopTC.ID_co_so_dao_tao <> luID_co_so_tc.EditValue Then
                    Continue For
                End If
            End If

            If IsNumeric(luID_khoa_mon.EditValue) Then
                If lopTC.ID_khoa_mon <> luID_khoa_mon.EditValue Then
                    Continue For
                End If
            End If
            ' A class is kept only when IsContainPhamVi accepts its ID_lops and IsKhoaBoMon
            ' accepts its ID_mon; either check failing excludes it.
            Dim isContain As Boolean = False
            If IsContainPhamVi(lopTC.ID_lops) Then
                isContain = True
            End If
            If Not IsKhoaBoMon(lopTC.ID_mon) And isContain = True Then
                isContain = False
            End If
            If isContain Then
                ' Sessions are ordered by Buoi_so, so the rows added below appear in session
                ' order, for example "#1", "#2".
                Dim listSuKienLopTC = (From su In mListSuKien Where su.ID_lop_tc = lopTC.ID_lop_tc).OrderBy(Function(x) x.Buoi_so).ToList

                ' Both counters cover the whole class, not a single session. Their difference is
                ' written to every row of that class.
                Dim So_tiet_da_xep As Integer = 0
                Dim tong_tiet_can_xep As Integer = 0
                ' Only sessions with a non-negative Thu and Tiet and positive week bounds count
                ' toward the totals. The second loop still adds rows for the skipped sessions.
                For Each _suKien In listSuKienLopTC
                    If _suKien.Thu < 0 Then
                        Continue For
                    End If
                    If _suKien.Tiet < 0 Then
                        Continue For
                    End If
                    If _suKien.Tu_tuan <= 0 Then
                        Continue For
                    End If
                    If _suKien.Den_tuan <= 0 Then
                        Continue For
                    End If
                    ' When the session spans two different years, its periods are counted by week
                    ' start dates instead of week numbers. Distinct Tu_ngay values in
                    ' mdtKeHoachTuan are counted within the half-open range [Tu_ngay, Den_ngay),
                    ' and each counted week contributes So_tiet.
                    If _suKien.Tu_nam <> 0 And _suKien.Den_nam <> 0 And _suKien.Tu_nam <> _suKien.Den_nam Then
                        Dim listThu As New List(Of Date)
                        For Each dr As DataRow In mdtKeHoachTuan.Rows
                            If CDate(dr("Tu_ngay").ToString) >= _suKien.Tu_ngay And CDate(dr("Tu_ngay").ToString) < _suKien.Den_ngay Then
                                If Not listThu.Contains(CDate(dr("Tu_ngay").ToString)) Then
                                    listThu.Add(CDate(dr("Tu_ngay").ToString))
                                End If
                            End If
                        Next
                        tong_tiet_can_xep += _suKien.So_tiet * listThu.Count
                    Else
                        ' Within a single year the week span is inclusive. For example, weeks 3 to
                        ' 10 with So_tiet 3 give 3 × 8 = 24 periods.
                        tong_tiet_can_xep += _suKien.So_tiet * (_suKien.Den_tuan - _suKien.Tu_tuan + 1)
                    End If
                    ' A row in mdtLichBanNgayNghi matches when its comma-separated Thus list
                    ' contains the session's raw Thu value and its inclusive week range overlaps
                    ' the session's. Each matching row adds the session's So_tiet once. Rows with
                    ' non-numeric week bounds are ignored.
                    If Not IsNothing(mdtLichBanNgayNghi) Then
                        For Each dr As DataRow In mdtLichBanNgayNghi.Rows
                            If Not IsNumeric(dr("Tu_tuan").ToString) Then
                                Continue For
                            End If
                            If Not IsNumeric(dr("Den_tuan").ToString) Then
                                Continue For
                            End If
                            If dr("Thus").ToString.Split(","c).Contains(CStr(_suKien.Thu)) And dr("Tu_tuan") <= _suKien.Den_tuan And dr("Den_tuan") >= _suKien.Tu_tuan Then
                                So_tiet_da_xep += _suKien.So_tiet
                            End If
                        Next
                    End If
                Next
                For Each su In listSuKienLopTC
                    Dim dr = dtSuKien.NewRow
                    dr("Chon") = False
                    ' A session is labelled "TH" if it is linked to a theory class (ID_lop_lt > 0)
                    ' or the class is flagged practical; otherwise it is "LT".
                    If su.ID_lop_lt > 0 Or lopTC.isThuc_hanh Then
                        dr("Loai_lop") = "TH"
                    Else
                        dr("Loai_lop") = "LT"
                    End If
                    dr("ID_lop_tc") = lopTC.ID_lop_tc
                    dr("Ky_hieu_lop_tc") = lopTC.Ky_hieu_lop_tc
                    dr("Ten_lop_tc") = lopTC.Ten_lop_tc
                    dr("Si_so") = lopTC.Si_so
                    dr("So_sv_max") = lopTC.So_sv_max
                    dr("ID_co_so_dao_tao") = lopTC.ID_co_so_dao_tao
                    dr("ID_cb") = su.ID_cb
                    dr("ID_phong") = su.ID_phong
                    dr("Ho_ten") = su.Ho_ten
                    dr("Ma_cb") = su.Ma_cb
                    dr("Ly_thuyet") = lopTC.Ly_thuyet
                    dr("Thuc_hanh") = lopTC.Thuc_hanh
                    dr("Bai_tap") = lopTC.Bai_tap
                    dr("Bai_tap_lon") = lopTC.Bai_tap_lon
                    dr("Thuc_tap") = lopTC.Thuc_tap
                    dr("Tu_chon") = lopTC.Tu_chon
                    dr("Tu_hoc") = lopTC.Tu_hoc
                    dr("Thao_luan") = lopTC.Thao_luan
                    dr("Thi_nghiem") = lopTC.Thi_nghiem
                    dr("Tich_hop") = lopTC.Tich_hop
                    dr("Kiem_tra") = lopTC.Kiem_tra
                    ' Tong_tiet is derived from the component-period columns filled just above, so
                    ' those must be set first. Ten_mon in turn embeds the resulting Tong_tiet, so
                    ' it must come after.
                    dr("Tong_tiet") = GetTongTietTheoThanhPhan(dr, mdtThietLapTongTiet)
                    dr("Ten_mon") = lopTC.Ten_mon & " ( TC: " & lopTC.So_tin_chi & "/ Tổng tiết: " & dr("Tong_tiet") & " )"
                    dr("Ky_hieu") = lopTC.Ky_hieu
                    dr("ID_mon") = lopTC.ID_mon
                    dr("ID_khoa_mon") = lopTC.ID_khoa_mon
                    ' Nhom_tu_chon is set only when positive; otherwise the cell stays DBNull.
                    If lopTC.Nhom_tu_chon > 0 Then
                        dr("Nhom_tu_chon") = lopTC.Nhom_tu_chon
                    End If
                    dr("ID") = su.ID
                    dr("Buoi_hoc") = "#" & su.Buoi_so
                    dr("Tu_tuan") = su.Tu_tuan
                    dr("Den_tuan") = su.Den_tuan
                    dr("Tu_nam") = su.Tu_nam
                    dr("Den_nam") = su.Den_nam
                    dr("Tu_ngay") = su.Tu_ngay
                    dr("Den_ngay") = su.Den_ngay
                    dr("So_tiet") = su.So_tiet
                    dr("So_phong") = su.So_phong
                    dr("Loai_tiet") = su.Loai_tiet
                    dr("ID_loai_doi_tuong") = su.ID_loai_doi_tuong
                    ' Tiet is stored zero-based. For example, Tiet 0 with So_tiet 3 displays as
                    ' "1-3". A value of -1 leaves the cell empty.
                    If su.Tiet > -1 Then
                        dr("Tiet") = (su.Tiet + 1) & "-" & (su.Tiet + su.So_tiet)
                    End If
                    ' Thu is stored zero-based from the second weekday, so 0 shows as "2". A value
                    ' of 6 becomes 8, which the next check replaces with "CN". A value of -1
                    ' leaves the cell empty.
                    If su.Thu > -1 Then
                        dr("Thu") = su.Thu + 2
                    End If
                    If su.Thu + 2 = 8 Then
                        dr("Thu") = "CN"
                    End If
                    dr("Ca_hoc") = lopTC.Ca_hoc
                    ' The value written here is the class's total required periods minus the
                    ' periods matched against mdtLichBanNgayNghi. For example, 24 required and 6
                    ' matched gives 18.
                    dr("So_tiet_da_xep") = tong_tiet_can_xep - So_tiet_da_xep
                    dr("Locked") = su.Locked
                    dtSuKien.Rows.Add(dr)
                Next
            End If

        Next
        ' The captured top row is passed so the grid scrolls back to where the user was.
        FillGrcSuKien(dtSuKien, top)
    End Sub

    ''' <summary>
    ''' Binds dt to the session grid, restores the given top row, and focuses the row that
    ''' FindRowByUniqueID returns for selectedRowID. The focus-change handler is removed for the
    ''' duration, so setting DataSource and FocusedRowHandle does not raise
    ''' crdSuKien_FocusedRowChanged. It is reattached at the end so that later user navigation is
    ''' handled again.
    ''' </summary>
    Private Sub FillGrcSuKien(ByVal dt As DataTable, ByVal TopRowIndex As Integer)
        RemoveHandler grvSuKien.FocusedRowChanged, AddressOf crdSuKien_FocusedRowChanged
        grcSuKien.DataSource = dt
        grvSuKien.TopRowIndex = TopRowIndex
        Dim index As Integer = FindRowByUniqueID(selectedRowID)
        grvSuKien.FocusedRowHandle = index

        AddHandler grvSuKien.FocusedRowChanged, AddressOf crdSuKien_FocusedRowChanged
    End Sub

    Private Sub LoadTienDo()
    End Sub
End Class
