' Loads the registration-period list and the cascading filter lookups when the form opens, then
' refreshes the plan grid through KehoachMonChiTiet_BLL once the filters form a usable selection.
' Picking a value in one lookup refills the next one in the chain luID_he, luKhoa, luKhoaHoc,
' luID_chuyen_nganh and clears the ones below it. While a handler resets other lookups, it turns
' off the shared loader flag, so the guarded handlers those resets trigger do nothing until the
' flag is set back. Pressing Delete in a lookup clears it, which runs the same change handlers.
Imports DevExpress.XtraEditors
Imports ESSConnect
Imports ESSUtility
Imports ESS.Bussines
Imports ESS.Bussines.Transaction
Imports Newtonsoft.Json
Imports system.Net

Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.BandedGrid
Partial Public Class frmKeHoachMonChiTiet_DonGian
    Inherits System.Windows.Forms.Form

    Private Sub frmKeHoachMonChiTiet_Load(sender As Object, e As EventArgs)
        FillDot()
        FillLuCoSo(luID_co_so)
        ' Selecting the first campus changes its EditValue, which runs luDot_EditValueChanged and
        ' clears the other filters.
        If CType(luID_co_so.Properties.DataSource, DataTable).Rows.Count > 0 Then luID_co_so.ItemIndex = 0
        FillLuHe(luID_he)
        FillLuKhoahoc(luKhoaHoc, 0, 0)
        FillLuKhoa(luKhoa, 0, 0)
        loader = True
        SetQuyenTruyCap(barTaoMoi, barLuu, Nothing, barXoaTatCaLopTc)
        SetQuyenTruyCap(barChonMon, barSaoChepKeHoach, Nothing, barXoaTatCaLopTcTheoLopChiDinh)
    End Sub
    Private Sub FillDot()
        Dim sQuery = " SELECT CASE a.Ky_phu WHEN 1 THEN N'X' ELSE N'' END AS Ky_phu_hien_thi,CASE a.Hoc_tu_nguyen WHEN 1 THEN N'X' ELSE N'' END AS Hoc_tu_nguyen_hien_thi, a.*, 
 CONCAT(N'Đợt:', a.Dot, N' Kỳ:', a.Hoc_ky, '/', a.Nam_hoc, N' Ngày:', CONVERT(NVARCHAR(10), a.Tu_ngay, 103), ' - ', CONVERT(NVARCHAR(10), a.Den_ngay, 103)) AS Hien_thi 
 FROM PLAN_HocKyDangKy_TC a JOIN 
 PLAN_KeHoachNam b ON b.Nam_hoc = a.Nam_hoc 
 ORDER BY a.Dot"
        ' mdtDot is kept in a field because HienThiKeHoachMon later reads the chosen period's
        ' Hoc_ky, Nam_hoc and Dot from it. The query is passed a five-minute cache expiry.
        mdtDot = Connect.SelectTable(sQuery, False, CacheConnect.CacheExpiryTime.FiveMinutes)
        luDot.Properties.DataSource = mdtDot
        luDot.Properties.NullText = "Đợt tín chỉ"
        loader = True
    End Sub
    Private Sub HienThiKeHoachMon()
        ' Nothing compares as 0 here, so an empty luDot or luID_he fails the test and the grid
        ' keeps its current data.
        If loader AndAlso (luDot.EditValue > 0 And luID_he.EditValue > 0) Then
            ' The optional parts are added only when set. For example, with luKhoaHoc at 0 and no
            ' luID_chuyen_nganh, the caption is luID_he.Text, a space and luKhoa.Text, followed by
            ' the period part added below.
            Dim strTitleDot As String = luID_he.Text + " " + luKhoa.Text & IIf(luKhoaHoc.EditValue > 0, " Khóa " + luKhoaHoc.Text, "") & IIf(luID_chuyen_nganh.EditValue > 0, " C.Ngành " + luID_chuyen_nganh.Text, "")
            ' Finds the period row whose Ky_dang_ky equals the selected luDot value. With no
            ' match, nothing is loaded and mHoc_ky and mNam_hoc keep their old values.
            Dim lstDot = mdtDot.Select("Ky_dang_ky ='" & luDot.EditValue & "'")
            If lstDot.Length > 0 Then
                mHoc_ky = lstDot(0)("Hoc_ky")
                mNam_hoc = lstDot(0)("Nam_hoc")
                strTitleDot = strTitleDot + ("Đợt " & lstDot(0)("Dot") & " HK: " & lstDot(0)("Hoc_ky") & " NH: " & lstDot(0)("Nam_hoc"))
                Dim ctBLL As New KehoachMonChiTiet_BLL
                Dim dt = ctBLL.HienThi_KeHoachMonTheoCTDT(luDot.EditValue, lstDot(0)("Hoc_ky"), lstDot(0)("Nam_hoc"), luID_co_so.EditValue, luID_he.EditValue, luKhoa.EditValue, luKhoaHoc.EditValue, luID_chuyen_nganh.EditValue)
                ' Marks every loaded row unchanged, so change tracking on the bound table starts
                ' from the loaded state.
                dt.AcceptChanges()
                grcDanhSach.DataSource = dt
                grvDanhSach.ViewCaption = strTitleDot
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by luDot and luID_co_so, so switching period or campus clears every lower filter.
    ''' Clearing a filled luID_he runs its unguarded handler, which calls HienThiKeHoachMon, but
    ''' with luID_he empty nothing loads.
    ''' </summary>
    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged, luID_co_so.EditValueChanged
        loader = False
        luID_he.EditValue = Nothing
        luKhoaHoc.EditValue = Nothing
        luKhoa.EditValue = Nothing
        luKhoaHoc.EditValue = Nothing
        luID_chuyen_nganh.EditValue = Nothing
        loader = True
    End Sub

    ''' <summary>
    ''' This handler is not guarded by loader, so it also runs when other handlers reset luID_he. It
    ''' refills luKhoa for the chosen luID_he before clearing the lower filters, then reloads the
    ''' grid.
    ''' </summary>
    Private Sub luID_he_EditValueChanged(sender As Object, e As EventArgs) Handles luID_he.EditValueChanged
        loader = False
        FillLuKhoa(luKhoa, luID_he.EditValue, 0)
        luKhoaHoc.EditValue = Nothing
        luKhoa.EditValue = Nothing
        luKhoaHoc.EditValue = Nothing
        luID_chuyen_nganh.EditValue = Nothing
        loader = True
        HienThiKeHoachMon()
    End Sub

    ''' <summary>
    ''' The loader guard skips this handler while luID_he_EditValueChanged is clearing luKhoa, so
    ''' luKhoaHoc is not refilled with an empty luKhoa.
    ''' </summary>
    Private Sub luKhoa_EditValueChanged(sender As Object, e As EventArgs) Handles luKhoa.EditValueChanged
        If loader Then
            loader = False
            FillLuKhoahoc(luKhoaHoc, luID_he.EditValue, luKhoa.EditValue)
            luKhoaHoc.EditValue = Nothing
            luID_chuyen_nganh.EditValue = Nothing
            loader = True
            HienThiKeHoachMon()
        End If
    End Sub

    ''' <summary>
    ''' Fills luID_chuyen_nganh using all three filters above it.
    ''' </summary>
    Private Sub luKhoaHoc_EditValueChanged(sender As Object, e As EventArgs) Handles luKhoaHoc.EditValueChanged
        If loader Then
            loader = False
            FillLuChuyenNganh(luID_chuyen_nganh, luID_he.EditValue, luKhoa.EditValue, luKhoaHoc.EditValue)
            luID_chuyen_nganh.EditValue = Nothing
            loader = True
            HienThiKeHoachMon()
        End If
    End Sub

    ''' <summary>
    ''' Delete clears the campus, which runs luDot_EditValueChanged through its Handles clause and
    ''' resets all lower filters.
    ''' </summary>
    Private Sub luID_co_so_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_co_so.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_co_so.EditValue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Clearing luID_he this way leaves HienThiKeHoachMon without a luID_he, so the grid is not
    ''' reloaded.
    ''' </summary>
    Private Sub luID_he_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_he.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_he.EditValue = Nothing
        End If
    End Sub

    Private Sub luKhoa_KeyDown(sender As Object, e As KeyEventArgs) Handles luKhoa.KeyDown
        If e.KeyCode = Keys.Delete Then
            luKhoa.EditValue = Nothing
        End If
    End Sub

    Private Sub luKhoaHoc_KeyDown(sender As Object, e As KeyEventArgs) Handles luKhoaHoc.KeyDown
        If e.KeyCode = Keys.Delete Then
            luKhoaHoc.EditValue = Nothing
        End If
    End Sub

End Class
