' Add-or-edit dialog for one TCT_KyHieuGioThi row: the period range, symbol and description of an
' exam time slot. The caller passes an existing DataRow to edit, or Nothing to insert. Load copies
' the row into the controls and resets Tag to False. Save validates the input, writes it with
' parameterized SQL and sets Tag to True, so the caller can tell that a save happened.
Imports ESSConnect

Public Class lorlaVia_DanhMucKyHieuGioThi_Item
    ''' <summary>
    ''' Row being edited; Nothing means the dialog inserts a new record.
    ''' </summary>
    Private mdr As DataRow

    Public Sub New(dr As DataRow)

        ' This call is required by the designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.mdr = dr

    End Sub

    Private Sub lorlaVia_DanhMucGioThi_Item_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not IsNothing(mdr) Then
            Me.nrTuTiet.Value = CInt(mdr("Tu_tiet"))
            Me.nrDenTiet.Value = CInt(mdr("Den_tiet"))
            Me.txtKy_hieu.Text = mdr("Ky_hieu").ToString
            Me.txtMo_ta.Text = mdr("Mo_ta").ToString
        End If
        ' Stays False until a save succeeds, so closing without saving reports no change.
        Me.Tag = False
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            ' Clears marks from an earlier attempt; each check below exits at the first failure,
            ' so one click flags one problem.
            Me.ErrorProvider1.Clear()
            If Not Me.nrTuTiet.Value > 0 Then
                Me.ErrorProvider1.SetError(Me.nrTuTiet, "Số tiết không phù hợp")
                Exit Sub
            End If
            If Not Me.nrDenTiet.Value > 0 Then
                Me.ErrorProvider1.SetError(Me.nrDenTiet, "Số tiết không phù hợp")
                Exit Sub
            End If
            ' The end period must be strictly after the start, so a slot from 3 to 3 is rejected.
            If Not Me.nrDenTiet.Value > Me.nrTuTiet.Value Then
                Me.ErrorProvider1.SetError(Me.nrTuTiet, "Số tiết không phù hợp")
                Me.ErrorProvider1.SetError(Me.nrDenTiet, "Số tiết không phù hợp")
                Exit Sub
            End If
            If String.IsNullOrEmpty(Me.txtKy_hieu.Text) Then
                Me.ErrorProvider1.SetError(Me.txtKy_hieu, "Thông tin không được trống")
                Exit Sub
            End If
            If Not IsNothing(mdr) Then
                Dim mParam(5) As SqlClient.SqlParameter
                mParam(0) = New SqlClient.SqlParameter("@ID", mdr("ID"))
                ' Periods are stored one lower than entered, while So_tiet counts both ends:
                ' entering 2 to 4 saves Tu_tiet 1, Den_tiet 3, So_tiet 3.
                mParam(1) = New SqlClient.SqlParameter("@Tu_tiet", Me.nrTuTiet.Value - 1)
                mParam(2) = New SqlClient.SqlParameter("@Den_tiet", Me.nrDenTiet.Value - 1)
                mParam(3) = New SqlClient.SqlParameter("@So_tiet", (Me.nrDenTiet.Value - Me.nrTuTiet.Value + 1))
                mParam(4) = New SqlClient.SqlParameter("@Ky_hieu", Me.txtKy_hieu.Text.Trim)
                mParam(5) = New SqlClient.SqlParameter("@Mo_ta", Me.txtMo_ta.Text.Trim)
                Connect.Execute("UPDATE TCT_KyHieuGioThi SET Tu_tiet = @Tu_tiet, So_tiet = @So_tiet, Den_tiet = @Den_tiet, Ky_hieu = @Ky_hieu, Mo_ta = @Mo_ta WHERE ID = @ID", mParam)
            Else
                Dim mParam(4) As SqlClient.SqlParameter
                mParam(0) = New SqlClient.SqlParameter("@Tu_tiet", Me.nrTuTiet.Value - 1)
                mParam(1) = New SqlClient.SqlParameter("@Den_tiet", Me.nrDenTiet.Value - 1)
                mParam(2) = New SqlClient.SqlParameter("@So_tiet", (Me.nrDenTiet.Value - Me.nrTuTiet.Value + 1))
                mParam(3) = New SqlClient.SqlParameter("@Ky_hieu", Me.txtKy_hieu.Text.Trim)
                mParam(4) = New SqlClient.SqlParameter("@Mo_ta", Me.txtMo_ta.Text.Trim)
                Connect.Execute("INSERT INTO TCT_KyHieuGioThi(Tu_tiet,So_tiet,Den_tiet,Ky_hieu,Mo_ta) VALUES(@Tu_tiet,@So_tiet,@Den_tiet,@Ky_hieu,@Mo_ta)", mParam)
                ' Disabling save after an insert stops a second click from adding the same slot
                ' again; edits leave the button active.
                Me.btnLuu.Enabled = False
            End If
            Me.Tag = True
            mdlMsg.Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            ' On failure Tag keeps its previous value, so a failed attempt does not report a save.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
