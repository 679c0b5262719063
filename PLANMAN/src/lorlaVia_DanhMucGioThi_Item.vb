' Edits one exam-time row, or creates one when the constructor gets Nothing. Load fills the shift
' lookup and copies the row into the controls. Save checks the input and then calls the update or
' the insert stored procedure. Three value-changed handlers keep the start, end and length in
' minutes in step. Tag is False after load and True after a successful save, so a caller can read
' it to see whether anything was written.
Imports ESSConnect
Public Class lorlaVia_DanhMucGioThi_Item
    ''' <summary>
    ''' Row being edited; Nothing makes the save path insert instead of update.
    ''' </summary>
    Dim mdr As DataRow
    Public Sub New(ByVal dr As DataRow)
        Me.InitializeComponent()
        Me.mdr = dr
    End Sub
    Private Sub lorlaVia_DanhMucGioThi_Item_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim dtCa As DataTable
        ' The shift list feeds the luCa lookup and is cached for five minutes, so a new shift may
        ' not appear at once.
        dtCa = Connect.SelectTable("SELECT Ca, Ten_ca FROM dbo.dmCaHoc", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        Me.luCa.Properties.DataSource = dtCa
        If Not IsNothing(Me.mdr) Then
            Me.luCa.EditValue = CInt(mdr("Ca"))
            Me.nrTiet.Value = CInt(mdr("Tiet"))
            Me.nrThu_tu_ca.Value = CInt(mdr("Thu_tu_ca"))

            If Not IsNothing(mdr("TimeStart").ToString()) Then
                ' A DBNull value turns into an empty string through ToString, so a row with no
                ' stored time leaves the picker unchanged.
                If mdr("TimeStart").ToString() <> "" Then
                    Dim time As TimeSpan = CType(mdr("TimeStart"), TimeSpan)
                    ' The stored time of day is placed on today's date because the picker holds a
                    ' DateTime. Save reads back only the time part.
                    Me.dtpTuGio.Value = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, time.Hours, time.Minutes, time.Seconds)
                End If
            End If
            If Not IsNothing(mdr("TimeEnd").ToString()) Then
                If mdr("TimeEnd").ToString() <> "" Then
                    Dim time As TimeSpan = CType(mdr("TimeEnd"), TimeSpan)
                    Me.dtpDenGio.Value = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, time.Hours, time.Minutes, time.Seconds)
                End If
            End If
        End If
        ' Reset to False so the caller sees no change until a save succeeds.
        Me.Tag = False
    End Sub
    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        'TKB_PLAN_GioThi_Update
        Try
            ' Clears markers from an earlier attempt before checking again.
            Me.ErrorProvider1.Clear()
            If Me.nrTiet.Value <= 0 Then
                Me.ErrorProvider1.SetError(Me.nrTiet, "Số tiết không phù hợp")
                Exit Sub
            End If
            If Not IsNumeric(Me.luCa.EditValue) Then
                Me.ErrorProvider1.SetError(Me.luCa, "Chưa chọn ca")
                Exit Sub
            End If
            If Not IsNothing(Me.mdr) Then
                Dim para(10 - 1) As SqlClient.SqlParameter
                para(0) = New SqlClient.SqlParameter("@ID", Me.mdr("ID"))
                ' Tiet is stored as the control value minus one. For example, 3 shown is saved as
                ' 2, while Load shows the stored value as is.
                para(1) = New SqlClient.SqlParameter("@Tiet", Me.nrTiet.Value - 1)
                ' Sends the same times in three forms. For example, 7:05 gives "7 giờ 05", code
                ' "070500", and a TimeSpan through TimeOfDay.
                para(2) = New SqlClient.SqlParameter("@Gio_bat_dau", Me.dtpTuGio.Value.Hour & " giờ " & Me.dtpTuGio.Value.Minute.ToString("d2"))
                para(3) = New SqlClient.SqlParameter("@Gio_ket_thuc", Me.dtpDenGio.Value.Hour & " giờ " & Me.dtpDenGio.Value.Minute.ToString("d2"))
                para(4) = New SqlClient.SqlParameter("@Gio_bat_dau_code", Me.dtpTuGio.Value.ToString("HHmmss"))
                para(5) = New SqlClient.SqlParameter("@Gio_ket_thuc_code", Me.dtpDenGio.Value.ToString("HHmmss"))
                para(6) = New SqlClient.SqlParameter("@Ca", Me.luCa.EditValue)
                para(7) = New SqlClient.SqlParameter("@TimeStart", Me.dtpTuGio.Value.TimeOfDay)
                para(8) = New SqlClient.SqlParameter("@TimeEnd", Me.dtpDenGio.Value.TimeOfDay)
                para(9) = New SqlClient.SqlParameter("@Thu_tu_ca", Me.nrThu_tu_ca.Value)
                Connect.ExecuteSP("TKB_PLAN_GioThi_Update", para)
            Else
                Dim para(9 - 1) As SqlClient.SqlParameter
                para(0) = New SqlClient.SqlParameter("@Tiet", Me.nrTiet.Value - 1)
                para(1) = New SqlClient.SqlParameter("@Gio_bat_dau", Me.dtpTuGio.Value.Hour & " giờ " & Me.dtpTuGio.Value.Minute.ToString("d2"))
                para(2) = New SqlClient.SqlParameter("@Gio_ket_thuc", Me.dtpDenGio.Value.Hour & " giờ " & Me.dtpDenGio.Value.Minute.ToString("d2"))
                para(3) = New SqlClient.SqlParameter("@Gio_bat_dau_code", Me.dtpTuGio.Value.ToString("HHmmss"))
                para(4) = New SqlClient.SqlParameter("@Gio_ket_thuc_code", Me.dtpDenGio.Value.ToString("HHmmss"))
                para(5) = New SqlClient.SqlParameter("@Ca", Me.luCa.EditValue)
                para(6) = New SqlClient.SqlParameter("@TimeStart", Me.dtpTuGio.Value.TimeOfDay)
                para(7) = New SqlClient.SqlParameter("@TimeEnd", Me.dtpDenGio.Value.TimeOfDay)
                para(8) = New SqlClient.SqlParameter("@Thu_tu_ca", Me.nrThu_tu_ca.Value)
                Connect.ExecuteSP("TKB_PLAN_GioThi_Insert", para)
                ' mdr stays Nothing after an insert, so another click would insert a second row.
                ' Disabling the button blocks that.
                Me.btnLuu.Enabled = False
            End If
            ' Reached only when the procedure did not throw. On error the message is shown and Tag
            ' keeps its value.
            Me.Tag = True
            mdlMsg.Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub dtpTuGio_ValueChanged(sender As Object, e As EventArgs) Handles dtpTuGio.ValueChanged
        Try
            ' A length of 0 leaves the end time alone, so moving the start does not collapse the
            ' range.
            If Me.nrThoiGian.Value > 0 Then
                Me.dtpDenGio.Value = Me.dtpTuGio.Value.AddMinutes(Me.nrThoiGian.Value)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub nrThoiGian_ValueChanged(sender As Object, e As EventArgs) Handles nrThoiGian.ValueChanged
        Try
            ' Setting the end fires its handler, which recomputes this same length. Errors, such
            ' as a time outside the picker range, are ignored.
            Me.dtpDenGio.Value = Me.dtpTuGio.Value.AddMinutes(Me.nrThoiGian.Value)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub dtpDenGio_ValueChanged(sender As Object, e As EventArgs) Handles dtpDenGio.ValueChanged
        Try
            ' Detached so the recomputed length does not call back and move the end again. Finally
            ' reattaches it even when an error occurs.
            RemoveHandler Me.nrThoiGian.ValueChanged, AddressOf Me.nrThoiGian_ValueChanged
            ' An end before the start gives a negative length, which is below the default Minimum
            ' of 0, and the Catch then leaves the old length. A length above Maximum raises
            ' Maximum first. Example: 07:30 to 09:00 gives 90.
            Dim soPhut As Decimal = CDec((Me.dtpDenGio.Value - Me.dtpTuGio.Value).TotalMinutes)
            If soPhut > Me.nrThoiGian.Maximum Then Me.nrThoiGian.Maximum = soPhut
            Me.nrThoiGian.Value = soPhut
        Catch ex As Exception

        Finally
            AddHandler Me.nrThoiGian.ValueChanged, AddressOf Me.nrThoiGian_ValueChanged
        End Try
    End Sub
End Class
