' Shows a grid of user events logged for one function in module 13, filtered to a chosen day, and
' lets the user export it. Loading the form sets the picker to today; each date change or Reload
' click reruns Load, which builds the query from mFunction and the picked day and binds the result
' to the grid.
Imports ESS.Business
Imports ESSConnect
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports DevExpress.XtraGrid

Public Class lorlaVia_TraLog

    ''' <summary>
    ''' Zero means Load takes the function ID from gFunctionID and keeps it from then on.
    ''' </summary>
    Dim mFunction As Integer = 0
#Region "Contructor"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.


    End Sub
    Public Sub New(ByVal _Function As Integer)
        mFunction = _Function
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.


    End Sub

#End Region


#Region "Form Events"
    Private Sub lorlaVia_TraLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "TRA CỨU LỊCH SỬ CHỨC NĂNG: " & gFunctionCaption.ToUpper
        dtpThoiGian.EditValue = Date.Now
    End Sub
#End Region


#Region "Process Events"
    Private Sub Load()
        Try
            If mFunction = 0 Then mFunction = gFunctionID
            Dim strSQL As String = String.Format("SELECT TOP 700 * FROM SYS_SuKienNguoiDung WHERE Chuc_nang = {0} AND ID_phan_he = {1}", mFunction, 13)
            ' With no date picked, the day filter is skipped and the query spans all days.
            If IsDate(dtpThoiGian.EditValue) Then
                Dim date_ As String = CDate(dtpThoiGian.EditValue).ToString("yyyy-MM-dd")
                strSQL &= String.Format(" AND CONVERT(DATE,Thoi_diem) = '{0}'", date_)
            End If
            ' Sorting newest-first means the 700-row cap keeps the most recent events.
            strSQL &= " ORDER BY ID_su_kien DESC"
            grcDanhSach.DataSource = Connect.SelectTable(strSQL, False, CacheConnect.CacheExpiryTime.Second5Minutes)
            grvDanhSach.BestFitColumns()
        Catch ex As Exception
            ' Any failure leaves the grid's previous data in place.
            MessageBox.Show("Có lỗi, vui lòng thử lại sau", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
#End Region


#Region "Control Events"
    Private Sub btnReLoad_Click(sender As System.Object, e As System.EventArgs) Handles btnReLoad.Click
        Load()
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        ExportGirdControlToFile(grcDanhSach)
    End Sub

    Private Sub dtpThoiGian_EditValueChanged(sender As Object, e As EventArgs) Handles dtpThoiGian.EditValueChanged
        Load()
    End Sub

#End Region


End Class
