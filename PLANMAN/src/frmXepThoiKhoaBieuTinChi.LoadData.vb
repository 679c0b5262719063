' Loads the credit-class timetable for the chosen term, academic year and week, runs automatic
' scheduling, and shows the result in a banded grid filtered by administrative class. On load the
' form fills the term, year and filter combos and caches the department, faculty and class lookup
' tables. LoadData then builds the scheduling object bllTKB for the selected week. ReloadSource
' turns the cached class table and the filter fields into a class-ID list that it passes to the
' timetable query. ReloadSource returns early while bllTKB is Nothing, so nothing shows in the
' grid until LoadData has run.
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports ESS.Bussines
Imports ESS.Objects
Imports ESSConnect
Imports ESSUtility

Partial Public Class frmXepThoiKhoaBieuTinChi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Registration term passed to CheckLock and to the scheduling object's constructor; it starts
    ''' at 0.
    ''' </summary>
    Private Ky_dang_ky As Integer = 0
    ''' <summary>
    ''' Comma-separated class IDs placed inside an IN clause by ReloadSource; "-1" means no
    ''' restriction by class.
    ''' </summary>
    Private mID_lops As String = "-1"
    Private mListLopTinChi As New List(Of LopTinChiModel)
    Private mlistSuKien As New List(Of Su_kienModel)

    Public Sub New()
        InitializeComponent()
        ' GridLocalizer.Active is shared, so this Vietnamese localizer applies to every DevExpress
        ' grid in the process, not only this form.
        DevExpress.XtraGrid.Localization.GridLocalizer.Active = New VietNameseGridView()
    End Sub

    Private Sub btnReload_Click(sender As Object, e As EventArgs) Handles btnReload.Click
        LoadData()
    End Sub
    ''' <summary>
    ''' Reads the term, year and week before the wait form opens, so an empty or non-numeric combo
    ''' fails in CInt and goes to the message box. The week passed to ThoiKhoaBieu_OISP is a week
    ''' number, not the plan-week ID held by the combo.
    ''' </summary>
    Sub LoadData()
        Try
            CheckLock(Ky_dang_ky)
            Hoc_ky = CInt(cmbHocKy.Text)
            Nam_hoc = cmbNamHoc.Text
            Tuan_thu = GetTuanThu(CInt(Me.cmbTuanThu.SelectedValue))
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            bllTKB = New ThoiKhoaBieu_OISP(Ky_dang_ky, Tuan_thu, True)
            SplashScreenManager.Default.SetWaitFormDescription("Đang kiểm tra dữ liệu...")

            Dim idxTop As Int32 = bgrvDanhSach.TopRowIndex
            Dim idxFocus As Int32 = bgrvDanhSach.FocusedRowHandle
            SplashScreenManager.Default.SetWaitFormDescription("Đang hiển thị dữ liệu...")
            ReloadSource()

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Finds the plan-week row whose ID_kh_tuan matches and returns its Tuan_thu. For example, ID 7
    ''' gives the filter "ID_kh_tuan='7'". When no row matches it returns 0.
    ''' </summary>
    Private Function GetTuanThu(ID_kh_tuan As Integer) As Integer

        Dim r = mdtKeHoachTuan.Select("ID_kh_tuan='" & ID_kh_tuan & "'")
        If r.Length > 0 Then
            Return CInt(r(0)("Tuan_thu"))
        End If
        Return 0
    End Function
    Private Sub frmXepThoiKhoaBieuTinChi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Comparing with ToLower makes the check ignore letter case, so "Admin" also enables the
        ' lock menu.
        If gobjUser.UserName.ToLower = "taikhoanhotro" Or gobjUser.UserName.ToLower = "admin" Then
            mnKhoa.Enabled = True
        Else
            mnKhoa.Enabled = False
        End If
        Add_Hocky(cmbHocKy)
        Add_Namhoc(cmbNamHoc)
        FormatGridControl(grcDanhSach, Nothing)
        FillDot()
        dtBoMon = Connect.SelectTable("Select ID_bm,Bo_mon from dmBoMon", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        dtKhoa = Connect.SelectTable("Select ID_khoa,Ten_khoa from dmKhoa", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        ' Only classes with Ra_truong=0 are loaded, and this table is the only source ReloadSource
        ' filters when building its class list.
        dtLopHanhChinh = Connect.SelectTable("Select ID_lop,ID_he,ID_khoa,Khoa_hoc,ID_chuyen_nganh FROM STU_lop WHERE Ra_truong=0", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        mLoader = False
        FillComboKhoa()
        mLoader = True
    End Sub
    Private Sub FillComboKhoa()
        FillHe(cmbHe)
        FillKhoa(cmbKhoa, 0, 0)
        FillKhoahoc(cmbKhoaHoc, 0, 0)
        FillTokenEditLopTKB(cmbLop, 0, 0, 0, 0, 0, CInt(cmbHocKy.SelectedValue), cmbNamHoc.Text)
    End Sub

    Private Sub mnXepTuDongMonChung_Click(sender As Object, e As EventArgs) Handles mnXepTuDongMonChung.Click
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang xếp thời khóa biểu")
            bllTKB.Auto()


            Dim list = bllTKB.bllLopTinChi.GetListLopTinChi.Select(Function(x) x.ID_lop_tc).ToList

            ' Counts next-week credit classes whose IDs are not among the current credit-class
            ' IDs. For example, if 5 classes come back for week Tuan_thu+1 and 3 are already in
            ' the list, the message reports 2.
            Dim tuan = bllTKB.GetListLopTinChiTuanSau(Tuan_thu + 1).Select(Function(x) x.ID_lop_tc).ToList.Where(Function(y) Not list.Contains(y)).ToList
            If tuan.Count > 0 Then
                MessageBox.Show("Còn " & tuan.Count & " lớp tín chỉ bắt đầu học ở các tuần sau, vui lòng tìm tới các tuần đó để hoàn thiện thời khóa biểu kỳ này.")
            Else
                MessageBox.Show("Bạn vừa xếp tạm thời biểu của tuần này.")
            End If
            ReloadSource()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Position is captured before rebinding and restored at the end, so the user keeps their
    ''' scroll position and selected row after a refresh.
    ''' </summary>
    Private Sub ReloadSource()
        Dim idxTop As Int32 = bgrvDanhSach.TopRowIndex
        Dim idxFocus As Int32 = bgrvDanhSach.FocusedRowHandle
        If IsNothing(bllTKB) Then Return
        ' A filter field of 0 adds no condition. For example, mID_khoa=3 and mKhoa_hoc=2020 give
        ' "1=1 AND ID_khoa=3 AND Khoa_hoc=2020".
        Dim strFilter As String = "1=1"
        If mID_he <> 0 Then
            strFilter = strFilter & " AND ID_he=" & mID_he
        End If
        If mID_khoa <> 0 Then
            strFilter = strFilter & " AND ID_khoa=" & mID_khoa
        End If
        If mKhoa_hoc <> 0 Then
            strFilter = strFilter & " AND Khoa_hoc=" & mKhoa_hoc
        End If
        If mID_chuyen_nganh <> 0 Then
            strFilter = strFilter & " AND ID_chuyen_nganh=" & mID_chuyen_nganh
        End If

        If mID_lops IsNot Nothing And mID_lops <> "-1" Then
            strFilter = strFilter & " AND ID_lop IN (" & mID_lops & ")"
        End If
        ' Filtering a copy leaves the RowFilter of the cached table's own DefaultView unchanged.
        Dim dvLopHanhChinh As DataView = dtLopHanhChinh.Copy().DefaultView
        dvLopHanhChinh.RowFilter = strFilter
        ' Starting with "0" means the IN list is never empty. For example, if classes 12 and
        ' 15 pass the filter the list is "0,12,15", and if none pass it is "0", which loads every
        ' class, so then the rows are cleared below.
        Dim DanhSachLop = "0"
        'Lấy điều kiện lớp trong dtlop
        For i = 0 To dvLopHanhChinh.Count - 1
            DanhSachLop &= "," & dvLopHanhChinh(i).Item("ID_lop").ToString
        Next
        If ckHienThiTatCa.Checked Then
            ' Passing "0" alone loads every class and ignores all the filter fields.
            dtSouce = bllTKB.LoadThoiKhoaBieu_SortByMon("0")
        Else
            dtSouce = bllTKB.LoadThoiKhoaBieu_SortByMon(DanhSachLop)
            If dvLopHanhChinh.Count = 0 Then dtSouce.Clear()
        End If
        ' The label turns red while any event has isXep false. For example, 40 of 45 scheduled
        ' shows "Đã xếp 40/45" in red, and 45/45 shows in blue.
        Dim tong = bllTKB.listSuKien.Count
        Dim xep = bllTKB.listSuKien.Where(Function(x) x.isXep).Count
        If xep < tong Then
            lbSoSukien.Text = "Đã xếp " & xep & "/" & tong
            lbSoSukien.ForeColor = Color.Red
        Else
            lbSoSukien.Text = "Đã xếp " & xep & "/" & tong
            lbSoSukien.ForeColor = Color.Blue
        End If
        grcDanhSach.DataSource = dtSouce
        bgrvDanhSach.BestFitColumns()
        bgrvDanhSach.TopRowIndex = idxTop
        bgrvDanhSach.FocusedRowHandle = idxFocus
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub
End Class
