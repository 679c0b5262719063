' Provides a dialog for choosing a semester, school year, exam period and teacher, and exposes
' those choices through the public properties. Load fills the semester, year and teacher lookups
' and sets Tag to False. Changing the semester or year reloads the exam-period lookup, and each
' EditValueChanged handler copies its selection into the backing fields. The Delete key clears a
' lookup and its field. btnIn sets Tag to True before closing, so the caller can read Tag to tell
' a confirmed choice from a dismissed dialog.
Imports DevExpress.XtraEditors

Public Class frmTuyChonDotThi

    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    ''' <summary>
    ''' Zero means no exam period is selected. The luDot handlers keep it in step with that lookup.
    ''' </summary>
    Private mID_dot_thi As Integer = 0
    Private mID_cb As String = ""
    Private mTen_dot_thi As String = ""
    ''' <summary>
    ''' Holds the formatted Ten_dot column of the selected row, for example "Đợt 2:
    ''' dd/mm/yyyy-dd/mm/yyyy", not the bare period name.
    ''' </summary>
    Public Property Ten_dot_thi As String
        Get
            Return mTen_dot_thi
        End Get
        Set(ByVal value As String)
            mTen_dot_thi = value
        End Set
    End Property

    Public Property ID_cb() As String
        Get
            Return mID_cb
        End Get
        Set(ByVal value As String)
            mID_cb = value
        End Set
    End Property

    Public Property ID_dot_thi() As Integer
        Get
            Return mID_dot_thi
        End Get
        Set(ByVal value As Integer)
            mID_dot_thi = value
        End Set
    End Property

    Public Property Nam_hoc() As String
        Get
            Return mNam_hoc
        End Get

        Set(ByVal value As String)
            mNam_hoc = value
        End Set
    End Property

    Public Property Hoc_ky() As Integer
        Get
            Return mHoc_ky
        End Get
        Set(ByVal value As Integer)
            mHoc_ky = value
        End Set
    End Property

    Private Sub frmTuyChonDotThi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FillLuHocKy(luHocKy)

        FillLuNamHoc(luNamHoc)

        ' The teacher list comes from a stored procedure and is passed through
        ' mdlCommon.LocTrangThaiGiaoVien before binding.
        Dim dt = mdlCommon.LocTrangThaiGiaoVien(ESSConnect.Connect.SelectTableSP("PLAN_GiaoVien_SelectAll", True, CType(0, ESSConnect.CacheConnect.CacheExpiryTime)))
        luID_cb.Properties.DataSource = dt
        luID_cb.EditValue = Nothing

        ' Any close other than through btnIn leaves Tag False.
        Tag = False
    End Sub

    Private Sub btnIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIn.Click
        Tag = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles changes to both the semester and year lookups, so a change to either rebuilds the
    ''' exam-period list.
    ''' </summary>
    Private Sub luHocKy_EditValueChanged(sender As Object, e As EventArgs) Handles luHocKy.EditValueChanged, luNamHoc.EditValueChanged
        Try
            Dim dt As DataTable
            ' Users whose lower-cased name is in the list see every period for the term. Everyone
            ' else sees only periods where ID_cb_tao is their UserID or where their UserID appears
            ' in the comma-separated ID_cb_pham_vi.
            If ("quaverex,admin,admindnu".Split(","c).Contains(mdlCommon.gobjUser.UserName.ToLower())) Then
                ' Date style 103 gives dd/mm/yyyy. Single quotes in text values are doubled before
                ' being joined into the SQL, and the result is cached with expiry 300.
                dt = ESSConnect.Connect.SelectTable("SELECT ID_dot_thi, CONCAT(N'Đợt ',Ten_dot, ': ', CONVERT(NVARCHAR(50),Tu_ngay, 103),'-',CONVERT(NVARCHAR(50),Den_ngay, 103)) as Ten_dot, Ten_dot As Dot_thi, Mo_ta, Tu_ngay, Den_ngay FROM TCT_DotThi WHERE Hoc_ky = " & CInt(luHocKy.EditValue) & " AND Nam_hoc = '" & Replace(luNamHoc.Text, "'", "''") & "'", False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
            Else
                dt = ESSConnect.Connect.SelectTable("SELECT ID_dot_thi, CONCAT(N'Đợt ',Ten_dot, ': ', CONVERT(NVARCHAR(50),Tu_ngay, 103),'-',CONVERT(NVARCHAR(50),Den_ngay, 103)) as Ten_dot, Ten_dot As Dot_thi, Mo_ta, Tu_ngay, Den_ngay FROM TCT_DotThi WHERE Hoc_ky = " & CInt(luHocKy.EditValue) & " AND Nam_hoc = '" & Replace(luNamHoc.Text, "'", "''") & "' AND (ID_cb_tao = '" & Replace(mdlCommon.gobjUser.UserID, "'", "''") & "' OR ( '" & Replace(mdlCommon.gobjUser.UserID, "'", "''") & "' IN (SELECT ID_ FROM dbo.SplitString(ID_cb_pham_vi,','))))", False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
            End If

            luDot.Properties.DataSource = dt

            If IsNumeric(luHocKy.EditValue) = True Then
                mHoc_ky = CInt(luHocKy.EditValue)
            Else
                mHoc_ky = 0
            End If

            ' The year text is kept only when the lookup value is numeric; otherwise mNam_hoc is
            ' reset to "".
            If IsNumeric(luNamHoc.EditValue) = True Then
                mNam_hoc = luNamHoc.Text
            Else
                mNam_hoc = ""
            End If

            ' If either conversion here throws, the Catch shows the message and skips any steps
            ' that remain.
            getGlobalHocKy = CInt(luHocKy.EditValue)
            getGlobalNamHoc = CStr(luNamHoc.EditValue)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged
        If IsNumeric(luDot.EditValue) = True Then
            mID_dot_thi = CInt(luDot.EditValue)
            ' The name is set only when a numeric ID is chosen. The else branch resets the ID but
            ' keeps the previous name.
            mTen_dot_thi = luDot.GetSelectedDataRow()("Ten_dot")
        Else
            mID_dot_thi = 0
        End If
    End Sub

    Private Sub luID_cb_EditValueChanged(sender As Object, e As EventArgs) Handles luID_cb.EditValueChanged
        If Not IsNothing(luID_cb.EditValue) Then
            mID_cb = luID_cb.EditValue
        Else
            mID_cb = ""
        End If

    End Sub

    ''' <summary>
    ''' Deleting the semester empties the exam-period list but leaves mID_dot_thi unchanged.
    ''' </summary>
    Private Sub luHocKy_KeyDown(sender As Object, e As KeyEventArgs) Handles luHocKy.KeyDown
        If e.KeyCode = Keys.Delete Then
            luHocKy.EditValue = Nothing
            mHoc_ky = 0
            luDot.Properties.DataSource = Nothing
        End If
    End Sub

    Private Sub luNamHoc_KeyDown(sender As Object, e As KeyEventArgs) Handles luNamHoc.KeyDown
        If e.KeyCode = Keys.Delete Then
            luNamHoc.EditValue = Nothing
            mNam_hoc = ""
            luDot.Properties.DataSource = Nothing
        End If
    End Sub

    Private Sub luDot_KeyDown(sender As Object, e As KeyEventArgs) Handles luDot.KeyDown
        If e.KeyCode = Keys.Delete Then
            luDot.EditValue = Nothing
            mID_dot_thi = 0
            mTen_dot_thi = ""
        End If
    End Sub

    Private Sub luID_cb_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_cb.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_cb.EditValue = Nothing
            mID_cb = ""
        End If
    End Sub
End Class
