' Modal dialog that shows a subject's name, code and opened-class count, then records a requested
' number of extra classes in Tag ("1") and So_lop.
Imports System.Windows.Forms

Public Class lorlaVia_ThemLopTinChi_KeHoach
    Public So_lop As Integer = 0
    ''' <summary>
    ''' Returns nothing, so Tag and So_lop are the only outcome.
    ''' </summary>
    Public Overloads Sub ShowDialog(Ten_mon As String, Ky_hieu As String, So_lop_da_mo As Integer)
        lblKy_hieu.Text = Ky_hieu
        lblTen_mon.Text = Ten_mon
        lblSo_lop.Text = So_lop_da_mo
        MyBase.ShowDialog()
    End Sub
    ''' <summary>
    ''' Closing here leaves Tag and So_lop unchanged.
    ''' </summary>
    Private Sub cmdThoat_Click(sender As Object, e As EventArgs) Handles cmdThoat.Click
        Me.Close()
    End Sub

    Private Sub cmdmoThemLop_Click(sender As Object, e As EventArgs) Handles cmdmoThemLop.Click
        Dim So_lop_nhap As Integer
        ' Blank or non-numeric text keeps the dialog open.
        If Not Integer.TryParse(txtSo_lop.Text.Trim, So_lop_nhap) Then
            Thongbao("Mời bạn nhập số lớp cần mở !", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        Me.Tag = "1"
        So_lop = So_lop_nhap
        Me.Close()
    End Sub

End Class
