' Lets the user pick a semester and school year, then lists that term's exam groups with their
' subject names in the grid and loads the term's exam periods into the period combo. Choosing a
' period looks up its date range, shows it in the label and stores its id in mID_dot_thi. Both
' action buttons open the credit-class selection dialog for that stored id, and neither opens it
' while the id is 0. The Loader flag keeps both selection handlers from querying until Load has
' finished.
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports ESS.Bussines
Public Class lorlaVia_KeHoachThi_PhanLopTinChi_TheoDotThi
    Dim clsDM As New DanhMuc_Bussines
    ''' <summary>
    ''' Scratch text for each query; every handler rebuilds it before use.
    ''' </summary>
    Dim SQL As String = ""
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Id of the chosen exam period; 0 means none, and every path that clears or fails the period
    ''' selection resets it to 0.
    ''' </summary>
    Dim mID_dot_thi As Integer = 0
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub lorlaVia_KeHoachThi_PhanLopTinChi_TheoDotThi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mdlCommon.Add_Hocky(cmbHoc_ky)
        mdlCommon.Add_Namhoc(cmbNam_hoc)

        mdlCommon.SetUpDataGridView(grdKeHoachThi)
        ' Set last, so the selection handlers stay idle until the combos and grid are ready.
        Loader = True
    End Sub

    Private Sub Load_DuLieu(Hoc_ky As Integer, Nam_hoc As String)
        ' Filters by the semester and year combos' current text; doubling single quotes keeps a
        ' year typed as O'X inside the literal as 'O''X'.
        SQL = "SELECT a.*,Ten_mon,Ky_hieu FROM PLAN_KeHoachThi_DotThi_Main a INNER JOIN PLAN_KeHoachThi_DotThi_NhomThi b ON a.ID_dot_thi=b.ID_dot_thi INNER JOIN dmMonHoc c ON b.ID_mon=c.ID_mon  WHERE  Hoc_ky=" & CInt(cmbHoc_ky.Text.Trim) & " AND Nam_hoc='" & cmbNam_hoc.Text.Trim.Replace("'", "''") & "' ORDER BY Ten_mon,Nhom_thi_so"
        Dim dt As DataTable = clsDM.LoadDanhMuc(SQL)
        grdKeHoachThi.DataSource = dt.DefaultView
    End Sub

    Private Sub cmbHoc_ky_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            ' Either combo blank means there is nothing to filter by, so the handler returns
            ' before any query.
            If cmbHoc_ky.Text.Trim = "" Or cmbNam_hoc.Text.Trim = "" Then Return
            If Loader Then
                'load dot thi theo hoc ky va nam hoc
                SQL = "SELECT ID_dot_thi,Dot_thi FROM PLAN_KeHoachThi_DotThi_Main WHERE Hoc_ky=" & CInt(cmbHoc_ky.Text.Trim) & " AND Nam_hoc='" & cmbNam_hoc.Text.Trim.Replace("'", "''") & "'"
                Dim dt1 As DataTable = clsDM.LoadDanhMuc(SQL)
                mdlCommon.FillCombo(cmbID_dot_thi, dt1)
                ' FillCombo leaves no period chosen, so none is kept from the earlier semester or year.
                mID_dot_thi = 0
                lblThoi_Gian_Thi.Text = ""
                Load_DuLieu(cmbHoc_ky.Text, cmbNam_hoc.Text)
                ' Reached only when both queries succeed, so the shared semester and year change
                ' only for a term that loaded.
                mdlCommon.getGlobalHocKy = cmbHoc_ky.SelectedValue
                mdlCommon.getGlobalNamHoc = cmbNam_hoc.SelectedValue
            End If
        Catch ex As Exception
            ' Any failure, such as CInt on non-numeric semester text, clears the period list,
            ' grid, chosen id and date label so nothing from the earlier term stays on screen.
            cmbID_dot_thi.DataSource = Nothing
            grdKeHoachThi.DataSource = Nothing
            mID_dot_thi = 0
            lblThoi_Gian_Thi.Text = ""
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdGanLopTinChi_Click(sender As Object, e As EventArgs) Handles cmdGanLopTinChi.Click
        Try
            ' 0 means no period is chosen, and the dialog needs a real period id.
            If mID_dot_thi = 0 Then
                mdlMsg.Thongbao("Bạn chọn đợt thi để gán lớp tín chỉ cho đợt thi!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If

            Dim frm As New lorlaVia_KeHoachThi_ChonLopTinChi(mID_dot_thi)
            frm.ShowDialog()
            frm.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Bound to the create-groups button, but it runs the same guard, message and dialog as the
    ''' assign button.
    ''' </summary>
    Private Sub cmdThongKe_Click(sender As Object, e As EventArgs) Handles cmdTaoNhomThi.Click
        Try
            If mID_dot_thi = 0 Then
                mdlMsg.Thongbao("Bạn chọn đợt thi để gán lớp tín chỉ cho đợt thi!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If

            Dim frm As New lorlaVia_KeHoachThi_ChonLopTinChi(mID_dot_thi)
            frm.ShowDialog()
            frm.Dispose()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub cmbID_dot_thi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_dot_thi.SelectedIndexChanged
        Try
            If cmbHoc_ky.Text.Trim = "" Or cmbNam_hoc.Text.Trim = "" Or cmbID_dot_thi.Text.Trim = "" Then
                mID_dot_thi = 0
                lblThoi_Gian_Thi.Text = ""
                Return
            End If
            If Loader Then
                'load thoi gian thi theo đợt thi được chọn
                SQL = "SELECT ID_dot_thi,Dot_thi,Tu_ngay,Den_ngay FROM PLAN_KeHoachThi_DotThi_Main WHERE ID_dot_thi=" & CInt(cmbID_dot_thi.SelectedValue)
                Dim dt1 As DataTable = clsDM.LoadDanhMuc(SQL)
                If dt1.Rows.Count > 0 Then
                    ' Dates show as dd/MM/yyyy in parentheses joined by " - "; a null date makes
                    ' CDate throw, and the Catch then clears the selection.
                    lblThoi_Gian_Thi.Text = "(" & CDate(dt1.Rows(0)("Tu_ngay")).ToString("dd/MM/yyyy") & " - " & CDate(dt1.Rows(0)("Den_ngay")).ToString("dd/MM/yyyy") & ")"
                    ' The id is taken from the returned row, so a period no longer in the table
                    ' falls to the Else branch and leaves it 0.
                    mID_dot_thi = dt1.Rows(0)("ID_dot_thi")
                Else
                    mID_dot_thi = 0
                    lblThoi_Gian_Thi.Text = ""
                End If


            End If
        Catch ex As Exception
            mID_dot_thi = 0
            lblThoi_Gian_Thi.Text = ""
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
