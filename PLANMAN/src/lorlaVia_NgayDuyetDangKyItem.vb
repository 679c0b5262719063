' Lets the user edit one registration term's approval-expiry date, loading it from the DataRow
' passed in and writing the picked date back to the database on save.
Imports ESSConnect
Public Class lorlaVia_NgayDuyetDangKyItem
    Dim mdr As DataRow
    Public Sub New(ByVal dr As DataRow)
        InitializeComponent()
        mdr = dr
    End Sub
    Private Sub lorlaVia_NgayDuyetDangKyItem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If Not IsNothing(mdr) Then
                If mdr.Table.Columns.Contains("Ngay_het_han_duyet") Then
                    ' A null or non-date value fails IsDate, so the picker keeps its default
                    ' value.
                    If IsDate(mdr("Ngay_het_han_duyet").ToString) Then
                        dtpNgayHetHanDuyet.Value = mdr("Ngay_het_han_duyet")
                    End If
                End If
            End If
            ' Tag turns True only after a successful save.
            Me.Tag = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            ' If mdr is Nothing, this lookup throws and the catch shows the error instead.
            Connect.Execute("UPDATE PLAN_HocKyDangKy_TC SET Ngay_het_han_duyet = '" & ConvertDateTimeToStringSql(dtpNgayHetHanDuyet.Value) & "' WHERE Ky_dang_ky = " & mdr("Ky_dang_ky"))
            MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Tag = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
