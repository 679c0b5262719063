' Builds a DevExpress report that lists each row of a DataTable with its exam date, session, time,
' room, batch, student code, name, birth date and So_phach. The constructor sets the data source,
' binds each label to a column, then fills the header titles from the first row.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI

Public Class rptBangDoiChieuSoPhach
    Public Sub New(dt As DataTable)
        InitializeComponent()
        DataSource = dt
        ' Binding reads DataSource, so it must run after the assignment above.
        Binding()

        Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        ' Header values come from row 0 only; with no rows, the four title labels keep their
        ' designer text.
        If dt.Rows.Count > 0 Then
            Tieu_de1.Text = String.Format("KẾT QUẢ THI LẦN {0} KHÓA {1}", dt.Rows(0)("Lan_thi"), dt.Rows(0)("Khoa_hoc"))
            Tieu_de2.Text = String.Format("Hệ: {0}- Chuyên ngành: {1}", dt.Rows(0)("Ten_he"), dt.Rows(0)("Chuyen_nganh"))
            Tieu_de3.Text = String.Format("Học kỳ: {0} Năm học {1}", dt.Rows(0)("Hoc_ky"), dt.Rows(0)("Nam_hoc"))
            Tieu_de4.Text = String.Format("Môn thi: {0}", dt.Rows(0)("Ten_mon"))
        End If
    End Sub
    Sub Binding()
        ' Both date fields print as day/month/four-digit year.
        Ngay_thi.DataBindings.Add("Text", DataSource, "Ngay_thi", "{0:dd/MM/yyyy}")
        Ca_thi.DataBindings.Add("Text", DataSource, "Ca_thi")
        Gio_thi.DataBindings.Add("Text", DataSource, "Gio_thi")
        ' The Ten_phong label shows the So_phong column.
        Ten_phong.DataBindings.Add("Text", DataSource, "So_phong")
        Dot_thi.DataBindings.Add("Text", DataSource, "Dot_thi")
        Ma_sv.DataBindings.Add("Text", DataSource, "Ma_sv")
        Ho_ten.DataBindings.Add("Text", DataSource, "Ho_ten")
        Ngay_sinh.DataBindings.Add("Text", DataSource, "Ngay_sinh", "{0:dd/MM/yyyy}")
        So_phach.DataBindings.Add("Text", DataSource, "So_phach")
    End Sub

    Private Sub XrLabel1_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles XrLabel1.BeforePrint

    End Sub
End Class
