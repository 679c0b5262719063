' Lets the user filter teaching hours per lecturer, then view, export or print the results. On
' load, the year and department lists are filled and the grid is prepared. The statistics button
' first checks the dates. It then builds a filter string of " AND ..." clauses and sends it to the
' business layer, which returns either timetable or plan data. The grid is then rebuilt with four
' fixed columns. A second button runs a main and a sub query for the chosen semester, year and
' department and prints them as one report.
Imports ESS.Bussines
Imports ESSUtility
Imports System.Globalization

Public Class frmThongKeGioGiang
    Private Loader As Boolean = False
    ''' <summary>
    ''' The year list is keyed by ID_kh and shows Nam_hoc. The department list comes from dmBoMon by
    ''' ID_bm and Bo_mon. Any failure is shown as a message, and the form still opens.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Dim objdm_BLL As New DanhMuc_Bussines
            Dim tblTMP As DataTable
            Dim objLop_BLL As New Lop_BLL()
            Dim objKeHoachLop_Bll As New KeHoachLop_BLL()
            tblTMP = New DataTable()
            tblTMP = objKeHoachLop_Bll.Load_KeHoachNam_List()
            FillCombo(cmbNam_hoc, tblTMP, "ID_kh", "Nam_hoc")
            tblTMP = objdm_BLL.DanhMuc_Load("dmBoMon", "ID_bm", "Bo_mon")
            FillCombo(cmbID_bm, tblTMP)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Order is checked only when both pickers are ticked, and equal dates pass because Compare
    ''' returns 0. If From is later than To, Compare is positive: a message appears, From gets
    ''' focus, and the statistics click stops.
    ''' </summary>
    Private Function CheckValiDate() As Boolean
        If dtpTu_ngay.Checked And dtpDen_ngay.Checked Then
            If Date.Compare(dtpTu_ngay.Value, dtpDen_ngay.Value) > 0 Then
                Thongbao("Bạn phải nhập từ ngày nhỏ hơn đến ngày!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                dtpTu_ngay.Focus()
                Return False
            End If
        End If
        Return True
    End Function
    Private Sub frmTimKiem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Loader = True
        Call LoadComboBox()
        Call SetUpDataGridView(grdViewKetQua)

    End Sub
    Private Sub frmTimKiem_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The gradient runs vertically from gBgColor1 at the top to gBgColor2 at the bottom. A new
        ' brush is made and disposed on every paint.
        Dim bgBrush As Brush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(bgBrush, 0, 0, Me.Width, Me.Height)
        bgBrush.Dispose()
    End Sub

    Private Sub frmThongKeGioGiang_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Delete) Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
    Private Sub cmdThong_ke_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdThongKe.Click
        If CheckValiDate() = False Then Exit Sub
        ' Starting with "1=1" lets every filter begin with " AND ", whichever ones are set. With
        ' no filters set, the string matches every row.
        Dim sqlSelect As String = "1=1"


        Dim objtkbBo As New TimKiemThongKeTKB_BLL


        ' A SelectedValue of 0 means no filter for that list. The year is matched on its shown
        ' text, with single quotes doubled so the text stays inside the SQL literal. The other
        ' lists add their numeric IDs directly.
        If cmbNam_hoc.SelectedValue > 0 Then
            sqlSelect = sqlSelect & " AND Nam_hoc='" & cmbNam_hoc.Text.ToString.Replace("'", "''") & "'"
        End If
        If cmbID_bm.SelectedValue > 0 Then
            sqlSelect = sqlSelect & " AND ID_bm=" & cmbID_bm.SelectedValue.ToString
        End If
        If cmbID_he.SelectedValue > 0 Then
            sqlSelect = sqlSelect & " AND l.ID_he=" & cmbID_he.SelectedValue.ToString
        End If
        If cmbID_khoa.SelectedValue > 0 Then
            sqlSelect = sqlSelect & " AND l.ID_khoa=" & cmbID_khoa.SelectedValue.ToString
        End If
        If cmbKhoa_hoc.SelectedValue > 0 Then
            sqlSelect = sqlSelect & " AND l.Khoa_hoc=" & cmbKhoa_hoc.SelectedValue.ToString
        End If

        Dim dv As DataView

        ' In timetable mode, the first semester item limits weeks to 26 or fewer, and any other
        ' item to weeks after 26. For example, the second item with value 2 adds " AND
        ' Tuan_thu>26". Nothing is added while the selected value is 0.
        If optTKB.Checked Then
            If cmbHoc_ky.SelectedIndex = 0 Then
                If cmbHoc_ky.SelectedValue > 0 Then
                    sqlSelect += " AND Tuan_thu<=26"
                End If
            Else
                If cmbHoc_ky.SelectedValue > 0 Then
                    sqlSelect += " AND Tuan_thu>26"
                End If
            End If
            ' A date bound applies only when its picker's checkbox is ticked. Both start unticked,
            ' and the date text is written in ISO form, whatever the culture.
            If dtpTu_ngay.Checked = True Then
                sqlSelect += " AND b.Tu_ngay>='" & dtpTu_ngay.Value.ToString("yyyy-MM-dd'T'HH:mm:ss", CultureInfo.InvariantCulture) & "'"
            End If
            If dtpDen_ngay.Checked = True Then
                sqlSelect += " AND b.Den_ngay<='" & dtpDen_ngay.Value.ToString("yyyy-MM-dd'T'HH:mm:ss", CultureInfo.InvariantCulture) & "'"
            End If
            dv = objtkbBo.ThongKeGioGiangTKB(sqlSelect).DefaultView
        Else
            ' In plan mode, the semester number comes from the list position plus one, so index 1
            ' adds " AND Hoc_ky=2".
            If cmbHoc_ky.SelectedValue > 0 Then
                sqlSelect += " AND Hoc_ky=" & (cmbHoc_ky.SelectedIndex + 1).ToString
            End If
            dv = objtkbBo.ThongKeGioGiangKeHoach(sqlSelect).DefaultView

        End If

        ' Columns are rebuilt after binding. Whatever columns the binding produced are replaced by
        ' the four from Format_giaovien, each tied to a result column by name.
        grdViewKetQua.DataSource = dv
        Call Format_giaovien()
    End Sub
    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcel.Click

        ' The wait cursor is reset after the try block, so it returns to normal even when the
        ' export fails, because the catch does not rethrow.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Try
            Dim objEx As New ExportCommon()
            Dim tieude As String = "THỐNG KÊ GIỜ GIẢNG CỦA GIÁO VIÊN"
            objEx.ExportFromDataGridViewToExcel(grdViewKetQua, Nothing, 1, 1, "Arial", 10)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    Private Sub cmdThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Clears all columns and adds code, name, birth date and total periods in a fixed order. Users
    ''' cannot reorder the columns, and an empty birth date or total shows as blank.
    ''' </summary>
    Private Sub Format_giaovien()
        grdViewKetQua.Columns.Clear()
        grdViewKetQua.AllowUserToOrderColumns = False

        Dim columnMa_cb As New DataGridViewTextBoxColumn()
        With columnMa_cb
            .DataPropertyName = "Ma_cb"
            .HeaderText = "Mã CB"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 100
        End With
        grdViewKetQua.Columns.Add(columnMa_cb)

        Dim columnHo_ten As New DataGridViewTextBoxColumn()
        With columnHo_ten
            .DataPropertyName = "Ho_ten"
            .HeaderText = "Họ tên"
            .Width = 200
        End With
        grdViewKetQua.Columns.Add(columnHo_ten)

        Dim columnNgay_sinh As New DataGridViewTextBoxColumn()
        With columnNgay_sinh
            .DataPropertyName = "Ngay_sinh"
            .HeaderText = "Ngày sinh"
            .DefaultCellStyle.NullValue = ""
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 100
        End With
        grdViewKetQua.Columns.Add(columnNgay_sinh)

        Dim columnTongSoTiet As New DataGridViewTextBoxColumn()
        With columnTongSoTiet
            .DataPropertyName = "Tongso_tiet"
            .HeaderText = "Tổng số tiết"
            .DefaultCellStyle.NullValue = ""
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        grdViewKetQua.Columns.Add(columnTongSoTiet)

    End Sub

    Private Sub cmdThongKe_GioGiang_Click(sender As Object, e As EventArgs) Handles cmdThongKe_GioGiang.Click
        Try
            Dim objdulieu As New ESS.Bussines.TimKiemThongKeTKB_BLL()
            ' The semester text and department value must convert to integers. Otherwise CInt
            ' throws and the message is shown. An empty main result exits with no report and no
            ' message.
            Dim tblthongkeMain As DataTable = objdulieu.ThongKe_TienGiang_Main(CInt(cmbHoc_ky.Text), cmbNam_hoc.Text, CInt(cmbID_bm.SelectedValue))

            If tblthongkeMain.Rows.Count = 0 Then Exit Sub
            Dim tblthongkeSub As DataTable = objdulieu.ThongKe_TienGiang_Sub(CInt(cmbHoc_ky.Text), cmbNam_hoc.Text, CInt(cmbID_bm.SelectedValue))
            Cursor = Cursors.WaitCursor
            ' The subtitle joins the semester and year text. Semester 1 with year text Y gives
            ' "HỌC KỲ 1 NĂM HỌC Y".
            Dim prt As New rpt_TongHop_GioGiang_Main(tblthongkeMain, tblthongkeSub, "THỐNG KÊ GIỜ GIẢNG CỦA GIÁO VIÊN", "HỌC KỲ " & cmbHoc_ky.Text & " NĂM HỌC " & cmbNam_hoc.Text)
            PrintXtraReport(prt)
            Cursor = Cursors.Default
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
