' Builds a printable timetable report from a DataTable: the constructor fills header and signature
' captions from its arguments and global title values and binds detail cells to table columns,
' then BeforePrint hides a line when the department caption is blank.
Imports DevExpress.XtraReports.UI

Public Class rptThoiKhoaBieuTuan
	Sub New(dt As DataTable, Tieu_de_nam_hoc As String, Tieu_de_dot_hoc As String, Ten_bo_mon As String)

		' This call is required by the designer.
		InitializeComponent()
		' Set before the bindings below, since each binding reads Me.DataSource.
		Me.DataSource = dt

		' Add any initialization after the InitializeComponent() call.
		Me.Ten_bo_mon.Text = Ten_bo_mon
		Me.Tieu_de_nam_hoc.Text = Tieu_de_nam_hoc
		Me.Tieu_de_dot_hoc.Text = Tieu_de_dot_hoc
		Me.Tieu_de_chuc_danh_1.Text = gTieu_de_chuc_danh1
		Me.Tieu_de_chuc_danh_3.Text = gTieu_de_chuc_danh3
		Me.Tieu_de_nguoi_ky_1.Text = gTieu_de_nguoi_ky1
		Me.Tieu_de_nguoi_ky_3.Text = gTieu_de_nguoi_ky3
		Me.Tieu_de_ten_bo.Text = gTieu_de_ten_bo
		Me.Tieu_de_ten_truong.Text = gTieu_de_ten_truong
		' Uses the clock at construction, not at print time, and does not zero-pad, so March 5
		' gives "ngày 5 tháng 3".
		Ngay_thang_nam.Text = gTieu_de_noi_ky & ", ngày " & Date.Now.Day & " tháng " & Date.Now.Month & " năm " & Date.Now.Year

		'Detail
		Ma_cb.DataBindings.Add("Text", Me.DataSource, "Ky_hieu")
		Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
		So_tc.DataBindings.Add("Text", Me.DataSource, "So_tc")

		Ten_lop_tc.DataBindings.Add("Text", Me.DataSource, "Ten_lop_tc")
		Giao_vien.DataBindings.Add("Text", Me.DataSource, "Ho_ten")
		Thoi_gian.DataBindings.Add("Text", Me.DataSource, "Thoi_gian")
		So_phong.DataBindings.Add("Text", Me.DataSource, "So_phong")
	End Sub
	
	
	Private Sub rptThoiKhoaBieu_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
		' Any exception is swallowed, leaving XrLine1's visibility as it was.
		Try
			If Me.Ten_bo_mon.Text.Trim = String.Empty Then
				XrLine1.Visible = False
			Else
				XrLine1.Visible = True
			End If

		Catch ex As Exception
		End Try

	End Sub

End Class
