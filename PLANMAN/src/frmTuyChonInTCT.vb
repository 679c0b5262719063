''' <summary>
''' Shows a dialog for choosing an exam date, session and period before printing. On load, the
''' distinct valid dates from the supplied schedule fill the date lookup, and the session and period
''' tables fill the other two lookups. Each lookup's change handler copies its value into the field
''' behind the matching property. After the dialog closes, the caller reads those properties, and
''' checks Tag, which is True only when the print button closed it.
''' </summary>
Public Class frmTuyChonInTCT
    Dim mdtLichThi As DataTable
    Private mNgay_this As String = ""
    Private mCas As String = ""
    Private mTiets As String = ""
    Public Property Tiets() As String
        Get
            Return mTiets
        End Get
        Set(ByVal Value As String)
            mTiets = Value
        End Set
    End Property
    Public Property Cas() As String
        Get
            Return mCas
        End Get
        Set(ByVal Value As String)
            mCas = Value
        End Set
    End Property

    Public Property Ngay_this() As String
        Get
            Return mNgay_this
        End Get
        Set(ByVal Value As String)
            mNgay_this = Value
        End Set
    End Property
    Public Sub New(dtLichThi As DataTable)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mdtLichThi = dtLichThi
    End Sub
    Private Sub frmTuyChonInTCT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The True argument keeps one row per distinct Ngay_thi value from the schedule.
        Dim dt = mdtLichThi.DefaultView.ToTable(True, "Ngay_thi")
        dt.DefaultView.Sort = "Ngay_thi ASC"
        ' Setting Sort only orders the view, so ToTable is called again to make a table whose Rows
        ' are actually in ascending order.
        dt = dt.DefaultView.ToTable
        ' The loop runs backwards so that RemoveAt does not shift rows that are still to be
        ' checked; values that do not parse as dates, such as blanks, are dropped.
        For i As Integer = dt.Rows.Count - 1 To 0 Step -1
            If IsDate(dt.Rows(i).Item(0).ToString) = False Then
                dt.Rows.RemoveAt(i)
            End If
        Next
        Dim dtCaHoc = ESSConnect.Connect.SelectTable("SELECT Ca, Ten_ca from dmCaHoc", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        ' TietID keeps the stored period and Tiet adds one to it, so stored period 0 has Tiet 1.
        Dim dtGioHoc = ESSConnect.Connect.SelectTable("SELECT Tiet AS TietID,(Tiet+1) Tiet, Gio_bat_dau from dmGioThi", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        luNgayThi.Properties.DataSource = dt
        luCaThi.Properties.DataSource = dtCaHoc
        luTiet.Properties.DataSource = dtGioHoc
        ' Tag stays False unless btnIn sets it, so closing the dialog any other way reads as no
        ' print.
        Me.Tag = False
    End Sub

    Private Sub btnIn_Click(sender As Object, e As EventArgs) Handles btnIn.Click
        Me.Tag = True
        Me.Close()
    End Sub

    Private Sub luNgayThi_EditValueChanged(sender As Object, e As EventArgs) Handles luNgayThi.EditValueChanged
        Try
            ' If EditValue cannot be converted to String, the empty Catch leaves the previous
            ' selection in place.
            mNgay_this = luNgayThi.EditValue
        Catch ex As Exception

        End Try
    End Sub

    Private Sub luCaThi_EditValueChanged(sender As Object, e As EventArgs) Handles luCaThi.EditValueChanged
        Try
            mCas = luCaThi.EditValue
        Catch ex As Exception

        End Try
    End Sub

    Private Sub luTiet_EditValueChanged(sender As Object, e As EventArgs) Handles luTiet.EditValueChanged
        Try
            mTiets = luTiet.EditValue
        Catch ex As Exception

        End Try
    End Sub
End Class
