' Lets the user pick a term and year, then a period from TCT_DotThi, and shows that period's
' TCT_DotThi_Mon rows with their exam form and minutes in a grid. A change to either combo reloads
' the period lookup. A period change or the load button calls LoadData, which fills zero form and
' minute values from default tables, writes those fills back, and binds the grid. The update
' button writes every grid row's form and minutes back. Two flags, mLoadHocKyNamHoc and mLoadDot,
' keep the change handlers idle until the combos and the period lookup hold real data.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen
Imports ESSConnect
Public Class lorlaVia_HinhThucThi_Mon
    ''' <summary>
    ''' Set only at the end of Load, so SelectedIndexChanged events raised while Add_Hocky and
    ''' Add_Namhoc fill the combos exit early. btnCapNhat also does nothing while it is False.
    ''' </summary>
    Dim mLoadHocKyNamHoc As Boolean = False
    ''' <summary>
    ''' Kept False while the period lookup's DataSource is being replaced, so the EditValueChanged
    ''' raised by rebinding does not run LoadData.
    ''' </summary>
    Dim mLoadDot As Boolean = False

    Private Sub lorlaVia_HinhThucThi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
        ' From here on, a change to either combo queries the periods for the selected term and
        ' year.
        mLoadHocKyNamHoc = True
        'Tải dữ liệu cho cột hình thức thi
        Dim objHinhThuc As DataTable = Connect.SelectTable("SELECT 0 AS ID_hinh_thuc, N'' Ten_hinh_thuc, 0 AS So_phut_thi " & vbNewLine &
                                                           "UNION " & vbNewLine &
                                                           "SELECT ID_hinh_thuc, Ten_hinh_thuc, So_phut_thi FROM dmHinhThucThi")
        ' The UNION adds a row with ID 0, an empty name and 0 minutes, so grid rows whose
        ' ID_hinh_thuc is 0 have a matching entry. UNION also drops duplicate rows.
        lbHinh_thuc_thi.DataSource = objHinhThuc
    End Sub


    ''' <summary>
    ''' Handles both combos. Users named in the list below get every period of the term and year.
    ''' Other users get only periods whose ID_cb_tao equals their UserID, or whose comma-separated
    ''' ID_cb_pham_vi contains it. CInt on a non-numeric term text throws, and the Catch clears the
    ''' lookup.
    ''' </summary>
    Private Sub cmbNam_hoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNam_hoc.SelectedIndexChanged, cmbHoc_ky.SelectedIndexChanged
        Try
            If Not mLoadHocKyNamHoc Then Exit Sub
            mLoadDot = False
            Dim dtDot As DataTable
            ' The user name is lowercased before the check, so a user named "Admin" matches
            ' "admin".
            Dim objUser() As String = "superuser,admin,adminunit".Split(",")
            If objUser.Contains(gobjUser.UserName.ToLower) Then
                ' Style 103 formats Tu_ngay and Den_ngay as dd/mm/yyyy. They are joined by a
                ' hyphen after the 'Đợt' prefix and Ten_dot to form the display text. Single
                ' quotes in the year text are doubled before it is embedded.
                dtDot = Connect.SelectTable("SELECT ID_dot_thi, CONCAT(N'Đợt ',Ten_dot, ': ', CONVERT(NVARCHAR(50)," &
                                                "Tu_ngay, 103),'-',CONVERT(NVARCHAR(50),Den_ngay, 103)) as Ten_dot, Ten_dot As Dot_thi, Mo_ta, Tu_ngay," &
                                                " Den_ngay FROM TCT_DotThi WHERE Hoc_ky = " & CInt(cmbHoc_ky.Text) & " AND Nam_hoc = '" & Replace(cmbNam_hoc.Text, "'", "''") & "'")
            Else
                dtDot = Connect.SelectTable("SELECT ID_dot_thi, CONCAT(N'Đợt ',Ten_dot, ': ', CONVERT(NVARCHAR(50)," &
                    "Tu_ngay, 103),'-',CONVERT(NVARCHAR(50),Den_ngay, 103)) as Ten_dot, Ten_dot As Dot_thi, Mo_ta, Tu_ngay, Den_ngay FROM TCT_DotThi WHERE Hoc_ky = " & CInt(cmbHoc_ky.Text) & " AND Nam_hoc = '" & Replace(cmbNam_hoc.Text, "'", "''") & "' " &
                    "AND (ID_cb_tao = '" & Replace(gobjUser.UserID, "'", "''") & "' OR ( '" & Replace(gobjUser.UserID, "'", "''") & "' IN (SELECT ID_ FROM dbo.SplitString(ID_cb_pham_vi,','))))")
            End If

            ' mLoadDot stays False during this assignment and is only set True after it, so
            ' rebinding cannot start LoadData.
            luDot.Properties.DataSource = dtDot
            mLoadDot = True

            ' Stores the selected term and year in globals.
            getGlobalHocKy = cmbHoc_ky.SelectedValue
            getGlobalNamHoc = cmbNam_hoc.SelectedValue
        Catch ex As Exception
            ' On failure mLoadDot stays False, so picking a period does nothing until a later
            ' combo change loads periods successfully.
            luDot.Properties.DataSource = Nothing
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged
        LoadData()
    End Sub

    ''' <summary>
    ''' Runs three queries: the period's rows, subject defaults from dmMonHoc, and defaults from
    ''' PLAN_ChuongTrinhDaoTaoChiTiet. It then fills zero values in each row, saves each filled row,
    ''' sets column visibility and binds the grid. The wait form is closed in Finally.
    ''' </summary>
    Private Sub LoadData()
        Try
            If mLoadDot = False Then Exit Sub
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu...")
            'Tải dữ liệu cho grid
            Dim objData As DataTable = Connect.SelectTable("SELECT DISTINCT '' AS TT, a.ID_dot_thi, a.ID_mon, b.Ky_hieu, b.Ten_mon, ISNULL(a.ID_hinh_thuc,0) AS ID_hinh_thuc, " & vbNewLine &
                                                           "c.Ten_hinh_thuc, a.So_phut_thi, a.[Group], a.ID_thanh_phan_thi, d.Ten_thanh_phan" & vbNewLine &
                                                           "FROM TCT_DotThi_Mon a JOIN " & vbNewLine &
                                                           "dmMonHoc b ON a.ID_mon = b.ID_mon LEFT JOIN " & vbNewLine &
                                                           "dbo.dmHinhThucThi c ON c.ID_hinh_thuc = a.ID_hinh_thuc LEFT JOIN " & vbNewLine &
                                                           "dmThanhPhanThi d ON a.ID_thanh_phan_thi = d.ID_thanh_phan_thi" & vbNewLine &
                                                           "WHERE a.ID_dot_thi = " & luDot.EditValue & vbNewLine &
                                                           "ORDER BY b.Ten_mon, a.[Group], a.ID_thanh_phan_thi")
            ' Second fallback: the form and minutes stored on each subject in dmMonHoc.
            Dim dtMonHocMacDinh As DataTable = Connect.SelectTable("SELECT a.ID_mon, a.ID_hinh_thuc_thi, b.Ten_hinh_thuc, a.So_phut_thi FROM dbo.dmMonHoc a JOIN " & vbNewLine &
                                                                    "dbo.dmHinhThucThi b ON a.ID_hinh_thuc_thi = b.ID_hinh_thuc")
            ' First fallback: program-detail defaults, limited to subjects present in this period.
            ' DISTINCT can still leave several rows for one subject, and the lookups below take
            ' the first.
            Dim dtMonHocMacDinhKhiMo As DataTable = Connect.SelectTable("SELECT DISTINCT a.ID_mon, a.ID_hinh_thuc_thi, b.Ten_hinh_thuc, a.So_phut_thi " &
                                                                    " FROM dbo.PLAN_ChuongTrinhDaoTaoChiTiet a JOIN " & vbNewLine &
                                                                    "dbo.dmHinhThucThi b ON a.ID_hinh_thuc_thi = b.ID_hinh_thuc " & vbNewLine &
                                                                    "WHERE EXISTS " & vbNewLine &
                                                                    "( " & vbNewLine &
                                                                    "    SELECT * FROM dbo.TCT_DotThi_Mon WHERE ID_mon = a.ID_mon AND ID_dot_thi = " & luDot.EditValue & vbNewLine &
                                                                    ")")
            ' Marks a row whose form or minutes were filled from a default. It is reset for every
            ' row, so only filled rows are written back.
            Dim CoUpdate As Boolean = False
            For i As Integer = 0 To objData.Rows.Count - 1
                CoUpdate = False
                Dim Row As DataRow = objData.Rows(i)
                If Row.Item("ID_mon") = 1118 Then Row.Item("ID_mon") = 1118
                ' TT numbers the rows 1, 2, 3… in the query's order.
                Row.Item("TT") = i + 1
                ' A form ID of 0 means none is stored, because ISNULL maps NULL to 0. The program
                ' defaults are tried first, then dmMonHoc. If neither table has the subject, the
                ' value stays 0.
                If Row.Item("ID_hinh_thuc") = 0 Then
                    Dim sName As DataRow() = dtMonHocMacDinhKhiMo.Select("ID_mon = " & Row.Item("ID_mon"))
                    If sName.Length() > 0 Then
                        Row.Item("ID_hinh_thuc") = sName(0).Item("ID_hinh_thuc_thi")
                        Row.Item("Ten_hinh_thuc") = sName(0).Item("Ten_hinh_thuc")
                        CoUpdate = True
                    Else
                        Dim sName1 As DataRow() = dtMonHocMacDinh.Select("ID_mon = " & Row.Item("ID_mon"))
                        If sName1.Length() > 0 Then
                            Row.Item("ID_hinh_thuc") = sName1(0).Item("ID_hinh_thuc_thi")
                            Row.Item("Ten_hinh_thuc") = sName1(0).Item("Ten_hinh_thuc")
                            CoUpdate = True
                        End If
                    End If
                End If
                ' Only a numeric value of 0 is filled. A NULL gives "" and fails IsNumeric, so
                ' NULL minutes are left alone. The program value is used only if it is non-null
                ' and above 0; otherwise the GoTo falls through to dmMonHoc. Example: program
                ' gives 0 and dmMonHoc gives 90, so the row gets 90.
                If IsNumeric(Row.Item("So_phut_thi").ToString) Then
                    If CInt(Row.Item("So_phut_thi").ToString) = 0 Then
                        Dim sName As DataRow() = dtMonHocMacDinhKhiMo.Select("ID_mon = " & Row.Item("ID_mon"))
                        If sName.Length() > 0 Then
                            If Not IsDBNull(sName(0).Item("So_phut_thi")) AndAlso sName(0).Item("So_phut_thi") > 0 Then
                                Row.Item("So_phut_thi") = sName(0).Item("So_phut_thi")
                                CoUpdate = True
                            Else
                                GoTo TimTrongDanhMuc
                            End If
                        Else
TimTrongDanhMuc:
                            Dim sName1 As DataRow() = dtMonHocMacDinh.Select("ID_mon = " & Row.Item("ID_mon"))
                            If sName1.Length() > 0 Then
                                If Not IsDBNull(sName1(0).Item("So_phut_thi")) AndAlso sName1(0).Item("So_phut_thi") > 0 Then
                                    Row.Item("So_phut_thi") = sName1(0).Item("So_phut_thi")
                                    CoUpdate = True
                                End If
                            End If
                        End If
                    End If
                End If
                If CoUpdate Then
                    ' The update matches on subject, period, Group and ID_thanh_phan_thi. A NULL
                    ' Group or component makes CInt("") throw, and that row's write is skipped
                    ' without notice.
                    If IsNumeric(Row.Item("ID_hinh_thuc").ToString) And IsNumeric(Row.Item("So_phut_thi").ToString) Then
                        Try
                            Dim idMonHoc As Integer = CInt(Row.Item("ID_mon").ToString)
                            Dim idGroup As Integer = CInt(Row.Item("Group").ToString)
                            Dim idThanhPhan As Integer = CInt(Row.Item("ID_thanh_phan_thi").ToString)
                            Connect.Execute(String.Format("UPDATE TCT_DotThi_Mon SET ID_hinh_thuc = {0}, So_phut_thi = {1} WHERE ID_mon = {2} AND ID_dot_thi = {3} AND [Group] = {4} AND ID_thanh_phan_thi = {5}",
                                                          CInt(Row.Item("ID_hinh_thuc").ToString), CInt(Row.Item("So_phut_thi").ToString), idMonHoc, luDot.EditValue, idGroup, idThanhPhan))
                        Catch ex As Exception

                        End Try
                    End If

                End If
            Next
            ' The component-name column is shown only if at least one row has a name. colMaDe is
            ' shown only if some row has Group above 0.
            Dim sNameTP As DataRow() = objData.Select("Ten_thanh_phan IS NOT NULL")
            If sNameTP.Length() > 0 Then colTenThanhPhan.Visible = True Else colTenThanhPhan.Visible = False
            Dim sNameM As DataRow() = objData.Select("Group > 0")
            If sNameM.Length() > 0 Then colMaDe.Visible = True Else colMaDe.Visible = False
            grcDanhSach.DataSource = objData
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' Runs on every exit path, including the early Exit Sub and errors.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub btnCapNhat_Click(sender As Object, e As EventArgs) Handles btnCapNhat.Click
        Try
            If Not mLoadHocKyNamHoc Then Exit Sub
            ' If no period is selected, CInt throws and the outer Catch ends the click silently.
            Dim idDot As Integer = CInt(luDot.EditValue)
            ' The grid's DataView reflects edits made in the grid, including minutes set by the
            ' form lookup.
            Dim dt As DataView = grvDanhSach.DataSource
            Dim dsLoi As New System.Text.StringBuilder
            For i As Integer = 0 To dt.Count - 1
                ' Rows whose form or minutes are not numeric (for example NULL) are skipped. Each
                ' failed update adds a line naming the row's Ky_hieu. The success message appears
                ' only when no update failed.
                If IsNumeric(dt(i).Item("ID_hinh_thuc").ToString) And IsNumeric(dt(i).Item("So_phut_thi").ToString) Then
                    Try
                        Dim idMonHoc As Integer = CInt(dt(i).Item("ID_mon").ToString)
                        Dim idGroup As Integer = CInt(dt(i).Item("Group").ToString)
                        Dim idThanhPhan As Integer = CInt(dt(i).Item("ID_thanh_phan_thi").ToString)
                        Connect.Execute(String.Format("UPDATE TCT_DotThi_Mon SET ID_hinh_thuc = {0}, So_phut_thi = {1} WHERE ID_mon = {2} AND ID_dot_thi = {3} AND [Group] = {4} AND ID_thanh_phan_thi = {5}",
                                                      CInt(dt(i).Item("ID_hinh_thuc").ToString), CInt(dt(i).Item("So_phut_thi").ToString), idMonHoc, idDot, idGroup, idThanhPhan))
                    Catch ex As Exception
                        dsLoi.AppendLine(dt(i).Item("Ky_hieu").ToString & ": " & ex.Message)
                    End Try
                End If
            Next
            If dsLoi.Length > 0 Then
                MessageBox.Show(dsLoi.ToString, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
        LoadData()
    End Sub

    Private Sub btnXuatExcel_Click(sender As Object, e As EventArgs) Handles btnXuatExcel.Click
        ExportGirdControlToFile(grcDanhSach)
    End Sub

    Private Sub lbHinh_thuc_thi_EditValueChanged(sender As Object, e As EventArgs) Handles lbHinh_thuc_thi.EditValueChanged
        Try
            If IsNothing(grvDanhSach.GetFocusedDataRow) Then Exit Sub
            Dim Edit As DevExpress.XtraEditors.LookUpEdit = CType(sender, DevExpress.XtraEditors.LookUpEdit)
            ' Copies the chosen form's So_phut_thi from the lookup's data source row into the
            ' focused grid row. Choosing the blank ID 0 entry sets the minutes to 0.
            grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "So_phut_thi", Edit.Properties.GetDataSourceRowByKeyValue(Edit.EditValue)("So_phut_thi"))
        Catch ex As Exception

        End Try
    End Sub
End Class
