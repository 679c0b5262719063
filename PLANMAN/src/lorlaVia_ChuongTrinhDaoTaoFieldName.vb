' Lets a user edit the caption, active flag and editable flag of their own rows in a per-user
' field table. Load reads the current user's rows into the grid, with each caption also kept as
' CaptionOld. Save writes each grid row back by ID, but only for a fixed set of user names. Tag is
' reset to False on load and set to True after a save, so the opener can tell whether anything was
' written.
Imports DevExpress.utils
Imports ESSConnect


Public Class lorlaVia_ChuongTrinhDaoTaoFieldName
    ''' <summary>
    ''' Default table; the string constructor replaces it before Load builds any query.
    ''' </summary>
    Private ReadOnly mTableName As String = "PLAN_ChuongTrinhDaoTaoFieldName"

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The same settings for another per-user field table.
    ''' </summary>
    Public Sub New(ByVal tableName As String)
        ' Runs InitializeComponent first so the controls exist before the table name is swapped.
        Me.New()
        mTableName = tableName
    End Sub
    Private Sub lorlaVia_ChuongTrinhDaoTaoFieldName_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Tag = False
        Dim strSQL = ""
        ' Apostrophes in the user ID are doubled. CaptionOld keeps the loaded caption so a blanked
        ' cell can fall back to it on save.
        strSQL = String.Format("SELECT a.*, a.Caption as CaptionOld FROM {1} a WHERE UserID = '{0}'", Replace(CStr(gobjUser.UserID), "'", "''"), mTableName)
        Dim dt As DataTable = Connect.SelectTable(strSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
        grcDanhSach.DataSource = dt
        grvDanhSach.BestFitColumns()
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            ' The user name is lower-cased and matched exactly against the comma-split list;
            ' anyone else gets the warning and nothing is written.
            If "quaverex,admin,admindnu".Split(","c).Contains(gobjUser.UserName.ToLower()) Then
                Dim dtData As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable()
                Dim isActive As Integer = 1, isEdit As Integer = 1, newName As String = ""
                For Each dr As DataRow In dtData.Rows
                    ' Flags reset for each row, so a blank value becomes 1 instead of carrying
                    ' over the previous row's value.
                    isActive = 1 : isEdit = 1
                    If Not String.IsNullOrEmpty(dr("Caption").ToString()) Then
                        newName = dr("Caption")
                    Else
                        ' For example, a caption cleared to empty is saved as its CaptionOld
                        ' value.
                        newName = dr("CaptionOld")
                    End If
                    If Not String.IsNullOrEmpty(dr("isActive").ToString()) Then
                        If dr("isActive") = False Then
                            isActive = 0
                        Else
                            isActive = 1
                        End If
                    End If
                    If Not String.IsNullOrEmpty(dr("isEdit").ToString()) Then
                        If dr("isEdit") = False Then
                            isEdit = 0
                        Else
                            isEdit = 1
                        End If
                    End If
                    Connect.Execute(String.Format("UPDATE {4} SET Caption = N'{0}', isActive = {1}, isEdit = {2} WHERE ID = {3}", Replace(newName, "'", "''"), isActive, isEdit, dr("ID"), mTableName))
                Next
                ' Reached only after every row's update has run; an exception skips it and is
                ' shown instead.
                Me.Tag = True
                MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Chỉ có tài khoản quản trị mới được phép thiết hệ thống khung sử dụng dữ liệu nào ./.", "Cảnh cáo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
