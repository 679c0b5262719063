''' <summary>
''' Report over an exam-schedule DataTable; the constructor fills the title and signature labels,
''' then binds each detail field to a column of the source.
''' </summary>
Public Class rptLichThiBoMon
    Sub New(ByVal source As DataTable, ByVal Tieu_de_1 As String, Optional ByVal Tieu_de_2 As String = "")
        InitializeComponent()
        Me.DataSource = source
        Me.Tieu_de_1.Text = Tieu_de_1
        Me.Tieu_de_2.Text = Tieu_de_2
        Me.Tieu_de_chuc_danh_4.Text = gTieu_de_chuc_danh4
        Me.Tieu_de_nguoi_ky_4.Text = gTieu_de_nguoi_ky4
        ' Runs after DataSource is set, because each binding takes Me.DataSource at the moment it
        ' is added.
        Binding()
    End Sub
    Private Sub Binding()
        Me.Hoc_phan.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        ' Shows the exam date as two-digit day, two-digit month and four-digit year, separated by
        ' slashes.
        Me.Ngay_thi.DataBindings.Add("Text", Me.DataSource, "Ngay_thi", "{0:dd/MM/yyyy}")
        Me.Ca_thi.DataBindings.Add("Text", Me.DataSource, "Ca_thi")
        Me.Cap_tiet.DataBindings.Add("Text", Me.DataSource, "Cap_tiet")
        Me.Thoi_gian.DataBindings.Add("Text", Me.DataSource, "Thoi_gian")
        Me.Ten_lop.DataBindings.Add("Text", Me.DataSource, "Ten_lop")
    End Sub
End Class
