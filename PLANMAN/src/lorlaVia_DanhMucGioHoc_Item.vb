' Edits one class-period time slot of a timetable, either an existing row passed to the
' constructor or a new one when that row is Nothing. On load it binds the shift lookup to the
' shift table and copies the row's period count, shift, and main and practice start and end times
' into the controls. On save it validates the period count and shift, then runs the update
' procedure when a row exists or the insert procedure otherwise. Tag starts False and becomes True
' after a successful save.
Imports ESSConnect

Public Class lorlaVia_DanhMucGioHoc_Item

    ''' <summary>
    ''' The row being edited; Nothing means a new slot, which makes the save handler insert instead
    ''' of update.
    ''' </summary>
    Dim mdr As DataRow
    Sub New(ByVal dr As DataRow)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        mdr = dr
    End Sub
    Private Sub lorlaVia_DanhMucGioThi_Item_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The third argument asks for the shift list to be cached for five minutes, so repeated
        ' opens within that time need not re-query.
        Dim dt As DataTable = Connect.SelectTable("SELECT Ca, Ten_ca FROM dbo.dmCaHoc", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        luCa.Properties.DataSource = dt

        If IsNothing(mdr) = False Then
            luCa.EditValue = CInt(mdr("Ca"))
            nrTiet.Value = CInt(mdr("Tiet"))

            If Not IsNothing(mdr("TimeStart").ToString) Then
                ' A DBNull field gives an empty string from ToString, so the TimeSpan cast is only
                ' attempted when a time is actually stored.
                If mdr("TimeStart").ToString <> "" Then
                    Dim ts = DirectCast(mdr("TimeStart"), TimeSpan)
                    ' Only the time of day matters, and today's date just carries it for the
                    ' picker; a stored 07:30:00 becomes today at 07:30:00.
                    dtpTuGio.Value = New Date(Date.Now.Year, Date.Now.Month, Date.Now.Day, ts.Hours, ts.Minutes, ts.Seconds)
                End If
            End If

            If Not IsNothing(mdr("TimeEnd").ToString) Then
                If mdr("TimeEnd").ToString <> "" Then
                    Dim te = DirectCast(mdr("TimeEnd"), TimeSpan)
                    dtpDenGio.Value = New Date(Date.Now.Year, Date.Now.Month, Date.Now.Day, te.Hours, te.Minutes, te.Seconds)
                End If
            End If

            ' Practice pickers start unchecked and are checked only when a practice time is
            ' stored, so an unchecked picker means "no practice time".
            dtpTuGioKhac.Checked = False
            dtpDenGioKhac.Checked = False

            If Not IsNothing(mdr("TimeStartPractice").ToString) Then
                If mdr("TimeStartPractice").ToString <> "" Then
                    Dim tsk = DirectCast(mdr("TimeStartPractice"), TimeSpan)
                    dtpTuGioKhac.Value = New Date(Date.Now.Year, Date.Now.Month, Date.Now.Day, tsk.Hours, tsk.Minutes, tsk.Seconds)
                    dtpTuGioKhac.Checked = True
                End If
            End If

            If Not IsNothing(mdr("TimeEndPractice").ToString) Then
                If mdr("TimeEndPractice").ToString <> "" Then
                    Dim tep = DirectCast(mdr("TimeEndPractice"), TimeSpan)
                    dtpDenGioKhac.Value = New Date(Date.Now.Year, Date.Now.Month, Date.Now.Day, tep.Hours, tep.Minutes, tep.Seconds)
                    dtpDenGioKhac.Checked = True
                End If
            End If

        End If
        ' Tag stays False until a save succeeds.
        Me.Tag = False
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click

        Try
            ' Clears markers from an earlier attempt so only the current failure is shown.
            ErrorProvider1.Clear()

            ' A zero or negative period count is rejected before any database call.
            If nrTiet.Value <= 0 Then
                ErrorProvider1.SetError(nrTiet, "Số tiết không phù hợp")
                Exit Sub
            End If

            ' IsNumeric fails on an empty EditValue, which catches the case where no shift was
            ' picked.
            If Not IsNumeric(luCa.EditValue) Then
                ErrorProvider1.SetError(luCa, "Chưa chọn ca")
                Exit Sub
            End If

            If IsNothing(mdr) = False Then
                ' The period count is sent minus one (entered 3 sends 2). Times go as text with
                ' zero-padded minutes (7:05 gives "7 giờ 05"), as an HHmmss code ("070500"), and
                ' as TimeSpan. An unchecked practice picker sends DBNull.
                Connect.ExecuteSP("TKB_PLAN_GioHoc_Update", New SqlClient.SqlParameter("@ID", mdr("ID")),
                                  New SqlClient.SqlParameter("@Tiet", nrTiet.Value - 1),
                                  New SqlClient.SqlParameter("@Gio_bat_dau", dtpTuGio.Value.Hour & " giờ " & dtpTuGio.Value.Minute.ToString("d2")),
                                  New SqlClient.SqlParameter("@Gio_ket_thuc", dtpDenGio.Value.Hour & " giờ " & dtpDenGio.Value.Minute.ToString("d2")),
                                  New SqlClient.SqlParameter("@Gio_bat_dau_code", dtpTuGio.Value.ToString("HHmmss")),
                                  New SqlClient.SqlParameter("@Gio_ket_thuc_code", dtpDenGio.Value.ToString("HHmmss")),
                                  New SqlClient.SqlParameter("@Ca", luCa.EditValue),
                                  New SqlClient.SqlParameter("@TimeStart", dtpTuGio.Value.TimeOfDay),
                                  New SqlClient.SqlParameter("@TimeEnd", dtpDenGio.Value.TimeOfDay),
                                  New SqlClient.SqlParameter("@TimeStartPractice", IIf(dtpTuGioKhac.Checked, dtpTuGioKhac.Value.TimeOfDay, DBNull.Value)),
                                  New SqlClient.SqlParameter("@TimeEndPractice", IIf(dtpDenGioKhac.Checked, dtpDenGioKhac.Value.TimeOfDay, DBNull.Value)))

            Else
                ' Same parameters as the update except @ID, which a new slot does not have yet.
                Connect.ExecuteSP("TKB_PLAN_GioHoc_Insert",
                                  New SqlClient.SqlParameter("@Tiet", nrTiet.Value - 1),
                                  New SqlClient.SqlParameter("@Gio_bat_dau", dtpTuGio.Value.Hour & " giờ " & dtpTuGio.Value.Minute.ToString("d2")),
                                  New SqlClient.SqlParameter("@Gio_ket_thuc", dtpDenGio.Value.Hour & " giờ " & dtpDenGio.Value.Minute.ToString("d2")),
                                  New SqlClient.SqlParameter("@Gio_bat_dau_code", dtpTuGio.Value.ToString("HHmmss")),
                                  New SqlClient.SqlParameter("@Gio_ket_thuc_code", dtpDenGio.Value.ToString("HHmmss")),
                                  New SqlClient.SqlParameter("@Ca", luCa.EditValue),
                                  New SqlClient.SqlParameter("@TimeStart", dtpTuGio.Value.TimeOfDay),
                                  New SqlClient.SqlParameter("@TimeEnd", dtpDenGio.Value.TimeOfDay),
                                  New SqlClient.SqlParameter("@TimeStartPractice", IIf(dtpTuGioKhac.Checked, dtpTuGioKhac.Value.TimeOfDay, DBNull.Value)),
                                  New SqlClient.SqlParameter("@TimeEndPractice", IIf(dtpDenGioKhac.Checked, dtpDenGioKhac.Value.TimeOfDay, DBNull.Value)))
                ' Disabling save after an insert stops a second click from inserting the same slot
                ' again.
                btnLuu.Enabled = False
            End If

            Me.Tag = True
            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Catch ex As Exception
            ' Any failure, including database errors, is shown as a message, and Tag keeps its
            ' earlier value.
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
End Class
