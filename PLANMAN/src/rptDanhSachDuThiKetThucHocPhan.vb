''' <summary>
''' Loads a DataTable into this report and binds each cell's Text to a column of it, optionally
''' dropping the exam-number column first.
''' </summary>
Public Class rptDanhSachDuThiKetThucHocPhan

    Public Sub Binding(dt As DataTable, Optional isKhong_hien_thi_SBD As Boolean = False)
        Me.DataSource = dt

        ' The header cell and the value cell are deleted together so that both table rows keep the
        ' same number of columns.
        If isKhong_hien_thi_SBD Then
            RowHead.DeleteCell(XrTableCell2)
            RowValue.DeleteCell(So_bao_danh)
        End If

        So_bao_danh.DataBindings.Add("Text", Me.DataSource, "So_bao_danh")
        Ma_sv.DataBindings.Add("Text", Me.DataSource, "Ma_sv")
        Ho_dem.DataBindings.Add("Text", Me.DataSource, "Ho_dem")
        Ten.DataBindings.Add("Text", Me.DataSource, "Ten")
        Ten_lop.DataBindings.Add("Text", Me.DataSource, "Ten_lop")
        ' The format string shows the date as day/month/year, so 5 March 2001 prints as
        ' 05/03/2001.
        Ngay_sinh.DataBindings.Add("Text", Me.DataSource, "Ngay_sinh", "{0:dd/MM/yyyy}")
        Ghi_chu_thi.DataBindings.Add("Text", Me.DataSource, "Ghi_chu_thi")
        Ten_loai_doi_tuong.DataBindings.Add("Text", Me.DataSource, "Ten_loai_doi_tuong")
        Tieu_de1.DataBindings.Add("Text", Me.DataSource, "Tieu_de1")
        Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        Tieu_de2.DataBindings.Add("Text", Me.DataSource, "Tieu_de2")
        Tieu_de3.DataBindings.Add("Text", Me.DataSource, "Tieu_de3")
        Tieu_de_ten_bo.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_bo")
        Tieu_de_ten_truong.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_truong")

        ' ToUpper makes the school-code comparison ignore case; for that code both invigilator
        ' cells stay unbound and keep their design-time text.
        If gMa_truong.ToUpper <> "PRITELIX" Then
            Giao_vien1.DataBindings.Add("Text", Me.DataSource, "Ho_ten_cb_coi_thi1")
            Giao_vien2.DataBindings.Add("Text", Me.DataSource, "Ho_ten_cb_coi_thi2")
        End If
    End Sub

End Class
