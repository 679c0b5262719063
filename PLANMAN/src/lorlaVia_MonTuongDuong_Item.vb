' Provides a dialog that creates or edits one record linking two subjects to two equivalent
' subjects, each with a percentage. The subject list from dbo.dmMonHoc feeds four lookup editors,
' and a DataRow passed to the constructor fills them for editing. Handlers keep each pair's
' percentages summing to 100 when a subject is picked or cleared with Delete. Saving calls
' TKB_MonHocTuongDuong_Insert when there is no row, or TKB_MonHocTuongDuong_Update when the row's
' ID_tuong_duong is positive. Me.Tag is False from load and becomes True after a save, so the
' caller can tell whether anything was written.
Imports ESSConnect

Public Class lorlaVia_MonTuongDuong_Item
    ''' <summary>
    ''' Row being edited, or Nothing for a new record; btnLuu_Click uses it to choose between insert
    ''' and update.
    ''' </summary>
    Dim mdr As DataRow

    ''' <summary>
    ''' Leaves mdr as Nothing, so the form opens empty and saving inserts a new record.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Keeps the row so Load can show its values and saving updates it instead of inserting.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        InitializeComponent()
        mdr = dr
    End Sub

    ''' <summary>
    ''' LoadCombobox must run first so the ID values assigned below match rows in the lookup
    ''' sources.
    ''' </summary>
    Private Sub lorlaVia_MonTuongDuong_Item_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call LoadCombobox()
        If Not IsNothing(mdr) Then
            Me.luID_mon1.EditValue = CInt(mdr("ID_mon1").ToString)
            Me.luID_mon2.EditValue = CInt(mdr("ID_mon2").ToString)
            Me.luID_mon_tuong_duong1.EditValue = CInt(mdr("ID_mon_tuong_duong1").ToString)
            Me.luID_mon_tuong_duong2.EditValue = CInt(mdr("ID_mon_tuong_duong2").ToString)
            ' Each EditValue assignment above fires an EditValueChanged handler that recomputes a
            ' percentage, so the stored percentages are set afterwards and take precedence.
            Me.nrTy_le1.Value = CInt(mdr("Ty_le1").ToString)
            Me.nrTy_le2.Value = CInt(mdr("Ty_le2").ToString)
            Me.nrTy_le_tuong_duong1.Value = CInt(mdr("Ty_le_tuong_duong1").ToString)
            Me.nrTy_le_tuong_duong2.Value = CInt(mdr("Ty_le_tuong_duong2").ToString)
        End If

        ' Reset here and set to True only after a successful save, so a caller reading Tag after
        ' the dialog closes sees whether data was written.
        Me.Tag = False

    End Sub

    Private Sub LoadCombobox()
        ' One query feeds all four lookups; each editor gets its own table from ToTable, so
        ' sorting or filtering in one does not affect the others.
        Dim dt As DataTable = Connect.SelectTable("SELECT ID_mon, Ky_hieu, Ten_mon, So_hoc_trinh FROM dbo.dmMonHoc", False, CacheConnect.CacheExpiryTime.AfterLoginState)
        Me.luID_mon1.Properties.DataSource = dt.DefaultView.ToTable()
        Me.luID_mon2.Properties.DataSource = dt.DefaultView.ToTable()
        Me.luID_mon_tuong_duong1.Properties.DataSource = dt.DefaultView.ToTable()
        Me.luID_mon_tuong_duong2.Properties.DataSource = dt.DefaultView.ToTable()
    End Sub

    ''' <summary>
    ''' Delete clears the subject and zeroes its percentage, and hands 100 to the other slot if it
    ''' holds a numeric ID; for example, 60/40 becomes 0/100. Any exception is silently ignored.
    ''' </summary>
    Private Sub luID_mon1_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_mon1.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                ' Clearing fires luID_mon1_EditValueChanged, which sets nrTy_le1 to 100 minus
                ' nrTy_le2, so the zero must be written after this line to take effect.
                Me.luID_mon1.EditValue = Nothing
                Me.nrTy_le1.Value = 0
                If IsNumeric(Me.luID_mon2.EditValue) Then Me.nrTy_le2.Value = 100
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of luID_mon1_KeyDown for the second subject, giving nrTy_le1 100 when the first slot
    ''' is filled.
    ''' </summary>
    Private Sub luID_mon2_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_mon2.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                Me.luID_mon2.EditValue = Nothing
                Me.nrTy_le2.Value = 0
                If IsNumeric(Me.luID_mon1.EditValue) Then Me.nrTy_le1.Value = 100
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same Delete behaviour for the first equivalent subject, moving 100 to nrTy_le_tuong_duong2.
    ''' </summary>
    Private Sub luID_mon_tuong_duong1_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_mon_tuong_duong1.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                Me.luID_mon_tuong_duong1.EditValue = Nothing
                Me.nrTy_le_tuong_duong1.Value = 0
                If IsNumeric(Me.luID_mon_tuong_duong2.EditValue) Then Me.nrTy_le_tuong_duong2.Value = 100
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same Delete behaviour for the second equivalent subject, moving 100 to nrTy_le_tuong_duong1.
    ''' </summary>
    Private Sub luID_mon_tuong_duong2_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_mon_tuong_duong2.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                Me.luID_mon_tuong_duong2.EditValue = Nothing
                Me.nrTy_le_tuong_duong2.Value = 0
                If IsNumeric(Me.luID_mon_tuong_duong1.EditValue) Then Me.nrTy_le_tuong_duong1.Value = 100
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A new selection takes whatever share the partner leaves: with nrTy_le2 at 30, nrTy_le1
    ''' becomes 70; with the partner at 0 it becomes 100.
    ''' </summary>
    Private Sub luID_mon1_EditValueChanged(sender As Object, e As EventArgs) Handles luID_mon1.EditValueChanged
        Try
            Me.nrTy_le1.Value = 100 - Me.nrTy_le2.Value
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of luID_mon1_EditValueChanged: nrTy_le2 takes 100 minus nrTy_le1.
    ''' </summary>
    Private Sub luID_mon2_EditValueChanged(sender As Object, e As EventArgs) Handles luID_mon2.EditValueChanged
        Try
            Me.nrTy_le2.Value = 100 - Me.nrTy_le1.Value
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same remainder rule for the equivalent pair: nrTy_le_tuong_duong1 becomes 100 minus
    ''' nrTy_le_tuong_duong2.
    ''' </summary>
    Private Sub luID_mon_tuong_duong1_EditValueChanged(sender As Object, e As EventArgs) Handles luID_mon_tuong_duong1.EditValueChanged
        Try
            Me.nrTy_le_tuong_duong1.Value = 100 - Me.nrTy_le_tuong_duong2.Value
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' nrTy_le_tuong_duong2 becomes 100 minus nrTy_le_tuong_duong1.
    ''' </summary>
    Private Sub luID_mon_tuong_duong2_EditValueChanged(sender As Object, e As EventArgs) Handles luID_mon_tuong_duong2.EditValueChanged
        Try
            Me.nrTy_le_tuong_duong2.Value = 100 - Me.nrTy_le_tuong_duong1.Value
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Closes without touching Tag, so the caller sees False unless a save succeeded earlier.
    ''' </summary>
    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds positional parameters for a stored procedure; credit values come from the
    ''' So_hoc_trinh column of the row selected in each lookup.
    ''' </summary>
    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            If IsNothing(mdr) Then
                ' Twelve parameters, indices 0 to 11, three per slot; a slot without a numeric ID
                ' sends 0 for ID, credits and percentage alike.
                Dim para(11) As SqlClient.SqlParameter
                If IsNumeric(Me.luID_mon1.EditValue) Then
                    para(0) = New SqlClient.SqlParameter("@ID_mon1", Me.luID_mon1.EditValue)
                    para(1) = New SqlClient.SqlParameter("@So_tin_chi1", Me.luID_mon1.GetSelectedDataRow("So_hoc_trinh"))
                    para(2) = New SqlClient.SqlParameter("@Ty_le1", Me.nrTy_le1.Value)
                Else
                    para(0) = New SqlClient.SqlParameter("@ID_mon1", 0)
                    para(1) = New SqlClient.SqlParameter("@So_tin_chi1", 0)
                    para(2) = New SqlClient.SqlParameter("@Ty_le1", 0)
                End If

                If IsNumeric(Me.luID_mon2.EditValue) Then
                    para(3) = New SqlClient.SqlParameter("@ID_mon2", Me.luID_mon2.EditValue)
                    para(4) = New SqlClient.SqlParameter("@So_tin_chi2", Me.luID_mon2.GetSelectedDataRow("So_hoc_trinh"))
                    para(5) = New SqlClient.SqlParameter("@Ty_le2", Me.nrTy_le2.Value)
                Else
                    para(3) = New SqlClient.SqlParameter("@ID_mon2", 0)
                    para(4) = New SqlClient.SqlParameter("@So_tin_chi2", 0)
                    para(5) = New SqlClient.SqlParameter("@Ty_le2", 0)
                End If

                If IsNumeric(Me.luID_mon_tuong_duong1.EditValue) Then
                    para(6) = New SqlClient.SqlParameter("@ID_mon_tuong_duong1", Me.luID_mon_tuong_duong1.EditValue)
                    para(7) = New SqlClient.SqlParameter("@So_tin_chi_tuong_duong1", Me.luID_mon_tuong_duong1.GetSelectedDataRow("So_hoc_trinh"))
                    para(8) = New SqlClient.SqlParameter("@Ty_le_tuong_duong1", Me.nrTy_le_tuong_duong1.Value)
                Else
                    para(6) = New SqlClient.SqlParameter("@ID_mon_tuong_duong1", 0)
                    para(7) = New SqlClient.SqlParameter("@So_tin_chi_tuong_duong1", 0)
                    para(8) = New SqlClient.SqlParameter("@Ty_le_tuong_duong1", 0)
                End If

                If IsNumeric(Me.luID_mon_tuong_duong2.EditValue) Then
                    para(9) = New SqlClient.SqlParameter("@ID_mon_tuong_duong2", Me.luID_mon_tuong_duong2.EditValue)
                    para(10) = New SqlClient.SqlParameter("@So_tin_chi_tuong_duong2", Me.luID_mon_tuong_duong2.GetSelectedDataRow("So_hoc_trinh"))
                    para(11) = New SqlClient.SqlParameter("@Ty_le_tuong_duong2", Me.nrTy_le_tuong_duong2.Value)
                Else
                    para(9) = New SqlClient.SqlParameter("@ID_mon_tuong_duong2", 0)
                    para(10) = New SqlClient.SqlParameter("@So_tin_chi_tuong_duong2", 0)
                    para(11) = New SqlClient.SqlParameter("@Ty_le_tuong_duong2", 0)
                End If
                Connect.ExecuteSP("TKB_MonHocTuongDuong_Insert", para)
            ElseIf mdr("ID_tuong_duong") > 0 Then
                ' Thirteen parameters; ID and credits default to 0 and are replaced only when the
                ' slot holds a numeric ID above 0, while the percentage is always sent from the
                ' spinner.
                Dim para(12) As SqlClient.SqlParameter
                para(0) = New SqlClient.SqlParameter("@ID_mon1", 0)
                para(1) = New SqlClient.SqlParameter("@So_tin_chi1", 0)

                If IsNumeric(Me.luID_mon1.EditValue) Then
                    If Me.luID_mon1.EditValue > 0 Then
                        para(0) = New SqlClient.SqlParameter("@ID_mon1", Me.luID_mon1.EditValue)
                        para(1) = New SqlClient.SqlParameter("@So_tin_chi1", Me.luID_mon1.GetSelectedDataRow("So_hoc_trinh"))
                    End If
                End If

                para(2) = New SqlClient.SqlParameter("@Ty_le1", Me.nrTy_le1.Value)

                para(3) = New SqlClient.SqlParameter("@ID_mon2", 0)
                para(4) = New SqlClient.SqlParameter("@So_tin_chi2", 0)

                If IsNumeric(Me.luID_mon2.EditValue) Then
                    If Me.luID_mon2.EditValue > 0 Then
                        para(3) = New SqlClient.SqlParameter("@ID_mon2", Me.luID_mon2.EditValue)
                        para(4) = New SqlClient.SqlParameter("@So_tin_chi2", Me.luID_mon2.GetSelectedDataRow("So_hoc_trinh"))
                    End If
                End If

                para(5) = New SqlClient.SqlParameter("@Ty_le2", Me.nrTy_le2.Value)

                para(6) = New SqlClient.SqlParameter("@ID_mon_tuong_duong1", 0)
                para(7) = New SqlClient.SqlParameter("@So_tin_chi_tuong_duong1", 0)

                If IsNumeric(Me.luID_mon_tuong_duong1.EditValue) Then
                    If Me.luID_mon_tuong_duong1.EditValue > 0 Then
                        para(6) = New SqlClient.SqlParameter("@ID_mon_tuong_duong1", Me.luID_mon_tuong_duong1.EditValue)
                        para(7) = New SqlClient.SqlParameter("@So_tin_chi_tuong_duong1", Me.luID_mon_tuong_duong1.GetSelectedDataRow("So_hoc_trinh"))
                    End If
                End If

                para(8) = New SqlClient.SqlParameter("@Ty_le_tuong_duong1", Me.nrTy_le_tuong_duong1.Value)

                para(9) = New SqlClient.SqlParameter("@ID_mon_tuong_duong2", 0)
                para(10) = New SqlClient.SqlParameter("@So_tin_chi_tuong_duong2", 0)

                If IsNumeric(Me.luID_mon_tuong_duong2.EditValue) Then
                    If Me.luID_mon_tuong_duong2.EditValue > 0 Then
                        para(9) = New SqlClient.SqlParameter("@ID_mon_tuong_duong2", Me.luID_mon_tuong_duong2.EditValue)
                        para(10) = New SqlClient.SqlParameter("@So_tin_chi_tuong_duong2", Me.luID_mon_tuong_duong2.GetSelectedDataRow("So_hoc_trinh"))
                    End If
                End If

                para(11) = New SqlClient.SqlParameter("@Ty_le_tuong_duong2", Me.nrTy_le_tuong_duong2.Value)
                ' Last parameter identifies which existing record the update procedure changes.
                para(12) = New SqlClient.SqlParameter("@ID_tuong_duong", mdr("ID_tuong_duong"))
                Connect.ExecuteSP("TKB_MonHocTuongDuong_Update", para)
            End If
            ' Reached only if no exception was thrown above, so Tag stays False after a failed
            ' save.
            Me.Tag = True
            Thongbao("Thành công!!", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            ' Any failure, including one raised by the stored procedure, is shown in the same
            ' information dialog, and the form stays open.
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
