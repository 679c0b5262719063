' Lists sessions where the teacher of a chosen credit class is also booked on another campus at an
' overlapping time. The constructor stores the session list, the class list, the semester and the
' year. Load fills the class picker, and each change to the picker is kept in mID_lops. The
' summary button takes the picked classes, or every loaded token when none are picked, and checks
' each class's sessions against all sessions. It writes each clash group to a DataTable through
' InsertRow and binds that table to the grid, which the export button writes to a file.
Imports System.ComponentModel
Imports DevExpress.XtraSplashScreen
Imports ESS.Bussines

Public Class lorlaVia_ThongKeGiaoVienDayNhieuCoSo
    ''' <summary>
    ''' All sessions: both the sessions of each chosen class and the candidates that clash with them
    ''' come from this one list.
    ''' </summary>
    Public mListSuKien As List(Of Su_kienModel)
    ''' <summary>
    ''' Searched by ID_lop_tc in InsertRow for the class name and subject details.
    ''' </summary>
    Public mListLopTinChi As List(Of LopTinChiModel)
    Dim mHoc_ky As Integer = 0
    Dim mNam_hoc As String = ""
    ''' <summary>
    ''' Comma-separated class IDs taken from cmbLop's edit value and read only by the summary
    ''' button.
    ''' </summary>
    Dim mID_lops As String = ""
    Public Sub New(ByVal ListSuKien As List(Of Su_kienModel), ByVal ListLopTinChi As List(Of LopTinChiModel), ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mListSuKien = ListSuKien
        mListLopTinChi = ListLopTinChi
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
    End Sub
    ''' <summary>
    ''' The tokens loaded here become the class list when nothing is picked, and they use the
    ''' semester and year given to the constructor.
    ''' </summary>
    Private Sub lorlaVia_ThongKeTrungSuKien_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillTokenEditLopTKB(cmbLop, 0, 0, 0, 0, 0, mHoc_ky, mNam_hoc)
    End Sub

    Private Sub btnTongHopTrungPhamVi_Click(sender As Object, e As EventArgs) Handles btnTongHopTrungPhamVi.Click
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu ...")

            Dim ListLop As New List(Of String)
            ' In VB string comparison Nothing = "" is True, so both an empty picker and a cleared
            ' one fall back to every token.
            If mID_lops = "" Then
                For i = 0 To cmbLop.Properties.Tokens.Count - 1
                    ListLop.Add(cmbLop.Properties.Tokens.Item(i).Value)
                Next
            Else
                Dim arrLops As String() = mID_lops.Split(","c)
                For i = 0 To arrLops.Count - 1
                    ListLop.Add(arrLops(i))
                Next
            End If


            ' The columns match the fields InsertRow fills, and any column it skips for a row
            ' stays DBNull.
            Dim dtSuKienPhamVi As New DataTable
            dtSuKienPhamVi.TableName = "dtSuKienPhamVi"
            dtSuKienPhamVi.Columns.Add("ID_lop_tc", GetType(System.Int32))
            dtSuKienPhamVi.Columns.Add("Loai_lop", GetType(System.String))
            dtSuKienPhamVi.Columns.Add("Ten_lop_tc", GetType(System.String))
            dtSuKienPhamVi.Columns.Add("ID", GetType(System.Int32))
            dtSuKienPhamVi.Columns.Add("Tu_tuan", GetType(System.Int32))
            dtSuKienPhamVi.Columns.Add("Den_tuan", GetType(System.Int32))
            dtSuKienPhamVi.Columns.Add("ID_cb", GetType(System.Int32))
            dtSuKienPhamVi.Columns.Add("ID_phong", GetType(System.Int32))
            dtSuKienPhamVi.Columns.Add("So_tiet", GetType(System.Int32))
            dtSuKienPhamVi.Columns.Add("Buoi_hoc", GetType(System.String))
            dtSuKienPhamVi.Columns.Add("So_phong", GetType(System.String))
            dtSuKienPhamVi.Columns.Add("Ma_cb", GetType(System.String))
            dtSuKienPhamVi.Columns.Add("Ho_ten", GetType(System.String))
            dtSuKienPhamVi.Columns.Add("Ten_mon", GetType(System.String))
            dtSuKienPhamVi.Columns.Add("ID_mon", GetType(System.Int32))
            dtSuKienPhamVi.Columns.Add("Thu", GetType(System.String))
            dtSuKienPhamVi.Columns.Add("Tiet", GetType(System.String))
            dtSuKienPhamVi.Columns.Add("Nhip", GetType(System.Int32))
            dtSuKienPhamVi.Columns.Add("Beat", GetType(System.Int32))
            dtSuKienPhamVi.Columns.Add("Dien_giai", GetType(System.String))
            dtSuKienPhamVi.Columns.Add("Nhom_tu_chon", GetType(System.Int32))

            Dim id_lop As Integer = 0
            ' Nhip numbers clash groups from 1. Every row of one group shares the same value, and
            ' it rises only after a group is written.
            Dim Nhip As Integer = 1
            For i = 0 To ListLop.Count - 1
                SplashScreenManager.Default.SetWaitFormCaption("Duyệt lớp: " & i + 1 & " / " & ListLop.Count)
                ' CInt throws on a non-numeric entry, so the Catch shows the message and the grid
                ' keeps its earlier data.
                id_lop = CInt(ListLop(i))

                ' Sorting by Buoi_so makes a class's groups appear in session order.
                Dim ListSuKienDay As List(Of Su_kienModel) = (From x In mListSuKien Where x.ID_lops.Contains(id_lop)).OrderBy(Function(x) x.Buoi_so).ToList
                For Each sk In ListSuKienDay
                    ' A session with no teacher (ID_cb of 0 or less) is never checked for clashes.
                    If sk.ID_cb > 0 Then
                        SplashScreenManager.Default.SetWaitFormDescription("Tìm giáo viên dạy khác cơ sở")
                        ' A clash needs the same teacher in another session on another campus, on
                        ' the same day, with sk's periods overlapping x's periods. The weeks must
                        ' overlap. Example: x.Tiet=3, So_tiet=3 covers 3 to 5, so sk.Tiet=4
                        ' matches and 6 does not. Sessions with a negative Thu or Tiet are left
                        ' out.
                        Dim dsTrung As List(Of Su_kienModel) = (From x In mListSuKien
                                                                Where x.ID_cb = sk.ID_cb And x.ID <> sk.ID And x.ID_co_so <> sk.ID_co_so And
                                                                                                            x.Thu = sk.Thu And
                                                                sk.Tiet + sk.So_tiet - 1 >= x.Tiet And x.Tiet + x.So_tiet - 1 >= sk.Tiet And x.Thu >= 0 And x.Tiet >= 0 And
                                                                (x.Tu_tuan <= sk.Tu_tuan And x.Den_tuan >= sk.Den_tuan Or x.Tu_tuan >= sk.Tu_tuan And x.Tu_tuan <= sk.Den_tuan Or x.Den_tuan >= sk.Tu_tuan And x.Den_tuan <= sk.Den_tuan Or
                                                                x.Tu_tuan >= sk.Tu_tuan And x.Den_tuan <= sk.Den_tuan)).ToList

                        ' The session being checked gets Beat 1 and each session clashing with it
                        ' gets Beat 0, while Dien_giai names each row's campus. When the classes
                        ' on both sides of a clash are in ListLop, the pair is listed again later
                        ' under a new Nhip, this time from the other side.
                        If dsTrung.Count > 0 Then
                            InsertRow(dtSuKienPhamVi, sk, Nhip, 1, "CS: " & sk.ID_co_so)
                            For Each skt In dsTrung
                                InsertRow(dtSuKienPhamVi, skt, Nhip, 0, "CS: " & skt.ID_co_so)
                            Next
                            Nhip += 1
                        End If
                    End If
                Next
            Next

            grcDanhSach.DataSource = dtSuKienPhamVi
            ' The caption counts rows, not groups, so a session with a single clash adds two rows.
            grvDanhSach.ViewCaption = "Có " & dtSuKienPhamVi.Rows.Count & " sự kiện"

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs on both success and failure, so the wait form opened above is closed either
            ' way.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one grid row from a session and its credit class. The row is added only at the end,
    ''' so any exception leaves the table unchanged.
    ''' </summary>
    Private Sub InsertRow(ByVal dt As DataTable, ByVal sk As Su_kienModel, ByVal Nhip As Integer, ByVal Beat As Integer, ByVal Dien_giai As String)
        Try
            Dim dr = dt.NewRow
            ' With no matching class, the next use of LopTinChi throws, the Catch shows the
            ' message, and the row is not added.
            Dim LopTinChi As LopTinChiModel = (From x In mListLopTinChi Where x.ID_lop_tc = sk.ID_lop_tc).FirstOrDefault
            ' A session tied to a theory class (ID_lop_lt > 0) is labelled as a practice session.
            If sk.ID_lop_lt > 0 Then
                dr("Loai_lop") = "TH"
            Else
                dr("Loai_lop") = "LT"
            End If
            dr("ID_lop_tc") = sk.ID_lop_tc
            dr("Ten_lop_tc") = LopTinChi.Ten_lop_tc

            dr("ID_cb") = sk.ID_cb
            dr("ID_phong") = sk.ID_phong
            dr("Ho_ten") = sk.Ho_ten
            dr("Ma_cb") = sk.Ma_cb
            dr("Ten_mon") = LopTinChi.Ten_mon & " ( TC: " & LopTinChi.So_tin_chi & "/ LT: " & LopTinChi.Ly_thuyet & "/ TH: " & LopTinChi.Thuc_hanh & " )"
            dr("ID_mon") = LopTinChi.ID_mon
            ' When the value is zero or negative, the elective group column stays DBNull.
            If LopTinChi.Nhom_tu_chon > 0 Then
                dr("Nhom_tu_chon") = LopTinChi.Nhom_tu_chon
            End If
            dr("ID") = sk.ID
            dr("Buoi_hoc") = "#" & sk.Buoi_so
            ' The week columns show Tu_tuan_trong_dot and Den_tuan_trong_dot, not the Tu_tuan and
            ' Den_tuan used in the clash test.
            dr("Tu_tuan") = sk.Tu_tuan_trong_dot
            dr("Den_tuan") = sk.Den_tuan_trong_dot
            dr("So_tiet") = sk.So_tiet
            dr("So_phong") = sk.So_phong
            ' Tiet is zero-based: Tiet=2 with So_tiet=3 shows "3-5". A negative Tiet leaves the
            ' column DBNull.
            If sk.Tiet > -1 Then
                dr("Tiet") = (sk.Tiet + 1) & "-" & (sk.Tiet + sk.So_tiet)
            End If
            ' Thu is shown offset by 2, so Thu 0 shows as 2. Thu 6 gives 8, which the next check
            ' replaces with "CN". A negative Thu leaves the column DBNull.
            If sk.Thu > -1 Then
                dr("Thu") = sk.Thu + 2
            End If
            If sk.Thu + 2 = 8 Then
                dr("Thu") = "CN"
            End If
            dr("Nhip") = Nhip
            dr("Beat") = Beat
            dr("Dien_giai") = Dien_giai
            dt.Rows.Add(dr)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbLop_EditValueChanged(sender As Object, e As EventArgs) Handles cmbLop.EditValueChanged
        mID_lops = CType(sender, DevExpress.XtraEditors.BaseEdit).EditValue
    End Sub

    Private Sub btnXuatExcel_Click(sender As Object, e As EventArgs) Handles btnXuatExcel.Click
        ' Exports whatever the grid currently holds, so it has rows only after the summary has
        ' run.
        ExportGirdControlToFile(grcDanhSach)
    End Sub
End Class
