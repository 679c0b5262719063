''' <summary>
''' Dialog form that lists a caller-supplied table of credit classes and returns the user's pick
''' through its properties. The pick button scans the rows, copies the first ticked row's ID and
''' free-seat count into ID_lop_tc and Cho_trong, sets Tag True and closes. The checkbox mirrors
''' into BoCheckTrungLich, so the caller reads these values and Tag after the form closes.
''' </summary>
Public Class lorlaVia_ChonLopTinChi
    Private mBoCheckTrungLich As Boolean
    Public Property BoCheckTrungLich() As Boolean
        Get
            Return mBoCheckTrungLich
        End Get
        Set(ByVal value As Boolean)
            mBoCheckTrungLich = value
        End Set
    End Property
    Private mID_lop_tc As Integer
    Public Property ID_lop_tc() As Integer
        Get
            Return mID_lop_tc
        End Get
        Set(ByVal value As Integer)
            mID_lop_tc = value
        End Set
    End Property
    Private mCho_trong As Integer
    Public Property Cho_trong() As Integer
        Get
            Return mCho_trong
        End Get
        Set(ByVal value As Integer)
            mCho_trong = value
        End Set
    End Property
    Sub New(dt As DataTable)
        InitializeComponent()
        GridControl1.DataSource = dt
    End Sub
    Private Sub btnChon_Click(sender As Object, e As EventArgs) Handles btnChon.Click
        ' Reset first so a result from an earlier click does not carry over.
        Me.Tag = False
        ' Commits a pending checkbox edit to the DataTable so the scan sees the latest tick.
        GridView1.CloseEditor()
        Dim dt As DataTable = GridControl1.DataSource
        For i As Integer = 0 To dt.Rows.Count - 1
            ' Only the first ticked row counts; later ticked rows are ignored.
            If dt.Rows(i)("Chon") = True Then
                ID_lop_tc = dt.Rows(i)("ID_lop_tc")
                ' A non-numeric free-seat value, such as DBNull, becomes 0.
                Cho_trong = IIf(IsNumeric(dt.Rows(i)("Cho_trong")), dt.Rows(i)("Cho_trong"), 0)
                Me.Tag = True
                Exit For
            End If
        Next
        If Me.Tag Then
            Me.Close()
        Else
            Thongbao("Bạn chưa chọn lớp tín chỉ nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    ''' <summary>
    ''' Closing here leaves Tag unset, so the caller treats it as no selection.
    ''' </summary>
    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub lorlaVia_ChonLopTinChi_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub chkBoCheckTrungLich_CheckedChanged(sender As Object, e As EventArgs) Handles chkBoCheckTrungLich.CheckedChanged
        Try
            BoCheckTrungLich = chkBoCheckTrungLich.Checked
        Catch ex As Exception

        End Try
    End Sub
End Class
