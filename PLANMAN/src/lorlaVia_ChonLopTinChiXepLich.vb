' A form for picking which credit classes of one registration term belong to one scheduling batch,
' with a left grid of classes not yet linked to the batch and a right grid of classes already
' linked. Both grids are filled by the same query, differing only in NOT EXISTS versus EXISTS
' against ML_XepTKB_LopTinChi, so each non-cancelled class of the term shows in exactly one grid.
' Ticked left rows are inserted into that link table, and ticked right rows are deleted together
' with their ML_XepTKB_SuKien rows. Both grids reload after either action, and the mLoad flag
' keeps the queries from running before the Load event.
Imports DevExpress.Utils
Imports ESSConnect

Public Class lorlaVia_ChonLopTinChiXepLich
    Private mID_xep_tkb As Integer
    Private mKy_dang_ky As Integer
    ''' <summary>
    ''' Stays False until Load runs; LoadChon and LoadDaChon exit at once while it is False.
    ''' </summary>
    Private mLoad As Boolean = False


    ''' <summary>
    ''' Both ids are kept for the form's lifetime and are concatenated into every query and
    ''' statement below.
    ''' </summary>
    Public Sub New(ID_xep_tkb As Integer, Ky_dang_ky As Integer)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mID_xep_tkb = ID_xep_tkb
        mKy_dang_ky = Ky_dang_ky
    End Sub

    Private Sub lorlaVia_ChonMon_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Must be set before the two loads, otherwise both return without querying.
            mLoad = True
            LoadChon()
            LoadDaChon()
            ' From here on the splitter is kept at half the form width; resizes before Load do not
            ' move it.
            AddHandler Me.SizeChanged, AddressOf lorlaVia_SizeChanged
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LoadChon()
        Try
            If Not mLoad Then Exit Sub

            Dim sSQL As String
            ' Chon starts at 0 and holds each row's tick. Si_so_hien_huu counts distinct students
            ' whose registration in the class is not cancelled and who have rows in both
            ' STU_HoSoSinhVien and STU_DanhSach. For example, with batch 5 and term 20, a class of
            ' term 20 that already has a link row for batch 5 is left out here and shown by
            ' LoadDaChon.
            sSQL = "SELECT CONVERT(BIT,0) AS Chon, a.ID_lop_tc, c.Ky_hieu, c.Ten_mon, b.So_tin_chi, a.Ten_lop_hp, a.isThuc_hanh,a.Si_so, a.ID_lops, d.Ten_co_so, 
(SELECT COUNT(DISTINCT dsl.ID_sv) FROM dbo.STU_DanhSachLopTinChi dsl JOIN  
dbo.STU_HoSoSinhVien hs ON hs.ID_sv = dsl.ID_sv JOIN  
STU_DanhSach ds ON ds.ID_sv = hs.ID_sv  
WHERE dsl.Huy_dang_ky = 0 AND dsl.ID_lop_tc = a.ID_lop_tc  
) AS Si_so_hien_huu  
FROM dbo.PLAN_LopTinChi_TC a JOIN 
dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN  
dbo.dmMonHoc c ON c.ID_mon = b.ID_mon LEFT JOIN  
dbo.dmCOSODAOTAO d ON b.ID_co_so_dao_tao = d.ID_co_so  
WHERE b.Ky_dang_ky = " & mKy_dang_ky & " AND a.Huy_lop = 0 AND NOT EXISTS (SELECT * FROM dbo.ML_XepTKB_LopTinChi WHERE ID_lop_tc = a.ID_lop_tc AND ID_xep_tkb = " & mID_xep_tkb & ")"
            Dim dt As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.Long)
            grcDanhSachChon.DataSource = dt
            grvDanhSachChon.ViewCaption = "Danh sách lớp tín chỉ"
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub LoadDaChon()
        Try
            If Not mLoad Then Exit Sub

            Dim sSQL As String
            ' Same columns and filters as LoadChon; only EXISTS replaces NOT EXISTS.
            sSQL = "SELECT CONVERT(BIT,0) AS Chon, a.ID_lop_tc, c.Ky_hieu, c.Ten_mon, b.So_tin_chi, a.Ten_lop_hp, a.isThuc_hanh,a.Si_so, a.ID_lops, d.Ten_co_so, 
(SELECT COUNT(DISTINCT dsl.ID_sv) FROM dbo.STU_DanhSachLopTinChi dsl JOIN  
dbo.STU_HoSoSinhVien hs ON hs.ID_sv = dsl.ID_sv JOIN  
STU_DanhSach ds ON ds.ID_sv = hs.ID_sv  
WHERE dsl.Huy_dang_ky = 0 AND dsl.ID_lop_tc = a.ID_lop_tc  
) AS Si_so_hien_huu  
FROM dbo.PLAN_LopTinChi_TC a JOIN 
dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN  
dbo.dmMonHoc c ON c.ID_mon = b.ID_mon LEFT JOIN  
dbo.dmCOSODAOTAO d ON b.ID_co_so_dao_tao = d.ID_co_so  
WHERE b.Ky_dang_ky = " & mKy_dang_ky & " AND a.Huy_lop = 0 AND EXISTS (SELECT * FROM dbo.ML_XepTKB_LopTinChi WHERE ID_lop_tc = a.ID_lop_tc AND ID_xep_tkb = " & mID_xep_tkb & ")"
            Dim dt As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.Long)
            grcDanhSach.DataSource = dt
            grvDanhSach.ViewCaption = "Danh sách lớp tín chỉ đã chọn"
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnThem_Click(sender As Object, e As EventArgs) Handles btnThem.Click
        Try
            Try
                Dim dt As DataTable
                dt = GetChonGirdView(grvDanhSachChon)

                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(lorlaVia_Main, GetType(waitForm), False, False, False)
                ' Each row is written on its own. An exception ends the loop with its message, and
                ' the rows already inserted stay in place; the grids are reloaded to show them.
                For i = 0 To dt.Rows.Count - 1
                    DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Xử lý: " & i + 1 & " / " & dt.Rows.Count)
                    Dim dr As DataRow
                    dr = dt.Rows(i)
                    ' ID_lops is text, so it is quoted with its single quotes doubled; ID_lop_tc
                    ' goes in unquoted. For each row the insert runs before
                    ' ThongKes.SuKienLopInsert receives the batch and class ids.
                    Connect.Execute("INSERT INTO ML_XepTKB_LopTinChi(ID_xep_tkb,ID_lop_tc,ID_lops) VALUES (" & mID_xep_tkb & "," & dr("ID_lop_tc") & ",'" & dr("ID_lops").ToString().Replace("'", "''") & "')")
                    ThongKes.SuKienLopInsert(mID_xep_tkb, CInt(dr("ID_lop_tc")))
                Next

                'Load Grid
                LoadChon()
                LoadDaChon()
            Catch ex As Exception
                ' Reloading on failure moves the rows inserted before the error into the right
                ' grid.
                LoadChon()
                LoadDaChon()
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        Finally
            ' Closes the wait form whether the loop finished or threw.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub chkChonTatCaChon_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCaChon.CheckedChanged
        Try
            Dim dv As DataView
            dv = grvDanhSachChon.DataSource
            Dim dt As DataTable
            ' Only the rows the grid currently shows after filtering are copied, and these limit
            ' which rows the tick applies to.
            dt = GetFilteredGirdView(grvDanhSachChon).ToTable
            ' Click chon tat ca
            Dim dr() As DataRow
            ' Walks every row of the underlying view and changes Chon only where its ID_lop_tc
            ' also appears among the filtered rows. With 10 rows and a filter showing 3, only
            ' those 3 change, and hidden rows keep their tick. Errors are dropped without a
            ' message.
            For i = 0 To dv.Count - 1
                dr = dt.Select("ID_lop_tc = " & dv(i)("ID_lop_tc"))
                If dr.Length > 0 Then
                    dv(i)("Chon") = chkChonTatCaChon.Checked
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkChonTatCa_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCa.CheckedChanged
        Try
            Dim dv As DataView
            dv = grvDanhSach.DataSource
            Dim dt As DataTable
            dt = GetFilteredGirdView(grvDanhSach).ToTable
            ' Click chon tat ca
            Dim dr() As DataRow
            ' Same rule as the left grid's select-all, applied to the right grid.
            For i = 0 To dv.Count - 1
                dr = dt.Select("ID_lop_tc = " & dv(i)("ID_lop_tc"))
                If dr.Length > 0 Then
                    dv(i)("Chon") = chkChonTatCa.Checked
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnXoa_Click(sender As Object, e As EventArgs) Handles btnXoa.Click
        Try
            Try
                Dim dt As DataTable
                dt = GetChonGirdView(grvDanhSach)
                ' Nothing ticked means no prompt and no database work.
                If dt.Rows.Count = 0 Then
                    Exit Sub
                End If

                ' Answering No leaves both grids as they were, with no reload.
                If MessageBox.Show("Xác nhận xóa lớp này ?", "Xác nhận thao tác", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(lorlaVia_Main, GetType(waitForm), False, False, False)
                    For i = 0 To dt.Rows.Count - 1
                        DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Xử lý: " & i + 1 & " / " & dt.Rows.Count)
                        Dim dr As DataRow
                        dr = dt.Rows(i)
                        ' Each class needs two separate deletes, the link row and then its
                        ' ML_XepTKB_SuKien rows, both keyed on batch and class. An exception stops
                        ' the loop, and the catch reloads so classes already removed show back in
                        ' the left grid.
                        Connect.Execute("DELETE ML_XepTKB_LopTinChi WHERE ID_xep_tkb = " & mID_xep_tkb & " AND ID_lop_tc = " & dr("ID_lop_tc"))
                        Connect.Execute("DELETE ML_XepTKB_SuKien WHERE ID_xep_tkb = " & mID_xep_tkb & " AND ID_lop_tc = " & dr("ID_lop_tc"))
                    Next

                    'Load Grid
                    LoadDaChon()
                    LoadChon()
                End If
            Catch ex As Exception
                LoadDaChon()
                LoadChon()
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub lorlaVia_SizeChanged(sender As Object, e As EventArgs)
        Try
            Dim w As Double = Me.Width 'get the form width
            ' A 1000-pixel form puts the splitter at 500. CInt rounds halves to even, so 1001
            ' gives 500 and 1003 gives 502.
            SplitContainerControl1.SplitterPosition = CInt(w / 2) 'set the panel width
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

End Class
