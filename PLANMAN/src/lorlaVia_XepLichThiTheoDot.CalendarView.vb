' Stores the form's scheduling options, reloads exam batches and class events when the term or
' year changes, and flags which calendar cells in the banded grid fall inside a planned exam. The
' term/year handler fills the batch lookup and the shared fields mSuKien and
' mDanhSachKeHoachThiKhoa, and records the chosen term and year globally. SetViewLich reads the
' room-plan grid and the main grid's DataView, clears the per-date flag columns, marks exam cells,
' then rebinds the grid to a copied table. GetDates and GetDateTable expand an inclusive date
' range one day at a time.
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports ESSConnect
Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits Form

    ''' <summary>
    ''' Each option is saved under its control's Name with a type name and text value; checkbox
    ''' states go through CStr, so they are stored as "True" or "False".
    ''' </summary>
    Private Sub SaveSettingForm()
        FormManager.SaveSettingForm(Me, ThamSoGianCach1Tc.Name, GetType(String).Name, ThamSoGianCach1Tc.Text)
        FormManager.SaveSettingForm(Me, ThamSoGianCach2Tc.Name, GetType(String).Name, ThamSoGianCach2Tc.Text)
        FormManager.SaveSettingForm(Me, ThamSoGianCach3Tc.Name, GetType(String).Name, ThamSoGianCach3Tc.Text)
        FormManager.SaveSettingForm(Me, ThamSoGianCach4Tc.Name, GetType(String).Name, ThamSoGianCach4Tc.Text)
        FormManager.SaveSettingForm(Me, ThamSoTietDuocXep1Tc.Name, GetType(String).Name, ThamSoTietDuocXep1Tc.Text)
        FormManager.SaveSettingForm(Me, ThamSoTietDuocXep3Tc.Name, GetType(String).Name, ThamSoTietDuocXep3Tc.Text)
        FormManager.SaveSettingForm(Me, ThamSoTietDuocXep2Tc.Name, GetType(String).Name, ThamSoTietDuocXep2Tc.Text)
        FormManager.SaveSettingForm(Me, ThamSoTietDuocXep4Tc.Name, GetType(String).Name, ThamSoTietDuocXep4Tc.Text)

        FormManager.SaveSettingForm(Me, chkChoPhepXepLich.Name, GetType(Boolean).Name, CStr(chkChoPhepXepLich.Checked))

        FormManager.SaveSettingForm(Me, chkChoPhepXepT7.Name, GetType(Boolean).Name, CStr(chkChoPhepXepT7.Checked))

        FormManager.SaveSettingForm(Me, chkChoPhepXepPhong.Name, GetType(Boolean).Name, CStr(chkChoPhepXepPhong.Checked))

        FormManager.SaveSettingForm(Me, chkUuTienCungHocPhanThiCungCoSo.Name, GetType(Boolean).Name, CStr(chkUuTienCungHocPhanThiCungCoSo.Checked))
        FormManager.SaveSettingForm(Me, chkChoPhepXepGiaoVien1.Name, GetType(Boolean).Name, CStr(chkChoPhepXepGiaoVien1.Checked))
        FormManager.SaveSettingForm(Me, chkChoPhepXepGiaoVien2.Name, GetType(Boolean).Name, CStr(chkChoPhepXepGiaoVien2.Checked))
        FormManager.SaveSettingForm(Me, chkChoPhepTimGiaoVienKhacNgoaiDuKien.Name, GetType(Boolean).Name, CStr(chkChoPhepTimGiaoVienKhacNgoaiDuKien.Checked))
        FormManager.SaveSettingForm(Me, chkChoPhepXepCN.Name, GetType(Boolean).Name, CStr(chkChoPhepXepCN.Checked))
        FormManager.SaveSettingForm(Me, chkChoPhepTimPhongKhacTinhChat.Name, GetType(Boolean).Name, CStr(chkChoPhepTimPhongKhacTinhChat.Checked))
        FormManager.SaveSettingForm(Me, chkChoPhepTimGv1KhacTinhChat.Name, GetType(Boolean).Name, CStr(chkChoPhepTimGv1KhacTinhChat.Checked))
        FormManager.SaveSettingForm(Me, chkChoPhepTimGv2KhacTinhChat.Name, GetType(Boolean).Name, CStr(chkChoPhepTimGv2KhacTinhChat.Checked))
    End Sub

    ''' <summary>
    ''' Handles changes to both the year and the term lookups.
    ''' </summary>
    Private Sub luHocKy_EditValueChanged(sender As Object, e As EventArgs) Handles luNamHoc.EditValueChanged, luHocKy.EditValueChanged
        Try
            ' Does nothing until mLoadHocKyNamHoc is True.
            If Not mLoadHocKyNamHoc Then
                Exit Sub
            End If
            ' mLoadDot stays False while the batch list is queried and becomes True just before
            ' the result is bound to luDot.
            mLoadDot = False
            Dim mTable As DataTable

            ' The user names supportuser, admin and siteadmin are matched after lowercasing and
            ' see every batch of the term. Other users see only batches they created or whose
            ' comma list ID_cb_pham_vi contains their ID. Text values have single quotes doubled,
            ' and CInt throws on a non-numeric term, which the Catch reports.
            If "supportuser,admin,siteadmin".Split(","c).Contains(gobjUser.UserName.ToLower) Then
                mTable = Connect.SelectTable("SELECT ID_dot_thi, CONCAT(N'Đợt ',Ten_dot, ': ', CONVERT(NVARCHAR(50),Tu_ngay, 103),'-',CONVERT(NVARCHAR(50),Den_ngay, 103)) as Ten_dot, Ten_dot As Dot_thi, Mo_ta, Tu_ngay, Den_ngay FROM TCT_DotThi WHERE Hoc_ky = " & CInt(luHocKy.EditValue) & " AND Nam_hoc = '" & Replace(luNamHoc.Text, "'", "''") & "'", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Else
                mTable = Connect.SelectTable("SELECT ID_dot_thi, CONCAT(N'Đợt ',Ten_dot, ': ', CONVERT(NVARCHAR(50),Tu_ngay, 103),'-',CONVERT(NVARCHAR(50),Den_ngay, 103)) as Ten_dot, Ten_dot As Dot_thi, Mo_ta, Tu_ngay, Den_ngay FROM TCT_DotThi WHERE Hoc_ky = " & CInt(luHocKy.EditValue) & " AND Nam_hoc = '" & Replace(luNamHoc.Text, "'", "''") & "' AND (ID_cb_tao = '" & Replace(CStr(gobjUser.UserID), "'", "''") & "' OR ( '" & Replace(CStr(gobjUser.UserID), "'", "''") & "' IN (SELECT ID_ FROM dbo.SplitString(ID_cb_pham_vi,','))))", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            End If

            mLoadDot = True
            luDot.Properties.DataSource = mTable

            ' Loads events for classes whose registration term matches. dmGioHoc is joined twice:
            ' once for the first period's start and once for the last period's end, at Tiet +
            ' So_tiet - 1. For example, Tiet 3 with So_tiet 2 gives the end time of period 4. The
            ' end is joined only when Tiet > -1, and missing codes become 0.
            mSuKien = Connect.SelectTable("SELECT a.*,tg.Gio_bat_dau, ISNULL(tg.Gio_bat_dau_code,0) AS Gio_bat_dau_code, dg.Gio_ket_thuc, ISNULL(dg.Gio_ket_thuc_code,0) AS Gio_ket_thuc_code 
FROM PLAN_SukiensTinChi_TC a JOIN  
PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN  
PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN  
PLAN_HocKyDangKy_TC d ON d.Ky_dang_ky = c.Ky_dang_ky LEFT JOIN  
dmGioHoc tg ON tg.Tiet = a.Tiet LEFT JOIN  
dmGioHoc dg ON dg.Tiet = (a.Tiet + a.So_tiet -1) AND a.Tiet > -1
WHERE d.Hoc_ky = " & CInt(luHocKy.EditValue) & " AND d.Nam_hoc = '" & Replace(luNamHoc.Text, "'", "''") & "'", False, CacheConnect.CacheExpiryTime.FiveMinutes)

            'Lấy luôn kế hoạch phòng thi
            mDanhSachKeHoachThiKhoa = DanhSachKeHoachThiKhoa(CInt(luHocKy.EditValue), luNamHoc.Text, 0)

            ' Stores the current term and year in the global values for use elsewhere.
            getGlobalHocKy = CInt(luHocKy.EditValue)
            getGlobalNamHoc = CStr(luNamHoc.EditValue)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Row index i of the main grid stands for period i + 1, as the range test below shows.
    ''' </summary>
    Private Sub SetViewLich()
        Try
            ' Takes a table copy of the room-plan rows that the grid currently shows.
            Dim mDtDSKHPhong As DataTable = CType(grvDanhSachPhong.DataSource, DataView).ToTable

            Dim view As DataView = CType(grvDanhSach.DataSource, DataView)
            For i As Integer = 0 To view.Count - 1
                For Each d As Date In mListDate
                    ' Flag columns are named T_<day>.<month>.<year>_<flag> without zero padding,
                    ' so day 5 of month 3 gives "T_5.3.<year>_isLichThi". A column must exist for
                    ' every date in mListDate, or the assignment throws.
                    view(i)("T_" & d.Day & "." & d.Month & "." & d.Year & "_isTrungGiaoVien1") = False
                    view(i)("T_" & d.Day & "." & d.Month & "." & d.Year & "_isTrungGiaoVien2") = False
                    view(i)("T_" & d.Day & "." & d.Month & "." & d.Year & "_isTrungPhong") = False
                    view(i)("T_" & d.Day & "." & d.Month & "." & d.Year & "_isTrungLich") = False
                    view(i)("T_" & d.Day & "." & d.Month & "." & d.Year & "_isLichThi") = False
                Next

                For Each r As DataRow In mDtDSKHPhong.Rows
                    ' Rows with no exam date, start period or period count are skipped.
                    If r("Ngay_thi").ToString.Trim.Length > 0 And r("Tu_tiet").ToString.Trim.Length > 0 And r("So_tiet").ToString.Trim.Length > 0 Then
                        ' A plan covers zero-based rows Tu_tiet - 1 through Tu_tiet + So_tiet - 2.
                        ' For example, Tu_tiet 3 with So_tiet 2 marks rows 2 and 3.
                        If (r("Tu_tiet") - 1 <= i) And (i <= r("Tu_tiet") + r("So_tiet") - 2) Then
                            ' Exam dates outside the displayed range have no column and are
                            ' ignored.
                            If view.Table.Columns.Contains("T_" & CDate(r("Ngay_thi")).Day & "." & CDate(r("Ngay_thi")).Month & "." & CDate(r("Ngay_thi")).Year & "_isLichThi") Then
                                view(i)("T_" & CDate(r("Ngay_thi")).Day & "." & CDate(r("Ngay_thi")).Month & "." & CDate(r("Ngay_thi")).Year & "_isLichThi") = True
                            End If
                        End If
                    End If
                Next
            Next
            ' Rebinds the grid to a new table copied from the updated view.
            grcDanhSach.DataSource = view.ToTable
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The range includes both ends. If the start date is after the end date, the list is empty.
    ''' </summary>
    Public Function GetDates(Tu_ngay As Date, Den_ngay As Date) As List(Of Date)
        Dim kq As Object = New List(Of Date)
        While Tu_ngay <= Den_ngay
            kq.Add(Tu_ngay)
            Tu_ngay = Tu_ngay.AddDays(1)
        End While
        Return kq
    End Function

    ''' <summary>
    ''' Gives the same inclusive range as a single Date column, Ngay_thi, with one row per day.
    ''' </summary>
    Public Function GetDateTable(Tu_ngay As Date, Den_ngay As Date) As DataTable
        Dim kq As New DataTable
        Dim mNewRow As DataRow
        kq.Columns.Add("Ngay_thi", GetType(Date))
        While Tu_ngay <= Den_ngay
            mNewRow = kq.NewRow
            mNewRow("Ngay_thi") = Tu_ngay
            kq.Rows.Add(mNewRow)
            Tu_ngay = Tu_ngay.AddDays(1)
        End While
        Return kq
    End Function

    ''' <summary>
    ''' Custom band colours are enabled only where a header back colour is set; other bands keep the
    ''' default painting.
    ''' </summary>
    Private Sub grvDanhSach_CustomDrawBandHeader(sender As Object, e As BandHeaderCustomDrawEventArgs) Handles grvDanhSach.CustomDrawBandHeader
        If e.Band Is Nothing Then Return
        If e.Band.AppearanceHeader.BackColor <> Color.Empty Then
            e.Info.AllowColoring = True
        End If
    End Sub

    ''' <summary>
    ''' Column headers follow the same rule as band headers.
    ''' </summary>
    Private Sub grvDanhSach_CustomDrawColumnHeader(sender As Object, e As ColumnHeaderCustomDrawEventArgs) Handles grvDanhSach.CustomDrawColumnHeader
        If e.Column Is Nothing Then Return
        If e.Column.AppearanceHeader.BackColor <> Color.Empty Then
            e.Info.AllowColoring = True
        End If
    End Sub
End Class
