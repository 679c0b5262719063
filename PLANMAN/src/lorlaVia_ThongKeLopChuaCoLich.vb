' Lists credit classes of one registration term that still lack a usable timetable. The
' constructor stores the events list and term values, and the load handler fills the class token
' picker for the semester and year. Picking classes stores their comma-separated IDs. The summary
' button loads the term's classes, optionally narrows them to the picked classes, and sorts them
' against the stored events into two grids, which the export button writes out.
Imports ESS.Bussines
Imports DevExpress.Utils
Imports DevExpress.XtraSplashScreen
Imports ESSConnect

Public Class lorlaVia_ThongKeLopChuaCoLich
    Public mListSuKien As List(Of Su_kienModel)
    Public mListLopTinChi As List(Of LopTinChiModel)
    ''' <summary>
    ''' Semester, year, registration term and picked class IDs. They are set once in the constructor
    ''' or by the picker, and read by the load and summary handlers.
    ''' </summary>
    Dim mHoc_ky As Integer = 0
    Dim mNam_hoc As String = ""
    Dim mKy_dang_ky As Integer = 0
    ''' <summary>
    ''' An empty string means no class filter, so every class of the term is kept.
    ''' </summary>
    Dim mID_lops As String = ""


    Public Sub New(ByVal ListSuKien As List(Of Su_kienModel), ByVal ListLopTinChi As List(Of LopTinChiModel), ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Ky_dang_ky As Integer)
        InitializeComponent()
        mListSuKien = ListSuKien
        mListLopTinChi = ListLopTinChi
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mKy_dang_ky = Ky_dang_ky

    End Sub


    Private Sub lorlaVia_ThongKeTrungSuKien_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Fills the picker with tokens whose Value is a class ID and whose Description is its
        ' name, scoped to the stored semester and year.
        FillTokenEditLopTKB(cmbLop, 0, 0, 0, 0, 0, mHoc_ky, mNam_hoc)

    End Sub

    Private Sub btnTongHopTrungPhamVi_Click(sender As Object, e As EventArgs) Handles btnTongHopTrungPhamVi.Click
        Try
            ' The wait form is always closed in the Finally block, even if the query or sorting
            ' throws.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu ...")
            Dim mlist_lops As New List(Of String)
            ' Returns the non-cancelled credit classes of the stored registration term. For each
            ' class it also returns registered and approved head counts, both excluding cancelled
            ' registrations.
            Dim tbLoptinchi As DataTable = Connect.SelectTable(" SELECT a.ID_lop_tc, a.ID_lops, a.Ten_lop_hp, d.Ky_hieu, d.Ten_mon, dbo.getTenLopHanhChinhByLopTinChi(a.ID_lop_tc) AS Ten_lops, " &
                                                                " (SELECT COUNT(dsloptc.ID_sv) FROM STU_DanhSachLopTinChi dsloptc JOIN STU_DanhSach ds ON ds.ID_sv = dsloptc.ID_sv WHERE dsloptc.ID_lop_tc = a.ID_lop_tc AND dsloptc.Huy_dang_ky =0 ) AS Si_so_dang_ky, " &
                                                                " (SELECT COUNT(dsloptc.ID_sv) FROM STU_DanhSachLopTinChi dsloptc JOIN STU_DanhSach ds ON ds.ID_sv = dsloptc.ID_sv WHERE dsloptc.ID_lop_tc = a.ID_lop_tc AND dsloptc.Huy_dang_ky =0 AND dsloptc.Duyet = 1) AS Si_so_da_duyet " &
                                                                " FROM Plan_LopTinChi_TC a JOIN " &
                                                                " PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN " &
                                                                " PLAN_HocKyDangKy_TC c ON c.Ky_dang_ky = b.Ky_dang_ky JOIN " &
                                                                " dmMonHoc d ON d.ID_mon = b.ID_mon " &
                                                                " WHERE c.Ky_dang_ky = " & mKy_dang_ky & " AND a.Huy_lop = 0", False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' Keeps a row only if its own comma list of class IDs shares at least one exact string
            ' with the picked list. For example, picked "3,7" keeps "7,12", and drops "5" and null
            ' or empty values.
            If mID_lops <> "" Then
                Dim arrlop As String() = mID_lops.Split(",")
                For i = 0 To arrlop.Count - 1
                    mlist_lops.Add(arrlop(i))
                Next
                'select lop theo phong vi da chon
                For i = tbLoptinchi.Rows.Count - 1 To 0 Step -1
                    Dim dr As DataRow = tbLoptinchi.Rows(i)
                    If IsDBNull(dr("ID_lops")) OrElse String.IsNullOrEmpty(dr("ID_lops")) Then
                        tbLoptinchi.Rows.Remove(dr)
                    Else
                        Dim lst As String() = dr("ID_lops").Split(",")
                        Dim exists As Boolean = False
                        For j = 0 To lst.Count - 1
                            If mlist_lops.Contains(lst(j)) Then
                                exists = True
                                Exit For
                            End If
                        Next

                        If Not exists Then
                            tbLoptinchi.Rows.Remove(dr)
                        End If

                    End If
                Next
            End If


            ' Clone copies only the columns, giving empty tables with the same schema for
            ' ImportRow.
            Dim tbLopDaXepLich As New DataTable
            tbLopDaXepLich = tbLoptinchi.Clone


            Dim tbLopChuaXepLich As New DataTable
            tbLopChuaXepLich = tbLopDaXepLich.Clone

            For i As Integer = 0 To tbLoptinchi.Rows.Count - 1
                SplashScreenManager.Default.SetWaitFormCaption("Duyệt lớp: " & i + 1 & " / " & tbLoptinchi.Rows.Count)

                Dim mListSk As List(Of Su_kienModel) = (From x As Su_kienModel In mListSuKien Where x.ID_lop_tc = tbLoptinchi.Rows(i)("ID_lop_tc")).ToList

                ' A class with no events at all goes to grcChuaGenLich. A class whose events all
                ' have a negative Thu or Tiet goes to grcChuaXepLich. A class with any event where
                ' both values are zero or more appears in neither grid.
                If mListSk.Count = 0 Then
                    tbLopChuaXepLich.ImportRow(tbLoptinchi.Rows(i))
                Else
                    mListSk = (From x As Su_kienModel In mListSuKien Where x.ID_lop_tc = tbLoptinchi.Rows(i)("ID_lop_tc") And x.Thu >= 0 And x.Tiet >= 0).ToList
                    If mListSk.Count = 0 Then
                        tbLopDaXepLich.ImportRow(tbLoptinchi.Rows(i))
                    End If
                End If
            Next
            grcChuaXepLich.DataSource = tbLopDaXepLich
            grcChuaGenLich.DataSource = tbLopChuaXepLich


        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the Description of the first token whose Value equals the ID, or "" when there is no
    ''' match or the lookup throws.
    ''' </summary>
    Private Function GetTenLop(ByVal ID_lop As Integer) As String
        Try
            For i = 0 To cmbLop.Properties.Tokens.Count - 1
                If cmbLop.Properties.Tokens(i).Value = ID_lop Then
                    Return cmbLop.Properties.Tokens(i).Description
                End If
            Next
        Catch ex As Exception

        End Try

        Return ""
    End Function

    Private Sub cmbLop_EditValueChanged(sender As Object, e As EventArgs) Handles cmbLop.EditValueChanged
        ' Stores the picker's comma-separated value. It changes only when the picker changes, and
        ' is read at the next summary click.
        mID_lops = CType(sender, DevExpress.XtraEditors.BaseEdit).EditValue
    End Sub

    Private Sub btnXuatExcel_Click(sender As Object, e As EventArgs) Handles btnXuatExcel.Click
        Try
            ' xuất ra các danh sách lớp chưa gen lịch, chưa xếp lịch
            ExportGirdControlToFile(grcChuaGenLich)
            ExportGirdControlToFile(grcChuaXepLich)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


End Class
