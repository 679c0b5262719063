' A dialog for assigning one teacher to a single exam-detail record. The constructor stores the
' record's ID and the exam details, and Load shows those details and fills the grid from
' PLAN_GiaoVien. Save reads the focused row's ID_cb and passes it, with the period pair and exam
' date, to the business-layer check ToChucThiNienChe_CheckExist_GiaoVien. It writes the new
' teacher to Mark_ToChucThiChiTiet_NienChe only when that check returns False.
Imports ESS
Imports ESSUtility
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing.Printing

Public Class lorlaVia_ToChucThi_NC_UpdateGV

    Private mID_thi_ct As Integer = 0
    Private mDot_thi As Integer = 0
    Private mLan_thi As Integer = 0
    Private mTen_mon As String = ""
    Private mNgay_thi As Date = Nothing
    Private mTen_phong As String = ""
    Private mCap_tiet As Integer = 0
    Private Loader As Boolean = False

    Public Sub New(ID_thi_ct As Integer, Dot_thi As Integer, Lan_thi As Integer, Ten_mon As String, Ngay_thi As Date, Ten_phong As String, Cap_tiet As Integer)
        InitializeComponent()
        mID_thi_ct = ID_thi_ct
        mDot_thi = Dot_thi
        mLan_thi = Lan_thi
        mTen_mon = Ten_mon
        mNgay_thi = Ngay_thi
        mTen_phong = Ten_phong
        mCap_tiet = Cap_tiet
    End Sub

    Private Sub lorlaVia_ToChucThi_NC_UpdatePhong_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbThong_tin.Text = "MÔN THI: " + mTen_mon.ToString.ToUpper
        lbTT.Text = "ĐỢT: " & mDot_thi & ", LẦN: " & mLan_thi & ", CẶP TIẾT: " & mCap_tiet & ", NGÀY THI: " & mNgay_thi.ToShortDateString & ", PHÒNG: " & mTen_phong
        Load_GiaoVien()
        Loader = True
    End Sub

    Private Sub Load_GiaoVien()
        Try
            Dim ld_bs As New Bussines.Scheduling_TC_Bussines
            Dim tb_data As New DataTable

            ' The query asks for a cached result with the FiveMinutes expiry option, so the grid
            ' may not show teacher rows changed in the meantime.
            tb_data = ESSConnect.Connect.SelectTable("SELECT * FROM PLAN_GiaoVien", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            ' A newly added column holds DBNull in every row, so the loop below sets each row to
            ' False and the checkbox starts unchecked.
            tb_data.Columns.Add("Chon", GetType(Boolean))

            If tb_data.Rows.Count > 0 Then
                For i As Integer = 0 To tb_data.Rows.Count - 1
                    tb_data.Rows(i)("Chon") = False
                Next
            End If

            grcGiaoVien.DataSource = tb_data.DefaultView
            ' The count is read after binding, so it reflects the rows the view shows.
            grvGiao_vien.ViewCaption = "DANH SÁCH GIÁO VIÊN: " & grvGiao_vien.DataRowCount
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            ' With no focused row, Save returns without any message.
            If grvGiao_vien.GetFocusedDataRow Is Nothing Then Return
            Dim ld_bs As New Bussines.Scheduling_TC_Bussines
            Dim mID_giao_vien_current As Integer = CInt(grvGiao_vien.GetRowCellValue(grvGiao_vien.FocusedRowHandle, "ID_cb"))
            ' The round trip through ToShortDateString drops the time part, so a 10:30 value
            ' becomes midnight of the same day.
            Dim mExist_GiaoVien As Boolean = ld_bs.ToChucThiNienChe_CheckExist_GiaoVien(mCap_tiet, CDate(mNgay_thi.ToShortDateString), mID_giao_vien_current)

            If mExist_GiaoVien = False Then
                ' Only the row matching the constructor's ID_thi_ct is changed.
                ESSConnect.Connect.Execute("UPDATE Mark_ToChucThiChiTiet_NienChe SET ID_giao_vien = " & mID_giao_vien_current & " " &
                                           "WHERE ID_thi_ct = " & mID_thi_ct)

                Thongbao("Bạn đã cập nhật Giáo viên coi thi thành công !", MsgBoxStyle.Information, "Thông báo !", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Giáo viên đã bị trùng, Bạn vui lòng chọn lại !", MsgBoxStyle.Information, "Thông báo !", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
