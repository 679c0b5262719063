' Shows a selection dialog for printing from an exam schedule table: a date, a shift, a period and
' a room. On load, the date and room lists come from distinct values in the table passed to the
' constructor, and the shift and period lists come from catalog queries. Each lookup's change
' handler copies its EditValue as text into a field, and the matching public property exposes it.
' Tag is False after loading and becomes True only when the print button closes the form, so the
' caller can tell printing from cancelling.
Imports DevExpress.XtraEditors

Public Class frmTuyChonIn_NgayCaTietPhong_TCT
    ''' <summary>
    ''' This table is read only in Load, which needs the columns Ngay_thi, ID_phong and So_phong.
    ''' </summary>
    Private mdtLichThi As DataTable
    Private mNgay_this As String = ""
    Private mCas As String = ""
    Private mTiets As String = ""
    Private mID_phongs As String = ""
    ''' <summary>
    ''' The setter changes only the stored text, not the lookup's selection.
    ''' </summary>
    Public Property ID_phongs As String
        Get
            Return mID_phongs
        End Get
        Set(ByVal Value As String)
            mID_phongs = Value
        End Set
    End Property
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
    Public Sub New(ByVal dtLichThi As DataTable)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mdtLichThi = dtLichThi
    End Sub

    Private Sub frmTuyChonInTCT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only distinct dates are kept. Sorting through the view and calling ToTable again puts
        ' the rows into that order.
        Dim dtNgay_thi = mdtLichThi.DefaultView.ToTable(True, "Ngay_thi")
        dtNgay_thi.DefaultView.Sort = "Ngay_thi ASC"
        dtNgay_thi = dtNgay_thi.DefaultView.ToTable()
        ' The loop runs backwards so that RemoveAt does not shift rows that have not been checked
        ' yet. Rows whose text is not a date are dropped.
        For i As Integer = dtNgay_thi.Rows.Count - 1 To 0 Step -1
            If Not IsDate(dtNgay_thi.Rows(i)(0).ToString) Then
                dtNgay_thi.Rows.RemoveAt(i)
            End If
        Next

        Dim dtID_phong = mdtLichThi.DefaultView.ToTable(True, "ID_phong", "So_phong")
        dtID_phong.DefaultView.Sort = "So_phong ASC"
        dtID_phong = dtID_phong.DefaultView.ToTable()
        For i As Integer = dtID_phong.Rows.Count - 1 To 0 Step -1
            ' Rooms whose ID_phong text is not numeric are dropped.
            If Not IsNumeric(dtID_phong.Rows(i)("ID_phong").ToString) Then
                dtID_phong.Rows.RemoveAt(i)
            End If
        Next

        Dim dtCaThi = ESSConnect.Connect.SelectTable("SELECT Ca, Ten_ca from dmCaHoc", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        ' TietID keeps the raw period, and Tiet shows it plus one, so a stored 0 displays as 1.
        Dim dtTiet = ESSConnect.Connect.SelectTable("SELECT Tiet AS TietID,(Tiet+1) Tiet, Gio_bat_dau from dmGioThi", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

        luNgayThi.Properties.DataSource = dtNgay_thi
        luCaThi.Properties.DataSource = dtCaThi
        luTiet.Properties.DataSource = dtTiet
        luID_phong.Properties.DataSource = dtID_phong
        Me.Tag = False
    End Sub

    Private Sub btnIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIn.Click
        Me.Tag = True
        Me.Close()
    End Sub
    Private Sub luNgayThi_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles luNgayThi.EditValueChanged
        Try
            ' If CStr throws, for example on DBNull, the field keeps its previous value.
            mNgay_this = CStr(luNgayThi.EditValue)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub luCaThi_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles luCaThi.EditValueChanged
        Try
            mCas = CStr(luCaThi.EditValue)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub luTiet_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles luTiet.EditValueChanged
        Try
            mTiets = CStr(luTiet.EditValue)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub luID_phong_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles luID_phong.EditValueChanged
        Try
            mID_phongs = CStr(luID_phong.EditValue)
        Catch ex As Exception
        End Try
    End Sub
End Class
