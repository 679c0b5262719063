' Builds and refreshes the manual-scheduling timetable grid for the selected session, and responds
' to toolbar and lookup changes on the form. LoadTrangThaiTheoSuKien turns the periods in
' mdtGioHoc into one row per period, with a group of columns for each weekday. It fills per-cell
' clash flags for the selected session, writes the text and IDs of related sessions into the
' cells, and binds the table to grcTKB. A background thread started by startThearing polls the
' shared flag mdlTKB.gStart every 300 ms and, when it is set, queues that load on the UI thread;
' the session is read from mdlTKB.gID at load time. The other handlers read the focused grvSuKien
' row or a lookup value and pass it to LoadLichGiaoVien or LoadLichPhongHoc.
Imports C1.Win.C1FlexGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils

Partial Public Class lorlaVia_XepThoiKhoaBieuThuCong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the timetable DataTable for the session whose ID is in mdlTKB.gID and binds it to
    ''' grcTKB. If no session matches, it binds a blank grid.
    ''' </summary>
    Sub LoadTrangThaiTheoSuKien()
        Try
            Dim mID_lop_tc As Integer = mdlTKB.gID_lop_tc
            Dim mID As Integer = mdlTKB.gID
            ' An ID of 0 means no session is selected, so the method leaves before the splash is
            ' shown; the Finally block still runs on this path.
            If mID = 0 Then Exit Sub
            ' The wait form stays up for the whole build and is closed in Finally on every exit,
            ' including after an error.
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription($"Đang khởi tạo dữ liệu...")
            ' Teacher and room schedule data are initialised here on every load, before the
            ' per-cell clash checks below run.
            mbllThoiKhoaBieu.KhoiTaoLichGiaoVien()
            mbllThoiKhoaBieu.KhoiTaoLichPhongHoc()
            ' FirstOrDefault gives Nothing when the ID is not in mListSuKien, which sends control
            ' to the blank-grid branch.
            Dim mSuKien = mListSuKien.Where(Function(p) p.ID = mID).FirstOrDefault

            ' Layout: Tiet and Ten_ca, then eight columns for each day N from mThu_bat_dau to
            ' mThu_ket_thuc. For example, days 2 to 7 give 2 + 6×8 = 50 columns. The _hide column
            ' is added but never filled here.
            Dim dt As New DataTable
            dt.TableName = "dtTKB"
            dt.Columns.Add("Tiet", GetType(String))
            dt.Columns.Add("Ten_ca", GetType(String))
            For iThu = mThu_bat_dau To mThu_ket_thuc
                dt.Columns.Add("Thu_" + iThu.ToString, GetType(Boolean))
                dt.Columns.Add("Thu_" + iThu.ToString + "_show", GetType(String))
                dt.Columns.Add("Thu_" + iThu.ToString + "_hide", GetType(String))
                dt.Columns.Add("Thu_" + iThu.ToString + "_checktiet", GetType(String))
                dt.Columns.Add("Thu_" + iThu.ToString + "_checkphong", GetType(Boolean))
                dt.Columns.Add("Thu_" + iThu.ToString + "_checkngaynghi", GetType(Boolean))
                dt.Columns.Add("Thu_" + iThu.ToString + "_checkphamvi", GetType(Boolean))
                dt.Columns.Add("Thu_" + iThu.ToString + "_ids", GetType(String))
            Next
            If Not IsNothing(mSuKien) Then
                Dim dTu_ngay As Date = mSuKien.Tu_ngay
                Dim dDen_ngay As Date = mSuKien.Den_ngay
                ' One output row is created for each row of mdtGioHoc, with every day's cells
                ' filled in the inner loop.
                For Each dr As DataRow In mdtGioHoc.Rows
                    Dim Tiet As Integer = dr("Tiet")
                    Dim drNew As DataRow = dt.NewRow
                    For intThu = mThu_bat_dau To mThu_ket_thuc
                        If intThu = 6 And Tiet = 5 Then
                            intThu = 6
                        End If
                        ' Tiet is stored as text one higher than the source value, for example 0
                        ' becomes "1". Every later lookup searches for iTiet + 1 as a string to
                        ' match this.
                        drNew("Tiet") = (Tiet + 1).ToString
                        drNew("Ten_ca") = dr("Ten_ca").ToString
                        drNew("Thu_" + intThu.ToString + "_show") = String.Empty
                        ' Thu_N is True when the selected session's teacher clashes at this day
                        ' and period within the session's date range.
                        If isTrungLichGiaoVien(mSuKien, intThu, Tiet, mSuKien.Tu_ngay, mSuKien.Den_ngay) Then
                            drNew("Thu_" + intThu.ToString) = True
                        Else
                            drNew("Thu_" + intThu.ToString) = False
                        End If
                        ' For the two school codes listed, the period check is turned off and
                        ' always False. gMa_truong is upper-cased, so the match ignores case.
                        If "SOLVIVAN,ELRETEC".Split(","c).Contains(mdlCommon.gMa_truong.ToUpper) Then
                            drNew("Thu_" + intThu.ToString + "_checktiet") = False
                        Else
                            drNew("Thu_" + intThu.ToString + "_checktiet") = isNotTietOK(mSuKien, intThu, Tiet)
                        End If
                        ' The room, holiday and scope checks use the same day, period and date
                        ' range as the teacher check, and each result is stored in its own column.
                        If isTrungLichPhongHoc(mSuKien, intThu, Tiet, mSuKien.Tu_ngay, mSuKien.Den_ngay) Then
                            drNew("Thu_" + intThu.ToString + "_checkphong") = True
                        Else
                            drNew("Thu_" + intThu.ToString + "_checkphong") = False
                        End If
                        drNew("Thu_" + intThu.ToString + "_checkngaynghi") = isTrungNgayNghi(mSuKien, intThu)
                        drNew("Thu_" + intThu.ToString + "_checkphamvi") = isTrungPhamVi(mSuKien, intThu, Tiet, mSuKien.Tu_ngay, mSuKien.Den_ngay)
                    Next
                    dt.Rows.Add(drNew)
                Next
                ' Sessions of the selected session's class are ordered by Buoi_so, so text in a
                ' shared cell builds up in session-number order.
                Dim lstSuKien As New List(Of ESS.Bussines.Su_kienModel)
                If tsLocLichHienThiSuKienLopTinChiTheoGiaiDoanSuKien.Checked Then
                    ' With this toggle on, only this class's sessions whose dates fall entirely
                    ' inside the selected session's dates are shown. Otherwise all of this class's
                    ' sessions are shown.
                    lstSuKien = mListSuKien.Where(Function(p) p.ID_lop_tc = mID_lop_tc And p.Tu_ngay >= dTu_ngay And p.Den_ngay <= dDen_ngay).OrderBy(Function(x) x.Buoi_so).ToList
                Else
                    lstSuKien = mListSuKien.Where(Function(s) s.ID_lop_tc = mID_lop_tc).OrderBy(Function(x) x.Buoi_so).ToList
                End If
                For Each sk As ESS.Bussines.Su_kienModel In lstSuKien
                    If Not IsNothing(sk) Then
                        For iTiet = mTiet_bat_dau To mTiet_ket_thuc
                            ' Only scheduled sessions (isXep) are drawn. A session covers periods
                            ' Tiet to Tiet + So_tiet - 1; for example, Tiet 2 with So_tiet 3 fills
                            ' rows "3", "4" and "5".
                            If sk.isXep AndAlso iTiet >= sk.Tiet AndAlso iTiet <= sk.Tiet + sk.So_tiet - 1 Then
                                Dim drs As DataRow() = dt.Select($"Tiet='{iTiet + 1}'")
                                ' A cell is written only when the period row exists and the
                                ' session's day has columns. Sessions on days outside
                                ' mThu_bat_dau..mThu_ket_thuc are dropped without notice.
                                If drs.Count > 0 And dt.Columns.Contains("Thu_" & sk.Thu & "_show") Then
                                    ' Detailed mode adds a block with the session number, subject,
                                    ' class, teacher, room and week/date range, separating blocks
                                    ' with "----". Compact mode appends "#n" with no separator,
                                    ' for example "#3" then "#3#5".
                                    If tsHienThiLichChiTietLopTinChi.Checked Then
                                        Dim st As String = ""
                                        If Not String.IsNullOrEmpty(drs(0)("Thu_" + sk.Thu.ToString + "_show").ToString) Then
                                            st = drs(0)("Thu_" + sk.Thu.ToString + "_show")
                                        End If
                                        If Not String.IsNullOrEmpty(st) Then st += vbNewLine + "----" + vbNewLine
                                        st += $"[#{sk.Buoi_so}] {sk.Ten_mon}" + vbNewLine + $"{sk.Ten_lop_tc}"
                                        If Not String.IsNullOrEmpty(sk.Ho_ten) Then st += vbNewLine + $"Gv: {sk.Ho_ten}"
                                        If Not String.IsNullOrEmpty(sk.So_phong) Then st += vbNewLine + $"P: {sk.So_phong}"
                                        If Not String.IsNullOrEmpty(sk.Tu_tuan) And Not String.IsNullOrEmpty(sk.Den_tuan) Then st += vbNewLine + $"T:{sk.Tu_tuan}-{sk.Den_tuan}({sk.Tu_ngay.ToString("dd/MM/yyyy")} đến {sk.Den_ngay.ToString("dd/MM/yyyy")})"
                                        drs(0)("Thu_" + sk.Thu.ToString + "_show") = st
                                    Else
                                        If drs(0)("Thu_" + sk.Thu.ToString + "_show").ToString.Trim = String.Empty Then
                                            drs(0)("Thu_" + sk.Thu.ToString + "_show") = $"#{sk.Buoi_so}"
                                        Else
                                            drs(0)("Thu_" + sk.Thu.ToString + "_show") += $"#{sk.Buoi_so}"
                                        End If
                                    End If

                                    ' _ids holds a comma-separated list of session IDs for each
                                    ' cell, for example "12,15". Each period a session covers gets
                                    ' its ID.
                                    If drs(0)("Thu_" + sk.Thu.ToString + "_ids").ToString.Trim = String.Empty Then
                                        drs(0)("Thu_" + sk.Thu.ToString + "_ids") = sk.ID
                                    Else
                                        drs(0)("Thu_" + sk.Thu.ToString + "_ids") += $",{sk.ID}"
                                    End If


                                End If
                            End If
                        Next
                    End If
                Next
                ' lstSuKienOK gathers extra sessions from related classes and the same subject;
                ' they are drawn in a second pass below.
                Dim lstSuKienOK As New List(Of ESS.Bussines.Su_kienModel)
                ' Related classes come from ID_lops of the selected class's LopTinChiModel; if
                ' that class is not found, the list stays empty. The date filter here depends on
                ' tsLocLichHienThiTheoSuKien, not on the toggle used for lstSuKien.
                If tsHienThiLichChiTietLopTinChiCungPhamVi.Checked Then
                    Dim listSuKien_OK As New List(Of Integer)
                    Dim lstLtc As ESS.Bussines.LopTinChiModel = mListLopTinChi.Where(Function(z) z.ID = mID_lop_tc).FirstOrDefault
                    If Not IsNothing(lstLtc) Then
                        listSuKien_OK = lstLtc.ID_lops
                    End If
                    For Each lopID_ok As Integer In listSuKien_OK
                        Dim lstSuKienUnionLop As List(Of ESS.Bussines.Su_kienModel)
                        If tsLocLichHienThiTheoSuKien.Checked Then
                            lstSuKienUnionLop = mListSuKien.Where(Function(s) s.ID_lop_tc = lopID_ok And s.Tu_ngay >= dTu_ngay And s.Den_ngay <= dDen_ngay).ToList
                        Else
                            lstSuKienUnionLop = mListSuKien.Where(Function(s) s.ID_lop_tc = lopID_ok).ToList
                        End If
                        For Each c As ESS.Bussines.Su_kienModel In lstSuKienUnionLop
                            ' List.Contains stops a session shared by several related classes from
                            ' being added more than once.
                            If Not lstSuKienOK.Contains(c) Then
                                lstSuKienOK.Add(c)
                            End If
                        Next
                    Next
                End If
                If tsHienThiLichChiTietLopTinChiCungMon.Checked Then
                    ' The subject ID is read from the focused grvSuKien row, not from the session
                    ' looked up by mdlTKB.gID.
                    Dim ID_mon As Integer = grvSuKien.GetFocusedRow("ID_mon")
                    Dim lstmon As List(Of ESS.Bussines.Su_kienModel)
                    If tsLocLichHienThiTheoSuKien.Checked Then
                        lstmon = mListSuKien.Where(Function(s) s.ID_mon = ID_mon And s.ID_lop_tc = mID_lop_tc And s.Tu_ngay >= dTu_ngay And s.Den_ngay <= dDen_ngay).ToList
                    Else
                        lstmon = mListSuKien.Where(Function(s) s.ID_mon = ID_mon AndAlso s.ID_lop_tc = mID_lop_tc).ToList
                    End If

                    For Each c As ESS.Bussines.Su_kienModel In lstmon
                        ' Same-subject sessions already in lstSuKien are skipped, so the first
                        ' pass does not draw them twice.
                        If Not lstSuKienOK.Contains(c) AndAlso Not lstSuKien.Contains(c) Then
                            lstSuKienOK.Add(c)
                        End If
                    Next
                End If
                ' The second pass places sessions by the same period and row rules. It always uses
                ' the detailed format, without the [#Buoi_so] prefix, whatever
                ' tsHienThiLichChiTietLopTinChi is set to.
                For Each sk As ESS.Bussines.Su_kienModel In lstSuKienOK
                    If Not IsNothing(sk) Then
                        For iTiet As Integer = mTiet_bat_dau To mTiet_ket_thuc
                            If sk.isXep AndAlso iTiet >= sk.Tiet AndAlso iTiet <= sk.Tiet + sk.So_tiet - 1 Then
                                Dim drs As DataRow() = dt.Select($"Tiet='{iTiet + 1}'")
                                If drs.Count > 0 And dt.Columns.Contains("Thu_" & sk.Thu & "_show") Then
                                    Dim st As String = ""
                                    If Not String.IsNullOrEmpty(drs(0)("Thu_" + sk.Thu.ToString + "_show").ToString) Then
                                        st = drs(0)("Thu_" + sk.Thu.ToString + "_show")
                                    End If
                                    If Not String.IsNullOrEmpty(st) Then st += Environment.NewLine + "----" + Environment.NewLine
                                    st += $"{sk.Ten_mon}" + Environment.NewLine + $"{sk.Ten_lop_tc}"
                                    If Not String.IsNullOrEmpty(sk.Ho_ten) Then st += Environment.NewLine + $"Gv: {sk.Ho_ten}"
                                    If Not String.IsNullOrEmpty(sk.So_phong) Then st += vbNewLine + $"P: {sk.So_phong}"
                                    If Not String.IsNullOrEmpty(sk.Tu_tuan) And Not String.IsNullOrEmpty(sk.Den_tuan) Then st += vbNewLine + $"T:{sk.Tu_tuan}-{sk.Den_tuan}({sk.Tu_ngay.ToString("dd/MM/yyyy")} đến {sk.Den_ngay.ToString("dd/MM/yyyy")})"
                                    drs(0)("Thu_" + sk.Thu.ToString + "_show") = st

                                    If drs(0)("Thu_" + sk.Thu.ToString + "_ids").ToString.Trim = String.Empty Then
                                        drs(0)("Thu_" + sk.Thu.ToString + "_ids") = sk.ID
                                    Else
                                        drs(0)("Thu_" + sk.Thu.ToString + "_ids") += $",{sk.ID}"
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            Else
                ' With no matching session, the grid keeps its shape but every flag is False and
                ' every text and ID cell is empty.
                For Each dr As DataRow In mdtGioHoc.Rows
                    Dim Tiet As Integer = dr("Tiet")
                    Dim drNew As DataRow = dt.NewRow
                    For intThu = mThu_bat_dau To mThu_ket_thuc
                        drNew("Tiet") = (Tiet + 1).ToString
                        drNew("Ten_ca") = dr("Ten_ca").ToString
                        drNew("Thu_" + intThu.ToString + "_show") = String.Empty
                        drNew("Thu_" + intThu.ToString) = False
                        drNew("Thu_" + intThu.ToString + "_checktiet") = False
                        drNew("Thu_" + intThu.ToString + "_checkphong") = False
                        drNew("Thu_" + intThu.ToString + "_checkngaynghi") = False
                        drNew("Thu_" + intThu.ToString + "_checkphamvi") = False
                        drNew("Thu_" + intThu.ToString + "_ids") = String.Empty
                    Next
                    dt.Rows.Add(drNew)
                Next
            End If
            grcTKB.DataSource = dt
            ' Row height is taken from spEditHight on each load so that multi-line cell text can
            ' fit.
            grvTKB.RowHeight = Convert.ToInt32(spEditHight.Value)
        Catch ex As Exception
            ' Any error is shown as an information message. The binding line is then skipped, so
            ' the grid keeps its previous data source.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker thread from startThearing and loops until an exception ends it. An
    ''' exception is swallowed, which stops all polling.
    ''' </summary>
    Sub XuLy()
        Try
            While True
                If mdlTKB.gStart Then
                    ' BeginInvoke runs the load on the UI thread that owns the grid. It returns at
                    ' once, so polling does not wait for the load to finish.
                    Me.BeginInvoke(New processData(AddressOf LoadTrangThaiTheoSuKien))
                End If
                ' The flag is cleared on every pass, so each time it is set triggers at most one
                ' queued load.
                mdlTKB.gStart = False
                Threading.Thread.Sleep(300)
            End While
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' IsBackground lets the application exit while this polling thread is still looping. Each call
    ''' starts another thread and replaces the reference in thNhanDuLieu.
    ''' </summary>
    Sub startThearing()
        thNhanDuLieu = New Threading.Thread(AddressOf XuLy)
        thNhanDuLieu.IsBackground = True
        thNhanDuLieu.Start()
    End Sub


    ''' <summary>
    ''' Loads the focused session's teacher schedule for the week returned by
    ''' GetTuanThuByID_kh(mID_kh_tuan). With no focused row it does nothing, and errors are ignored.
    ''' </summary>
    Private Sub tsLocGiaoVienBoMon_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tsLocGiaoVienBoMon.ItemClick
        Try
            If IsNothing(grvSuKien.GetFocusedDataRow) Then Exit Sub
            Dim ID_cb As String = grvSuKien.GetFocusedDataRow("ID_cb")
            LoadLichGiaoVien(GetTuanThuByID_kh(mID_kh_tuan), ID_cb)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Serves both the free-room filter and the room check for the selected session. It acts only
    ''' when loader is True, then loads the room schedule using the focused session's room, weeks
    ''' and dates.
    ''' </summary>
    Private Sub tsKiemTraPhongTheoSuKienDangChon_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tsLocPhongHocTrong.ItemClick, tsKiemTraPhongTheoSuKienDangChon.ItemClick
        Try
            If loader Then
                Try
                    If IsNothing(grvSuKien.GetFocusedDataRow) Then
                        ' With no focused row, the selection fields are reset to -1 and the method
                        ' leaves; the outer Finally still closes the wait form.
                        selectedRowID = -1
                        mID = -1
                        mID_lop_tc = -1

                        Exit Sub
                    End If
                    selectedRowID = grvSuKien.GetFocusedDataRow("ID")
                    DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                    DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription($"Đang khởi tạo dữ liệu...")
                    mID = grvSuKien.GetFocusedDataRow("ID")
                    mID_lop_tc = grvSuKien.GetFocusedDataRow("ID_lop_tc")
                    ' A room value that is not numeric becomes 0.
                    Dim mID_phong As Integer = IIf(IsNumeric(grvSuKien.GetFocusedDataRow("ID_phong")), grvSuKien.GetFocusedDataRow("ID_phong"), 0)
                    If IsNumeric(grvSuKien.GetFocusedDataRow("Tu_tuan")) Then
                        mTu_tuan = grvSuKien.GetFocusedDataRow("Tu_tuan").ToString
                    Else
                        mTu_tuan = mMinWeek
                    End If
                    If IsNumeric(grvSuKien.GetFocusedDataRow("Den_tuan")) Then
                        mDen_tuan = grvSuKien.GetFocusedDataRow("Den_tuan").ToString
                    Else
                        mDen_tuan = mMaxWeek
                    End If
                    ' Whether the dates are used depends on whether the week fields are numeric,
                    ' not on the date fields. With no week, the whole range mMinDate to mMaxDate
                    ' is used.
                    If IsNumeric(grvSuKien.GetFocusedDataRow("Tu_tuan")) Then
                        mTu_ngay = grvSuKien.GetFocusedDataRow("Tu_ngay").ToString
                    Else
                        mTu_ngay = mMinDate
                    End If
                    If IsNumeric(grvSuKien.GetFocusedDataRow("Den_tuan")) Then
                        mDen_ngay = grvSuKien.GetFocusedDataRow("Den_ngay").ToString
                    Else
                        mDen_ngay = mMaxDate
                    End If
                    LoadLichPhongHoc(0, mID_phong)
                Catch ex As Exception
                    ' If loading fails, the grid is cleared instead of showing stale data.
                    grcTKB.DataSource = Nothing
                End Try
            End If
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub luID_phong_EditValueChanged(sender As Object, e As EventArgs) Handles luID_phong.EditValueChanged
        ' The room schedule is reloaded only for a numeric room value, so a cleared lookup does
        ' not trigger a load.
        If IsNumeric(luID_phong.EditValue) Then
            LoadLichPhongHoc(0, luID_phong.EditValue)
        End If
    End Sub

    Private Sub luID_cb_EditValueChanged(sender As Object, e As EventArgs) Handles luID_cb.EditValueChanged
        ' The teacher schedule is loaded only when the lookup holds a GUID string, so empty or
        ' cleared values are ignored.
        If Not IsNothing(luID_cb.EditValue) AndAlso mdlCommon.IsGuid(luID_cb.EditValue.ToString) Then
            LoadLichGiaoVien(0, luID_cb.EditValue)
        End If
    End Sub

End Class
