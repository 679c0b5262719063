' Configures the form's grids and reads the reference data used for manual timetable placement.
' Nam_hoc must be set before the form loads, since LoadData splits it into two years. Loading
' fills the subject and class tables, the week and training combos, and a room-number autocomplete
' list. It also builds a per-day holiday table keyed by weekday index and week number, stored in
' mdtLichBanNgayNghi. loader is set only after every step finishes.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports ESS.Objects
Imports TorvoLor
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars
Imports ESSUtility.Common
Imports ESSConnect

Partial Public Class frmXepLichThuCong_New_List
    Inherits System.Windows.Forms.Form

    Public Property Den_nam() As Integer
        Get
            Return mDen_nam
        End Get
        Set(ByVal value As Integer)
            mDen_nam = value
        End Set
    End Property

    Public Property Tu_nam() As Integer
        Get
            Return mTu_nam
        End Get
        Set(ByVal value As Integer)
            mTu_nam = value
        End Set
    End Property

    Public Property Locked() As Boolean
        Get
            Return mLocked
        End Get
        Set(ByVal value As Boolean)
            mLocked = value
        End Set
    End Property

    Public Property Hoc_ky() As Integer
        Get
            Return mHoc_ky
        End Get
        Set(ByVal value As Integer)
            mHoc_ky = value
        End Set
    End Property

    Public Property Nam_hoc() As String
        Get
            Return mNam_hoc
        End Get
        Set(ByVal value As String)
            mNam_hoc = value
        End Set
    End Property

    Public Property Tuan_thu() As Integer
        Get
            Return mTuan_thu
        End Get
        Set(ByVal value As Integer)
            mTuan_thu = value
        End Set
    End Property

    Public Property Quyen() As ESSUsersQuyen
        Get
            Return mQuyen
        End Get
        Set(ByVal value As ESSUsersQuyen)
            mQuyen = value
        End Set
    End Property

    Public Property ID_khoas() As String
        Get
            Return mID_khoas
        End Get
        Set(ByVal value As String)
            mID_khoas = value
        End Set
    End Property

    Public Property ID_bms() As String
        Get
            Return mID_bms
        End Get
        Set(ByVal value As String)
            mID_bms = value
        End Set
    End Property

    Public Property Ky_dang_ky() As Integer
        Get
            Return mKy_dang_ky
        End Get
        Set(ByVal value As Integer)
            mKy_dang_ky = value
        End Set
    End Property

    Public Property Tuan_bat_dau_ky() As Integer
        Get
            Return _mTuan_bat_dau_ky
        End Get
        Set(ByVal value As Integer)
            _mTuan_bat_dau_ky = value
        End Set
    End Property

    Public Property Tuan_ket_thuc_ky() As Integer
        Get
            Return _mTuan_ket_thuc_ky
        End Get
        Set(ByVal value As Integer)
            _mTuan_ket_thuc_ky = value
        End Set
    End Property

    ''' <summary>
    ''' Grid formatting and column visibility are applied before LoadData, so the views are
    ''' configured before any data arrives. The two button handlers are called directly with Nothing
    ''' arguments, so they must not rely on sender or e.
    ''' </summary>
    Private Sub frmXepLichThuCong_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        grcSuKien.Focus()
        Call btnDown_Click(Nothing, Nothing)
        Call btnRight_Click(Nothing, Nothing)

        Call FormatGridControl(grcSuKien, Nothing)
        Call FormatGridControl(grcTKB, Nothing)
        Call SetViewColume()

        Call LoadData()
    End Sub

    Private Sub SetViewColume()
        ' Only gMa_truong is upper-cased, so a lower-case school code still matches. colCaHoc is
        ' hidden for the three listed codes and shown for every other code.
        If "DAV,TNUS,DEMO".Split(",").Contains(gMa_truong.ToUpper()) = True Then
            Call SetColume(False)
        Else
            Call SetColume(True)
        End If
    End Sub

    Private Sub SetColume(Bool As Boolean)
        colCaHoc.Visible = Bool
    End Sub

    Private Sub LoadData()
        Try
            SplashScreenManager.ShowWaitForm()
            ' ISNULL turns a missing faculty into ID_khoa 0. The left joins keep subjects with no
            ' department or faculty, so ID_khoa is never null.
            mdtMon = connect.SelectTable("Select ID_mon,mh.ID_bm,Ky_hieu,Ten_mon,ISNULL(k.ID_khoa,0) AS ID_khoa FROM dmMonHoc  mh left join dmBoMon bm on  mh.ID_bm = bm.ID_bm left join dmKhoa k on k.ID_khoa = bm.ID_khoa", False, CType(300, CacheConnect.CacheExpiryTime))
            dtLopHanhChinh = connect.SelectTable("Select ID_lop,ID_he,ID_khoa,Khoa_hoc,ID_chuyen_nganh FROM STU_lop WHERE Ra_truong=0", False, CType(300, CacheConnect.CacheExpiryTime))
            FillTuanThu()
            ' This runs after FillTuanThu has filled the combo, so the current week can be
            ' selected from its items.
            cmbTuanHienTai.SelectedValue = mID_kh_tuan
            FillComboDaoTao()
            grvTKB.RowHeight = 10

            mListID_phong_goiY = New List(Of Integer)
            ' The room numbers are added in the order bllPhongHoc holds them.
            Dim source As New AutoCompleteStringCollection()
            For i = 0 To mbllThoiKhoaBieu.bllPhongHoc.Count - 1
                source.Add(mbllThoiKhoaBieu.bllPhongHoc.Phong_hoc(i).So_phong)
            Next
            txtSo_phong.AutoCompleteCustomSource = source

            ' mNam_hoc is split on "-" and each part is read with Val, so the query keeps holidays
            ' that start or end in either year. A value without "-" makes index 1 fail, and the
            ' exception ends loading. Under SQL Server's default DATEFIRST of 7, the CASE maps
            ' Monday to 0, Saturday to 5 and Sunday to 6.
            Dim dt As DataTable = connect.SelectTable(" SELECT a.*, '' AS Thus, CASE WHEN DATEPART(DW, a.Tu_ngay) = 1 THEN 6 ELSE DATEPART(DW, a.Tu_ngay) - 2 END AS Tu_thu, 
Case When DATEPART(DW, a.Den_ngay) = 1 Then 6 Else DATEPART(DW, a.Den_ngay) - 2 End As Den_thu, 
(SELECT TOP 1 Tuan_thu FROM PLAN_KeHoachTuan WHERE a.Tu_ngay BETWEEN CONVERT(DATE, Tu_ngay) AND CONVERT(DATE, Den_ngay)) AS Tu_tuan, 
(SELECT TOP 1 Tuan_thu FROM PLAN_KeHoachTuan WHERE a.Den_ngay BETWEEN CONVERT(DATE, Tu_ngay) AND CONVERT(DATE, Den_ngay)) AS Den_tuan 
FROM PLAN_NgayNghiLe a 
WHERE YEAR(Tu_ngay) = " & CInt(Val(mNam_hoc.Split("-")(0))) & " OR YEAR(Den_ngay) = " & CInt(Val(mNam_hoc.Split("-")(0))) & " OR YEAR(Tu_ngay) = " & CInt(Val(mNam_hoc.Split("-")(1))) & " OR YEAR(Den_ngay) = " & CInt(Val(mNam_hoc.Split("-")(1))), False, CType(300, CacheConnect.CacheExpiryTime))
            Dim dtASD As New DataTable
            dtASD = dt.Clone
            For Each row As DataRow In dt.Rows

                Dim dai_td As Date = CDate(row("Tu_ngay").ToString)
                Dim dai_den As Date = CDate(row("Den_ngay").ToString)
                Dim ds_thu As New List(Of String)
                ' Each holiday range becomes one row per day, counting both ends. A range whose
                ' end comes before its start adds no rows.
                While dai_td <= dai_den
                    ' This uses the same Monday-first index as the SQL Tu_thu: Monday (1) gives 0,
                    ' Saturday (6) gives 5 and Sunday (0) gives 6. A Friday-to-Sunday holiday
                    ' yields three rows with Thus 4, 5 and 6.
                    Dim index As Integer = IIf(dai_td.DayOfWeek = DayOfWeek.Sunday, 6, dai_td.DayOfWeek - 1)

                    Dim nRow As DataRow = dtASD.NewRow
                    nRow("ID") = row("ID")
                    nRow("Ten_ngay_nghi_le") = row("Ten_ngay_nghi_le")
                    nRow("Tu_ngay") = row("Tu_ngay")
                    nRow("Den_ngay") = row("Den_ngay")
                    nRow("Tu_thu") = row("Tu_thu")
                    nRow("Den_thu") = row("Den_thu")
                    nRow("Thus") = index

                    ' The week is looked up for each day using #MM-dd-yyyy# literals, the format
                    ' DataTable expressions read dates in. Tu_tuan and Den_tuan therefore end up
                    ' equal on each row and replace the range-wide values from the query.
                    Dim row_Tuan() As DataRow = mdtKeHoachTuan.Select("Tu_ngay <= #" & dai_td.ToString("MM-dd-yyyy") & "# AND #" & dai_td.ToString("MM-dd-yyyy") & "# <= Den_ngay")
                    If row_Tuan.Length > 0 Then
                        nRow("Tu_tuan") = row_Tuan(0).Item("Tuan_thu")
                        nRow("Den_tuan") = row_Tuan(0).Item("Tuan_thu")
                    Else
                        ' A day that falls outside every planned week gets week 0.
                        nRow("Tu_tuan") = 0
                        nRow("Den_tuan") = 0
                    End If

                    dtASD.Rows.Add(nRow)

                    dai_td = dai_td.AddDays(1)
                End While
            Next

            ' The distinct projection drops ID and name. Rows that differ only in those columns
            ' collapse into one, while two holidays with different ranges on the same day stay
            ' separate.
            mdtLichBanNgayNghi = dtASD.DefaultView.ToTable(True, "Thus", "Tu_tuan", "Den_tuan", "Tu_ngay", "Den_ngay")

            LoadLopTinChi()
            ' This is reached only when every earlier step succeeded. An exception skips the rest
            ' of loading and shows the error message.
            loader = True
        Catch ex As Exception
            ' Only the exception's message text is shown to the user.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' This runs on both success and failure, so the wait form opened at the start is
            ' always closed.
            SplashScreenManager.CloseWaitForm()
        End Try
    End Sub

End Class
