' Lets the user link subjects to one staff member, and unlink them, by inserting and deleting rows
' in PLAN_GiaoVienMonDay. ShowDialog stores the department id, staff id and name, and the Load
' event then fills two grids: subjects not yet linked, and subjects already linked. When chkAll is
' checked, both lists span every department; otherwise they are limited to the stored department.
' Adding, removing or toggling chkAll reloads both grids.
Imports ESS.Bussines

Public Class frmBoMon_GiaoVien_TheoMonHoc
    Private objBm_bll As New BoMon_BLL
    Private mHo_ten As String = ""
    Private mID_bm As Integer = 0
    Private mID_cb As String = 0
    ''' <summary>
    ''' The fields must be set before MyBase.ShowDialog, because the Load event reads them through
    ''' Load_Grid.
    ''' </summary>
    Public Sub ShowDialog(ByVal ID_bm As Integer, ByVal ID_cb As String, ByVal Ho_ten As String)
        mID_cb = ID_cb
        mHo_ten = Ho_ten
        mID_bm = ID_bm
        lblHo_ten.Text = Ho_ten.Trim
        MyBase.ShowDialog()
    End Sub
    Dim clsDM As New DanhMuc_Bussines
    Private Sub frmBoMon_GiaoVien_TheoMonHoc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Load_Grid()
    End Sub

    ''' <summary>
    ''' Wraps the value in single quotes and doubles any quote inside it, so O'Brien becomes
    ''' 'O''Brien'.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return "'" & Replace(value, "'", "''") & "'"
    End Function

    Private Sub Load_Grid()
        Try
            Dim SQL As String
            Dim dtList, dtchon As DataTable
            If chkAll.Checked Then
                SQL = "SELECT * FROM dmMonHoc WHERE ID_mon not in (SELECT ID_mon FROM PLAN_GiaoVienMonDay WHERE ID_cb=" & SqlText(mID_cb) & ")"
                dtList = clsDM.LoadDanhMuc(SQL)
                SQL = "SELECT a.* FROM dmMonHoc a INNER JOIN PLAN_GiaoVienMonDay b ON a.ID_mon=b.ID_mon WHERE ID_cb=" & SqlText(mID_cb)
                dtchon = clsDM.LoadDanhMuc(SQL)
            Else
                ' The filtered query for unlinked subjects ignores the link's ID_bm, but the
                ' filtered query for linked subjects requires a.ID_bm = b.ID_bm. A link saved in
                ' all mode with ID_bm 0 therefore shows in neither filtered list, unless the
                ' subject's own ID_bm is 0.
                SQL = "SELECT * FROM dmMonHoc WHERE ID_mon not in (SELECT ID_mon FROM PLAN_GiaoVienMonDay WHERE ID_cb=" & SqlText(mID_cb) & ") AND ID_bm=" & mID_bm
                dtList = clsDM.LoadDanhMuc(SQL)
                SQL = "SELECT a.* FROM dmMonHoc a INNER JOIN PLAN_GiaoVienMonDay b ON a.ID_mon=b.ID_mon AND a.ID_bm=b.ID_bm WHERE a.ID_bm=" & mID_bm & " AND ID_cb=" & SqlText(mID_cb)
                dtchon = clsDM.LoadDanhMuc(SQL)
            End If
            ' Unlinked subjects go to grcDanhSachChon and linked ones to grcDanhSach, so adding
            ' reads grvDanhSachChon and removing reads grvDanhSach.
            grcDanhSachChon.DataSource = dtList.DefaultView
            grcDanhSach.DataSource = dtchon.DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnThemMon_Click(sender As Object, e As EventArgs) Handles btnThemMon.Click
        Try
            Dim dr As Object = grvDanhSachChon.GetFocusedDataRow
            ' With no focused row, nothing is inserted.
            Dim ID_mon As Integer = 0
            If dr Is Nothing Then Exit Sub
            ID_mon = dr("ID_mon")
            ' In all mode the link is stored with department 0 rather than mID_bm.
            If chkAll.Checked Then
                Dim SQL As String = "INSERT INTO PLAN_GiaoVienMonDay (ID_cb,ID_mon,ID_bm) VALUES (" & SqlText(mID_cb) & "," & ID_mon & "," & 0 & ")"
                clsDM.Execute(SQL)
            Else
                Dim SQL As String = "INSERT INTO PLAN_GiaoVienMonDay (ID_cb,ID_mon,ID_bm) VALUES (" & SqlText(mID_cb) & "," & ID_mon & "," & mID_bm & ")"
                clsDM.Execute(SQL)
            End If
            Call Load_Grid()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnXoaMon_Click(sender As Object, e As EventArgs) Handles btnXoaMon.Click
        Try
            Dim dr As Object = grvDanhSach.GetFocusedDataRow
            Dim ID_mon As Integer = 0
            ' With no focused row nothing is deleted.
            If dr Is Nothing Then Exit Sub
            ID_mon = dr("ID_mon")
            ' Matches only staff and subject, so it removes the link whatever ID_bm it was stored
            ' with.
            Dim SQL As String = "DELETE PLAN_GiaoVienMonDay WHERE ID_CB=" & SqlText(mID_cb) & " AND ID_mon=" & ID_mon
            clsDM.Execute(SQL)
            Call Load_Grid()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
        Call Load_Grid()
    End Sub
End Class
