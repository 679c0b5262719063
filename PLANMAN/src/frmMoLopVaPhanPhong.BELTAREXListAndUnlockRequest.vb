' Two button handlers of the class-section planning form, both driven by the term chosen in luDot.
' The first reads every non-cancelled credit class of that term with its subject, lecturer and
' timetable events. It folds each class's events into one schedule text and one week-range text,
' then prints a report grouped as the user picks. The second takes the rows chosen in bgrvDanhSach
' and opens a dialog with their class IDs and the term.
Imports ESSConnect
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports ESS.Business.DBManager


Partial Public Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

#Region "IN DANH SACH LOP HOC PHAN"
    Private Sub btnDanhSachLopHocPhan_TKB_BELTAREX_Click(sender As Object, e As EventArgs) Handles btnDanhSachLopHocPhan_TKB_BELTAREX.Click
        Try
            If luDot.EditValue <= 0 Then
                Thongbao("Vui lòng chọn đợt!", MsgBoxStyle.Information)
                Exit Sub
            End If

            Dim sSQL As String
            sSQL = "SELECT b.Ky_hieu, b.Ten_mon, CONCAT(b.Ten_mon , ' (', b.Ky_hieu , ')') Ten_mon_ky_hieu, a.Ky_hieu_lop_tc, " & vbCrLf
            sSQL &= "c.ID_lop_tc, c.Ten_lop_hp , c.Si_so, a.So_tin_chi, e.Ho_ten ,gvTKB.Ho_ten as Ho_ten_tkb, " & vbCrLf
            sSQL &= "f.*, g.So_phong, '' TKB, '' Tuan_hoc FROM dbo.PLAN_MonTinChi_TC a " & vbCrLf
            sSQL &= "JOIN dbo.dmMonHoc b On a.ID_mon = b.ID_mon  " & vbCrLf
            sSQL &= "JOIN dbo.PLAN_LopTinChi_TC c On c.ID_mon_tc = A.ID_mon_tc And c.Huy_lop = 0 " & vbCrLf
            sSQL &= "LEFT JOIN  (Select COUNT(*) Si_so, ID_lop_tc FROM dbo.STU_DanhSachLopTinChi WHERE Huy_dang_ky = 0 And Rut_bot_hoc_phan = 0 GROUP BY ID_lop_tc) d On d.ID_lop_tc = c.ID_lop_tc  " & vbCrLf
            sSQL &= "LEFT JOIN  dbo.PLAN_GiaoVien e ON e.ID_cb = C.ID_cb " & vbCrLf
            ' Only events with a start period of zero or more and at least one period join, so a
            ' class without such events still yields one row with empty event columns.
            sSQL &= "LEFT JOIN dbo.PLAN_SukiensTinChi_TC f ON f.ID_lop_tc = C.ID_lop_tc AND Tiet >=0 and So_tiet > 0 " & vbCrLf
            sSQL &= "LEFT JOIN dbo.dmPhongHoc g ON g.ID_phong = F.ID_phong  " & vbCrLf
            sSQL &= "LEFT JOIN dbo.PLAN_GiaoVien gvtkb  ON gvtkb.ID_cb = f.ID_cb " & vbCrLf
            ' The term value is forced to Integer before it is joined into the text, and the sort
            ' by subject, class and start week sets the order in which events are folded below.
            sSQL &= "WHERE a.Ky_dang_ky = " & CInt(luDot.EditValue) & " ORDER BY b.Ten_mon, c.ID_lop_tc, f.Tu_tuan "

            Dim tb As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.TimeFive)

            ' Distinct over class-level columns collapses the one-row-per-event result to one row
            ' per class, with TKB and Tuan_hoc still empty and ready to fill.
            Dim tb2 As DataTable = tb.DefaultView.ToTable(True, "Ten_mon_ky_hieu", "Ky_hieu_lop_tc",
            "ID_lop_tc", "Ten_lop_hp", "Si_so", "So_tin_chi", "Ho_ten", "TKB", "Tuan_hoc")

            For Each r As DataRow In tb2.Rows
                ' Repeats the event filter, so classes with no events keep empty TKB and Tuan_hoc.
                Dim dr() As DataRow = tb.Select("So_tiet > 0 and Tiet >= 0 AND ID_lop_tc = " & r("ID_lop_tc"))
                Dim TKB As String = ""
                Dim Tuan As String = ""
                Dim Ho_ten As String = ""
                Dim Gio As String = ""
                Dim Phong As String = ""

                For Each tr As DataRow In dr
                    ' Thu 0 to 5 maps to T2 to T7 and 6 to TCN, and Tiet 0 with So_tiet 3 gives
                    ' periods 1-3, followed by the room number.
                    Dim gio_tmp As String = "T" & IIf(tr("Thu") = 6, "CN", tr("Thu") + 2) & "," & (tr("Tiet") + 1) & "-" & (tr("Tiet") + tr("So_tiet")) & "," & tr("So_phong")
                    ' Phong holds the previous slot text and Gio the previous week range. Each is
                    ' compared only with the event just before it, so a repeat that directly
                    ' follows is dropped, but one after a different entry is added again.
                    If Phong <> gio_tmp Then
                        TKB = IIf(TKB <> "", TKB & " ;", "") & gio_tmp
                        Phong = gio_tmp
                    End If

                    Dim tuan_tmp As String = tr("Tu_tuan") & "-" & tr("Den_tuan")
                    If Gio <> tuan_tmp Then
                        Tuan = IIf(Tuan <> "", Tuan & " ;", "") & tuan_tmp
                        Gio = tuan_tmp
                    End If

                    ' The last event's lecturer wins, and it is used only when the class has no
                    ' assigned lecturer.
                    Ho_ten = tr("Ho_ten_tkb").ToString
                Next
                r("TKB") = TKB
                r("Tuan_hoc") = Tuan
                If r("Ho_ten").ToString = "" Then
                    r("Ho_ten") = Ho_ten

                End If
            Next

            ' An empty reply, as from Cancel, or the default "1" groups by subject and "2" by
            ' lecturer; any other reply passes an empty Order_by.
            Dim Nhom As String = InputBox("1. Nhóm theo môn học" & vbCrLf & "2. Nhóm theo giảng viên", "Lựa chọn nhóm theo", 1)
            Dim Order_by As String = ""
            If Nhom = "" OrElse Nhom = "1" Then
                Order_by = "Ten_mon_ky_hieu"
            ElseIf Nhom = "2" Then
                Order_by = "Ho_ten"
            End If
            Dim rpt As New rptBELTAREX_DanhSachLopHocPhan_TKB(tb2, Order_by)
            PrintXtraReport(rpt)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
#End Region


#Region "LỌC THỜI KHÓA BIỂU"
    Private Sub btnGuiYeuCauMoKhoa_Click(sender As Object, e As EventArgs) Handles btnGuiYeuCauMoKhoa.Click
        Try
            If bgrvDanhSach.DataSource Is Nothing Then
                Exit Sub
            End If
            If Not IsNumeric(luDot.EditValue) Then
                Thongbao("Bạn chưa chọn đợt", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Works only on the rows GetChonGirdView returns from the grid, so an empty result
            ' stops here with a message.
            Dim tb As DataTable = GetChonGirdView(bgrvDanhSach)
            If tb.Rows.Count = 0 Then
                Thongbao("Bạn chưa chọn lớp tín chỉ cần mở", MsgBoxStyle.Information)
                Exit Sub
            End If

            Dim chuoi = GetTableList(tb, "ID_lop_tc")
            Dim frm As New lorlaVia_DangKyMoKhoaTKB_Item(luDot.EditValue, chuoi) With {.StartPosition = FormStartPosition.CenterScreen}
            ShowDialogAutoWidth(frm)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
#End Region


End Class
