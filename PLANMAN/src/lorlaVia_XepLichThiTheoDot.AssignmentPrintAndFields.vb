' Prints the invigilator assignment report for an exam batch and manages per-user column settings
' for the room grid. The print handler builds one SQL query, narrows it by the dates, shifts and
' periods picked in an options dialog, then splits the result into one table per exam date and
' start period. Those tables go to the master report together with a matching key table. The
' settings handler first stores any grid columns the user has no row for, then opens the settings
' dialog. On confirmation, SetColInGridView reapplies captions, visibility and the non-editable
' list from that per-user table.
Imports DevExpress.XtraGrid.Columns
Imports ESSConnect
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports DevExpress.XtraSplashScreen
Imports System.Windows.Forms
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

    Private Sub btnInBangPhanCongCanBoCoiThi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnInBangPhanCongCanBoCoiThi.ItemClick
        Try
            ' In design mode the report designer opens instead, and no data is loaded; otherwise
            ' an exam batch must be chosen in luDot before anything happens.
            If gAllowDesign Then
                DesignXtraReport(New rptVELVORIA_BangPhanCongCanBoCoiThi)
            Else
                If luDot.Text = "" Then
                    Exit Sub
                End If
                Using objfrmTuyChon As New frmTuyChonInTCT(grcDanhSachPhong.DataSource)
                objfrmTuyChon.ShowDialog()
                ' The dialog sets Tag to True only when the user confirms; otherwise nothing is
                ' queried.
                If CBool(objfrmTuyChon.Tag) Then
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                    SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu...")
                    ' The inner joins on the week plan and candidate tables drop rooms with no
                    ' candidates or dates outside any week. The WHERE test on lp.Thuc_hanh also
                    ' drops rooms with no room type. Ten_khoa starts empty and is filled per row
                    ' further down.
                    Dim strQuery As String = String.Format("SELECT DISTINCT a.Ngay_thi, 
CASE 
   WHEN DATEPART(dw, a.Ngay_thi) = 1 THEN N'Chủ nhật'
   WHEN DATEPART(dw, a.Ngay_thi) = 2 THEN N'Thứ hai'
   WHEN DATEPART(dw, a.Ngay_thi) = 3 THEN N'Thứ ba'
   WHEN DATEPART(dw, a.Ngay_thi) = 4 THEN N'Thứ tư'
   WHEN DATEPART(dw, a.Ngay_thi) = 5 THEN N'Thứ năm'
   WHEN DATEPART(dw, a.Ngay_thi) = 6 THEN N'Thứ sáu'
   WHEN DATEPART(dw, a.Ngay_thi) = 7 THEN N'Thứ bảy'
END AS Thu,a.Tu_tiet, tg.Gio_bat_dau, a.Ten_lops, a.Ten_lop_hps, e.Ky_hieu, e.Ten_mon, a.Si_so, a.Ten_phong, c.So_phong, 
COUNT(DISTINCT ts.ID_sv) AS Si_so_da_chia, gv1.Ho_ten AS Giao_vien1, bm1.Bo_mon AS Bo_mon1, gv2.Ho_ten AS Giao_vien2, bm2.Bo_mon AS Bo_mon2, '' AS Bo_mon,
k1.Ten_khoa AS Ten_khoa1, k2.Ten_khoa AS Ten_khoa2, '' AS Ten_khoa 
FROM dbo.TCT_DotThi_Phong a LEFT JOIN
dbo.dmPhongHoc c On c.ID_phong = a.ID_phong LEFT JOIN 
dbo.dmHinhThucThi d On d.ID_hinh_thuc = c.ID_hinh_thuc LEFT JOIN 
dbo.dmMonHoc e on a.ID_mons = e.ID_mon LEFT JOIN
dbo.TCT_DotThi_Mon f ON a.ID_dot_thi = f.ID_dot_thi And a.ID_mons = f.ID_mon AND a.[Group] = f.[Group] AND a.ID_thanh_phan_thi = f.ID_thanh_phan_thi LEFT JOIN 
dbo.TCT_DotThi_DuKienMoPhong h on a.ID_dot_thi = h.ID_dot_thi And a.ID_mons = h.ID_mons AND a.[Group] = h.[Group] AND a.ID_thanh_phan_thi = h.ID_thanh_phan_thi LEFT JOIN 
dbo.dmGioThi tg ON tg.Tiet = a.Tu_tiet JOIN 
--dbo.PLAN_LopTinChi_TC ltc ON ltc.ID_lop_tc = f.ID_lop_tc JOIN 
dbo.PLAN_KeHoachTuan kht ON a.Ngay_thi BETWEEN kht.Tu_ngay AND kht.Den_ngay JOIN 
dbo.TCT_DotThi_ThiSinh ts ON ts.ID_dot_thi_phong = a.ID_dot_thi_phong LEFT JOIN 
dbo.PLAN_GiaoVien gv1 ON gv1.ID_cb = a.ID_cb_coi_thi1 LEFT JOIN 
dbo.dmBoMon bm1 ON bm1.ID_bm = gv1.ID_bm LEFT JOIN 
dbo.dmKhoa k1 ON k1.ID_khoa = bm1.ID_khoa LEFT JOIN 
dbo.PLAN_GiaoVien gv2 ON gv2.ID_cb = a.ID_cb_coi_thi2 LEFT JOIN 
dbo.dmBoMon bm2 ON bm2.ID_bm = gv2.ID_bm LEFT JOIN 
dbo.dmKhoa k2 ON k2.ID_khoa = bm2.ID_khoa LEFT JOIN 
dmLoaiPhong lp ON c.ID_loai_phong = lp.ID_loai_phong 
WHERE lp.Thuc_hanh = 0 AND a.Tu_tiet >=0 AND a.ID_dot_thi = {0}", luDot.EditValue)
                    Dim dtSource As DataTable
                    Dim dtNgay_Ca As DataTable
                    ' A value of ", " counts as no selection. Each comma-separated piece must
                    ' parse with CDate and is sent as a quoted yyyy-MM-dd literal. A piece that
                    ' fails to parse throws into the Catch below.
                    If Not String.IsNullOrEmpty(objfrmTuyChon.Ngay_this) And objfrmTuyChon.Ngay_this <> ", " Then
                        Dim lstDay = objfrmTuyChon.Ngay_this.Split(",").ToList
                        Dim lstNgay As New List(Of String)
                        For Each item In lstDay
                            lstNgay.Add("'" & CDate(item).ToString("yyyy-MM-dd") & "'")
                        Next
                        strQuery += String.Format(" AND a.Ngay_thi IN ({0})", String.Join(",", lstNgay))
                    End If

                    ' The shift and period filters are added only when a selection was made, and
                    ' they must come before the GROUP BY that is appended next.
                    If Not String.IsNullOrEmpty(objfrmTuyChon.Cas) And objfrmTuyChon.Cas <> ", " Then
                        strQuery += String.Format(" AND tg.Ca IN ({0})", ToNumberList(objfrmTuyChon.Cas))
                    End If
                    If Not String.IsNullOrEmpty(objfrmTuyChon.Tiets) And objfrmTuyChon.Tiets <> ", " Then
                        strQuery += String.Format(" AND tg.Tiet IN ({0})", ToNumberList(objfrmTuyChon.Tiets))
                    End If
                    ' The grouping keeps one row per room, class and invigilator pair, while the
                    ' COUNT gives the number of candidates actually placed in that room.
                    strQuery += vbCrLf + "GROUP BY a.Ngay_thi, a.Tu_tiet, tg.Gio_bat_dau, a.Ten_lops, a.Ten_lop_hps, e.Ky_hieu, e.Ten_mon, a.Si_so, a.Ten_phong, c.So_phong, gv1.Ho_ten, bm1.Bo_mon, gv2.Ho_ten, bm2.Bo_mon, k1.Ten_khoa, k2.Ten_khoa
ORDER BY a.Ngay_thi, a.Tu_tiet, c.So_phong, a.Ten_lops "
                    dtSource = Connect.SelectTable(strQuery, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    ' The distinct date, weekday, period and start-time combinations become the
                    ' report sections. If there are none, the method exits here, and Finally still
                    ' closes the wait form.
                    dtNgay_Ca = dtSource.DefaultView.ToTable(True, "Ngay_thi", "Thu", "Tu_tiet", "Gio_bat_dau")
                    If dtNgay_Ca.Rows.Count = 0 Then
                        MessageBox.Show("Không có dữ liệu cho báo cáo", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    Dim dic As New Dictionary(Of String, DataTable)
                    Dim dtTestDay As New DataTable 'Chứa danh sách Ngày thi - Tiết, dùng để phân công báo cáo
                    dtTestDay.Columns.Add("Key")

                    'Add dữ liệu ngày, ca vào dic để phân công báo cáo
                    For Each rowNgayCa As DataRow In dtNgay_Ca.Rows
                        ' Date literals in a DataTable filter expression are read as
                        ' month-day-year, so the date is formatted MM-dd-yyyy inside the # marks.
                        Dim dtClone As DataTable = SelectToTable(dtSource, String.Format("Ngay_thi = #{0}# AND Tu_tiet = '{1}' ", CDate(rowNgayCa("Ngay_thi").ToString()).ToString("MM-dd-yyyy"), rowNgayCa("Tu_tiet").ToString()))
                        AddTieuDe(dtClone, "")
                        AddTieuDe(dtClone, "Tieu_de1", "BẢNG PHÂN CÔNG CÁN BỘ COI THI 1 VÀ 2")
                        AddTieuDe(dtClone, "Tieu_de2", String.Format("KỲ THI KẾT THÚC HỌC PHẦN HỌC KỲ {0} - NĂM HỌC {1} (Đợt {2})", ConvertToRoman(luHocKy.EditValue), luNamHoc.Text, luDot.GetSelectedDataRow("Dot_thi")))
                        ' The third title joins the weekday name, the date as dd/MM/yyyy and the
                        ' start time of the period.
                        AddTieuDe(dtClone, "Tieu_de3", String.Format("{0}, ngày {1}, suất {2}", rowNgayCa("Thu").ToString, CDate(rowNgayCa("Ngay_thi").ToString()).ToString("dd/MM/yyyy"), rowNgayCa("Gio_bat_dau").ToString()))
                        For Each rowClone As DataRow In dtClone.Rows
                            ' Faculty text uses both names as "A/B" when both invigilators have
                            ' one. With only the first it is "A", and otherwise it is the second
                            ' name, which may be empty.
                            If Not String.IsNullOrEmpty(rowClone("Ten_khoa1").ToString()) And Not String.IsNullOrEmpty(rowClone("Ten_khoa2").ToString()) Then
                                rowClone("Ten_khoa") = rowClone("Ten_khoa1").ToString() + "/" + rowClone("Ten_khoa2").ToString()
                            ElseIf Not String.IsNullOrEmpty(rowClone("Ten_khoa1").ToString()) And String.IsNullOrEmpty(rowClone("Ten_khoa2").ToString()) Then
                                rowClone("Ten_khoa") = rowClone("Ten_khoa1").ToString()
                            Else
                                rowClone("Ten_khoa") = rowClone("Ten_khoa2").ToString()
                            End If
                        Next
                        ' The key is date plus period, for example "MM-dd-yyyy-3". It must be
                        ' built the same way for dtTestDay and dic so the report can match each
                        ' key to its table. Dictionary.Add throws if a key repeats, and the Catch
                        ' reports it.
                        dtTestDay.Rows.Add(CDate(rowNgayCa("Ngay_thi").ToString()).ToString("MM-dd-yyyy") & "-" & rowNgayCa("Tu_tiet").ToString())
                        dic.Add(CDate(rowNgayCa("Ngay_thi").ToString()).ToString("MM-dd-yyyy") & "-" & rowNgayCa("Tu_tiet").ToString(), dtClone)
                    Next
                    ' The wait form is closed before the report preview opens.
                    SplashScreenManager.CloseForm(False)
                    Dim objReport As New rptVELVORIA_BangPhanCongCanBoCoiThi_MainReport(dtTestDay, dic)
                    PrintXtraReport(objReport)
                End If
                End Using
            End If
        Catch ex As Exception
            ' Any failure, including a bad date piece or a duplicate key, is shown to the user as
            ' a message.
            Thongbao("Lỗi: " & ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Seeds the per-user field table, then opens the settings dialog. Columns whose field name
    ''' contains "T." are never stored. Errors are ignored silently.
    ''' </summary>
    Private Sub btnCaiDatTruongSuDung_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnCaiDatTruongSuDung.ItemClick
        Try
            Dim dtThongTinFieldName As DataTable
            dtThongTinFieldName = Connect.SelectTable(String.Format("SELECT * FROM {0} WHERE UserID = '{1}'", mTableFileName, Replace(gobjUser.UserID, "'", "''")), False, CacheConnect.CacheExpiryTime.FiveMinutes)
            For Each objCol As GridColumn In grvDanhSachPhong.Columns
                If objCol.FieldName.Contains("T.") = False Then
                    Dim drs As DataRow() = dtThongTinFieldName.Select("FieldName = '" & objCol.FieldName & "'")
                    ' Only columns with no stored row are inserted, so choices already saved are
                    ' kept. New rows get TT 0, isEdit 1, and isActive taken from the column's
                    ' current visibility.
                    If drs.Length = 0 Then
                        Dim isActive As Integer = 1
                        Dim isEdit As Integer = 1
                        If objCol.Visible = False Then
                            isActive = 0
                        End If
                        ' Single quotes are doubled in every text value so that captions with
                        ' apostrophes still form valid SQL.
                        Connect.Execute(String.Format("INSERT INTO {4}(FieldName,Caption,TT,isActive,isEdit,UserID) VALUES (N'{0}',N'{1}',0,{2},{3},'{5}')", Replace(objCol.FieldName, "'", "''"), Replace(objCol.Caption, "'", "''"), isActive, isEdit, mTableFileName, Replace(gobjUser.UserID, "'", "''")))
                    End If
                End If
            Next
            Dim objfrm As New frmThietLapThongTinFieldName(mTableFileName)
            objfrm.StartPosition = FormStartPosition.CenterScreen
            objfrm.ShowDialog()
            ' The grid is refreshed only if the settings dialog reports a confirmed save.
            If CBool(objfrm.Tag) Then
                SetColInGridView()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Applies the stored per-user settings to the room grid. It reads the table again rather than
    ''' reusing the caller's data, so it reflects what the dialog saved.
    ''' </summary>
    Private Sub SetColInGridView()
        Try
            Dim dtThongTinFieldName As DataTable
            dtThongTinFieldName = Connect.SelectTable(String.Format("SELECT * FROM {0} WHERE UserID = '{1}'", mTableFileName, Replace(gobjUser.UserID, "'", "''")), False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' The non-editable list is rebuilt from scratch. A field is added only when isEdit
            ' holds False, and an empty or null isEdit leaves the field editable.
            mliColNotEdit.Clear()
            For Each drInfor As DataRow In dtThongTinFieldName.Rows
                If Not String.IsNullOrEmpty(drInfor("isEdit").ToString()) Then
                    If drInfor("isEdit") = False Then
                        mliColNotEdit.Add(drInfor("FieldName").ToString())
                    End If
                End If
            Next

            For Each objCol As GridColumn In grvDanhSachPhong.Columns
                Dim drs As DataRow() = dtThongTinFieldName.Select("FieldName = '" & objCol.FieldName & "'")
                ' Columns with no stored row keep their current caption and visibility. When a
                ' field has several rows, the first one wins.
                If drs.Length > 0 Then
                    objCol.Caption = drs(0)("Caption").ToString()
                    ' isActive converts implicitly to Boolean. A null value throws, and the empty
                    ' Catch then stops the loop, leaving the remaining columns unchanged.
                    objCol.Visible = drs(0)("isActive")
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
End Class
