' Lists room clashes for one semester. The constructor receives the scheduled events, the credit
' classes, and the term and school year. The summary button uses the term and year to query which
' rooms are in use, then scans the in-memory event list room by room for other events that share
' the room, the weekday, a period and some dates. Each clash group is written to a DataTable as
' the checked event followed by the events it clashes with, all sharing one group number. The
' table is bound to the grid, which the export button can write to a file.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports DevExpress.Utils.Controls
Imports ESS.Bussines
Public Class lorlaVia_ThongKeTrungPhong
    ''' <summary>
    ''' Event and class lists supplied by the caller. Clash detection reads only mListSuKien, while
    ''' InsertRow uses mListLopTinChi to fill class and subject columns.
    ''' </summary>
    Public mListSuKien As List(Of Su_kienModel)
    Public mListLopTinChi As List(Of LopTinChiModel)
    ''' <summary>
    ''' Term and year only filter the room query; the events themselves are not filtered by term.
    ''' </summary>
    Dim mHoc_ky As Integer = 0
    Dim mNam_hoc As String = ""
    Dim mID_lops As String = ""
    Sub New(ListSuKien As List(Of Su_kienModel), ListLopTinChi As List(Of LopTinChiModel), Hoc_ky As Integer, Nam_hoc As String)
        ' Gọi hàm khai báo các điều kiện bắt buộc của Windows Forms Designer
        InitializeComponent()
        mListSuKien = ListSuKien
        mListLopTinChi = ListLopTinChi
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
    End Sub
    Private Sub lorlaVia_ThongKeTrungSuKien_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnTongHopTrungPhamVi_Click(sender As Object, e As EventArgs) Handles btnTongHopTrungPhamVi.Click
        Try
            ' The wait form is shown before any work and closed in the Finally block, so it
            ' disappears on success and on error.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu ...")
            ' Returns only rooms used by events of classes in the given term and year. The year
            ' has its single quotes doubled before entering the SQL text, and the result is cached
            ' for five minutes.
            Dim dtSuKienPV = ESSConnect.Connect.SelectTable("SELECT ID_phong,So_phong FROM dbo.dmPhongHoc WHERE ID_phong IN " & vbCrLf &
                                                            "( " & vbCrLf &
                                                            "    SELECT DISTINCT a.ID_phong FROM dbo.PLAN_SukiensTinChi_TC a JOIN " & vbCrLf &
                                                            "    dbo.PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " & vbCrLf &
                                                            "    dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN " & vbCrLf &
                                                            "    dbo.PLAN_HocKyDangKy_TC d ON d.Ky_dang_ky = c.Ky_dang_ky " & vbCrLf &
                                                            "    WHERE d.Hoc_ky = " & mHoc_ky & " AND d.Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' " & vbCrLf &
                                                            ")", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            ' These columns match those InsertRow fills. Nhip holds the group number, and Beat is
            ' 1 for the checked event and 0 for its clashes.
            Dim dt As New DataTable
            dt.TableName = "dtSuKienPhamVi"
            dt.Columns.Add("ID_lop_tc", GetType(Integer))
            dt.Columns.Add("Loai_lop", GetType(String))
            dt.Columns.Add("Ten_lop_tc", GetType(String))

            dt.Columns.Add("ID", GetType(Integer))
            dt.Columns.Add("Tu_ngay", GetType(DateTime))
            dt.Columns.Add("Den_ngay", GetType(DateTime))
            dt.Columns.Add("ID_cb", GetType(String))
            dt.Columns.Add("ID_phong", GetType(Integer))
            dt.Columns.Add("So_tiet", GetType(Integer))
            dt.Columns.Add("Buoi_hoc", GetType(String))
            dt.Columns.Add("So_phong", GetType(String))
            dt.Columns.Add("Ma_cb", GetType(String))
            dt.Columns.Add("Ho_ten", GetType(String))
            dt.Columns.Add("Ten_mon", GetType(String))
            dt.Columns.Add("ID_mon", GetType(Integer))
            dt.Columns.Add("Nhom_tu_chon", GetType(Integer))

            dt.Columns.Add("Thu", GetType(String))
            dt.Columns.Add("Tiet", GetType(String))
            dt.Columns.Add("Nhip", GetType(Integer))
            dt.Columns.Add("Beat", GetType(Integer))
            dt.Columns.Add("Dien_giai", GetType(String))
            Dim ID_phong As Integer = 0
            Dim STT = 1
            For i = 0 To dtSuKienPV.Rows.Count - 1
                SplashScreenManager.Default.SetWaitFormCaption("Duyệt lớp: " & (i + 1) & " / " & dtSuKienPV.Rows.Count)
                ID_phong = dtSuKienPV.Rows(i)("ID_phong")
                ' Events in this room are ordered by session number, so groups appear in session
                ' order within each room.
                Dim ListSuKien_lop = mListSuKien.Where(Function(x) x.ID_phong = ID_phong).OrderBy(Function(x) x.Buoi_so).ToList
                For Each sk In ListSuKien_lop

                    SplashScreenManager.Default.SetWaitFormDescription("Tìm trùng phòng học")
                    ' An event x clashes with sk when it is another event in the same room and on
                    ' the same weekday, and its period span contains sk's start period. For
                    ' example, x at Tiet 2 with So_tiet 3 covers periods 2 to 4, so sk at Tiet 3
                    ' matches. Events with a negative weekday or period are ignored. The four date
                    ' tests together accept any overlap of the two date ranges, including one
                    ' range containing the other.
                    Dim List_Trung = mListSuKien.Where(Function(x) x.ID_phong = sk.ID_phong And x.ID <> sk.ID And x.Thu = sk.Thu And sk.Tiet >= x.Tiet _
                         And x.Tiet + x.So_tiet - 1 >= sk.Tiet And x.Thu >= 0 And x.Tiet >= 0 _
                        And (
                                (x.Tu_ngay <= sk.Tu_ngay And x.Den_ngay >= sk.Tu_ngay) _
                                Or
                                (x.Tu_ngay <= sk.Den_ngay And x.Den_ngay >= sk.Den_ngay) _
                                Or
                                (x.Tu_ngay >= sk.Tu_ngay And x.Den_ngay <= sk.Den_ngay) _
                                Or
                                (x.Tu_ngay <= sk.Tu_ngay And x.Den_ngay >= sk.Den_ngay) _
                            )
                    ).ToList
                    ' STT grows only when a group is written, so group numbers run 1, 2, 3 without
                    ' gaps.
                    If List_Trung.Count > 0 Then
                        InsertRow(dt, sk, STT, 1, "Sự kiện check")
                        For Each skt In List_Trung
                            InsertRow(dt, skt, STT, 0, "Sự kiện trùng")
                        Next
                        STT = STT + 1
                    End If
                Next
            Next
            grcTrungPhongHoc.DataSource = dt
        Catch ex As Exception
            ' On error the message is shown and the partly filled table is not bound to the grid.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Builds one grid row from an event and its credit class, tagging it with the group number,
    ''' the checked/clash flag and a caption.
    ''' </summary>
    Private Sub InsertRow(ByVal dt As DataTable, sk As Su_kienModel, Nhip As Integer, Beat As Integer, Dien_giai As String)
        Try
            Dim Row As DataRow = dt.NewRow
            Dim lop = mListLopTinChi.Where(Function(x) x.ID_lop_tc = sk.ID_lop_tc).FirstOrDefault
            ' When the class is not found, the new row is dropped, so a group can lack its checked
            ' event or some clashes.
            If IsNothing(lop) Then Exit Sub
            ' An event linked to a theory class (ID_lop_lt > 0) is labelled TH; otherwise it is
            ' LT.
            If sk.ID_lop_lt > 0 Then
                Row("Loai_lop") = "TH"
            Else
                Row("Loai_lop") = "LT"
            End If
            Row("ID_lop_tc") = sk.ID_lop_tc
            Row("Ten_lop_tc") = lop.Ten_lop_tc
            Row("ID_cb") = sk.ID_cb
            Row("ID_phong") = sk.ID_phong
            Row("Ho_ten") = sk.Ho_ten
            Row("Ma_cb") = sk.Ma_cb

            Row("Ten_mon") = lop.Ten_mon & " ( TC: " & lop.So_tin_chi & "/ LT: " & lop.Ly_thuyet & "/ TH: " & lop.Thuc_hanh & " )"
            Row("ID_mon") = lop.ID_mon
            ' An elective group of zero leaves the column as DBNull.
            If lop.Nhom_tu_chon > 0 Then
                Row("Nhom_tu_chon") = lop.Nhom_tu_chon
            End If
            Row("ID") = sk.ID
            Row("Buoi_hoc") = ("#" & sk.Buoi_so)
            Row("Tu_ngay") = (sk.Tu_ngay)
            Row("Den_ngay") = (sk.Den_ngay)
            Row("So_tiet") = (sk.So_tiet)
            Row("So_phong") = (sk.So_phong)
            ' Periods are stored 0-based and shown 1-based. For example, Tiet 2 with So_tiet 3
            ' gives "3-5". A negative Tiet leaves the column empty.
            If sk.Tiet > -1 Then
                Row("Tiet") = sk.Tiet + 1 & "-" & sk.Tiet + sk.So_tiet
            End If
            ' The weekday is shown as Thu + 2, so Thu 0 gives "2". Thu 6 gives 8, which the next
            ' line replaces with "CN".
            If sk.Thu > -1 Then Row("Thu") = sk.Thu + 2
            If sk.Thu + 2 = 8 Then Row("Thu") = "CN"

            Row("Nhip") = Nhip
            Row("Beat") = Beat
            Row("Dien_giai") = Dien_giai
            dt.Rows.Add(Row)
        Catch ex As Exception
            ' A failing row is reported in a message box and not added, and the caller's loop
            ' continues.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Keeps the editor's current value in mID_lops. This handler has no Handles clause, so it runs
    ''' only if wired elsewhere.
    ''' </summary>
    Private Sub cmbLop_EditValueChanged(sender As Object, e As EventArgs)
        mID_lops = CType(sender, BaseEdit).EditValue
    End Sub

    Private Sub btnXuat_Click(sender As Object, e As EventArgs) Handles btnXuat.Click
        Try
            ' Exports the clash grid as currently bound and displayed.
            ExportGirdControlToFile(grcTrungPhongHoc)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
