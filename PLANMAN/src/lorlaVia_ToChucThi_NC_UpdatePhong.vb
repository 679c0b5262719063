' Lets the user move one exam-detail record to a different room. The constructor stores the
' record's key and display values, and the Load handler shows them and fills the room grid. The
' Save handler takes the focused row's ID_phong and asks Scheduling_TC_Bussines whether that room
' is already used for the same period pair and date. Only when it is not does it write the room to
' Mark_ToChucThiChiTiet_NienChe for mID_thi_ct.
Imports ESSConnect.Connect
Imports ESS.Bussines

Public Class lorlaVia_ToChucThi_NC_UpdatePhong
    ''' <summary>
    ''' Key of the row that Save updates; the other fields only feed the header labels and the clash
    ''' check.
    ''' </summary>
    Private mID_thi_ct As Integer = 0
    Private mDot_thi As Integer = 0
    Private mLan_thi As Integer = 0
    Private mTen_mon As String = ""
    Private mNgay_thi As Date = Nothing
    Private mTen_phong As String = ""
    Private mCap_tiet As Integer = 0
    Private Loader As Boolean = False
    Public Sub New(ByVal ID_thi_ct As Integer, ByVal Dot_thi As Integer, ByVal Lan_thi As Integer,
                   ByVal Ten_mon As String, ByVal Ngay_thi As Date, ByVal Ten_phong As String, ByVal Cap_tiet As Integer)
        InitializeComponent()
        mID_thi_ct = ID_thi_ct
        mDot_thi = Dot_thi
        mLan_thi = Lan_thi
        mTen_mon = Ten_mon
        mNgay_thi = Ngay_thi
        mTen_phong = Ten_phong
        mCap_tiet = Cap_tiet
    End Sub

    Private Sub lorlaVia_ToChucThi_NC_UpdatePhong_Load(sender As Object, e As EventArgs) Handles Me.Load
        lbThong_tin.Text = "MÔN THI: " & mTen_mon.ToString.ToUpper
        lbTT.Text = "ĐỢT: " & mDot_thi & ", LẦN: " & mLan_thi & ", CẶP TIẾT: " & mCap_tiet & ", NGÀY THI: " & mNgay_thi.ToShortDateString & ", PHÒNG: " & mTen_phong
        Load_PhongThi()
        Loader = True
    End Sub

    Private Sub Load_PhongThi()
        Try
            Dim lst As New Scheduling_TC_Bussines
            Dim dtb As New DataTable
            dtb = lst.TCTPhong_HienThi_DanhSach
            ' Adds an unbound Boolean column Chon and sets it False on every row so no cell holds
            ' DBNull; an empty table just gets the column.
            dtb.Columns.Add("Chon", GetType(Boolean))
            If dtb.Rows.Count > 0 Then
                For i As Integer = 0 To dtb.Rows.Count - 1
                    dtb.Rows(i)("Chon") = False
                Next
            End If
            grcPhong_thi.DataSource = dtb.DefaultView
            ' DataRowCount is read after binding, so the caption counts the rows the view shows.
            grvPhong_thi.ViewCaption = "DANH SÁCH PHÒNG THI: " & grvPhong_thi.DataRowCount
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            ' With no focused data row there is no room to assign, so Save does nothing.
            If grvPhong_thi.GetFocusedDataRow Is Nothing Then Exit Sub
            Dim lst As New Scheduling_TC_Bussines
            Dim ID_phong_Value As Integer = CInt(grvPhong_thi.GetRowCellValue(grvPhong_thi.FocusedRowHandle, "ID_phong"))
            ' Turning the date into short text and back drops the time of day before the check on
            ' period pair, date and room.
            Dim result As Boolean = lst.ToChucThiNienChe_CheckExist(mCap_tiet, CDate(mNgay_thi.ToShortDateString), ID_phong_Value)
            ' False means no clash was found; on True the record is left unchanged.
            If result = False Then
                Execute("UPDATE Mark_ToChucThiChiTiet_NienChe SET ID_phong = " & ID_phong_Value & " WHERE ID_thi_ct = " & mID_thi_ct)
                Thongbao("Bạn đã cập nhật phòng thi thành công !", MsgBoxStyle.Information, "Thông báo !", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Phòng thi đã bị trùng, Bạn vui lòng chọn lại !", MsgBoxStyle.Information, "Thông báo !", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
