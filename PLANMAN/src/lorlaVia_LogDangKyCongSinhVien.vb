' Lists the log rows for one student ID in a grid, newest first. The ID passed to the constructor
' fills the text box when the form loads, and pressing Enter reruns the query for the typed ID.
Imports ESSConnect
Imports System.Data.SqlClient
Imports System.Data
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Public Class lorlaVia_LogDangKyCongSinhVien

#Region "Init variable"
    Dim mMa_sv As String

#End Region

#Region "Constructor"
    Sub New(ByVal Ma_sv As String)
        InitializeComponent()
        mMa_sv = Ma_sv
    End Sub
#End Region

#Region "Event"

    Private Sub lorlaVia_LogDangKyCongSinhVien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtMa_sv.Text = mMa_sv
        Load()
    End Sub

#End Region

#Region "Function"

    Private Sub Load()
        Try
            ' A blank or all-space ID skips the query, so the grid keeps its previous rows.
            If txtMa_sv.Text.Trim <> "" Then
                ' Doubling single quotes keeps an ID such as O'Neil inside the N'...' literal.
                Dim dataTable = Connect.SelectTable("SELECT * FROM dbo.Log_DangKy_TC WHERE ID_sv = N'" + txtMa_sv.Text.Trim.Replace("'", "''") + "' ORDER BY [Date] DESC")
                grcDanhSach.DataSource = dataTable
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Load already shows its own query errors in a message box, so nothing more is shown here.
    ''' </summary>
    Private Sub txtMa_sv_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMa_sv.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                Load()
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region
End Class
