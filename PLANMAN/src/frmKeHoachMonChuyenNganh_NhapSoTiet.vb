Imports System.ComponentModel
''' <summary>
''' Asks, for each chosen plan of a speciality's subject that has practice periods, how many theory and
''' practice periods a week to place; isOK and _source (one row per plan, ID = PLAN_KeHoachMonChuyenNganh_ID)
''' are read by frmKeHoachMonChuyenNganh.
''' </summary>
Public Class frmKeHoachMonChuyenNganh_NhapSoTiet
    Inherits Form

    Public Class SoTietTuan
        Public Property ID As Integer
        Public Property Hoc_ky As Integer
        Public Property Ly_thuyet_con_lai As Integer
        Public Property Thuc_hanh_con_lai As Integer
        Public Property So_tiet_ly_thuyet_tuan_temp As Integer
        Public Property So_tiet_thuc_hanh_tuan_temp As Integer
    End Class

    Public isOK As Boolean = False
    Public _source As New BindingList(Of SoTietTuan)
    Private ReadOnly grd As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False}

    Public Sub New(ByVal listKeHoach As List(Of ESS.PLAN_KeHoachMonChuyenNganh_Model))
        Text = "Nhập số tiết lý thuyết, thực hành trong tuần"
        Size = New Size(620, 320)
        StartPosition = FormStartPosition.CenterParent
        For Each kh In listKeHoach
            _source.Add(New SoTietTuan With {.ID = kh.PLAN_KeHoachMonChuyenNganh_ID, .Hoc_ky = kh.Hoc_ky, .Ly_thuyet_con_lai = kh.Ly_thuyet_con_lai,
                        .Thuc_hanh_con_lai = kh.Thuc_hanh_con_lai, .So_tiet_ly_thuyet_tuan_temp = If(kh.Ly_thuyet > 0, 1, 0), .So_tiet_thuc_hanh_tuan_temp = If(kh.Thuc_hanh > 0, 1, 0)})
        Next
        grd.DataSource = _source
        Dim captions = {"ID", "Học kỳ", "LT còn lại", "TH còn lại", "Số tiết LT/tuần", "Số tiết TH/tuần"}
        ' The grid makes its columns from _source once it is bound on the form.
        AddHandler grd.DataBindingComplete, Sub()
                                                For i As Integer = 0 To grd.Columns.Count - 1
                                                    grd.Columns(i).HeaderText = captions(i)
                                                    grd.Columns(i).ReadOnly = i < 4
                                                Next
                                            End Sub
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
        Dim btnHuy As New Button With {.Text = "Hủy", .DialogResult = DialogResult.Cancel}
        Dim btnOK As New Button With {.Text = "Đồng ý"}
        AddHandler btnOK.Click, Sub()
                                    grd.EndEdit()
                                    isOK = True
                                    Close()
                                End Sub
        pnl.Controls.AddRange({btnHuy, btnOK})
        Controls.Add(grd)
        Controls.Add(pnl)
        CancelButton = btnHuy
    End Sub
End Class
