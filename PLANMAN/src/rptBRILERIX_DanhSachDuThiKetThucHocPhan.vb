''' <summary>
''' Fills a report from a DataTable of candidates. Binding sets the data source and header texts,
''' then calls Bin to tie each field control to a column of that source. Bin reads Me.DataSource, so
''' it must run after the source is assigned. Clearing each control's bindings before adding lets
''' the report be bound again without doubled bindings.
''' </summary>
Public Class rptBRILERIX_DanhSachDuThiKetThucHocPhan
    Sub Binding(dt As DataTable, ByVal isThi_tu_luan As Boolean)
        Me.DataSource = dt

        Me.Tieu_de_ten_bo.Text = gTieu_de_ten_bo
        Me.Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        ' The count is the table's row count, so an empty table gives 0, and a Nothing table
        ' throws here.
        Me.lblTong_sv.Text = "Ẩn định danh sách có " & dt.Rows.Count & " Sinh viên"
        Me.Tieu_de1.Text = "DANH SÁCH SINH VIÊN DỰ THI LẦN [Lan_thi] - K[Khoa_hoc] [Ma_he]"

        Bin()
        ' Only an essay exam renames the header; otherwise it keeps its designer text.
        If isThi_tu_luan Then
            Me.headerMa_de.Text = "Số tờ"
        End If
    End Sub

    Sub Bin()
        Me.Ten_mon.DataBindings.Clear()
        Me.Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        Me.So_phong.DataBindings.Clear()
        Me.So_phong.DataBindings.Add("Text", Me.DataSource, "So_phong")
        Me.Ngay_thi.DataBindings.Clear()
        ' Shows the exam date as a two-digit day and month, then a four-digit year, separated by
        ' slashes.
        Me.Ngay_thi.DataBindings.Add("Text", Me.DataSource, "Ngay_thi", "{0:dd/MM/yyyy}")
        Me.Ho_ten.DataBindings.Clear()
        Me.Ho_ten.DataBindings.Add("Text", Me.DataSource, "Ho_ten")
        Me.Ten_lop.DataBindings.Clear()
        Me.Ten_lop.DataBindings.Add("Text", Me.DataSource, "Ten_lop")
        Me.So_bao_danh.DataBindings.Clear()
        Me.So_bao_danh.DataBindings.Add("Text", Me.DataSource, "So_bao_danh")
        Me.Ghi_chu_thi.DataBindings.Clear()
        Me.Ghi_chu_thi.DataBindings.Add("Text", Me.DataSource, "Ghi_chu_thi")

        Me.Giao_vien1.DataBindings.Clear()
        Me.Giao_vien1.DataBindings.Add("Text", Me.DataSource, "Giao_vien1")
        Me.Giao_vien2.DataBindings.Clear()
        Me.Giao_vien2.DataBindings.Add("Text", Me.DataSource, "Giao_vien2")
    End Sub
End Class
