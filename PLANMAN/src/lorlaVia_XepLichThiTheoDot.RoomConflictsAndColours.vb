' Detects whether an exam slot clashes with a room loan, a recurring event or another row of the
' same exam batch. It also lets the user pick highlight colours and refilters the lecturer and
' room pickers. CheckTrungPhong reads the shared tables mLichMuongPhong and mSuKien and the
' DataView behind grvDanhSachPhong. The checkbox handlers read the focused row of grvDanhSachPhong
' and bind grcGiaoVien or grcPhongHoc to filtered copies of mDsGiaoVien or mDsPhongHoc, so the
' source tables are never filtered in place.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports System.Data
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraPrinting
Imports ESS.Controls
Imports DevExpress.Utils
Imports ESS.FileExchange
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraReports.UI
Imports ESS
Imports DevExpress.XtraGrid.Views.Base
Imports Newtonsoft.Json
Imports System.Net.Http
Imports HttpDownload
Imports ESS.Utility
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils.Drawing

Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

    'Them bảng cho mượn phòng để show màu cảnh báo đã bị mượn

#Region "Kiem tra trung"

    ''' <summary>
    ''' Returns True at the first clash it finds. It checks loans first, then events unless
    ''' chkCheckTrung is ticked, then rows of this batch unless chkCheckTrungLichThi is ticked. Time
    ''' ranges overlap when end &gt;= other start and start &lt;= other end, inclusive at both ends.
    ''' For example, a slot of 7–9 against a loan of 9–11 is a clash because 9 &gt;= 9.
    ''' </summary>
    Private Function CheckTrungPhong(ID_phong As Integer, Ngay As Date, Gio_bat_dau As Integer, Gio_ket_thuc As Integer, ID_dot_thi_phong As Integer) As Boolean
        ' Room 0 means no room is assigned, so nothing can clash.
        If ID_phong = 0 Then Return False

        ' The weekday number is used only by the event filter's Thu column.
        Dim s_thu = ConvertDateToInteger(Ngay)

        Dim v_Kiem_tra_lich_ca_nhan As Boolean = True
        ' Dates go into the DataTable expression as #yyyy/MM/dd# literals. The code columns are
        ' converted to Int32 so the comparison is numeric.
        Dim dtrowLICHCANHANKHI_BINH_THUONG As DataRow() = mLichMuongPhong.Select(" #" + Ngay.ToString("yyyy/MM/dd") + "# >= Ngay_muon And #" + Ngay.ToString("yyyy/MM/dd") + "# <= Ngay_tra And ID_phong = " & ID_phong & " And " & Gio_ket_thuc & " >= Convert(Gio_bat_dau_code, 'System.Int32') AND " & Gio_bat_dau & " <= Convert(Gio_ket_thuc_code, 'System.Int32')")
        Dim _SukienIdPhong As DataRow()

        If dtrowLICHCANHANKHI_BINH_THUONG.Length > 0 Then Return True

        ' Events are only queried when the table has rows and the user has not ticked the skip
        ' box.
        If chkCheckTrung.Checked = False AndAlso mSuKien.Rows.Count > 0 Then
            _SukienIdPhong = mSuKien.Select(" #" + Ngay.ToString("yyyy/MM/dd") + "# >= Tu_ngay And #" + Ngay.ToString("yyyy/MM/dd") + "# <= Den_ngay And Thu = " & s_thu & " And ID_phong = " & ID_phong & " And " & Gio_ket_thuc & " >= Convert(Gio_bat_dau_code, 'System.Int32') AND " & Gio_bat_dau & " <= Convert(Gio_ket_thuc_code, 'System.Int32')")

            If _SukienIdPhong.Length > 0 Then Return True
        End If

        'Kiểm tra trong đợt luôn
        If chkCheckTrungLichThi.Checked = False Then
            ' Converting the grid's DataView to a table applies the current view, so the check
            ' covers the rows the grid currently presents.
            Dim dtRes As DataTable = CType(Me.grvDanhSachPhong.DataSource, DataView).ToTable
            ' Excluding the caller's own ID_dot_thi_phong stops a row from clashing with itself.
            Dim duplicates As DataRow() = dtRes.Select(" #" + Ngay.ToString("yyyy/MM/dd") + "# = Ngay_thi AND (ID_phong = " & ID_phong & ") AND " & Gio_ket_thuc & " >= Convert(Gio_bat_dau_code, 'System.Int32') AND " & Gio_bat_dau & " <= Convert(Gio_ket_thuc_code, 'System.Int32') AND ID_dot_thi_phong <> " & ID_dot_thi_phong)

            If duplicates.Length > 0 Then Return True
        End If

        Return False

    End Function


#End Region

    ''' <summary>
    ''' Each colour picker keeps the chosen colour only as the button's BackColor. Cancel leaves it
    ''' unchanged, and any error is ignored.
    ''' </summary>
    Private Sub ColorTrungPhong_Click(sender As Object, e As EventArgs) Handles ColorTrungPhong.Click
        Try
            Dim dlg = ColorDialog1.ShowDialog
            If dlg = System.Windows.Forms.DialogResult.OK Then
                ColorTrungPhong.BackColor = ColorDialog1.Color
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ColorTrungGiaoVienCoiThi1_Click(sender As Object, e As EventArgs) Handles ColorTrungGiaoVienCoiThi1.Click
        Try
            Dim dlg = ColorDialog1.ShowDialog
            If dlg = System.Windows.Forms.DialogResult.OK Then
                ColorTrungGiaoVienCoiThi1.BackColor = ColorDialog1.Color
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ColorTrungGiaoVienCoiThi2_Click(sender As Object, e As EventArgs) Handles ColorTrungGiaoVienCoiThi2.Click
        Try
            Dim dlg = ColorDialog1.ShowDialog
            If dlg = System.Windows.Forms.DialogResult.OK Then
                ColorTrungGiaoVienCoiThi2.BackColor = ColorDialog1.Color
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ColorDaGanMon_Click(sender As Object, e As EventArgs) Handles ColorDaGanMon.Click
        Try
            Dim dlg = ColorDialog1.ShowDialog
            If dlg = System.Windows.Forms.DialogResult.OK Then
                ColorDaGanMon.BackColor = ColorDialog1.Color
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shared by both filter checkboxes. The lecturer list is rebuilt from a fresh copy each time,
    ''' so unticking a box restores the removed rows.
    ''' </summary>
    Private Sub chkHienThiGvBoMon_CheckedChanged(sender As Object, e As EventArgs) Handles chkHienThiGvBoMon.CheckedChanged, chkLocGiaoVienDuKien.CheckedChanged
        Try
            Dim dr = grvDanhSachPhong.GetFocusedDataRow
            If dr Is Nothing Then
                Exit Sub
            End If

            Dim dt = mDsGiaoVien.Copy

            ' Adds a column on the copy to hold the count of clashing assignments for each
            ' lecturer.
            If Not dt.Columns.Contains("Tan_suat_ca") Then
                dt.Columns.Add("Tan_suat_ca", GetType(Integer))
            End If

            If chkHienThiGvBoMon.Checked Then
                dt.DefaultView.RowFilter = "ID_bm = " & dr("ID_bm")
                ' Turns the filter into a real table so that later row indexes and RemoveAt work
                ' on the filtered rows only.
                dt = dt.DefaultView.ToTable
            End If

            If chkLocGiaoVienDuKien.Checked Then

                Dim dtLich As DataTable = CType(Me.grvDanhSachPhong.DataSource, DataView).ToTable

                ' Two filters are built. The first matches mDsGiaoVienDuKien on Tiet = Tu_tiet −
                ' 1; for example, Tu_tiet 4 gives Tiet = 3. The second matches schedule rows on
                ' the same Tu_tiet. Either filter stays "1=1" when the date or period is missing.
                Dim filterExpression As String = "1=1"
                Dim filterExpression2 As String = "1=1"

                If IsDate(dr("Ngay_thi").ToString) Then
                    filterExpression = filterExpression & String.Format(" AND Ngay_thi = #{0}#", CDate(dr("Ngay_thi").ToString).ToString("yyyy-MM-dd"))
                    filterExpression2 = filterExpression2 & String.Format(" AND Ngay_thi = #{0}#", CDate(dr("Ngay_thi").ToString).ToString("yyyy-MM-dd"))
                End If

                If Not String.IsNullOrEmpty(dr("Tu_tiet").ToString) Then
                    If IsNumeric(dr("Tu_tiet").ToString) Then
                        If dr("Tu_tiet") > 0 Then
                            filterExpression = filterExpression & String.Format(" AND Tiet = {0}", dr("Tu_tiet") - 1)
                            filterExpression2 = filterExpression2 & String.Format(" AND Tu_tiet = {0}", dr("Tu_tiet"))
                        End If
                    End If
                End If

                Dim dtGV As DataTable = SelectToTable(mDsGiaoVienDuKien, filterExpression)

                ' Loops backwards so RemoveAt does not shift the indexes of rows still to be
                ' visited.
                For i = dt.Rows.Count - 1 To 0 Step -1
                    If dtGV.Select(String.Format("ID_cb = '{0}'", dt.Rows(i)("ID_cb").ToString)).Length = 0 Then
                        dt.Rows.RemoveAt(i)
                    Else
                        'đếm số đan xen dạy
                        If Not IsNothing(dtLich) Then
                            ' Counts schedule rows in the same date and period where this lecturer
                            ' is first invigilator, second invigilator or support.
                            Dim rowsDanXen = dtLich.Select(String.Format("(ID_cb_coi_thi1 = '{0}' OR ID_cb_coi_thi2 = '{0}' OR ID_cb_ho_tro = '{0}') AND ({1})",
                                                                         dt.Rows(i)("ID_cb").ToString,
                                                                         filterExpression2))
                            dt.Rows(i)("Tan_suat_ca") = rowsDanXen.Length
                        End If

                    End If
                Next
            End If
            ' The frequency column is shown only when the counts were filled in.
            colTanSuat.Visible = chkLocGiaoVienDuKien.Checked
            grcGiaoVien.DataSource = dt
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Limits the room picker to rooms whose ID_hinh_thuc matches the focused exam row. Unticking
    ''' the box rebinds the full copy.
    ''' </summary>
    Private Sub chkLocPhongTheoHinhThucThi_CheckedChanged(sender As Object, e As EventArgs) Handles chkLocPhongTheoHinhThucThi.CheckedChanged
        Try
            Dim dr = grvDanhSachPhong.GetFocusedDataRow
            If dr Is Nothing Then
                Exit Sub
            End If

            Dim dt = mDsPhongHoc.Copy

            If chkLocPhongTheoHinhThucThi.Checked Then
                dt.DefaultView.RowFilter = "ID_hinh_thuc = " & dr("ID_hinh_thuc")
                dt = dt.DefaultView.ToTable
            End If

            grcPhongHoc.DataSource = dt
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
