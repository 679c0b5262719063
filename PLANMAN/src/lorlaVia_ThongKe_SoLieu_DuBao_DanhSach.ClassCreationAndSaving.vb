' Event handlers for a form whose grid fg is bound to a DataView of per-subject forecast rows. The
' grid handlers read that view directly, so its current RowFilter decides which rows are processed
' or written back. They open related dialogs, create credit-subject and credit-class records for
' the chosen registration period, compare per-class student counts with room capacities, and write
' lecturer counts or the Lock flag back with one UPDATE per visible row. Locking disables
' cmdCapNhat and unlocking re-enables it. HostedControl keeps a child control laid over one grid
' cell by tracking that cell's Row and Column objects.
Imports System.Linq
Imports ESS.Bussines
Imports ESS.Objects
Imports ESSConnect
Imports TorvoLor
Partial Public Class lorlaVia_ThongKe_SoLieu_DuBao_DanhSach
    Inherits System.Windows.Forms.Form

    Private Sub btnChiTiet_Click(sender As System.Object, e As System.EventArgs) Handles btnChiTiet.Click
        Try
            ' ToTable copies only the rows the view currently shows, in view order, so row indexes
            ' in _dt follow the grid's displayed data rows rather than the underlying table.
            Dim _dt As DataTable = CType(fg.DataSource, DataView).ToTable
            Dim _idx As Integer = fg.RowSel
            Dim _idxCol As Integer = fg.ColSel
            Dim _sql As String
            ' The code treats grid row 4 as the first data row, so RowSel 4 maps to _dt row 0;
            ' selecting a row above that gives a negative index, and the exception message is
            ' shown by the catch.
            _sql = "SELECT a.ID_lop,Ten_lop FROM STU_LOP a " & _
                    " INNER JOIN PLAN_ChuongTrinhDaoTaoChiTiet b ON a.Id_dt=b.Id_dt " & _
                    " WHERE ID_mon=" & _dt.Rows(_idx - 4)("ID_mon") & " AND a.ID_dt=" & _dt.Rows(_idx - 4)("ID_dt")

            ' The class list for the subject and training program is fetched through the
            ' connection cache with expiry value 300, then handed to _frmChiTiet before that form
            ' is shown modally.
            Dim dt As DataTable = ESSConnect.Connect.SelectTable(_sql, False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
            _frmChiTiet.ReLoad(dt)
            _frmChiTiet.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdTaoKy_Click(sender As System.Object, e As System.EventArgs) Handles cmdTaoKy.Click
        Try
            ' A new MonTinChi_Bussines supplies the period values that are passed to this
            ' ShowDialog overload.
            Dim MTCb As New MonTinChi_Bussines()
            Dim _frm As New lorlaVia_TaoHocKyDangKy()
            _frm.ShowDialog(MTCb.Dot, MTCb.Hoc_ky, MTCb.Nam_hoc, MTCb.Tu_ngay, MTCb.Den_ngay, MTCb.Ky_phu)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub cmdTaoLopTuDong_Click(sender As System.Object, e As System.EventArgs) Handles cmdTaoLopTuDong.Click
        Try
            Dim _sql As String = ""
            Dim _db As New DanhMuc_Bussines

            Dim _dv As DataView
            _dv = fg.DataSource
            Dim dv As DataView = _dv
            Dim mtcb As New MonTinChi_Bussines
            ' An empty view ends the handler with no message, and an empty period combo skips both
            ' the work and the success message.
            If dv.Count = 0 Then Return
            If cmbDot_dang_ky.Text.Trim <> "" Then
                Dim _ky As Integer = cmbDot_dang_ky.SelectedValue
                For i As Integer = 0 To dv.Count - 1
                    ' Only subjects forecast to open at least one class are processed.
                    If dv(i)("So_lop_dukien_mo") > 0 Then
                        _sql = "SELECT ID_mon_tc " & _
                                " FROM PLAN_MonTinChi_TC WHERE ID_mon=" & dv(i)("ID_mon") & _
                                " AND Ky_dang_ky=" & _ky
                        Dim _dt As DataTable = _db.LoadDanhMuc(_sql)
                        ' A subject that already has a credit-subject row for this period is
                        ' skipped entirely, so running the handler again adds no duplicate
                        ' subjects or classes for it.
                        If _dt.Rows.Count = 0 Then
                            Dim _objMonTC As New ESSMonTinChi()
                            _objMonTC.Ky_dang_ky = _ky
                            _objMonTC.Ky_hieu_lop_tc = dv(i)("Ky_hieu")
                            _objMonTC.So_tien = 0
                            _objMonTC.ID_mon = dv(i)("ID_mon")
                            _objMonTC.So_hoc_trinh = dv(i)("So_tin_chi")
                            _objMonTC.He_so = 1
                            _objMonTC.Ly_thuyet = dv(i)("Ly_thuyet")
                            _objMonTC.Thuc_hanh = dv(i)("Thuc_hanh")
                            ' The new credit-subject id returned here links every class created in
                            ' the inner loop.
                            Dim _id_monTC = mtcb.ThemMoi_ESSMonTinChi(_objMonTC)

                            For iLopTC As Integer = 0 To dv(i)("So_lop_dukien_mo") - 1
                                Dim objLopTC As New ESSLopTinChi
                                objLopTC.ID_mon_tc = _id_monTC
                                objLopTC.ID_lop_lt = 0
                                objLopTC.STT_lop = iLopTC + 1
                                ' The minimum size is Tong_so divided by the planned class count,
                                ' and the maximum is that value plus 5; e.g. 130 students over 3
                                ' classes gives 43.33, converted to the property's type.
                                objLopTC.So_sv_min = dv(i)("Tong_so") / dv(i)("So_lop_dukien_mo")
                                objLopTC.So_sv_max = dv(i)("Tong_so") / dv(i)("So_lop_dukien_mo") + 5
                                objLopTC.Ca_hoc = -1
                                objLopTC.So_tiet_tuan = 0
                                ' Class numbers are padded to two digits, so class 3 gets the
                                ' suffix " (N03)" and class 12 gets " (N12)" after Ky_hieu.
                                objLopTC.Ten_lop_hp = dv(i)("Ky_hieu") + " (N" + IIf(iLopTC + 1 > 9, (iLopTC + 1).ToString, "0" & (iLopTC + 1).ToString) + ")"
                                objLopTC.Nhom_nganh = ""
                                objLopTC.Nhom_chuyen_nganh = ""
                                Dim _id As Integer = mtcb.ThemMoi_ESSLopTinChi(objLopTC)
                            Next
                        End If
                    End If
                Next
                ' This message appears once the loop ends, even when every subject was skipped.
                Thongbao("Tạo lớp tín chỉ tự động thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        Try

            Dim _dv As DataView
            _dv = fg.DataSource
            ' Matches rows whose Ten_mon or Ky_hieu starts with the typed text; single quotes are
            ' doubled so the text stays inside the filter's string literal.
            _dv.RowFilter = "Ten_mon LIKE '" + txtSearch.Text.Trim.Replace("'", "''") + "%' OR Ky_hieu LIKE '" + txtSearch.Text.Trim.Replace("'", "''") + "%' "
            ' The grid stays bound to the filtered view, so later searches and other actions
            ' still work on the original view.
            fg.DataSource = _dv
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdSySoLop_Click(sender As System.Object, e As System.EventArgs) Handles cmdSySoLop.Click
        Try
            ' frmBoMon is shown modally first, and the statistics below are computed only after it
            ' closes.
            Dim _frm As New frmBoMon
            _frm.ShowDialog()
            Dim _dv As New DataView
            _dv = fg.DataSource
            ' The So_sv_lop column is added to the underlying table only once, so repeated clicks
            ' reuse it and overwrite its values.
            If Not _dv.Table.Columns.Contains("So_sv_lop") Then
                _dv.Table.Columns.Add("So_sv_lop", GetType(System.Int32))
            End If
            For i = 0 To _dv.Count - 1
                ' Rows with an empty class count or total, or with zero planned classes, keep
                ' their previous So_sv_lop; e.g. Tong_so_du_dk 120 over 3 classes gives 40.
                If _dv(i)("So_lop_dukien_mo").ToString <> "" AndAlso _dv(i)("Tong_so_du_dk").ToString <> "" AndAlso _dv(i)("So_lop_dukien_mo") <> 0 Then
                    _dv(i)("So_sv_lop") = _dv(i)("Tong_so_du_dk") / _dv(i)("So_lop_dukien_mo")
                End If
            Next

            Dim _sql As String = "SELECT Suc_chua FROM dmPhongHoc"
            Dim _db As New DanhMuc_Bussines
            Dim _dt As DataTable = _db.LoadDanhMuc(_sql)
            Dim _kq As String = ""

            ' Each band counts classes and rooms over the same range, with the view filtered by
            ' So_sv_lop and the room table's default view by Suc_chua: below 50, from 50 up to but
            ' not including 80, and 80 or more.
            _dv.RowFilter = "So_sv_lop<50"
            _dt.DefaultView.RowFilter = "Suc_chua<50"
            _kq = "Số lớp <50 là " & _dv.Count & " Có " & _dt.DefaultView.Count
            _dv.RowFilter = "1=1"

            _dv.RowFilter = "So_sv_lop>=50 AND So_sv_lop<80"
            _dt.DefaultView.RowFilter = "1=1"
            _dt.DefaultView.RowFilter = "Suc_chua>=50 AND Suc_chua<80"
            _kq += vbNewLine & "Số lớp >=50 và <80 là " & _dv.Count & " Có " & _dt.DefaultView.Count
            _dv.RowFilter = "1=1"

            _dv.RowFilter = "So_sv_lop>=80"
            _dt.DefaultView.RowFilter = "1=1"
            _dt.DefaultView.RowFilter = "Suc_chua>=80"
            _kq += vbNewLine & "Số lớp >=80là " & _dv.Count & " Có " & _dt.DefaultView.Count
            Thongbao("Kết quả: " + _kq, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

            ' Resetting to "1=1" leaves the grid showing every row, which also replaces any search
            ' filter set earlier.
            _dv.RowFilter = "1=1"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdThongKe_Click_1(sender As System.Object, e As System.EventArgs) Handles cmdThongKe.Click
        Try
            Dim _frm As New lorlaVia_ThongKe_SoLieu_DuBao()
            _frm.ShowDialog()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdCapNhat_Click(sender As System.Object, e As System.EventArgs) Handles cmdCapNhat.Click
        Try
            Dim _db As New DanhMuc_Bussines
            Dim _sql As String = ""
            Dim _dv As DataView = fg.DataSource
            For i As Integer = 0 To _dv.Count - 1
                ' Rows are keyed by Ky_dang_ky, ID_mon and So_tin_chi, and a DBNull lecturer count
                ' is written as SQL NULL; each UPDATE runs separately, so rows updated before a
                ' failure stay updated.
                _sql = "UPDATE PLAN_ThongKeSoLieuDuBao_Duỵet SET So_giang_vien_dang_ky=" & If(IsDBNull(_dv(i)("So_giang_vien_dang_ky")), "NULL", _dv(i)("So_giang_vien_dang_ky").ToString) & " WHERE Ky_dang_ky=" & _dv(i)("Ky_dang_ky") & " AND ID_mon= " & _dv(i)("ID_mon") & " AND So_tin_chi=" & _dv(i)("So_tin_chi")
                _db.Execute(_sql)
            Next
            Thongbao("Cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdChotSoLieu_Click(sender As System.Object, e As System.EventArgs) Handles cmdChotSoLieu.Click
        Try
            Dim _db As New DanhMuc_Bussines
            Dim _sql As String = ""
            Dim _dv As DataView = fg.DataSource
            For i As Integer = 0 To _dv.Count - 1
                ' Only rows the current filter shows are locked, using the same three-column key
                ' as the lecturer-count update.
                _sql = "UPDATE PLAN_ThongKeSoLieuDuBao_Duỵet SET Lock=1 WHERE Ky_dang_ky=" & _dv(i)("Ky_dang_ky") & " AND ID_mon= " & _dv(i)("ID_mon") & " AND So_tin_chi=" & _dv(i)("So_tin_chi")
                _db.Execute(_sql)
            Next
            Thongbao("Cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' With the button disabled, lecturer counts cannot be written from this form until
            ' cmdMoChot is used.
            cmdCapNhat.Enabled = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdMoChot_Click(sender As System.Object, e As System.EventArgs) Handles cmdMoChot.Click
        Try
            Dim _db As New DanhMuc_Bussines
            Dim _sql As String = ""
            Dim _dv As DataView = fg.DataSource
            For i As Integer = 0 To _dv.Count - 1
                _sql = "UPDATE PLAN_ThongKeSoLieuDuBao_Duỵet SET Lock=0 WHERE Ky_dang_ky=" & _dv(i)("Ky_dang_ky") & " AND ID_mon= " & _dv(i)("ID_mon") & " AND So_tin_chi=" & _dv(i)("So_tin_chi")
                _db.Execute(_sql)
            Next
            Thongbao("Cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' Unlocking re-enables the lecturer-count update that cmdChotSoLieu disabled.
            cmdCapNhat.Enabled = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdPhanPhamViDangKyLop_HC_Click(sender As System.Object, e As System.EventArgs) Handles cmdPhanPhamViDangKyLop_HC.Click
        Try
            Dim _frm As New lorlaVia_PhamViDangKyChuyenNganh_TheoLopTinChi()
            _frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Public Delegate Function MyDelegate(ByVal ID As String) As Integer
End Class

''' <summary>
''' Keeps a control laid over one grid cell; it holds Row and Column objects rather than indexes so
''' that the position can follow rows and columns as they move.
''' </summary>
Class HostedControl
    Friend _flex As C1.Win.C1FlexGrid.C1FlexGrid
    Friend _ctl As Control
    Friend _row As C1.Win.C1FlexGrid.Row
    Friend _col As C1.Win.C1FlexGrid.Column

    Friend Sub New(ByVal flex As C1.Win.C1FlexGrid.C1FlexGrid, ByVal hosted As Control, ByVal row As Integer, ByVal col As Integer)
        _flex = flex
        _ctl = hosted
        _row = flex.Rows(row)
        _col = flex.Cols(col)
        ' The control becomes a child of the grid, so its Bounds share the grid's client
        ' coordinates that GetCellRect returns.
        _flex.Controls.Add(_ctl)
    End Sub

    ''' <summary>
    ''' Returns False once the row or column index is negative; otherwise it hides the control when
    ''' the cell has no size or lies outside the visible client area, or else moves the control onto
    ''' the cell, and then returns True.
    ''' </summary>
    Friend Function UpdatePosition() As Boolean
        ' get row/col index (column may be moving)
        Dim r As Integer = _row.Index
        Dim c As Integer = _col.Index
        If r < 0 OrElse c < 0 Then
            Return False
        End If

        ' get cell rectangle
        Dim rc As Rectangle = _flex.GetCellRect(r, c, False)

        ' reposition the control on the cell
        If rc.Width <= 0 OrElse rc.Height <= 0 OrElse Not rc.IntersectsWith(_flex.ClientRectangle) Then
            _ctl.Visible = False
        Else
            _ctl.Bounds = rc
            _ctl.Visible = True
        End If
        Return True
    End Function
End Class
