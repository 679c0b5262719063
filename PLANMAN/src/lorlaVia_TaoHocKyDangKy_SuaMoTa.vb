' A dialog edits the detailed description of one registration period in table PLAN_HocKyDangKy_TC,
' where the period is identified by round, semester and school year. The ShowDialog overload
' stores the caller's values in fields, and Load then fills the combos, applies those values and
' triggers a lookup. After that, a change in any of the three combos reloads the description from
' the table. The add button validates the four inputs, writes the text back with an UPDATE and
' closes the form.
Imports ESS.Bussines
Imports C1.Win.C1FlexGrid
Imports System.Data.SqlClient
Public Class lorlaVia_TaoHocKyDangKy_SuaMoTa
    Private mHoc_ky As Integer = 0
    Private mDot As Integer = 0
    Private mNam_hoc As String

    ''' <summary>
    ''' Stays False until Load has filled and preselected the combos, so the SelectedIndexChanged
    ''' events raised during that setup skip the database lookup.
    ''' </summary>
    Dim mLoader As Boolean = False
    Private mMo_ta_chi_tiet As String = ""

    ''' <summary>
    ''' The fields must be set before MyBase.ShowDialog, because the Load handler that reads them
    ''' runs inside that call.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal Dot As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Tu_ngay As DateTime, ByVal Den_ngay As DateTime, ByVal Ky_phu As Boolean, ByVal Mo_ta_chi_tiet As String)
        mDot = Dot
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mMo_ta_chi_tiet = Mo_ta_chi_tiet

        MyBase.ShowDialog()
    End Sub
    Private Sub lorlaVia_HocKyDangKyAdd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillComboHocky(cmbHoc_ky)
        FillComboNamhoc(cmbNam_hoc)
        ' A round above 0, given through the ShowDialog overload, preselects that period and shows
        ' its description.
        If mDot > 0 Then
            cmbDot.Text = mDot
            cmbHoc_ky.SelectedValue = mHoc_ky
            cmbNam_hoc.SelectedValue = mNam_hoc
            txtMo_ta_chi_tiet.Text = mMo_ta_chi_tiet
        End If
        SetQuyenTruyCap(cmdAdd, Nothing, Nothing, Nothing)
        ' The handler is called directly once the flag is set, so the description is re-read from
        ' the table for the preselected period and can replace the text passed in by the caller.
        mLoader = True
        cmbHoc_ky_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub lorlaVia_HocKyDangKyAdd_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim LGBrush As Brush
        ' An angle of 90 degrees blends the colour vertically, from gBgColor1 at the top to
        ' gBgColor2 at the bottom.
        LGBrush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(LGBrush, 0, 0, Me.Width, Me.Height)
        LGBrush.Dispose()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            If CheckData() = False Then Exit Sub

            ' Single quotes are doubled, so O'Neil becomes 'O''Neil'. The N prefix keeps Unicode
            ' text. Round and semester are inserted unquoted, as numbers.
            Dim mSQL As String = "UPDATE PLAN_HocKyDangKy_TC " _
            & "SET Mo_ta_chi_tiet=N'" & Me.txtMo_ta_chi_tiet.Text.Trim.Replace("'", "''") & "' " _
            & "WHERE Dot=" & Me.cmbDot.Text.Trim & " AND Hoc_ky=" & Me.cmbHoc_ky.Text.Trim _
            & " AND Nam_hoc='" & Me.cmbNam_hoc.Text.Trim.Replace("'", "''") & "'"

            Dim _danhmucBus As New DanhMuc_Bussines
            _danhmucBus.Execute(mSQL)

            Thongbao("Cập nhật thành công !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            ' The form closes only after a successful update; on an exception the message is shown
            ' and the dialog stays open.
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Every empty field gets an error icon, not just the first one. Focus goes to the first
    ''' failure in the order description, semester, year, round.
    ''' </summary>
    Private Function CheckData() As Boolean
        Dim focused As Control = Nothing

        If Me.ErrorProvider1 IsNot Nothing Then Me.ErrorProvider1.Dispose()

        If Me.txtMo_ta_chi_tiet.Text.Trim = "" Then
            SetErrPro(Me.txtMo_ta_chi_tiet, Me.ErrorProvider1, "Bạn hãy nhập mô tả lần học !", ErrorIconAlignment.MiddleLeft)
            If focused Is Nothing Then focused = Me.txtMo_ta_chi_tiet
        End If

        If Me.cmbHoc_ky.Text.Trim = "" Then
            SetErrPro(Me.cmbHoc_ky, Me.ErrorProvider1, "Bạn hãy chọn học kỳ !", ErrorIconAlignment.MiddleLeft)
            If focused Is Nothing Then focused = Me.cmbHoc_ky
        End If
        If Me.cmbNam_hoc.Text.Trim = "" Then
            SetErrPro(Me.cmbNam_hoc, Me.ErrorProvider1, "Bạn hãy chọn năm học !", ErrorIconAlignment.MiddleLeft)
            If focused Is Nothing Then focused = Me.cmbNam_hoc
        End If
        If Me.cmbDot.Text.Trim = "" Then
            SetErrPro(Me.cmbDot, Me.ErrorProvider1, "Bạn hãy chọn đợt đăng ký !", ErrorIconAlignment.MiddleLeft)
            If focused Is Nothing Then focused = Me.cmbDot
        End If
        If focused IsNot Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            focused.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shared by all three combos. It needs both year and semester text, and it queries only when a
    ''' round is also given.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged, cmbDot.SelectedIndexChanged
        Try
            If mLoader = False Then Exit Sub

            If Me.cmbNam_hoc.Text.Trim = "" Or Me.cmbHoc_ky.Text.Trim = "" Then
                Exit Sub
            End If


            Dim mSQL As String = ""
            Dim _danhmucBus As New DanhMuc_Bussines
            If Me.cmbDot.Text.Trim <> "" Then


                mSQL = "SELECT Mo_ta_chi_tiet FROM PLAN_HocKyDangKy_TC " _
                    & "WHERE Dot=" & Me.cmbDot.Text.Trim & " AND Hoc_ky=" & Me.cmbHoc_ky.Text.Trim _
                    & " AND Nam_hoc='" & Me.cmbNam_hoc.Text.Trim.Replace("'", "''") & "'"

                Dim tbl As DataTable = _danhmucBus.LoadDanhMuc(mSQL)
                ' If no row matches, the text box keeps its current text; only the first matching
                ' row is used.
                If tbl.Rows.Count > 0 Then
                    Me.txtMo_ta_chi_tiet.Text = tbl.Rows(0)("Mo_ta_chi_tiet").ToString.Trim
                End If
            End If
        Catch ex As Exception
            ' On any failure the description box is emptied, so it does not keep text belonging to
            ' an earlier selection.
            Me.txtMo_ta_chi_tiet.Text = ""
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
