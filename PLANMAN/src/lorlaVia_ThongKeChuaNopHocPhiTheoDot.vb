' Shows a given table in a grid under a given caption, and lets the user tick rows, export the
' grid and cancel the ticked rows. The constructor binds the table. Check-all sets the Chon column
' of the bound view. Cancel reads the ticked rows through GetChonGirdView and writes one update
' for each row, all with the same typed reason.
Imports DevExpress.XtraGrid.Views.Grid
Public Class lorlaVia_ThongKeChuaNopHocPhiTheoDot
    Public Sub New(dt As DataTable, Tieu_de As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        grcDanhSach.DataSource = dt
        grvDanhSach.ViewCaption = Tieu_de
    End Sub
    Private Sub lorlaVia_ThongKeChuaNopHocPhiTheoDot_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub chkChonTatCa_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCa.CheckedChanged
        Try
            Dim dv As DataView = CType(grvDanhSach.DataSource, DataView)
            ' Only rows still visible under the grid filter are toggled. Each bound row is matched
            ' by ID against a copy of the filtered rows.
            Dim tb As DataTable = GetFilteredGirdView(grvDanhSach).ToTable()
            For i As Integer = 0 To dv.Count - 1
                Dim rows() As DataRow = tb.Select("ID = " & dv.Item(i)("ID").ToString)
                If rows.Length > 0 Then
                    dv.Item(i)("Chon") = chkChonTatCa.Checked
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnXuat_Click(sender As Object, e As EventArgs) Handles btnXuat.Click
        Try
            ExportGirdControlToFile(grcDanhSach)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnHuy_Click(sender As Object, e As EventArgs) Handles btnHuy.Click
        Try
            If MessageBox.Show("Chức năng này sẽ huỷ đăng ký môn học của các bạn được tích chọn! Bạn muốn tiếp tục", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim tbListAll As DataTable = GetChonGirdView(grvDanhSach)
                If tbListAll Is Nothing Or tbListAll.Rows.Count = 0 Then
                    MessageBox.Show("Bạn chưa tích chọn sinh viên nào", "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' The default reason starts with the user's name. An empty reply, as from Cancel,
                ' stops before any update.
                Dim lydo As String = InputBox("Nhập lý do huỷ sinh viên", "Nhập", gobjUser.UserName & " huỷ vì ...... ./.")
                If lydo = "" Then Exit Sub
                For Each dr As DataRow In tbListAll.Rows
                    ' Quotes in the reason are doubled so it stays one SQL literal. An exception
                    ' stops the remaining updates, and rows already updated stay cancelled.
                    ESSConnect.Connect.Execute("UPDATE STU_DanhSachLopTinChi SET Huy_dang_ky = 1, Ly_do = N'" & lydo.Replace("'", "''") & "' WHERE ID = " & dr("ID"))
                Next
                MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
