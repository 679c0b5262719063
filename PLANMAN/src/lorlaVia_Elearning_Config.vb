' Sorts the E_BaiGiang rows of the day chosen in cmbThu into Group_Mail values 1 to 6, then gives
' each row still at ID_Email=0 an account from E_DanhMuc_Email_Zoom, all through SQL sent by
' DanhMuc_Bussines. The two buttons depend on order: assignment selects rows by Group_Mail, so the
' grouping button has to run first for that day or nothing is assigned. Groups 1-3 and 4-6 are
' handled as separate blocks, and each group skips accounts already held that day by a fixed set
' of other groups. The term and year combos load the week list, ignored until the form has loaded.
Imports ESS.Bussines
Public Class lorlaVia_Elearning_Config

    ''' <summary>
    ''' Shared instance used by the grouping button and the week lookup; LoadDanhMuc returns a
    ''' DataTable for a SELECT and Execute runs a statement. The assignment button creates its own
    ''' instances instead.
    ''' </summary>
    Dim mclsDM As New DanhMuc_Bussines
    Dim SQL As String = ""
    ''' <summary>
    ''' Stays False until the Load handler has filled both combos, so the week lookup ignores
    ''' selection events raised during that filling.
    ''' </summary>
    Dim mLoader As Boolean
    Private Sub btnLichMoPhong_Click(sender As Object, e As EventArgs) Handles btnLichMoPhong.Click

        ' The trimmed cmbThu text goes unquoted into every statement below as the value compared
        ' with a.thu, so only a value the database can compare with that column works.
        If cmbThu.Text.Trim = "" Then
            Thongbao("Bạn hãy chọn thứ cần cập nhật!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Else
            ' Later updates overwrite earlier ones, so the order 1 to 6 decides the final group. A
            ' row with So_tiet=2, starting at hour 14 and ending at hour 15, gets 4, then 5, then
            ' 6, and keeps 6. Rows matching no condition keep whatever Group_Mail they had before,
            ' and only rows that find a match in all three joined tables are touched.
            SQL = "UPDATE E_BaiGiang SET Group_Mail=1 WHERE ID in(SELECT a.ID FROM  E_BaiGiang a INNER JOIN PLAN_SukiensTinChi_TC b ON b.ID=a.ID_sk_tkb INNER JOIN Plan_GiaoVien c ON b.ID_cb=c.ID_cb inner join plan_loptinchi_TC d ON b.ID_lop_tc=d.ID_lop_tc WHERE IsTuongtac=1 AND Da_hoc=0 AND a.thu=" & cmbThu.Text.Trim & " AND a.So_tiet>3 AND DATEPART(hour,starttime)<12)"
            mclsDM.Execute(SQL)
            SQL = "UPDATE E_BaiGiang SET Group_Mail=2 WHERE ID in(SELECT a.ID FROM  E_BaiGiang a INNER JOIN PLAN_SukiensTinChi_TC b ON b.ID=a.ID_sk_tkb INNER JOIN Plan_GiaoVien c ON b.ID_cb=c.ID_cb inner join plan_loptinchi_TC d ON b.ID_lop_tc=d.ID_lop_tc WHERE IsTuongtac=1 AND Da_hoc=0 AND a.thu=" & cmbThu.Text.Trim & " AND a.So_tiet<=3 AND DATEPART(hour,Endtime)<10)"
            mclsDM.Execute(SQL)
            SQL = "UPDATE E_BaiGiang SET Group_Mail=3 WHERE ID in(SELECT a.ID FROM  E_BaiGiang a INNER JOIN PLAN_SukiensTinChi_TC b ON b.ID=a.ID_sk_tkb INNER JOIN Plan_GiaoVien c ON b.ID_cb=c.ID_cb inner join plan_loptinchi_TC d ON b.ID_lop_tc=d.ID_lop_tc WHERE IsTuongtac=1 AND Da_hoc=0 AND a.thu=" & cmbThu.Text.Trim & " AND a.So_tiet<=3 AND DATEPART(hour,starttime)<10 AND DATEPART(hour,Endtime)>=10)"
            mclsDM.Execute(SQL)
            ' Group 4 has two branches: more than 3 periods running from hour 12 or later and
            ' ending before 18, or at most 3 periods starting strictly after hour 12 and ending by
            ' 16.
            SQL = "UPDATE E_BaiGiang SET Group_Mail=4 WHERE ID in(SELECT a.ID FROM  E_BaiGiang a INNER JOIN PLAN_SukiensTinChi_TC b ON b.ID=a.ID_sk_tkb INNER JOIN Plan_GiaoVien c ON b.ID_cb=c.ID_cb inner join plan_loptinchi_TC d ON b.ID_lop_tc=d.ID_lop_tc WHERE IsTuongtac=1 AND Da_hoc=0 AND a.thu=" & cmbThu.Text.Trim & " AND ((a.So_tiet>3 AND DATEPART(hour,starttime)>=12 AND DATEPART(hour,Endtime)<18  or (a.So_tiet<=3 AND DATEPART(hour,starttime)>12 AND DATEPART(hour,Endtime)<=16))))"
            mclsDM.Execute(SQL)
            SQL = "UPDATE E_BaiGiang SET Group_Mail=5 WHERE ID in(SELECT a.ID FROM  E_BaiGiang a INNER JOIN PLAN_SukiensTinChi_TC b ON b.ID=a.ID_sk_tkb INNER JOIN Plan_GiaoVien c ON b.ID_cb=c.ID_cb inner join plan_loptinchi_TC d ON b.ID_lop_tc=d.ID_lop_tc WHERE IsTuongtac=1 AND Da_hoc=0 AND a.thu=" & cmbThu.Text.Trim & " AND a.So_tiet<=3 AND DATEPART(hour,starttime)>=12 AND DATEPART(hour,Endtime)<16)"
            mclsDM.Execute(SQL)
            SQL = "UPDATE E_BaiGiang SET Group_Mail=6 WHERE ID in(SELECT a.ID FROM  E_BaiGiang a INNER JOIN PLAN_SukiensTinChi_TC b ON b.ID=a.ID_sk_tkb INNER JOIN Plan_GiaoVien c ON b.ID_cb=c.ID_cb inner join plan_loptinchi_TC d ON b.ID_lop_tc=d.ID_lop_tc WHERE IsTuongtac=1 AND Da_hoc=0 AND a.thu=" & cmbThu.Text.Trim & " AND a.So_tiet<=3 AND DATEPART(hour,starttime)>=14)"
            mclsDM.Execute(SQL)
            ' Shown once all six statements have run; how many rows each changed is not checked.
            Thongbao("Cập nhật thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)


        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        Dim loiBuoiSang As Boolean = False
        Try
            If cmbThu.Text.Trim = "" Then
                Thongbao("Bạn hãy chọn thứ cần cập nhật!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            Else
                Dim clsDm As New DanhMuc_Bussines
                Dim objPl_KehoachTuan As New ChuongTrinhDaoTao_Bussines(0, 0)
                Dim dBaigiang As DataTable
                Dim Sqlcmd As String = ""

                ' Only rows still at ID_Email=0 are picked, so a second run leaves accounts that
                ' are already assigned as they are.
                Sqlcmd = "SELECT ID,Group_Mail FROM E_Baigiang WHERE Da_hoc=0 AND Thu=" & cmbThu.Text.Trim & " AND ID_Email=0 AND Group_Mail=1"
                dBaigiang = clsDm.LoadDanhMuc(Sqlcmd)
                For i As Integer = 0 To dBaigiang.Rows.Count - 1
                    ' Free accounts are re-queried on each pass because the previous UPDATE took
                    ' one out of the free set. Group 1 avoids any account held by groups 1-3 that
                    ' day. If no account is free, Rows(0) throws, and the Catch shows the error
                    ' and ends the morning block.
                    Sqlcmd = "SELECT * FROM E_DanhMuc_Email_Zoom WHERE ID_email not in (SELECT ID_email FROM E_Baigiang WHERE Da_hoc=0 AND Thu=" & cmbThu.Text.Trim & " AND Group_Mail <=3)"
                    Dim dEmail As DataTable = clsDm.LoadDanhMuc(Sqlcmd)
                    Sqlcmd = "UPDATE E_Baigiang SET ID_Email=" & dEmail.Rows(0)("ID_Email") & " WHERE Da_hoc=0 AND ID=" & dBaigiang.Rows(i)("ID")
                    clsDm.Execute(Sqlcmd)
                Next
                Sqlcmd = "SELECT ID,Group_Mail FROM E_Baigiang WHERE Da_hoc=0 AND Thu=" & cmbThu.Text.Trim & " AND ID_Email=0 AND Group_Mail=2"
                Dim dBaigiang2 As DataTable = clsDm.LoadDanhMuc(Sqlcmd)
                For i As Integer = 0 To dBaigiang2.Rows.Count - 1
                    ' Group 2 excludes only accounts held by groups 1 and 2, so it may take an
                    ' account that group 3 already holds.
                    Sqlcmd = "SELECT * FROM E_DanhMuc_Email_Zoom WHERE ID_email not in (SELECT ID_email FROM E_Baigiang WHERE Da_hoc=0 AND Thu=" & cmbThu.Text.Trim & " AND Group_Mail <=2)"
                    Dim dEmail As DataTable = clsDm.LoadDanhMuc(Sqlcmd)
                    Sqlcmd = "UPDATE E_Baigiang SET ID_Email=" & dEmail.Rows(0)("ID_Email") & " WHERE Da_hoc=0 AND ID=" & dBaigiang2.Rows(i)("ID")
                    clsDm.Execute(Sqlcmd)
                Next
                ' These are all group-2 accounts for the day, including those assigned in earlier
                ' runs, and they become the pool that group 3 reuses first.
                Sqlcmd = "SELECT ID_EMail FROM E_Baigiang WHERE Da_hoc=0 AND Thu=" & cmbThu.Text.Trim & " AND ID_Email>0 AND Group_Mail=2"
                Dim dBaigiang3 As DataTable = clsDm.LoadDanhMuc(Sqlcmd)
                Sqlcmd = "SELECT ID FROM E_Baigiang WHERE Da_hoc=0 AND Thu=" & cmbThu.Text.Trim & " AND ID_Email=0 AND Group_Mail=3"
                Dim dBaigiang4 As DataTable = clsDm.LoadDanhMuc(Sqlcmd)
                ' Pairing goes by row position. With 5 group-2 accounts and 3 group-3 rows, rows
                ' 0-2 take accounts 0-2. With 3 accounts and 5 rows, the Else branch pairs rows
                ' 0-2, and the 2 rows still at 0 are then given new accounts.
                If dBaigiang3.Rows.Count >= dBaigiang4.Rows.Count Then
                    For i As Integer = 0 To dBaigiang4.Rows.Count - 1
                        Sqlcmd = "UPDATE E_Baigiang SET ID_Email=" & dBaigiang3.Rows(i)("ID_Email") & " WHERE Da_hoc=0 AND ID=" & dBaigiang4.Rows(i)("ID")
                        clsDm.Execute(Sqlcmd)
                    Next
                Else
                    For i As Integer = 0 To dBaigiang3.Rows.Count - 1
                        Sqlcmd = "UPDATE E_Baigiang SET ID_Email=" & dBaigiang3.Rows(i)("ID_Email") & " WHERE Da_hoc=0 AND ID=" & dBaigiang4.Rows(i)("ID")
                        clsDm.Execute(Sqlcmd)
                    Next
                    ' Re-queried after the pairing, so only the group-3 rows the pairing left at
                    ' ID_Email=0 are returned.
                    Sqlcmd = "SELECT ID FroM E_Baigiang WHERE Da_hoc=0 AND Thu=" & cmbThu.Text.Trim & " AND ID_Email=0 AND Group_Mail =3"
                    Dim dBaigiang5 As DataTable = clsDm.LoadDanhMuc(Sqlcmd)
                    For i As Integer = 0 To dBaigiang5.Rows.Count - 1
                        ' Leftover group-3 rows exclude accounts held by groups 1 and 3, so they
                        ' may share with group 2.
                        Sqlcmd = "SELECT * FROM E_DanhMuc_Email_Zoom WHERE ID_email not in (SELECT ID_email FROM E_Baigiang WHERE Da_hoc=0 AND Thu=" & cmbThu.Text.Trim & " AND (Group_Mail =1 or Group_Mail =3))"
                        Dim dEmail As DataTable = clsDm.LoadDanhMuc(Sqlcmd)
                        Sqlcmd = "UPDATE E_Baigiang SET ID_Email=" & dEmail.Rows(0)("ID_Email") & " WHERE Da_hoc=0 AND ID=" & dBaigiang5.Rows(i)("ID")
                        clsDm.Execute(Sqlcmd)
                    Next
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ' Records the morning failure so the afternoon block still runs but the success
            ' message is suppressed. When cmbThu is empty, Exit Sub skips both blocks instead.
            loiBuoiSang = True
        End Try
        ' The afternoon follows the same scheme. Group 4 avoids accounts of groups 4-6, group 5
        ' avoids 4-5, and group 6 reuses group 5's accounts first. The success message appears
        ' only if both blocks finish.
        Try
            Dim clsDm As New DanhMuc_Bussines
            Dim objPl_KehoachTuan As New ChuongTrinhDaoTao_Bussines(0, 0)
            Dim dBaigiang As DataTable
            Dim Sqlcmd As String = ""

            Sqlcmd = "SELECT ID,Group_Mail FROM E_Baigiang WHERE Da_hoc=0 AND Thu=" & cmbThu.Text.Trim & " AND ID_Email=0 AND Group_Mail=4"
            dBaigiang = clsDm.LoadDanhMuc(Sqlcmd)
            For i As Integer = 0 To dBaigiang.Rows.Count - 1
                Sqlcmd = "SELECT * FROM E_DanhMuc_Email_Zoom WHERE ID_email not in (SELECT ID_email FROM E_Baigiang WHERE Da_hoc=0 AND Thu=" & cmbThu.Text.Trim & " AND Group_Mail <=6 AND Group_Mail >=4)"
                Dim dEmail As DataTable = clsDm.LoadDanhMuc(Sqlcmd)
                Sqlcmd = "UPDATE E_Baigiang SET ID_Email=" & dEmail.Rows(0)("ID_Email") & " WHERE Da_hoc=0 AND ID=" & dBaigiang.Rows(i)("ID")
                clsDm.Execute(Sqlcmd)
            Next
            Sqlcmd = "SELECT ID,Group_Mail FROM E_Baigiang WHERE Da_hoc=0 AND Thu=" & cmbThu.Text.Trim & " AND ID_Email=0 AND Group_Mail=5"
            Dim dBaigiang2 As DataTable = clsDm.LoadDanhMuc(Sqlcmd)
            For i As Integer = 0 To dBaigiang2.Rows.Count - 1
                Sqlcmd = "SELECT * FROM E_DanhMuc_Email_Zoom WHERE ID_email not in (SELECT ID_email FROM E_Baigiang WHERE Da_hoc=0 AND Thu=" & cmbThu.Text.Trim & " AND Group_Mail <=5 AND Group_Mail >=4)"
                Dim dEmail As DataTable = clsDm.LoadDanhMuc(Sqlcmd)
                Sqlcmd = "UPDATE E_Baigiang SET ID_Email=" & dEmail.Rows(0)("ID_Email") & " WHERE Da_hoc=0 AND ID=" & dBaigiang2.Rows(i)("ID")
                clsDm.Execute(Sqlcmd)
            Next
            ' All group-5 accounts of the day, paired by row position with the unassigned group-6
            ' rows, exactly as for groups 2 and 3.
            Sqlcmd = "SELECT ID_EMail FROM E_Baigiang WHERE Da_hoc=0 AND Thu=" & cmbThu.Text.Trim & " AND ID_Email>0 AND Group_Mail=5"
            Dim dBaigiang3 As DataTable = clsDm.LoadDanhMuc(Sqlcmd)
            Sqlcmd = "SELECT ID FROM E_Baigiang WHERE Da_hoc=0 AND Thu=" & cmbThu.Text.Trim & " AND ID_Email=0 AND Group_Mail=6"
            Dim dBaigiang4 As DataTable = clsDm.LoadDanhMuc(Sqlcmd)
            If dBaigiang3.Rows.Count >= dBaigiang4.Rows.Count Then
                For i As Integer = 0 To dBaigiang4.Rows.Count - 1
                    Sqlcmd = "UPDATE E_Baigiang SET ID_Email=" & dBaigiang3.Rows(i)("ID_Email") & " WHERE Da_hoc=0 AND ID=" & dBaigiang4.Rows(i)("ID")
                    clsDm.Execute(Sqlcmd)
                Next
            Else
                For i As Integer = 0 To dBaigiang3.Rows.Count - 1
                    Sqlcmd = "UPDATE E_Baigiang SET ID_Email=" & dBaigiang3.Rows(i)("ID_Email") & " WHERE Da_hoc=0 AND ID=" & dBaigiang4.Rows(i)("ID")
                    clsDm.Execute(Sqlcmd)
                Next
                Sqlcmd = "SELECT ID FroM E_Baigiang WHERE Da_hoc=0 AND Thu=" & cmbThu.Text.Trim & " AND ID_Email=0 AND Group_Mail =6"
                Dim dBaigiang5 As DataTable = clsDm.LoadDanhMuc(Sqlcmd)
                For i As Integer = 0 To dBaigiang5.Rows.Count - 1
                    ' Leftover group-6 rows exclude accounts held by groups 4 and 6, so they may
                    ' share with group 5.
                    Sqlcmd = "SELECT * FROM E_DanhMuc_Email_Zoom WHERE ID_email not in (SELECT ID_email FROM E_Baigiang WHERE Da_hoc=0 AND Thu=" & cmbThu.Text.Trim & " AND (Group_Mail =4 or Group_Mail =6))"
                    Dim dEmail As DataTable = clsDm.LoadDanhMuc(Sqlcmd)
                    Sqlcmd = "UPDATE E_Baigiang SET ID_Email=" & dEmail.Rows(0)("ID_Email") & " WHERE Da_hoc=0 AND ID=" & dBaigiang5.Rows(i)("ID")
                    clsDm.Execute(Sqlcmd)
                Next
            End If
            ' An afternoon error skips this line through the Catch, so success appears only when
            ' neither block failed.
            If Not loiBuoiSang Then Thongbao("Cập nhật thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub pritTKBAll_Click(sender As Object, e As EventArgs) Handles pritTKBAll.Click

    End Sub

    Private Sub lorlaVia_Elearning_Config_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Filling these combos can raise SelectedIndexChanged, and those events are ignored
        ' because mLoader is still False here.
        Call Add_Hocky(cmbHocKy)
        Call Add_Namhoc(cmbNamHoc)
        mLoader = True
    End Sub

    ''' <summary>
    ''' Handles both combos, so changing either term or year reloads cmbTuanThu, but only once both
    ''' have text.
    ''' </summary>
    Private Sub cmbHocKy_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHocKy.SelectedIndexChanged, cmbNamHoc.SelectedIndexChanged
        Try
            If Not mLoader Then Exit Sub
            If cmbHocKy.Text.Trim = "" Or cmbNamHoc.Text.Trim = "" Then
                Thongbao("Bạn hãy chọn Học kỳ và Năm học!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Lists weeks of the year's plan whose Tuan_thu falls inside the term's
            ' Tu_tuan..Den_tuan range, labelled as week number plus dates in style 103
            ' (dd/mm/yyyy), e.g. "5 (dd/mm/yyyy - dd/mm/yyyy)". Val reads the leading number of
            ' the term text, and apostrophes in the year are doubled for the quoted literal.
            SQL = "SELECT a.ID_kh_tuan, convert(nvarchar(2),Tuan_thu) + ' ('+ convert(nvarchar,a.Tu_ngay,103) + ' - ' + convert(nvarchar,a.Den_ngay,103) +')' AS Tuan_thu FROM PLAN_KeHoachTuan a INNER JOIN PLAN_KeHoachNam b ON a.ID_kh=b.ID_kh INNER JOIN PLAN_KeHoachKy c ON b.Nam_hoc=c.Nam_hoc AND c.Tu_tuan<= Tuan_thu AND c.Den_tuan>= Tuan_thu WHERE Hoc_ky=" & CInt(Val(cmbHocKy.Text.Trim)) & " AND c.Nam_hoc='" & cmbNamHoc.Text.Trim.Replace("'", "''") & "'"
            ' If the query or FillCombo throws, the empty Catch shows no message, and cmbTuanThu
            ' is filled only if the lookup succeeds.
            Dim dt As DataTable = mclsDM.LoadDanhMuc(SQL)
            Call FillCombo(cmbTuanThu, dt)
        Catch ex As Exception

        End Try

    End Sub
End Class
