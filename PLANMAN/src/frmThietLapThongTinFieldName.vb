''' <summary>
''' Lets a user edit their own captions and flags in the table passed to the constructor. Load reads
''' that user's rows, keeping each loaded caption as CaptionOld, and Save writes every grid row back
''' by ID. Tag stays False until all rows are written.
''' </summary>
Public Class frmThietLapThongTinFieldName
    Dim mTableName As String = ""
    Public Sub New(TableName As String)
        InitializeComponent()
        mTableName = TableName
    End Sub

    Private Sub lorlaVia_ChuongTrinhDaoTaoFieldName_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Tag = False
        ' The table name goes into the SQL as given, while the user ID has its quotes doubled.
        Dim dtb = ESSConnect.Connect.SelectTable($"SELECT a.*, a.Caption as CaptionOld FROM {mTableName} a WHERE UserID = '{gobjUser.UserID.ToString().Replace("'", "''")}'")
        grcDanhSach.DataSource = dtb
        grvDanhSach.BestFitColumns()
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            Dim tbl As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable()
            Dim isActive As Integer = 1
            Dim isEdit As Integer = 1
            Dim captionactive As String = ""
            For Each Row As DataRow In tbl.Rows
                isActive = 1
                isEdit = 1
                ' An empty caption falls back to CaptionOld, so clearing a cell saves the loaded
                ' text rather than a blank.
                If Not String.IsNullOrEmpty(Row("Caption").ToString) Then
                    captionactive = Row("Caption")
                Else
                    captionactive = Row("CaptionOld")
                End If
                ' A null flag keeps the default 1, so only an explicit False writes 0.
                If Not String.IsNullOrEmpty(Row("isActive").ToString) Then
                    If Row("isActive") = False Then
                        isActive = 0
                    Else
                        isActive = 1
                    End If
                End If
                If Not String.IsNullOrEmpty(Row("isEdit").ToString) Then
                    If Row("isEdit") = False Then
                        isEdit = 0
                    Else
                        isEdit = 1
                    End If
                End If
                ESSConnect.Connect.Execute($"UPDATE {mTableName} SET Caption = N'{If(captionactive, "").Replace("'", "''")}', isActive = {isActive}, isEdit = {isEdit} WHERE ID = {Row("ID")}")
            Next
            ' An exception skips this, so Tag stays False even though earlier rows were already
            ' updated.
            Me.Tag = True
            MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
End Class
