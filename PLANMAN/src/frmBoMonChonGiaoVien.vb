' A dialog that lists staff records in a grid and returns the ID_cb values of the rows the user
' picked. The caller sets ID_bm, opens the form, then reads arrID_cb and Thoat. On load, the grid
' is filled either from GiangVien_BLL for ID_bm or from a query over PLAN_GiaoVien joined to its
' lookup tables. cmdAdd copies the checked IDs into arrID_cb and closes; cmdClose closes with
' Thoat set to True.
Imports ESS.Bussines
Imports ESSUtility

Public Class frmBoMonChonGiaoVien
    Private mID_cb As New ArrayList
    Private mID_bm As Integer
    Private mThoat As Boolean
    Private loader As Boolean = False
    Public mHo_tens As String
    Private mChiHienThiGiangVien As Boolean = True
    ''' <summary>
    ''' The flag must be set before ShowDialog, because Load reads it; a plain ShowDialog call keeps
    ''' the default True and takes the GiangVien_BLL branch.
    ''' </summary>
    Public Sub ShowDialog_DuLieu(ChiHienThiGiangVien As Boolean)
        mChiHienThiGiangVien = ChiHienThiGiangVien
        Me.ShowDialog()
    End Sub
    Public Property arrID_cb() As ArrayList
        Get
            Return mID_cb
        End Get
        Set(ByVal value As ArrayList)
            mID_cb = value
        End Set
    End Property
    Public Property ID_bm() As Integer
        Get
            Return mID_bm
        End Get
        Set(ByVal value As Integer)
            mID_bm = value
        End Set
    End Property
    Public Property Ho_tens() As String
        Get
            Return mHo_tens
        End Get
        Set(ByVal value As String)
            mHo_tens = value
        End Set
    End Property
    Public Property Thoat() As Boolean
        Get
            Return mThoat
        End Get
        Set(ByVal value As Boolean)
            mThoat = value
        End Set
    End Property

    Private Sub frmBoMonChonGiaoVien_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Dim dt As DataTable
            ' True loads by ID_bm through the business layer; False runs the query below, which
            ' has no ID_bm filter.
            If mChiHienThiGiangVien Then
                Dim GV_BLL As New GiangVien_BLL(True)
                dt = GV_BLL.DanhSachGiangVienNgoaiBoMon(ID_bm)
            Else
                Dim GV_BLL As New GiangVien_BLL
                ' Convert(bit,0) adds a Chon column that starts unchecked on every row.
                Dim Sql As String = "SELECT Convert(bit,0) as Chon, a.ID_cb,Ma_cb,Ho_ten,Chuc_vu,Chuc_danh,Bo_mon " & vbCrLf &
                                    "FROM PLAN_GiaoVien a LEFT JOIN " & vbCrLf &
                                    "dmChucVuCanBo b ON a.ID_chuc_vu=b.ID_chuc_vu Left JOIN " & vbCrLf &
                                    "dmChucDanh c On a.ID_chuc_danh=c.ID_chuc_danh LEFT JOIN " & vbCrLf &
                                    "dmBoMon d ON a.ID_bm=d.ID_bm"
                Dim B As New DanhMuc_Bussines
                Dim dtb As New DataTable
                dt = B.LoadDanhMuc(Sql)
            End If

            grcDanhSach.DataSource = dt
            loader = True
        Catch ex As Exception
            ' If loading fails, the message is shown, the grid stays unbound and loader stays
            ' False.
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub frmBoMonChonGiaoVien_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Thoat = True
        Me.Close()
    End Sub

    Private Sub cmdAdd_Click(sender As System.Object, e As System.EventArgs) Handles cmdAdd.Click
        Thoat = False
        Dim dtChon As DataTable = GetChonGirdView(grvDanhSach)
        ' With nothing checked, the form stays open and arrID_cb is unchanged.
        If dtChon.Rows.Count = 0 Then
            Thongbao("Chưa chọn cán bộ nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return
        End If

        ' IDs are appended, so any IDs already in the caller's list remain.
        For Each r As DataRow In dtChon.Rows
            arrID_cb.Add(r("ID_cb"))
        Next


        Me.Close()
    End Sub

End Class
