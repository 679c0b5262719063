''' <summary>
''' Displays the passed table in a grid so rows can be ticked in its Chon column, exported, or
''' confirmed. Tag starts False on load and turns True only when confirming finds ticked rows, which
''' are stored in dtChon before closing, so Tag and dtChon carry the result out.
''' </summary>
Public Class lorlaVia_DanhSachImportWarning


    Public dtChon As DataTable
    Public Sub New(ByVal _dt As DataTable)
        InitializeComponent()
        grcDanhSach.DataSource = _dt
        grvDanhSach.BestFitColumns()
    End Sub

    Private Sub lorlaVia_DanhSachImportWarning_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Tag = False
    End Sub

    Private Sub chkCheckAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkCheckAll.CheckedChanged
        ' The view's rows are assumed to be a DataView over the passed table, which must have a
        ' Chon column.
        Dim dv As DataView = grvDanhSach.DataSource

        For r As Integer = 0 To dv.Count - 1
            dv(r)("Chon") = chkCheckAll.Checked
        Next
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub
    Private Sub btnXuat_Click(sender As Object, e As EventArgs) Handles btnXuat.Click
        ExportGirdControlToFile(grcDanhSach)
    End Sub


    Private Sub btnDuyet_Click(sender As Object, e As EventArgs) Handles btnDuyet.Click
        Try
            Dim _dtChon As DataTable = GetChonGirdView(grvDanhSach)
            ' With nothing ticked, the dialog stays open and Tag stays False.
            If _dtChon.Rows.Count = 0 Then
                Thongbao("Chưa chọn sinh viên cần duyệt tiếp", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub

            End If
            Tag = True
            dtChon = _dtChon
            Me.Close()
        Catch ex As Exception

        End Try

    End Sub
End Class
