' A form that reports statistics for the class chosen in trvLop and the term chosen in cmbHoc_ky
' and cmbNam_hoc. Selecting a tree node only stores the filter IDs in the m-fields. cmdTongHop
' then passes those fields and the combo texts to LopTinChi_Bussines and binds the returned table
' to grdLopTinChi. Print and Excel both work from that bound grid, so they do nothing useful until
' cmdTongHop has run.
Imports System.Drawing.Drawing2D
Imports ESS.Bussines
Imports ESSUtility

Public Class lorlaVia_ThongKeDangKy_TinChiDuBao

    ''' <summary>
    ''' Stays False until Load has filled the tree and combos, so trvLop_Select ignores any node
    ''' events raised while that setup runs.
    ''' </summary>
    Dim Loader As Boolean = False
    Dim mID_he As Integer = 0
    Dim mID_khoa As Integer = 0
    Dim mKhoa_hoc As Integer = 0
    Dim mID_chuyen_nganh As Integer = 0
    ''' <summary>
    ''' Every filter starts at zero ("0" for the class list), and these are the values cmdTongHop
    ''' sends if no tree node has been selected.
    ''' </summary>
    Dim mID_lops As String = "0"

    Private Sub lorlaVia_ThongKeDangKyTinChiDuBao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'UI
        SetUpDataGridView(grdLopTinChi)

        grdLopTinChi.ReadOnly = True

        'Populate data
        trvLop.HienThi_ESSTreeView()
        FillComboNamhoc(cmbNam_hoc)
        FillComboHocky(cmbHoc_ky)
        ' Set last so that only selections made after loading change the filters.
        Loader = True
    End Sub
    Private Sub lorlaVia_ThongKeDangKyTinChiDuBao_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The 90-degree angle shades from gBgColor1 at the top to gBgColor2 at the bottom. The
        ' brush is disposed right after the fill.
        Dim br As Brush = New LinearGradientBrush(New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub

    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        Try
            If Loader = True Then
                ' When the tree gives no class list, the previous filters stay as they were.
                If trvLop.ID_lop_list IsNot Nothing Then
                    mID_he = trvLop.ID_he
                    mID_khoa = trvLop.ID_khoa
                    mKhoa_hoc = trvLop.Khoa_hoc
                    mID_chuyen_nganh = trvLop.ID_chuyen_nganh
                    mID_lops = trvLop.ID_lop_list
                End If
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
            ' If either combo is blank, nothing happens and no message is shown. A non-numeric
            ' cmbHoc_ky text makes CInt throw, and the Catch shows that error.
            If cmbHoc_ky.Text.Trim <> "" And cmbNam_hoc.Text.Trim <> "" Then
                Dim obj As New LopTinChi_Bussines(0)
                Dim dtLop As DataTable
                dtLop = obj.HienThi_ESSThongKeSVDangKyTinChi(CInt(cmbHoc_ky.Text), cmbNam_hoc.Text.Trim, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, mID_lops)
                grdLopTinChi.DataSource = dtLop.DefaultView
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            If grdLopTinChi.DataSource Is Nothing Then Exit Sub
            ' Assumes the DataSource is the DataView that cmdTongHop bound.
            Dim dv As DataView = CType(grdLopTinChi.DataSource, DataView)
            If dv.Count > 0 Then
                ' Copying keeps the three added title columns out of the table the grid is
                ' showing.
                Dim dtSource As DataTable = dv.Table.Copy()
                dtSource.Columns.Add("Tieu_de_ten_bo")
                dtSource.Columns.Add("Tieu_de_Ten_truong")
                dtSource.Columns.Add("Tieu_de")

                'Lay noi dung tieu de cua bao cao
                Dim objTieuDe As New BaoCaoTieuDe_Bussines(gobjUser.ID_dv, gobjUser.UserID)
                ' The title values are written only to the first row, which is why dv.Count must
                ' be above zero.
                dtSource.Rows(0)("Tieu_de_ten_bo") = objTieuDe.get_BaoCaoTieuDe(0).Tieu_de_ten_bo
                dtSource.Rows(0)("Tieu_de_Ten_truong") = objTieuDe.get_BaoCaoTieuDe(0).Tieu_de_Ten_truong
                dtSource.Rows(0)("Tieu_de") = "HỌC KỲ: " & cmbHoc_ky.Text.Trim & "  NĂM HỌC: " & cmbNam_hoc.Text

                Dim objreport As New frmReportView
                objreport.ShowDialog("ThongKe SVDangKy", dtSource, "", "", "", Nothing, "", Nothing, "", Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdLopTinChi.DataSource IsNot Nothing Then
                Dim exc As New ExportCommon
                exc.ExportFromDataGridViewToExcel(grdLopTinChi, Nothing, 1, 1, "Arial", 10)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' Placed after the Try block, so the cursor is restored even when the export throws.
        Me.Cursor = Cursors.Default
    End Sub

End Class
