' A form that lists the child subjects linked to one parent subject and creates child credit
' classes under an existing credit class for the ones the user ticks. The constructor stores the
' parent subject id and the source class id, and both event handlers read them. Load fills the
' grid. btnGen reads the source class row and the child classes already attached to it. For each
' ticked subject it reuses or creates a subject offering, inserts only the classes still needed,
' and can copy registration scope, students and schedule from the source class.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base
Imports ESS
Imports ESS.Bussines
Imports ESS.DataAccess

Public Class lorlaVia_TaoLopTinChiMonCon
    ''' <summary>
    ''' Parent subject id; Load matches it against ID_mon_cha to find the child subjects.
    ''' </summary>
    Dim mID_mon As Integer = 0
    ''' <summary>
    ''' Source credit class id; each new class gets it as ID_lop_con, and students and schedule are
    ''' copied from it.
    ''' </summary>
    Dim mID_lop_tc As Integer = 0

    Sub New(ID_mon As Integer, ID_lop_tc As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mID_mon = ID_mon
        mID_lop_tc = ID_lop_tc
        ' Tag stays False until btnGen gets through its whole loop, so whoever opens the form can
        ' check Tag after closing it.
        Me.Tag = False
    End Sub
    Private Sub lorlaVia_TaoLopTinChiMonCon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The constant Chon column gives every row an unticked box, and So_luong_can_mo starts
            ' at 1 per subject. The link table's child credit count is renamed So_hoc_trinh
            ' because btnGen reads that name.
            Dim toCache As String = "SELECT DISTINCT CONVERT(BIT, 0) As Chon, a.ID_mon_cha, b.ID_mon, b.Ky_hieu, b.Ten_mon, a.So_tin_chi_mon_con As So_hoc_trinh, b.Ly_thuyet, b.Thuc_hanh, 1 As So_luong_can_mo " & vbCrLf &
                                    "FROM Mark_MonChaCon a JOIN " & vbCrLf &
                                    "dbo.dmMonHoc b On a.ID_mon_con = b.ID_mon " & vbCrLf &
                                    "WHERE a.ID_mon_cha = " & mID_mon
            ' The result is cached for five minutes, so reopening the form within that time can
            ' show the same list.
            Dim dtDanhSachMon As DataTable = ESSConnect.Connect.SelectTable(toCache, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            grcDanhSach.DataSource = dtDanhSachMon
            ' The caption shows the row count, for example three child subjects give "Có 3 môn
            ' con".
            grvDanhSach.ViewCaption = "Có " & dtDanhSachMon.Rows.Count & " môn con"
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnGen_Click(sender As Object, e As EventArgs) Handles btnGen.Click
        Try
            Dim _MonTinChi_Bussines = New MonTinChi_Bussines
            ' The first row of the source class joined to its offering supplies the term, campus,
            ' weeks, dates, capacities, name, staff and room. If there is no row, Rows(0) throws
            ' and the outer Catch shows the message.
            Dim dtDanhSachLop As DataTable = ESSConnect.Connect.SelectTable("Select TOP 1 * FROM PLAN_LopTinChi_TC a JOIN PLAN_MonTinChi_TC b On a.ID_mon_tc = b.ID_mon_tc WHERE a.ID_lop_tc = " & mID_lop_tc, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim dtDanhSachMon As DataTable = ESSConnect.Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & dtDanhSachLop.Rows(0).Item("Ky_dang_ky"), False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim dr As DataRow
            ' When no rows come back from the grid, the handler returns before any insert.
            Dim dtDanhSachMonCheck As DataTable = GetChonGirdView(grvDanhSach)
            If dtDanhSachMonCheck.Rows.Count = 0 Then
                Thongbao("Bạn chưa tích chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            ' Loads the child classes already attached to the source class with their subject ids,
            ' so running again only adds the shortfall.
            Dim dtDanhSachLopPhanCha As DataTable = ESSConnect.Connect.SelectTable("Select c.ID_mon, b.ID_mon_tc, a.ID_lop_tc FROM PLAN_LopTinChi_TC a JOIN PLAN_MonTinChi_TC b On a.ID_mon_tc = b.ID_mon_tc JOIN dmMonHoc c On b.ID_mon = c.ID_mon WHERE a.ID_lop_con = " & mID_lop_tc, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            For Each dr In dtDanhSachMonCheck.Rows
                Dim monId As Integer = dr.Item("ID_mon")
                Dim soLuongCanMo As Integer = dr.Item("So_luong_can_mo")
                Dim soLuongCanMoThem As Integer = 0
                Dim idMonTC As Integer = 0
                Dim idLopTC As Integer = 0
                Dim drLopCons() As DataRow = dtDanhSachLopPhanCha.Select("ID_mon = '" & monId & "'")
                ' For example, requesting 3 when 1 child class exists gives 2 new classes. If 3 or
                ' more already exist, the value is zero or negative and the inner loop never runs.
                soLuongCanMoThem = soLuongCanMo - drLopCons.Length

                If drLopCons.Length > 0 Then
                    ' Reuses the offering of the first existing child class for this subject.
                    idMonTC = drLopCons(0).Item("ID_mon_tc")
                ElseIf drLopCons.Length = 0 Then
                    ' With no child class yet, a new offering is created in the source class's
                    ' term and campus. It uses the child credit count, a fee of 0 and a
                    ' coefficient of 1, and its returned id feeds every class below.
                    Dim _dudieu = New Objects.ESSMonTinChi
                    _dudieu.Ky_dang_ky = dtDanhSachLop.Rows(0).Item("Ky_dang_ky").ToString
                    _dudieu.Ky_hieu_lop_tc = dr.Item("Ky_hieu")
                    _dudieu.So_tien = 0
                    _dudieu.ID_mon = monId
                    _dudieu.So_hoc_trinh = dr.Item("So_hoc_trinh").ToString
                    _dudieu.So_tin_chi = dr.Item("So_hoc_trinh").ToString
                    _dudieu.He_so = 1
                    _dudieu.Ly_thuyet = dr.Item("Ly_thuyet").ToString
                    _dudieu.Thuc_hanh = dr.Item("Thuc_hanh").ToString
                    _dudieu.ID_co_so = dtDanhSachLop.Rows(0).Item("ID_co_so_dao_tao").ToString
                    idMonTC = _MonTinChi_Bussines.ThemMoi_ESSMonTinChi(_dudieu)
                    _dudieu.ID_mon_tc = idMonTC
                End If
                For i = 0 To soLuongCanMoThem - 1
                    Dim _dudieutc = New Objects.ESSLopTinChi
                    ' Numbering starts at 1 on each run, so two new classes get STT_lop 1 and 2
                    ' and names ending " C1" and " C2".
                    _dudieutc.STT_lop = i + 1
                    _dudieutc.ID_lop_lt = 0
                    _dudieutc.ID_lop_con = mID_lop_tc
                    _dudieutc.ID_mon_tc = idMonTC
                    _dudieutc.Tu_tuan = dtDanhSachLop.Rows(0).Item("Tu_tuan").ToString
                    _dudieutc.Den_tuan = dtDanhSachLop.Rows(0).Item("Den_tuan").ToString
                    _dudieutc.So_sv_min = dtDanhSachLop.Rows(0).Item("So_sv_min").ToString
                    _dudieutc.So_sv_max = dtDanhSachLop.Rows(0).Item("So_sv_max").ToString
                    _dudieutc.Ca_hoc = -1
                    _dudieutc.So_tiet_tuan = -1
                    _dudieutc.Ten_lop_hp = dtDanhSachLop.Rows(0).Item("Ten_lop_hp") & " C" & i + 1
                    _dudieutc.Tu_ngay = dtDanhSachLop.Rows(0).Item("Tu_ngay").ToString
                    _dudieutc.Den_ngay = dtDanhSachLop.Rows(0).Item("Den_ngay").ToString
                    _dudieutc.ID_lops = dtDanhSachLop.Rows(0).Item("ID_lops").ToString
                    _dudieutc.ID_cb = dtDanhSachLop.Rows(0).Item("ID_cb").ToString
                    _dudieutc.ID_phong = dtDanhSachLop.Rows(0).Item("ID_phong").ToString
                    _dudieutc.Ma_nhom = 1
                    Dim _MonTinChi_DataAccess = New MonTinChi_DataAccess
                    ' The returned id of the new class is used by the copy statements that follow.
                    idLopTC = _MonTinChi_DataAccess.ThemMoi_ESSLopTinChiMonCon(_dudieutc)
                    ' Scope is copied from the source offering only when its id is numeric. The IF
                    ' NOT EXISTS check leaves a single copy per offering even though this runs
                    ' once per class. Errors here are caught and the loop continues.
                    If IsNumeric(dtDanhSachLop.Rows(0).Item("ID_mon_tc").ToString) Then
                        Try
                            ESSConnect.Connect.Execute("IF NOT EXISTS(SELECT * FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = " & idMonTC & ") BEGIN " &
                                    "    INSERT INTO PLAN_PhamViDangKy_TC(ID_mon_tc, ID_he,ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh) " &
                                    "    SELECT " & idMonTC & " AS ID_mon_tc, ID_he,ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh FROM PLAN_PhamViDangKy_TC " &
                                    "    WHERE ID_mon_tc = " & dtDanhSachLop.Rows(0).Item("ID_mon_tc").ToString & " END")
                        Catch ex As Exception
                        End Try
                    End If
                    ' With the box ticked, each new class gets every enrolment of the source class
                    ' whose Huy_dang_ky is 0, with Hoc_lai and Duyet carried over.
                    If chkChoPhepSaoChepSaoChepSinhVien.Checked = True Then
                        Try
                            ESSConnect.Connect.Execute(" INSERT INTO STU_DanhSachLopTinChi(ID_lop_tc, ID_sv, Hoc_lai, Duyet, Huy_dang_ky) " &
                                             " SELECT " & idLopTC & " As ID_lop_tc, ID_sv, Hoc_lai, Duyet, Huy_dang_ky FROM STU_DanhSachLopTinChi " &
                                             " WHERE ID_lop_tc = " & mID_lop_tc & " AND Huy_dang_ky = 0")
                        Catch ex As Exception

                        End Try
                    End If
                    ' With the box ticked, every schedule event of the source class is duplicated
                    ' with the new class id and all its other fields unchanged.
                    If chkChoPhepSaoChepLich.Checked = True Then
                        Try
                            ESSConnect.Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC([ID_lop_tc],[ID_phong],[ID_cb],[Thu],[Tiet],[So_tiet],[Loai_tiet],[Da_xep_lich],[Ghi_chu],[Tu_ngay],[Den_ngay],[Tu_tuan],[Den_tuan],[Ca_hoc],[Tu_nam],[Den_nam]) " &
                                                        "SELECT " & idLopTC & " As [ID_lop_tc], [ID_phong], [ID_cb], [Thu], [Tiet], [So_tiet], [Loai_tiet], [Da_xep_lich], [Ghi_chu], [Tu_ngay], [Den_ngay], [Tu_tuan], [Den_tuan], [Ca_hoc], [Tu_nam], [Den_nam] " &
                                                        "FROM PLAN_SukiensTinChi_TC " &
                                                        "WHERE ID_lop_tc = " & mID_lop_tc)
                        Catch ex As Exception

                        End Try

                    End If
                Next
            Next
            ' Reached only when no exception left the loop, meaning every ticked subject was
            ' processed.
            Me.Tag = True
            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
