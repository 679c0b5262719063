' Form that shows a given table of exam room rows in a grid, lets the user edit them, then saves
' the rows back to TCT_DotThi_Phong. On load, each row's start time is filled from the dmGioThi
' period settings. On save, each field gets its own UPDATE, and only when that field holds a
' usable value.
Imports DevExpress.XtraGrid.Views.Base
Imports Connect = ESSConnect.Connect
Public Class lorlaVia_ViewLichXep
    Public Sub New(dt As DataTable)

        ' This call is required by the designer.
        InitializeComponent()
        ' Only the reference is kept, so the load handler changes the caller's own table when it
        ' fills Gio_bat_dau.
        mdt = dt
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private mdt As DataTable
    Private Sub lorlaVia_ViewLichXep_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Lấy cấu hình tiết (Giờ bắt đầu...) trong quy trình thi
        Dim tblGioThi As DataTable = Connect.SelectTable("SELECT CONVERT(nvarchar(5),(Tiet + 1)) AS Tiet, Gio_bat_dau, Gio_ket_thuc, Gio_bat_dau_code, Gio_ket_thuc_code FROM dmGioThi", False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))

        For Each row As DataRow In mdt.Rows
            If Not String.IsNullOrEmpty(row("Tu_tiet").ToString) Then
                If IsNumeric(row("Tu_tiet").ToString) Then
                    Dim rows As DataRow() = tblGioThi.Select(String.Format("Tiet = '{0}'", row("Tu_tiet")))
                    ' The start time is copied only on exactly one match; if there are none or
                    ' several, the row is left as it was.
                    If rows.Length = 1 Then
                        row("Gio_bat_dau") = rows(0)("Gio_bat_dau")
                    End If
                End If
            End If
        Next
        grcDanhSachPhong.DataSource = mdt
        grvDanhSachPhong.BestFitColumns()
    End Sub
    ' Lưu lại
    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Dim dt As DataTable
        Try
            ' ToTable copies the view's current rows, so the grid's edits are what get saved.
            dt = CType(grvDanhSachPhong.DataSource, DataView).ToTable
            For Each row As DataRow In dt.Rows
                If IsDate(row("Ngay_thi").ToString) Then
                    ' Rows whose Ngay_thi is not a date keep their stored date.
                    Connect.Execute("UPDATE TCT_DotThi_Phong SET Ngay_thi = '" & mdlCommon.ConvertDateToStringSql(CStr(row("Ngay_thi"))) & "' WHERE ID_dot_thi_phong = " & row("ID_dot_thi_phong"))
                End If

                If IsNumeric(row("Tu_tiet").ToString) Then
                    ' Subtracting 1 undoes the +1 shift from load, e.g. a shown period 3 is stored
                    ' as 2.
                    Connect.Execute("UPDATE TCT_DotThi_Phong SET Tu_tiet = " & CInt(row("Tu_tiet") - 1) & " WHERE ID_dot_thi_phong = " & row("ID_dot_thi_phong"))
                End If

                If IsNumeric(row("ID_phong").ToString) Then
                    Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_phong = " & row("ID_phong") & " WHERE ID_dot_thi_phong = " & row("ID_dot_thi_phong"))
                End If

                ' Blank invigilator fields are skipped, and apostrophes are doubled so the value
                ' stays inside the SQL quotes.
                If Not String.IsNullOrEmpty(row("ID_cb_coi_thi1").ToString) Then
                    Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_cb_coi_thi1 = '" & row("ID_cb_coi_thi1").ToString.Replace("'", "''") & "' WHERE ID_dot_thi_phong = " & row("ID_dot_thi_phong"))
                End If

                If Not String.IsNullOrEmpty(row("ID_cb_coi_thi2").ToString) Then
                    Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_cb_coi_thi2 = '" & row("ID_cb_coi_thi2").ToString.Replace("'", "''") & "' WHERE ID_dot_thi_phong = " & row("ID_dot_thi_phong"))
                End If
            Next
            MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK)
        Catch ex As Exception
            ' The first exception ends the loop, and its message is shown instead of the success
            ' message.
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        Try
            ' The grid control itself is handed to the shared export helper.
            Call mdlCommon.ExportGirdControlToFile(grcDanhSachPhong)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
End Class
