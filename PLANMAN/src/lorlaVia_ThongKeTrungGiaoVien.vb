' Finds scheduling clashes among Su_kienModel items that share an ID_cb and shows them in a grid
' that can be exported. The constructor stores the item and class lists with Hoc_ky and Nam_hoc.
' The summary button gets the ID_cb values active in that term from the database, then scans the
' in-memory list for items with the same Thu whose periods and date ranges overlap. Each clash
' group is written through InsertRow into one table bound to grcTrungGiaoVien, which btnXuat
' exports.
Imports ESS.Bussines
Imports System.Data.SqlClient
Imports DevExpress.XtraSplashScreen
Imports ESSConnect
Public Class lorlaVia_ThongKeTrungGiaoVien
    ''' <summary>
    ''' Full item list, read both by the per-ID_cb loop and by the clash search, so clashes are
    ''' found only among items held here.
    ''' </summary>
    Public mListSuKien As List(Of Su_kienModel)
    ''' <summary>
    ''' Lookup by ID_lop_tc for class details in InsertRow; an item whose class is absent here gets
    ''' no row.
    ''' </summary>
    Public mListLopTinChi As List(Of LopTinChiModel)

    Dim mHoc_ky As Integer = 0
    Dim mNam_hoc As String = ""
    Dim mID_lops As String = ""
    Public Sub New(ByVal ListSuKien As List(Of Su_kienModel), ByVal ListLopTinChi As List(Of LopTinChiModel), Hoc_ky As Integer, Nam_hoc As String)
        InitializeComponent()
        mListSuKien = ListSuKien
        mListLopTinChi = ListLopTinChi

        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
    End Sub
    Private Sub lorlaVia_ThongKeTrungSuKien_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
    Private Sub btnTongHopTrungPhamVi_Click(sender As Object, e As EventArgs) Handles btnTongHopTrungPhamVi.Click
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu ...")

            ' Returns each ID_cb with items in classes of the chosen term. Hoc_ky is an Integer
            ' and is concatenated as is; Nam_hoc has single quotes doubled so it stays one SQL
            ' literal. The call passes a five-minute cache expiry.
            Dim dtGiaoViens = Connect.SelectTable("SELECT ID_cb,Ma_cb, Ho_ten FROM dbo.PLAN_GiaoVien WHERE ID_cb IN " & vbCrLf & "( " & vbCrLf & "    SELECT DISTINCT a.ID_cb FROM dbo.PLAN_SukiensTinChi_TC a JOIN  " & vbCrLf & "    dbo.PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN  " & vbCrLf & "    dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN  " & vbCrLf & "    dbo.PLAN_HocKyDangKy_TC d ON d.Ky_dang_ky = c.Ky_dang_ky " & vbCrLf & "    WHERE d.Hoc_ky = " & Me.mHoc_ky & " AND d.Nam_hoc = '" & Replace(Me.mNam_hoc, "'", "''") & "' " & vbCrLf & ")", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' One row per item; Nhip holds the clash group number shared by a checked item and its
            ' clashes, and Beat is 1 for the checked item and 0 for the others.
            Dim dtSuKienPhamVi As New DataTable
            dtSuKienPhamVi.TableName = "dtSuKienPhamVi"
            dtSuKienPhamVi.Columns.Add("ID_lop_tc", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("Loai_lop", GetType(String))
            dtSuKienPhamVi.Columns.Add("Ten_lop_tc", GetType(String))
            dtSuKienPhamVi.Columns.Add("ID", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("Tu_ngay", GetType(DateTime))
            dtSuKienPhamVi.Columns.Add("Den_ngay", GetType(DateTime))
            dtSuKienPhamVi.Columns.Add("ID_cb", GetType(String))
            dtSuKienPhamVi.Columns.Add("ID_phong", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("So_tiet", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("Buoi_hoc", GetType(String))
            dtSuKienPhamVi.Columns.Add("So_phong", GetType(String))
            dtSuKienPhamVi.Columns.Add("Ma_cb", GetType(String))
            dtSuKienPhamVi.Columns.Add("Ho_ten", GetType(String))
            dtSuKienPhamVi.Columns.Add("Ten_mon", GetType(String))
            dtSuKienPhamVi.Columns.Add("ID_mon", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("Thu", GetType(String))
            dtSuKienPhamVi.Columns.Add("Tiet", GetType(String))
            dtSuKienPhamVi.Columns.Add("Nhip", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("Beat", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("Dien_giai", GetType(String))
            dtSuKienPhamVi.Columns.Add("Nhom_tu_chon", GetType(Integer))

            Dim ID_cb As String = ""
            Dim dem As Integer = 1
            For i = 0 To dtGiaoViens.Rows.Count - 1
                'Show progress
                SplashScreenManager.Default.SetWaitFormCaption("Duyệt giáo viên: " & (i + 1) & " / " & dtGiaoViens.Rows.Count)

                ID_cb = dtGiaoViens.Rows(i).Item("ID_cb")

                ' Ordering by Buoi_so numbers the groups in session order within each ID_cb.
                Dim listsk_cb = mListSuKien.Where(Function(x) x.ID_cb = ID_cb).OrderBy(Function(x) x.Buoi_so).ToList()
                For Each sk In listsk_cb
                    ' Only ID_cb values of length 36 are checked; other items are skipped.
                    If sk.ID_cb.Length = 36 Then ' UUID
                        SplashScreenManager.Default.SetWaitFormDescription("Tìm trùng giáo viên")
                        ' A match starts where sk starts inside x's periods, with dates
                        ' overlapping. Example: x.Tiet 2, So_tiet 3 covers 2..4, so sk.Tiet 4
                        ' matches but sk.Tiet 5 does not. The four date tests cover x holding sk's
                        ' start, x holding sk's end, x inside sk, and x covering sk.
                        Dim listrung As List(Of Su_kienModel) = mListSuKien.Where(Function(x) x.ID_cb = sk.ID_cb _
                            And x.ID <> sk.ID _
                            And x.Thu = sk.Thu _
                            And sk.Tiet >= x.Tiet _
                            And x.Tiet + x.So_tiet - 1 >= sk.Tiet _
                            And x.Thu >= 0 _
                            And x.Tiet >= 0 _
                            And ((x.Tu_ngay <= sk.Tu_ngay And x.Den_ngay >= sk.Tu_ngay) Or (x.Tu_ngay <= sk.Den_ngay And x.Den_ngay >= sk.Den_ngay) Or (x.Tu_ngay >= sk.Tu_ngay And x.Den_ngay <= sk.Den_ngay) Or (x.Tu_ngay <= sk.Tu_ngay And x.Den_ngay >= sk.Den_ngay))).ToList

                        If listrung.Count > 0 Then
                            ' The checked item goes first with Beat 1, followed by its clashes,
                            ' all with the same dem.
                            InsertRow(dtSuKienPhamVi, sk, dem, 1, "Sự kiện check")

                            For Each skphamvi In listrung
                                InsertRow(dtSuKienPhamVi, skphamvi, dem, 0, "Sự kiện trùng")
                            Next
                            ' dem advances only when a group was written, so group numbers stay
                            ' consecutive.
                            dem += 1
                        End If
                    End If

                Next
            Next

            grcTrungGiaoVien.DataSource = dtSuKienPhamVi

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs on success or failure, so the wait form never stays open.
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub
    Private Sub InsertRow(ByVal dt As DataTable, sk As Su_kienModel, Nhip As Integer, Beat As Integer, Dien_giai As String)
        Try
            Dim r As DataRow = dt.NewRow
            ' If no class matches, the new row is dropped without being added, yet the caller
            ' still counts the group.
            Dim lop As LopTinChiModel = mListLopTinChi.Where(Function(x) x.ID_lop_tc = sk.ID_lop_tc).FirstOrDefault
            If IsNothing(lop) Then
                Exit Sub
            End If

            ' A positive ID_lop_lt marks the row "TH"; zero or negative gives "LT".
            If sk.ID_lop_lt > 0 Then
                r("Loai_lop") = "TH"
            Else
                r("Loai_lop") = "LT"
            End If
            r("ID_lop_tc") = sk.ID_lop_tc
            r("Ten_lop_tc") = lop.Ten_lop_tc
            r("ID_cb") = sk.ID_cb
            r("ID_phong") = sk.ID_phong
            r("Ho_ten") = sk.Ho_ten
            r("Ma_cb") = sk.Ma_cb
            r("Ten_mon") = lop.Ten_mon & " ( TC: " & lop.So_tin_chi & "/ LT: " & lop.Ly_thuyet & "/ TH: " & lop.Thuc_hanh & " )"
            r("ID_mon") = lop.ID_mon

            ' Otherwise Nhom_tu_chon stays DBNull.
            If lop.Nhom_tu_chon > 0 Then r("Nhom_tu_chon") = lop.Nhom_tu_chon
            r("ID") = sk.ID
            r("Buoi_hoc") = "#" & sk.Buoi_so
            r("Tu_ngay") = sk.Tu_ngay
            r("Den_ngay") = sk.Den_ngay
            r("So_tiet") = sk.So_tiet
            r("So_phong") = sk.So_phong

            ' Periods are stored zero-based; Tiet 0 with So_tiet 3 shows "1-3".
            If sk.Tiet > -1 Then
                r("Tiet") = sk.Tiet + 1 & "-" & sk.Tiet + sk.So_tiet
            End If
            If sk.Thu > -1 Then
                r("Thu") = sk.Thu + 2
            End If
            If sk.Thu + 2 = 8 Then
                r("Thu") = "CN"
            End If

            r("Nhip") = Nhip
            r("Beat") = Beat
            r("Dien_giai") = Dien_giai

            dt.Rows.Add(r)
        Catch ex As Exception
            ' A failed row is reported and skipped, and the caller's loop continues.
            MessageBox.Show(ex.Message)


        End Try

    End Sub

    Private Sub btnXuat_Click(sender As Object, e As EventArgs) Handles btnXuat.Click
        Try
            ' Exports whatever grcTrungGiaoVien currently shows, so the summary must be run first
            ' to have data.
            ExportGirdControlToFile(grcTrungGiaoVien)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub


End Class
