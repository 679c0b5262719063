' Edits one training-facility record, or creates one when the form gets Nothing instead of a row.
' Load copies whichever columns the row has into the controls and sets Tag to False. Save sends
' the trimmed fields to an update or insert stored procedure, chosen by whether a row was given,
' and sets Tag to True only when that call returns.
Imports System.Data.SqlClient
Imports ESSConnect

Public Class lorlaVia_DanhMucCoSo_Item
    ''' <summary>
    ''' Nothing means create mode, which decides both what Load fills and which procedure the save
    ''' runs.
    ''' </summary>
    Private mdr As DataRow
    Public Sub New(ByVal dr As DataRow)
        ' This call is required by the designer.
        InitializeComponent()
        mdr = dr
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Private Sub frmItem_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If Not IsNothing(mdr) Then
            ' Each field is copied only if its column exists, so a row with fewer columns still
            ' loads; a missing column leaves the control at its designer default.
            If mdr.Table.Columns.Contains("Ma_co_so") Then txtMa_co_so.Text = mdr("Ma_co_so").ToString
            If mdr.Table.Columns.Contains("Ten_co_so") Then txtTen_co_so.Text = mdr("Ten_co_so").ToString
            If mdr.Table.Columns.Contains("Dia_chi") Then txtDia_chi.Text = mdr("Dia_chi").ToString
            If mdr.Table.Columns.Contains("Mo_ta_co_so") Then txtMo_ta_co_so.Text = mdr("Mo_ta_co_so").ToString
            If mdr.Table.Columns.Contains("isNgoai_tinh") Then
                ' DBNull is skipped, since CBool would throw on it, and the box keeps its default
                ' state.
                If Not IsDBNull(mdr("isNgoai_tinh")) Then chkIsNgoai_tinh.Checked = CBool(mdr("isNgoai_tinh"))
            End If
            If mdr.Table.Columns.Contains("isCo_so_thuc_tap") Then
                If Not IsDBNull(mdr("isCo_so_thuc_tap")) Then chkIsCoSoThucTap.Checked = CBool(mdr("isCo_so_thuc_tap"))
            End If
        End If

        Me.Tag = False
    End Sub
    Private Sub btnLuu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLuu.Click
        Try
            If Not IsNothing(mdr) Then
                Dim pars(6) As SqlParameter
                ' The key comes from the original row rather than a control, so this requires an
                ' ID_co_so column even though Load never checks for it.
                pars(0) = New SqlParameter("@ID_co_so", mdr("ID_co_so"))
                pars(1) = New SqlParameter("@Ma_co_so", txtMa_co_so.Text.Trim())
                pars(2) = New SqlParameter("@Ten_co_so", txtTen_co_so.Text.Trim())
                pars(3) = New SqlParameter("@Dia_chi", txtDia_chi.Text.Trim())
                pars(4) = New SqlParameter("@Mo_ta_co_so", txtMo_ta_co_so.Text.Trim())
                pars(5) = New SqlParameter("@isNgoai_tinh", chkIsNgoai_tinh.Checked)
                pars(6) = New SqlParameter("@isCo_so_thuc_tap", chkIsCoSoThucTap.Checked)

                ESSConnect.Connect.ExecuteSP("PLAN_dmCoSoDaoTao_Update", pars)
            Else
                Dim pars(5) As SqlParameter
                pars(0) = New SqlParameter("@Ma_co_so", txtMa_co_so.Text.Trim())
                pars(1) = New SqlParameter("@Ten_co_so", txtTen_co_so.Text.Trim())
                pars(2) = New SqlParameter("@Dia_chi", txtDia_chi.Text.Trim())
                pars(3) = New SqlParameter("@Mo_ta_co_so", txtMo_ta_co_so.Text.Trim())
                pars(4) = New SqlParameter("@isNgoai_tinh", chkIsNgoai_tinh.Checked)
                pars(5) = New SqlParameter("@isCo_so_thuc_tap", chkIsCoSoThucTap.Checked)
                ESSConnect.Connect.ExecuteSP("PLAN_dmCoSoDaoTao_Insert", pars)
            End If
            ' An exception jumps past this line and the message to the Catch, which shows it, so
            ' a failed save leaves Tag unchanged.
            Me.Tag = True
            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        Catch ex As Exception
            ' Any exception from here or the procedure shows its message, and the form stays open
            ' with the entered values.
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub btnThoat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub
End Class
