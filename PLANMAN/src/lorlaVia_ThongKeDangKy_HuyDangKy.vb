' Lists students who cancelled a credit-class registration or withdrew from a credit class in a
' chosen term and school year, and prints or exports that list. Load fills the term and year
' combos, prepares the grid and the class tree, then sets Loader. Each tree selection stores its
' filter IDs in the form's fields. cmdTongHop passes the term, the year and those fields to the
' query and binds a filtered DataView to the grid. Print and Excel export both work from whatever
' the grid is bound to, so nothing happens until a query has run.
Imports ESS.Objects
Imports ESS.Bussines
Imports TorvoLor
Imports ESSUtility
Imports C1.Win.C1FlexGrid
Imports Spire.Xls
Public Class lorlaVia_ThongKeDangKy_HuyDangKy
    ''' <summary>
    ''' Stays False until Load finishes, so tree selection events raised while the tree is being
    ''' filled do not overwrite the filter fields.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' These filter fields are sent unchanged to the query, so before any tree node is picked it
    ''' receives 0 for each ID and "0" for the class list.
    ''' </summary>
    Dim mID_he As Integer = 0
    Dim mID_khoa As Integer = 0
    Dim mKhoa_hoc As Integer = 0
    Dim mID_chuyen_nganh As Integer = 0
    Dim mID_lops As String = "0"

    Private Sub lorlaVia_ThongKeSinhVienHuyDangKy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillComboNamhoc(cmbNam_hoc)
        FillComboHocky(cmbHoc_ky)
        SetUpDataGridView(grdLopTinChi)
        trvLop.HienThi_ESSTreeView()
        Loader = True
    End Sub

    Private Sub lorlaVia_ThongKeSinhVienHuyDangKy_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' An angle of 90 draws the gradient vertically across the whole client area, and the brush
        ' is disposed right after the fill.
        Dim br As Brush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub
    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        Try
            If Loader Then
                ' When the selected node carries no class list, the method exits and the previous
                ' filter values remain in use.
                If trvLop.ID_lop_list Is Nothing Then Exit Sub
                mID_he = trvLop.ID_he
                mID_khoa = trvLop.ID_khoa
                mKhoa_hoc = trvLop.Khoa_hoc
                mID_chuyen_nganh = trvLop.ID_chuyen_nganh
                mID_lops = trvLop.ID_lop_list
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTongHop.Click
        Try
            ' Both combos must have text. A term that is not numeric makes CInt throw below, and
            ' that error is shown by the Catch.
            If cmbHoc_ky.Text.Trim = "" Or cmbNam_hoc.Text.Trim = "" Then
                Thongbao("Hãy chọn học kỳ và năm học cần thống kê !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Dim dt As DataTable
                Dim bus As LopTinChi_Bussines = New LopTinChi_Bussines(0)
                dt = bus.HienThi_ESSThongKeSVLopTinChi1(CInt(cmbHoc_ky.Text), cmbNam_hoc.Text, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, mID_lops)
                ' "1=1" keeps every row when neither option is checked. If both were checked, the
                ' withdrawal filter on the next lines would replace the cancellation filter.
                dt.DefaultView.RowFilter = "1=1"
                If optHuy_dang_ky.Checked Then dt.DefaultView.RowFilter = "Huy_dang_ky=1"
                If optRut_hoc_phan.Checked Then dt.DefaultView.RowFilter = "Rut_bot_hoc_phan=1"
                ' Binding the view rather than the table lets Print and Excel work on only the
                ' filtered rows, in the order the view shows them.
                grdLopTinChi.DataSource = dt.DefaultView
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Dim dtbc As DataTable
        Dim row As DataRow
        Dim dv As DataView
        Dim i As Integer
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not (grdLopTinChi.DataSource Is Nothing) Then
                ' Print expects the DataView bound in cmdTongHop. Any other DataSource fails this
                ' cast and ends in the Catch.
                dv = grdLopTinChi.DataSource
                dtbc = New DataTable
                dtbc.Columns.Add("Ma_sv")
                dtbc.Columns.Add("Ho_ten")
                dtbc.Columns.Add("Ten_lop")
                dtbc.Columns.Add("So_hoc_trinh")
                dtbc.Columns.Add("Ky_hieu_lop_tc")
                dtbc.Columns.Add("Ly_do")
                dtbc.Columns.Add("Tieu_de_ten_bo")
                dtbc.Columns.Add("Tieu_de_Ten_truong")
                dtbc.Columns.Add("Tieu_de1")
                dtbc.Columns.Add("Tieu_de2")
                dtbc.Columns.Add("Huy_rut_HP")

                For i = 0 To dv.Count - 1
                    row = dtbc.NewRow
                    ' Every report row carries the same header values: the two report titles, the
                    ' term and year line, and the tree's title text.
                    Dim bc = New BaoCaoTieuDe_Bussines(gobjUser.ID_dv, gobjUser.UserID)
                    row("Tieu_de_ten_bo") = bc.get_BaoCaoTieuDe(0).Tieu_de_ten_bo
                    row("Tieu_de_Ten_truong") = bc.get_BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    row("Tieu_de1") = "HỌC KỲ: " & cmbHoc_ky.Text & "  NĂM HỌC: " & cmbNam_hoc.Text
                    row("Tieu_de2") = trvLop.Tieu_de
                    ' Only the cancellation option selects the first heading. Any other state,
                    ' including no option checked, uses the withdrawal heading.
                    If optHuy_dang_ky.Checked Then
                        row("Huy_rut_HP") = "HUỶ HỌC PHẦN TÍN CHỈ ĐÃ ĐĂNG KÝ"
                    Else
                        row("Huy_rut_HP") = "RÚT BỚT HỌC PHẦN TÍN CHỈ ĐÃ ĐĂNG KÝ"
                    End If
                    ' Fields are copied as strings, so a null value becomes an empty string
                    ' instead of DBNull.
                    row("Ma_sv") = dv(i)("Ma_sv").ToString
                    row("Ho_ten") = dv(i)("Ho_ten").ToString
                    row("Ten_lop") = dv(i)("Ten_lop").ToString
                    row("So_hoc_trinh") = dv(i)("So_hoc_trinh").ToString
                    row("Ky_hieu_lop_tc") = dv(i)("Ky_hieu_lop_tc").ToString
                    row("Ly_do") = dv(i)("Ly_do").ToString
                    dtbc.Rows.Add(row)
                Next
                Dim rpt As New frmReportView
                rpt.ShowDialog("DanhSachHuyRutHocPhan", dtbc, "", "", "", Nothing, "", Nothing, "", Nothing, Nothing)
            End If
        Catch ex As Exception
            ' Every exception in this method, whatever its cause, shows this same fixed message.
            Thongbao("Hãy chọn cây thư mục lớp để hiển thị báo cáo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' This line runs on both the success and the error path, because the Catch does not
        ' rethrow.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor

        'Export thông tin ra excel
        Try
            If Not (grdLopTinChi.DataSource Is Nothing) Then
                Dim exCommon As New ExportCommon
                ' The export reads the grid control itself, so it follows the grid's current rows
                ' and columns.
                exCommon.ExportFromDataGridViewToExcel(grdLopTinChi, Nothing, 1, 1, "Arial", 10)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

        Me.Cursor = Cursors.Default
    End Sub
End Class
