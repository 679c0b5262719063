' Creates or edits one exam-room record for an exam. It loads the given DataRow into the form's
' controls and writes the values back through stored procedures. The constructor keeps the row.
' Load fills the room, time-slot and staff lookups through FillCombo. When the row's ID_phong_thi
' is positive, Load also copies its fields into the controls and switches to edit mode. Saving
' then either inserts one record or updates every ID held in liPhong with the same values. Tag
' stays False until a save succeeds.
Imports DevExpress.XtraBars
Imports ESS.Objects
Imports ESS.Objects.Business
Imports ESSConnect
Imports PlanMan.mdlMsg

Public Class lorlaVia_PhongThiAddEdit
    ''' <summary>
    ''' Source row passed to the constructor; it supplies ID_thi_main and Dot_thi to both insert and
    ''' update, not only in edit mode.
    ''' </summary>
    Private mdr As DataRow
    ''' <summary>
    ''' Set only when Load finds a positive ID_phong_thi; btnLuu_Click uses it to choose the Update
    ''' procedure over Insert.
    ''' </summary>
    Private mEdit As Boolean = False
    ''' <summary>
    ''' Time-slot table filled by FillCombo and read by nmTu_tiet_ValueChanged to show the start
    ''' time of the chosen period.
    ''' </summary>
    Private mdtThoiGian As DataTable
    ''' <summary>
    ''' IDs of the exam-room records to update in edit mode; the caller must assign it before an
    ''' existing record is saved. Every ID receives identical values, and an empty list updates
    ''' nothing but still reports success.
    ''' </summary>
    Public liPhong As List(Of Integer)
    Sub New(dr As DataRow)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mdr = dr
    End Sub

    Private Sub lorlaVia_PhongThiAddEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Tag = False
            FillCombo()
            ' A positive ID marks an existing record; otherwise the controls keep their defaults
            ' and saving inserts a new one.
            If mdr("ID_phong_thi") > 0 Then
                mEdit = True
                If mdr("Ten_phong").ToString <> "" Then
                    txtTen_phong.Text = mdr("Ten_phong").ToString
                End If

                If mdr("So_sv").ToString <> "" Then
                    txtSi_so.Text = mdr("So_sv").ToString
                End If

                If mdr("Ngay_thi").ToString <> "" Then
                    dtpNgay_thi.Value = CDate(mdr("Ngay_thi").ToString)
                End If

                If mdr("ID_phong").ToString <> "" Then
                    luPhong.EditValue = CInt(mdr("ID_phong").ToString)
                End If

                ' Staff IDs are set as strings, which is why the KeyDown handlers test them with
                ' String.IsNullOrEmpty.
                If mdr("ID_cb_coi_thi1").ToString <> "" Then
                    luGiaoVien1.EditValue = mdr("ID_cb_coi_thi1").ToString
                End If

                If mdr("ID_cb_coi_thi2").ToString <> "" Then
                    luGiaoVien2.EditValue = mdr("ID_cb_coi_thi2").ToString
                End If

                If IsNumeric(mdr("Tu_tiet").ToString) Then
                    nmTu_tiet.Value = CInt(mdr("Tu_tiet").ToString)
                End If

                If IsNumeric(mdr("So_tiet").ToString) Then
                    nmSo_tiet.Value = CInt(mdr("So_tiet").ToString)
                End If

                If mdr("Ghi_chu").ToString <> "" Then
                    txtGhiChu.Text = mdr("Ghi_chu").ToString
                End If

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub FillCombo()
        ' Tiet_ID keeps the stored period and Tiet shifts it to one-based numbering, so stored
        ' period 0 appears as 1, matching the period spinner.
        mdtThoiGian = Connect.SelectTable("SELECT a.Tiet AS Tiet_ID, a.Tiet +1 AS Tiet, " &
                                    "a.Gio_bat_dau, a.Gio_ket_thuc " &
                                    "FROM dmGioThi a", False, CacheConnect.CacheExpiryTime.FiveMinutes)

        Dim dtPhongThi = Connect.SelectTable("SELECT a.*, b.Ten_co_so, c.Ten_hinh_thuc " &
                                             "FROM dmPhongHoc a JOIN dmCoSoDaoTao b ON b.ID_co_so = a.ID_co_so " &
                                             "LEFT JOIN dmHinhThucThi c ON c.ID_hinh_thuc = a.ID_hinh_thuc " &
                                             "ORDER BY a.ID_co_so, a.ID_nha, a.ID_tang", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        ' All three lookups are cached for five minutes, so rooms or staff added meanwhile may not
        ' appear until the cache expires.
        luPhong.Properties.DataSource = dtPhongThi

        Dim dtCanBo = Connect.SelectTable("SELECT a.* " &
                                        "FROM Plan_GiaoVien a", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        luGiaoVien1.Properties.DataSource = dtCanBo
        ' ToTable gives the second invigilator lookup its own copy of the staff table, so the two
        ' lookups do not share one table object.
        luGiaoVien2.Properties.DataSource = dtCanBo.DefaultView.ToTable

    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            dtpNgay_thi.Value = dtpNgay_thi.Value.Date ' Ngay_thi holds the date alone: the exam lists match it by date
            If mEdit Then
                ' Each room ID in liPhong is updated in turn with the same form values; only
                ' @ID_phong_thi differs between calls.
                Dim index As Integer = liPhong.Count - 1
                For i As Integer = 0 To index
                    Dim param(14) As SqlClient.SqlParameter
                    param(0) = New SqlClient.SqlParameter("@ID_thi_main", mdr("ID_thi_main"))
                    ' An empty lookup is sent as 0 instead of a null parameter.
                    param(1) = New SqlClient.SqlParameter("@ID_phong", IIf(IsNothing(luPhong.EditValue), 0, luPhong.EditValue))
                    param(2) = New SqlClient.SqlParameter("@Ten_phong", txtTen_phong.Text)
                    param(3) = New SqlClient.SqlParameter("@So_sv", txtSi_so.Text)
                    param(4) = New SqlClient.SqlParameter("@Dot_thi", mdr("Dot_thi"))
                    param(5) = New SqlClient.SqlParameter("@Ngay_thi", dtpNgay_thi.Value)
                    ' Ca_thi and Nhom_tiet are always sent as 1, whatever the form shows.
                    param(6) = New SqlClient.SqlParameter("@Ca_thi", 1)
                    param(7) = New SqlClient.SqlParameter("@Nhom_tiet", 1)
                    ' Gio_thi is whatever text nmTu_tiet_ValueChanged last wrote, including its
                    ' fallback text when no time slot matched.
                    param(8) = New SqlClient.SqlParameter("@Gio_thi", txtGio_thi.Text)
                    param(9) = New SqlClient.SqlParameter("@ID_cb_coi_thi1", IIf(IsNothing(luGiaoVien1.EditValue), 0, luGiaoVien1.EditValue))
                    param(10) = New SqlClient.SqlParameter("@ID_cb_coi_thi2", IIf(IsNothing(luGiaoVien2.EditValue), 0, luGiaoVien2.EditValue))
                    ' The spinner is one-based and the stored period zero-based: spinner value 3
                    ' saves 2, the row that mdtThoiGian lists as Tiet 3.
                    param(11) = New SqlClient.SqlParameter("@Tu_tiet", nmTu_tiet.Value - 1)
                    param(12) = New SqlClient.SqlParameter("@So_tiet", nmSo_tiet.Value)
                    param(13) = New SqlClient.SqlParameter("@ID_phong_thi", liPhong.Item(i))
                    param(14) = New SqlClient.SqlParameter("@Ghi_chu", txtGhiChu.Text.Trim)
                    Connect.ExecuteSP("TKB_MARK_ToChucThiPhong_TC_Update", param)
                Next
            Else
                Dim param(13) As SqlClient.SqlParameter
                param(0) = New SqlClient.SqlParameter("@ID_thi_main", mdr("ID_thi_main"))
                param(1) = New SqlClient.SqlParameter("@ID_phong", IIf(IsNothing(luPhong.EditValue), 0, luPhong.EditValue))
                param(2) = New SqlClient.SqlParameter("@Ten_phong", txtTen_phong.Text)
                param(3) = New SqlClient.SqlParameter("@So_sv", txtSi_so.Text)
                param(4) = New SqlClient.SqlParameter("@Dot_thi", mdr("Dot_thi"))
                param(5) = New SqlClient.SqlParameter("@Ngay_thi", dtpNgay_thi.Value)
                param(6) = New SqlClient.SqlParameter("@Ca_thi", 1)
                param(7) = New SqlClient.SqlParameter("@Nhom_tiet", 1)
                param(8) = New SqlClient.SqlParameter("@Gio_thi", txtGio_thi.Text)
                param(9) = New SqlClient.SqlParameter("@ID_cb_coi_thi1", IIf(IsNothing(luGiaoVien1.EditValue), 0, luGiaoVien1.EditValue))
                param(10) = New SqlClient.SqlParameter("@ID_cb_coi_thi2", IIf(IsNothing(luGiaoVien2.EditValue), 0, luGiaoVien2.EditValue))
                param(11) = New SqlClient.SqlParameter("@Tu_tiet", nmTu_tiet.Value - 1)
                param(12) = New SqlClient.SqlParameter("@So_tiet", nmSo_tiet.Value)
                param(13) = New SqlClient.SqlParameter("@Ghi_chu", txtGhiChu.Text.Trim)
                Connect.ExecuteSP("TKB_MARK_ToChucThiPhong_TC_Insert", param)
            End If

            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' Set only after the procedure calls return without error; a failure leaves it False
            ' and shows the exception message instead.
            Me.Tag = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub nmTu_tiet_ValueChanged(sender As Object, e As EventArgs) Handles nmTu_tiet.ValueChanged
        Try
            ' Matches on the shifted Tiet column, so spinner value 3 finds the slot whose stored
            ' Tiet is 2 and shows its Gio_bat_dau.
            Dim drs() As DataRow = mdtThoiGian.Select("Tiet = " & nmTu_tiet.Value)
            If drs.Length > 0 Then
                txtGio_thi.Text = drs(0)("Gio_bat_dau").ToString
            Else
                txtGio_thi.Text = "Không xác định"
            End If
        Catch ex As Exception
            ' Any failure, for example mdtThoiGian not yet filled when the spinner first changes,
            ' shows the same fallback text as a missing slot.
            txtGio_thi.Text = "Không xác định"

        End Try

    End Sub

    ''' <summary>
    ''' Any key pressed while a room is selected clears the selection, which is how a user removes a
    ''' room; saving then sends 0.
    ''' </summary>
    Private Sub luPhong_KeyDown(sender As Object, e As KeyEventArgs) Handles luPhong.KeyDown
        If IsNumeric(luPhong.EditValue) Then
            luPhong.EditValue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same clearing for the first invigilator; a cleared value is saved as 0.
    ''' </summary>
    Private Sub luGiaoVien1_KeyDown(sender As Object, e As KeyEventArgs) Handles luGiaoVien1.KeyDown
        If Not String.IsNullOrEmpty(luGiaoVien1.EditValue) Then
            luGiaoVien1.EditValue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same clearing for the second invigilator, which uses its own copy of the staff table.
    ''' </summary>
    Private Sub luGiaoVien2_KeyDown(sender As Object, e As KeyEventArgs) Handles luGiaoVien2.KeyDown
        If Not String.IsNullOrEmpty(luGiaoVien2.EditValue) Then
            luGiaoVien2.EditValue = Nothing
        End If
    End Sub
End Class
