''' <summary>
''' Asks for a date range. Tag is True when the user confirmed, False otherwise; Tu_ngay and
''' Den_ngay hold the chosen dates (without time of day).
''' </summary>
Public Class frmChon_TuNgayDenNgay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both pickers show only day, month and year, but Value still carries a time of day, which is
    ''' why the properties strip it.
    ''' </summary>
    Private WithEvents dtTu_ngay As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy", .Location = New Point(100, 20), .Width = 150}
    Private WithEvents dtDen_ngay As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy", .Location = New Point(100, 55), .Width = 150}
    Private WithEvents btnChon As New Button With {.Text = "Chọn", .Location = New Point(60, 95), .Width = 80}
    Private WithEvents btnThoat As New Button With {.Text = "Thoát", .Location = New Point(150, 95), .Width = 80}

    Public Sub New()
        Text = "Chọn thời gian"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(290, 135)
        Controls.AddRange(New Control() {New Label With {.Text = "Từ ngày", .Location = New Point(20, 23), .AutoSize = True},
                                         New Label With {.Text = "Đến ngày", .Location = New Point(20, 58), .AutoSize = True},
                                         dtTu_ngay, dtDen_ngay, btnChon, btnThoat})
        AcceptButton = btnChon
        CancelButton = btnThoat
        ' Starts as False so that closing by the window's own button, which runs neither handler,
        ' still reports no confirmation.
        Tag = False
    End Sub

    Public ReadOnly Property Tu_ngay As Date
        Get
            ' .Date drops the time of day that the picker holds, so comparisons and callers see
            ' midnight values.
            Return dtTu_ngay.Value.Date
        End Get
    End Property

    Public ReadOnly Property Den_ngay As Date
        Get
            Return dtDen_ngay.Value.Date
        End Get
    End Property

    Private Sub btnChon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnChon.Click
        ' Equal dates pass and give a one-day range; a range from day 5 to day 4 of a month is
        ' refused, and the dialog stays open with Tag still False.
        If Den_ngay < Tu_ngay Then
            MessageBox.Show("Đến ngày phải sau từ ngày", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        ' Tag True tells the caller to read Tu_ngay and Den_ngay.
        Tag = True
        Close()
    End Sub

    Private Sub btnThoat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnThoat.Click
        ' Cancel reports False even if the form was confirmed on an earlier showing.
        Tag = False
        Close()
    End Sub
End Class
