' A dialog for creating or editing one constrained class-hour record. The constructor takes the
' record's DataRow, or Nothing for a new record. Load fills the lookups and copies the row into
' the controls. Clicking Luu validates the inputs and calls the update stored procedure when a row
' was given, or the insert procedure otherwise. Tag is set False at load and True after a
' successful save, so the caller can tell whether data changed.
Imports ESSConnect

Public Class lorlaVia_DanhMucGioHocRangBuoc_Item
    ''' <summary>
    ''' Row being edited; Nothing means the form inserts a new record.
    ''' </summary>
    Dim mdr As DataRow
    Sub New(dr As DataRow)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mdr = dr
    End Sub

    Private Sub lorlaVia_DanhMucGioThi_Item_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillLuHocKy(luHocKy)
        FillLuNamHoc(luNamHoc)
        FillLuHe(luID_he)

        ' Shift list comes through the connection's five-minute cache, so newly added shifts may
        ' not appear at once.
        Dim dtCa As DataTable = Connect.SelectTable("SELECT Ca, Ten_ca FROM dbo.dmCaHoc", False, ESSConnect.CacheConnect.CacheExpiryTime.CacheIn5Minutes)
        luCa.Properties.DataSource = dtCa

        If Not IsNothing(mdr) Then
            ' An ID_he of 0 is left unselected, so the lookup stays empty.
            If CInt(mdr("ID_he")) <> 0 Then
                luID_he.EditValue = CInt(mdr("ID_he"))
            End If

            luHocKy.EditValue = CInt(mdr("Hoc_ky"))
            ' Only the text before the first hyphen is kept and must parse as an integer, because
            ' the lookup's value is the year number.
            luNamHoc.EditValue = CInt(mdr("Nam_hoc").ToString.Split("-")(0))

            luCa.EditValue = CInt(mdr("Ca"))
            nrTiet.Value = CInt(mdr("Tiet"))
            '//Từ giờ
            Dim t As TimeSpan
            If Not IsNothing(mdr("TimeStart").ToString) Then
                ' A DBNull column gives an empty string here, so a missing time leaves the picker
                ' at its default.
                If mdr("TimeStart").ToString <> "" Then
                    t = mdr("TimeStart")
                    ' The picker holds a DateTime, so the stored TimeSpan is placed on today's
                    ' date, e.g. 07:30:00 becomes today at 07:30.
                    dtpTuGio.Value = New DateTime(Date.Now.Year, Date.Now.Month, Date.Now.Day, t.Hours, t.Minutes, t.Seconds)
                End If
            End If
            '//Đến giờ
            If Not IsNothing(mdr("TimeEnd").ToString) Then
                If mdr("TimeEnd").ToString <> "" Then
                    t = mdr("TimeEnd")
                    dtpDenGio.Value = New DateTime(Date.Now.Year, Date.Now.Month, Date.Now.Day, t.Hours, t.Minutes, t.Seconds)
                End If
            End If

            ' The optional practice pickers start unchecked and are checked only when a stored
            ' value exists; on save, unchecked means NULL.
            dtpTuGioKhac.Checked = False
            dtpDenGioKhac.Checked = False
            'TimeStartPractice
            If Not IsNothing(mdr("TimeStartPractice").ToString) Then
                If mdr("TimeStartPractice").ToString <> "" Then
                    t = mdr("TimeStartPractice")
                    dtpTuGioKhac.Value = New DateTime(Date.Now.Year, Date.Now.Month, Date.Now.Day, t.Hours, t.Minutes, t.Seconds)
                    dtpTuGioKhac.Checked = True
                End If
            End If
            'TimeEndPractice
            If Not IsNothing(mdr("TimeEndPractice").ToString) Then
                If mdr("TimeEndPractice").ToString <> "" Then
                    t = mdr("TimeEndPractice")
                    dtpDenGioKhac.Value = New DateTime(Date.Now.Year, Date.Now.Month, Date.Now.Day, t.Hours, t.Minutes, t.Seconds)
                    dtpDenGioKhac.Checked = True
                End If
            End If

        End If

        ' False until a save succeeds.
        Me.Tag = False

    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            ' Checks run in order and stop at the first failure, so at most one error icon shows
            ' at a time.
            ErrorProvider1.Clear()
            Dim ID_he As Integer = 0
            ' //Số tiết
            If nrTiet.Value <= 0 Then
                ErrorProvider1.SetError(nrTiet, "Số tiết không phù hợp")
                Return
            End If
            '//Ca
            If Not IsNumeric(luCa.EditValue) Then
                ErrorProvider1.SetError(luCa, "Chưa chọn ca")
                Return
            End If

            '//ID_he
            If IsNumeric(luID_he.EditValue) Then
                ' A blank or cleared ID_he is sent as 0.
                ID_he = luID_he.EditValue
            End If

            '//Học kỳ
            If Not IsNumeric(luHocKy.EditValue) Then
                ErrorProvider1.SetError(luHocKy, "Chưa chọn học kỳ")
                Return
            End If
            '//Năm học
            If Not IsNumeric(luNamHoc.EditValue) Then
                ErrorProvider1.SetError(luNamHoc, "Chưa chọn năm học")
                Return
            End If

            If Not IsNothing(mdr) Then
                Dim params(13) As SqlClient.SqlParameter
                params(0) = New SqlClient.SqlParameter("@ID", mdr("ID"))
                ' The value sent is one less than the spin value, e.g. 3 is stored as 2.
                params(1) = New SqlClient.SqlParameter("@Tiet", nrTiet.Value - 1)
                ' Readable form such as 7 giờ 05 for 07:05, with minutes padded to two digits.
                params(2) = New SqlClient.SqlParameter("@Gio_bat_dau", dtpTuGio.Value.Hour & " giờ " & dtpTuGio.Value.Minute.ToString("d2"))
                params(3) = New SqlClient.SqlParameter("@Gio_ket_thuc", dtpDenGio.Value.Hour & " giờ " & dtpDenGio.Value.Minute.ToString("d2"))
                ' Compact form of the same time, e.g. 07:05:00 gives 070500.
                params(4) = New SqlClient.SqlParameter("@Gio_bat_dau_code", dtpTuGio.Value.ToString("HHmmss"))
                params(5) = New SqlClient.SqlParameter("@Gio_ket_thuc_code", dtpDenGio.Value.ToString("HHmmss"))
                params(6) = New SqlClient.SqlParameter("@Ca", luCa.EditValue)
                params(7) = New SqlClient.SqlParameter("@TimeStart", dtpTuGio.Value.TimeOfDay)
                params(8) = New SqlClient.SqlParameter("@TimeEnd", dtpDenGio.Value.TimeOfDay)
                ' IIf evaluates both branches, which is harmless here since both are plain values.
                params(9) = New SqlClient.SqlParameter("@TimeStartPractice", IIf(dtpTuGioKhac.Checked, dtpTuGioKhac.Value.TimeOfDay, DBNull.Value))
                params(10) = New SqlClient.SqlParameter("@TimeEndPractice", IIf(dtpDenGioKhac.Checked, dtpDenGioKhac.Value.TimeOfDay, DBNull.Value))
                params(11) = New SqlClient.SqlParameter("@ID_he", ID_he)
                params(12) = New SqlClient.SqlParameter("@Hoc_ky", luHocKy.EditValue)
                ' Sends the lookup's display text, not its numeric EditValue.
                params(13) = New SqlClient.SqlParameter("@Nam_hoc", luNamHoc.Text)

                Connect.ExecuteSP("TKB_PLAN_GioHocRangBuoc_Update", params)
            Else
                Dim params(12) As SqlClient.SqlParameter

                params(0) = New SqlClient.SqlParameter("@Tiet", nrTiet.Value - 1)
                params(1) = New SqlClient.SqlParameter("@Gio_bat_dau", dtpTuGio.Value.Hour & " giờ " & dtpTuGio.Value.Minute.ToString("d2"))
                params(2) = New SqlClient.SqlParameter("@Gio_ket_thuc", dtpDenGio.Value.Hour & " giờ " & dtpDenGio.Value.Minute.ToString("d2"))
                params(3) = New SqlClient.SqlParameter("@Gio_bat_dau_code", dtpTuGio.Value.ToString("HHmmss"))
                params(4) = New SqlClient.SqlParameter("@Gio_ket_thuc_code", dtpDenGio.Value.ToString("HHmmss"))
                params(5) = New SqlClient.SqlParameter("@Ca", luCa.EditValue)
                params(6) = New SqlClient.SqlParameter("@TimeStart", dtpTuGio.Value.TimeOfDay)
                params(7) = New SqlClient.SqlParameter("@TimeEnd", dtpDenGio.Value.TimeOfDay)
                params(8) = New SqlClient.SqlParameter("@TimeStartPractice", IIf(dtpTuGioKhac.Checked, dtpTuGioKhac.Value.TimeOfDay, DBNull.Value))
                params(9) = New SqlClient.SqlParameter("@TimeEndPractice", IIf(dtpDenGioKhac.Checked, dtpDenGioKhac.Value.TimeOfDay, DBNull.Value))
                params(10) = New SqlClient.SqlParameter("@ID_he", ID_he)
                params(11) = New SqlClient.SqlParameter("@Hoc_ky", luHocKy.EditValue)
                params(12) = New SqlClient.SqlParameter("@Nam_hoc", luNamHoc.Text)

                Connect.ExecuteSP("TKB_PLAN_GioHocRangBuoc_Insert", params)
                ' mdr stays Nothing after an insert, so a second click would insert again;
                ' disabling the button blocks that.
                btnLuu.Enabled = False
            End If

            Me.Tag = True
            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            ' On failure Tag keeps its previous value and the message is shown to the user.
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub luID_he_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_he.KeyDown
        ' Delete clears the optional ID_he, which save then sends as 0.
        If e.KeyCode = Keys.Delete Then
            luID_he.EditValue = Nothing
        End If
    End Sub
End Class
