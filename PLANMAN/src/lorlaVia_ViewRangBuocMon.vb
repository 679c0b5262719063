''' <summary>
''' Shows a caller-supplied DataTable in a grid once the form loads, and lets the user export that
''' grid or close the form.
''' </summary>
Public Class lorlaVia_ViewRangBuocMon
    Dim mdt As DataTable
    ''' <summary>
    ''' Only stores the table here; the Load handler binds it to the grid.
    ''' </summary>
    Public Sub New(dt As DataTable)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mdt = dt
    End Sub
    Private Sub lorlaVia_ViewLichXep_Load(sender As Object, e As EventArgs) Handles Me.Load
        grcDanhSachPhong.DataSource = mdt
    End Sub
    Private Sub btnLuu_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ' Export errors show in a message box titled with the form's caption instead of
        ' propagating.
        Try
            mdlCommon.ExportGirdControlToFile(grcDanhSachPhong)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
End Class
