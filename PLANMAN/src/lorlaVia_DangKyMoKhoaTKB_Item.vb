' Lets the current user file a request row in Plan_DangKyMoKhoaTKB for credit classes of one
' registration term. The constructor loads the term's non-cancelled classes into the combo and may
' preselect some. The change handler keeps mID_lop_tcs in step with the combo once loading is
' done. On save, the selected IDs are parsed, the distinct subject codes and names for those
' classes are looked up, and one parameterized insert is run with them.
Imports System.Data
Imports System.Data.SqlClient

Public Class lorlaVia_DangKyMoKhoaTKB_Item
    Dim mID_lop_tcs As String = ""
    Dim mKy_dang_ky As Integer = 0
    ''' <summary>
    ''' Stays False during construction, so the combo's change handler ignores the preselection
    ''' below.
    ''' </summary>
    Dim mLoad As Boolean = False
    Public Sub New(ByVal Ky_dang_ky As Integer, ByVal ID_lop_tcs As String)

        ' This call is required by the designer.
        InitializeComponent()
        ' The term must be stored before the query, which filters classes by mKy_dang_ky.
        mKy_dang_ky = Ky_dang_ky
        mID_lop_tcs = ID_lop_tcs
        ' Add any initialization after the InitializeComponent() call.
        Dim data As DataTable = ESSConnect.Connect.SelectTable("SELECT a.ID_lop_tc, a.Ten_lop_hp " &
                                                                "FROM PLAN_LopTinChi_TC a JOIN " &
                                                                "PLAN_MonTinChi_TC b ON a.ID_mon_tc = b.ID_mon_tc " &
                                                                "WHERE a.Huy_lop = 0 AND b.Ky_dang_ky = " & CStr(mKy_dang_ky), False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        cmbID_lop_tc.Properties.DataSource = data
        If Not String.IsNullOrEmpty(mID_lop_tcs) Then
            ' mLoad is still False here, so mID_lop_tcs keeps the passed value instead of being
            ' overwritten by the handler.
            cmbID_lop_tc.SetEditValue(mID_lop_tcs)
        End If
        mLoad = True
    End Sub
    Private Sub lorlaVia_DangKyMoKhoaTKB_Item_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtHo_ten.Text = gobjUser.FullName
        dtpTu_ngay.Value = Date.Now
        ' The request window defaults to now through the same time tomorrow.
        dtpDen_ngay.Value = Date.Now.AddDays(1)
    End Sub

    Private Sub cmbID_lop_tc_EditValueChanged(sender As Object, e As EventArgs) Handles cmbID_lop_tc.EditValueChanged
        Try
            If mLoad = False Then Exit Sub
            ' After loading, every combo change replaces the comma-separated ID list that the save
            ' reads.
            mID_lop_tcs = CStr(cmbID_lop_tc.EditValue)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            If String.IsNullOrEmpty(mID_lop_tcs) Then Exit Sub
            Dim ids As New List(Of String)
            ' Only entries that parse as integers reach the IN list. For example, "12, x,7" gives
            ' 12 and 7.
            For Each item As String In mID_lop_tcs.Split(","c)
                Dim id As Integer
                If Integer.TryParse(item.Trim(), id) Then ids.Add(id.ToString())
            Next
            ' If no entry parses, the method exits without inserting.
            If ids.Count = 0 Then Exit Sub
            Dim data = ESSConnect.Connect.SelectTable("SELECT DISTINCT c.Ky_hieu, c.Ten_mon FROM PLAN_LopTinChi_TC a JOIN " &
                                                                "PLAN_MonTinChi_TC b ON a.ID_mon_tc = b.ID_mon_tc JOIN " &
                                                                "dmMonHoc c ON b.ID_mon = c.ID_mon " & String.Format("WHERE a.ID_lop_tc IN ({0})", String.Join(",", ids)), False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim params(8) As SqlParameter
            params(0) = New SqlParameter("@Ky_dang_ky", mKy_dang_ky)
            params(1) = New SqlParameter("@ID_cb_yeu_cau", gobjUser.UserID)
            ' The raw string is stored, not the filtered ids.
            params(2) = New SqlParameter("@ID_lop_tcs", mID_lop_tcs)
            params(3) = New SqlParameter("@Ten_lop_hps", cmbID_lop_tc.Text)
            params(4) = New SqlParameter("@Noi_dung", txtNoi_dung.Text)
            params(5) = New SqlParameter("@Thoi_gian_yeu_cau", SqlDbType.DateTime)
            params(5).Value = dtpTu_ngay.Value
            params(6) = New SqlParameter("@Thoi_gian_ket_thuc_yeu_cau", SqlDbType.DateTime)
            params(6).Value = dtpDen_ngay.Value
            ' Subject codes and names come from the distinct rows of the lookup above.
            params(7) = New SqlParameter("@Ky_hieus", GetTableList(data, "Ky_hieu"))
            params(8) = New SqlParameter("@Ten_mons", GetTableList(data, "Ten_mon"))

            ESSConnect.Connect.Execute("INSERT INTO Plan_DangKyMoKhoaTKB(Ky_dang_ky, ID_cb_yeu_cau, ID_lop_tcs, Ten_lop_hps, Noi_dung, Thoi_gian_yeu_cau, Thoi_gian_ket_thuc_yeu_cau, Ky_hieus, Ten_mons) " &
                            "VALUES (@Ky_dang_ky, @ID_cb_yeu_cau, @ID_lop_tcs, @Ten_lop_hps, @Noi_dung, @Thoi_gian_yeu_cau, @Thoi_gian_ket_thuc_yeu_cau, @Ky_hieus, @Ten_mons)", params)
            Thongbao("Hoàn thành, hãy đợi hoặc báo để người quản trị duyệt yêu cầu của bạn./.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' The form closes only after a successful insert. Any exception shows its message and
            ' leaves the form open.
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
