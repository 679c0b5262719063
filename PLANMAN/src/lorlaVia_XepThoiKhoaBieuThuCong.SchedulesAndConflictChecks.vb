' Backs the manual timetabling form: it builds a per-class view of the sessions related to the
' focused event, loads teacher and room busy schedules into grids, and tests whether a candidate
' weekday and period would clash with other sessions. The loaders and checkers share form state:
' the in-memory event list mListSuKien, the week plan mkhTuan, the date range mTu_ngay/mDen_ngay
' and the focused event id mID. LoadLichPhamVi sets mID from the focused event row, and the
' many-rooms branch of LoadLichPhongHoc reads it. The single-teacher and single-room grids get
' their columns from formatGridViewGiaoVien and formatgridviewphong, with one column per planned
' week. The clash checks read only the in-memory list, except isTrungLich, which asks the business
' layer.
Imports System.Runtime.CompilerServices
Imports DevExpress.Data
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Base.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraLayout.Customization
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraSplashScreen
Imports ESS.Bussines
Imports ESS.Objects
Imports ESSConnect.Utility
Imports ESSUtility
Imports ESSUtility.WaitingFormLib
Imports ESSUtility.xtraMsgBox
Imports PLANMAN.lorlaVia_XepThoiKhoaBieuThuCong

Partial Public Class lorlaVia_XepThoiKhoaBieuThuCong
    Inherits System.Windows.Forms.Form

#Region "Logic nghiệp vụ"
    ''' <summary>
    ''' Builds a table with one row per credit class, covering every session of every class in the
    ''' focused event's class group. Each weekday has a text column Thu_n and a marker column
    ''' Thu_n_hide. STT adds up weights so that rows with stronger markers sort first. Any exception
    ''' is shown as a message instead of being rethrown.
    ''' </summary>
    Private Sub LoadLichPhamVi()

        Try

            Dim dtHienThiSuKien As New DataTable

            ' If no row has focus this throws, and the catch below handles it.
            mID = grvSuKien.GetFocusedDataRow()("ID")

            dtHienThiSuKien.Columns.Add("Ten_mon")
            dtHienThiSuKien.Columns.Add("ID_lop_tc")
            dtHienThiSuKien.Columns.Add("isFocused", GetType(String))
            dtHienThiSuKien.Columns.Add("STT", GetType(Integer))

            ' Counts the weekdays in range; it is used as a weight below. For example, days 2 to 7
            ' give 6.
            Dim isoTiet As Integer = mThu_ket_thuc - mThu_bat_dau + 1
            For iThu As Integer = mThu_bat_dau To mThu_ket_thuc
                ' Each weekday gets its display text column plus a companion "_hide" column for
                ' its conflict marker.
                dtHienThiSuKien.Columns.Add("Thu_" & iThu)
                dtHienThiSuKien.Columns.Add("Thu_" & iThu & "_hide")

            Next
            Dim drSuKienChoPhamVi As DataRow = dtHienThiSuKien.NewRow()

            Dim dtSourceSuKien As DataTable = grcSuKien.DataSource
            Dim aSuKien As New Su_kienModel()

            ' The focused event's model. If it is not in mListSuKien, nothing is built.
            aSuKien = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault()

            If IsNothing(aSuKien) Then Return
            Dim danhSachLop As List(Of Integer) = New List(Of Integer)

            Dim idLopTc As Integer = grvSuKien.GetFocusedRow()("ID_lop_tc")

            ' The first group whose ID_lops contains the focused credit class supplies the class
            ' ids. With no such group the list stays empty and no rows are produced.
            Dim aLop As LopTinChiModel = mListLopTinChi.Where(Function(x) x.ID_lops.Contains(idLopTc)).FirstOrDefault()

            If Not IsNothing(aLop) Then
                danhSachLop = aLop.ID_lops
            End If

            ' Collects the sessions of every class id. The Contains test keeps a session listed
            ' under two ids from being added twice.
            Dim lstSuKien As New List(Of Su_kienModel)
            For Each idLop As Integer In danhSachLop
                Dim suKienLopTrongDS As List(Of Su_kienModel) = mListSuKien.Where(Function(x) x.ID_lop_tc = idLop).ToList()
                For Each sk In suKienLopTrongDS
                    If Not lstSuKien.Contains(sk) Then

                        lstSuKien.Add(sk)
                    End If
                Next
            Next

            For Each aSK As Su_kienModel In lstSuKien
                Dim drAdd As DataRow = dtHienThiSuKien.NewRow()
                ' Sessions of the same credit class merge into one existing row. Only the first
                ' session of each class creates a row.
                Dim rows() As DataRow = dtHienThiSuKien.Select("ID_lop_tc='" & aSK.ID_lop_tc & "'")
                Dim isNewRow As Object = True
                If rows.Length > 0 Then
                    drAdd = rows(0)
                    isNewRow = False
                End If

                drAdd("Ten_mon") = aSK.Ten_mon
                ' A new row's STT is DBNull, which is not numeric, so it starts at 0 before the
                ' weights are added.
                If Not IsNumeric(drAdd("STT")) Then drAdd("STT") = 0
                ' Sessions with a negative weekday are unplaced. They are skipped completely, so
                ' they add no text, marker or row.
                If aSK.Thu >= 0 Then

                    ' A non-shared session whose dates overlap the focused event's dates marks
                    ' that weekday as a same-group clash.
                    If Not aSK.isMonChung And Not IsNumeric(drAdd("Thu_" & aSK.Thu & "_hide")) And aSK.Tu_ngay <= aSuKien.Den_ngay And aSK.Den_ngay >= aSuKien.Tu_ngay Then

                        drAdd("Thu_" & aSK.Thu & "_hide") = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CHUNG_CUNG_NHOM_LOP.ToString
                        ' With 6 weekdays this adds 6*7 = 42. An earlier-session mark adds 7 and a
                        ' later-session mark adds 1, so same-group marks weigh most in the sort.
                        drAdd("STT") += isoTiet * (isoTiet + 1)

                    End If

                    ' A session that ends before the range start is marked as earlier, unless the
                    ' weekday already holds the same-group mark. Its weight is still added either
                    ' way.
                    If aSK.Den_ngay < mTu_ngay And Not IsNumeric(drAdd("Thu_" & aSK.Thu & "_hide")) Then
                        If drAdd("Thu_" & aSK.Thu & "_hide").ToString <> EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CHUNG_CUNG_NHOM_LOP.ToString Then
                            drAdd("Thu_" & aSK.Thu & "_hide") = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_TRUOC.ToString
                        End If

                        drAdd("STT") += isoTiet + 1

                    End If

                    ' The same applies to a session that starts after the range end: it is marked
                    ' as later and adds 1.
                    If aSK.Tu_ngay > mDen_ngay And Not IsNumeric(drAdd("Thu_" & aSK.Thu & "_hide")) Then
                        If drAdd("Thu_" & aSK.Thu & "_hide").ToString <> EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CHUNG_CUNG_NHOM_LOP.ToString Then
                            drAdd("Thu_" & aSK.Thu & "_hide") = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_SAU.ToString
                        End If
                        drAdd("STT") += 1
                    End If

                    ' Tiet is zero-based, so a session with Tiet=0 and So_tiet=3 shows "Tiết:
                    ' 1-3". A second session on the same weekday is appended below a dashed
                    ' separator line.
                    If drAdd("Thu_" & aSK.Thu).ToString.Trim = String.Empty Then
                        drAdd("Thu_" & aSK.Thu) = aSK.Ten_lop_tc &
                                                  Chr(13) & Chr(10) &
                                                  "Tiết: " & aSK.Tiet + 1 & "-" & aSK.So_tiet + aSK.Tiet &
                                                  "(Tuần:" & aSK.Tu_tuan_trong_dot & "-" & aSK.Den_tuan_trong_dot & ")" &
                                                  Chr(13) & Chr(10) &
                                                  "P: " & aSK.So_phong

                    Else
                        drAdd("Thu_" & aSK.Thu) = drAdd("Thu_" & aSK.Thu).ToString.Trim & Chr(13) & Chr(10) &
                                                   "-----------" & Chr(13) & Chr(10) &
                                                  aSK.Ten_lop_tc &
                                                  Chr(13) & Chr(10) &
                                                  "Tiết: " & aSK.Tiet + 1 & "-" & aSK.So_tiet + aSK.Tiet &
                                                  "(Tuần:" & aSK.Tu_tuan_trong_dot & "-" & aSK.Den_tuan_trong_dot & ")" &
                                                  Chr(13) & Chr(10) &
                                                  "P: " & aSK.So_phong
                    End If
                    drAdd("Thu_" & aSK.Thu) = drAdd("Thu_" & aSK.Thu).ToString.Trim
                    ' Records which weekday column holds the focused event itself.
                    If aSK.ID = mID And aSK.Thu >= 0 And aSK.Tiet >= 0 Then
                        drAdd("isFocused") = "Thu_" & aSK.Thu.ToString
                    End If

                    ' Only new rows need adding. Rows found by Select were edited in place.
                    If isNewRow Then
                        drAdd("ID_lop_tc") = aSK.ID_lop_tc
                        dtHienThiSuKien.Rows.Add(drAdd)
                    End If
                End If

            Next
            ' Sorts through the default view and copies the result, which gives a new table with
            ' the highest STT first.
            Dim dv As DataView = dtHienThiSuKien.DefaultView
            dv.Sort = "STT DESC"
            dtHienThiSuKien = dv.ToTable()

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Loads either one teacher's schedule across the planned weeks or all teachers' busy slots
    ''' over the date range, depending on the selected tab. Errors are shown as a message.
    ''' </summary>
    Private Sub LoadLichGiaoVien(ByVal Tuan_thu As Integer, ByVal ID_cb As String)
        Try
            ' The tab name is compared without regard to case.
            If TabPaneGiaoVien.SelectedPage.Name.ToString.ToLower = "tabLichMotGiaoVien".ToLower Then

                grcLichMotGiaoVien.DataSource = Nothing

                Dim dt As DataTable = mbllThoiKhoaBieu.LichBanTheoGiaoVienFullGiaiDoan(ID_cb, mkhTuan)
                grcLichMotGiaoVien.DataSource = dt
                grcLichMotGiaoVien.RefreshDataSource()

                ' Columns are rebuilt after binding. formatGridViewGiaoVien clears them and
                ' creates the week columns.
                formatGridViewGiaoVien()
                Dim gv As ESSGiaoVien = mbllThoiKhoaBieu.bllGiaoVien.TimGiaoVien(ID_cb)
                ' When the id matches no teacher, the caption reads as events not yet dragged.
                If IsNothing(gv) Then
                    grvLichMotGiaoVien.ViewCaption = "GV: SỰ KIỆN CHƯA KÉO"
                Else
                    grvLichMotGiaoVien.ViewCaption = ("GV: " + gv.Ho_ten.ToUpper + " - " + gv.Ma_cb)
                End If

            Else
                'tabLichNhieuGiaoVien
                Dim IDMonGiang As Integer = -1

                ' When the department filter is on, the department comes from the focused event's
                ' subject. -1 is passed when the filter is off, or when the department is missing,
                ' non-numeric or 0.
                If tsLocGiaoVienBoMon.Checked Then
                    Dim iID_mon As Integer = grvSuKien.GetFocusedDataRow()("ID_mon")
                    Dim drMon() As DataRow = mdtMon.Select("ID_mon='" & iID_mon & "'")
                    If drMon.Length > 0 Then
                        IDMonGiang = If(IsNumeric(drMon(0)("ID_bm")), If(CInt(drMon(0)("ID_bm")) = 0, -1, CInt(drMon(0)("ID_bm"))), -1)
                    End If
                End If

                ' The period table is passed as a copy of its default view, so its current view
                ' order and filter apply.
                mdtLichBanGiaoVien = mbllThoiKhoaBieu.LichBanGiaoVienFullGiaiDoan(mTu_ngay, mDen_ngay, ID_cb, IDMonGiang, mdtTiets.DefaultView.ToTable, True)
                mdtLichBanGiaoVien.TableName = "dtGiaoVien"
                grcGiaoVien.DataSource = mdtLichBanGiaoVien
                grvGiaoVien.ViewCaption = "LỊCH GIÁO VIÊN TỪ " & mTu_ngay.ToString("dd/MM/yyyy") & " - " & mDen_ngay.ToString("dd/MM/yyyy")
                grvGiaoVien.BestFitColumns()
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub LoadLichPhongHoc(ByVal Tuan_thu As Integer, ByVal ID_phong As Integer)
        ' The wait form opens before the Try block, and Finally closes it. Exceptions here are not
        ' caught, so they reach the caller.
        SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
        Try
        SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
        If TabPanePhong.SelectedPage.Name.ToString.ToLower = "tabLichBan1Phong".ToLower Then
            grcLichBanCua1Phong.DataSource = Nothing

            Dim dt As DataTable = mbllThoiKhoaBieu.LichBanTheoPhongHocFullGiaiDoan(ID_phong, mkhTuan)

            ' Unlike the teacher loader, this one builds the columns before binding the data.
            formatgridviewphong()
            grcLichBanCua1Phong.DataSource = dt
            grvLichBanCua1Phong.ViewCaption = mbllThoiKhoaBieu.bllPhongHoc.TimThongTinBoSungPhong(ID_phong)
            grcLichBanCua1Phong.RefreshDataSource()

        Else
            'tabLichNhieuPhong
            Dim aSuKien As Su_kienModel = mListSuKien.Where(Function(x) x.ID = mID And mID > 0).FirstOrDefault()
            ' Uses the focused event id mID and the empty-room filter checkbox.
            mdtLichBanPhongHoc = mbllThoiKhoaBieu.LichBanPhongHoc(mTu_ngay, mDen_ngay, mID, mdtTiets.DefaultView.ToTable, tsLocPhongHocTrong.Checked, True)
            mdtLichBanPhongHoc.TableName = "dtPhongHoc"
            grcPhongHoc.DataSource = mdtLichBanPhongHoc
            grvPhongHoc.ViewCaption = "LỊCH BẬN PHÒNG TỪ " & mTu_ngay.ToString("dd/MM/yyyy") & " - " & mDen_ngay.ToString("dd/MM/yyyy")
            grvPhongHoc.BestFitColumns()

        End If
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the single-room grid's columns: hidden ID_phong, Thu with merging off, hidden
    ''' Cap_tiet, Tiet, and then one column per planned week. Merging lets equal adjacent cells
    ''' join.
    ''' </summary>
    Private Sub formatgridviewphong()
        Dim gridview As GridView = grvLichBanCua1Phong
        gridview.Columns.Clear()
        gridview.OptionsView.AllowCellMerge = True
        Dim idColumn As DevExpress.XtraGrid.Columns.GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        idColumn.Caption = "ID"
        idColumn.FieldName = "ID_phong"
        gridview.Columns.Add(idColumn)
        idColumn.Visible = False
        idColumn.OptionsColumn.AllowMerge = DefaultBoolean.True


        Dim thuColumn As DevExpress.XtraGrid.Columns.GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        thuColumn.Caption = "Thứ"
        thuColumn.FieldName = "Thu"
        gridview.Columns.Add(thuColumn)
        thuColumn.VisibleIndex = 0
        ' Merging is turned off for the weekday column while the period and week columns merge.
        thuColumn.OptionsColumn.AllowMerge = DefaultBoolean.False

        Dim capTietColumn As DevExpress.XtraGrid.Columns.GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        capTietColumn.Caption = "Cặp tiết"
        capTietColumn.FieldName = "Cap_tiet"
        gridview.Columns.Add(capTietColumn)
        capTietColumn.Visible = False
        capTietColumn.OptionsColumn.AllowMerge = DefaultBoolean.True

        Dim tietColumn As DevExpress.XtraGrid.Columns.GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        tietColumn.Caption = "Tiết"
        tietColumn.FieldName = "Tiet"
        gridview.Columns.Add(tietColumn)
        tietColumn.VisibleIndex = 1
        tietColumn.OptionsColumn.AllowMerge = DefaultBoolean.True

        Dim columIndex As Integer = 1

        ' With 3 planned weeks, the week columns get visible indexes 2, 3 and 4, after Thu at 0
        ' and Tiet at 1.
        For iTuan As Integer = 0 To mkhTuan.Count - 1
            columIndex += 1
            Dim gridColumn As DevExpress.XtraGrid.Columns.GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
            gridColumn.Caption = mkhTuan.KeHoachTuan(iTuan).Tuan_thu
            ' The grid binds by FieldName, so a week column only shows data if the table has a
            ' column named "." plus that week's plan id.
            gridColumn.FieldName = "." & mkhTuan.KeHoachTuan(iTuan).ID_kh_tuan
            gridview.Columns.Add(gridColumn)
            gridColumn.VisibleIndex = columIndex
            gridColumn.OptionsColumn.AllowMerge = DefaultBoolean.True

        Next
        ' Auto row height is off, so rows keep a fixed height of 10.
        gridview.OptionsView.RowAutoHeight = False
        gridview.RowHeight = 10
        grcLichBanCua1Phong.Refresh()
    End Sub

    ''' <summary>
    ''' Builds the same column layout as formatgridviewphong, for the single-teacher grid keyed by
    ''' ID_cb.
    ''' </summary>
    Private Sub formatGridViewGiaoVien()
        Dim gridview As GridView = grvLichMotGiaoVien
        gridview.Columns.Clear()
        gridview.OptionsView.AllowCellMerge = True
        Dim idColumn As DevExpress.XtraGrid.Columns.GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        idColumn.Caption = "ID"
        idColumn.FieldName = "ID_cb"
        gridview.Columns.Add(idColumn)
        idColumn.Visible = False
        idColumn.OptionsColumn.AllowMerge = DefaultBoolean.True


        Dim thuColumn As DevExpress.XtraGrid.Columns.GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        thuColumn.Caption = "Thứ"
        thuColumn.FieldName = "Thu"
        gridview.Columns.Add(thuColumn)
        thuColumn.VisibleIndex = 0
        thuColumn.OptionsColumn.AllowMerge = DefaultBoolean.False

        Dim capTietColumn As DevExpress.XtraGrid.Columns.GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        capTietColumn.Caption = "Cặp tiết"
        capTietColumn.FieldName = "Cap_tiet"
        gridview.Columns.Add(capTietColumn)
        capTietColumn.Visible = False
        capTietColumn.OptionsColumn.AllowMerge = DefaultBoolean.True

        Dim tietColumn As DevExpress.XtraGrid.Columns.GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        tietColumn.Caption = "Tiết"
        tietColumn.FieldName = "Tiet"
        gridview.Columns.Add(tietColumn)
        tietColumn.VisibleIndex = 1
        tietColumn.OptionsColumn.AllowMerge = DefaultBoolean.True

        Dim columIndex As Integer = 1

        For iTuan As Integer = 0 To mkhTuan.Count - 1
            columIndex += 1
            Dim gridColumn As DevExpress.XtraGrid.Columns.GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
            gridColumn.Caption = mkhTuan.KeHoachTuan(iTuan).Tuan_thu
            gridColumn.FieldName = "." & mkhTuan.KeHoachTuan(iTuan).ID_kh_tuan
            gridview.Columns.Add(gridColumn)
            gridColumn.VisibleIndex = columIndex
            gridColumn.OptionsColumn.AllowMerge = DefaultBoolean.True

        Next
        gridview.OptionsView.RowAutoHeight = False
        gridview.RowHeight = 10
        grcLichMotGiaoVien.Refresh()
    End Sub


    ''' <summary>
    ''' Returns True when a session of So_tiet periods starting at tiet would run past the last
    ''' morning period or the last afternoon period. For example, with mTietCuoiSang=5, tiet=4 and
    ''' So_tiet=3, the session ends at 4+3-1=6, which is past 5, so the result is True. Sessions
    ''' longer than 6 periods, and starts after the afternoon, are never flagged.
    ''' </summary>
    Private Function isNotTietOK(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer) As Boolean
        If sk.So_tiet > 6 Then
            Return False
        Else
            If tiet <= mTietCuoiSang Then
                If tiet + sk.So_tiet - 1 > mTietCuoiSang Then Return True

            End If
            If (tiet > mTietCuoiSang And tiet <= mTietCuoiChieu) Then
                ' A session that starts exactly on the last afternoon period is accepted.
                If tiet = mTietCuoiChieu Then Return False
                If tiet + sk.So_tiet - 1 > mTietCuoiChieu Then Return True
            End If


            Return False
        End If

    End Function

    ''' <summary>
    ''' Checks the teacher first and then the room, through the business layer. A target that falls
    ''' inside the session's own current slot is not a clash. For example, Thu=3, Tiet=2 and
    ''' So_tiet=3 cover periods 2 to 4, so thu=3 with tiet=4 returns False.
    ''' </summary>
    Private Function isTrungLich(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer) As Boolean
        If thu = sk.Thu Then
            If tiet >= sk.Tiet And tiet <= sk.Tiet + sk.So_tiet - 1 Then Return False

        End If

        If Not mbllThoiKhoaBieu.isGiaoVienOK(sk, sk.ID_cb, thu, tiet) Then
            Return True
        Else


            If Not mbllThoiKhoaBieu.isPhongHocOK(sk, sk.ID_phong, thu, tiet, False) Then
                Return True
            Else

                Return False
            End If
        End If

    End Function
    ''' <summary>
    ''' Searches the week plan linearly for the matching year and week. DateTime.MinValue means the
    ''' week was not found, and isTrungLichGiaoVien checks for it.
    ''' </summary>
    Private Function GetTuNgay(ByVal Nam As Integer, ByVal Tuan_thu As Integer) As DateTime

        For iTuan As Integer = 0 To mkhTuan.Count - 1
            If mkhTuan.KeHoachTuan(iTuan).Tuan_thu = Tuan_thu And mkhTuan.KeHoachTuan(iTuan).Nam = Nam Then
                Return mkhTuan.KeHoachTuan(iTuan).Tu_ngay
            End If
        Next
        Return DateTime.MinValue
    End Function
    Private Function GetDenNgay(ByVal Nam As Integer, ByVal Tuan_thu As Integer) As DateTime

        For iTuan As Integer = 0 To mkhTuan.Count - 1
            If mkhTuan.KeHoachTuan(iTuan).Tuan_thu = Tuan_thu And mkhTuan.KeHoachTuan(iTuan).Nam = Nam Then
                Return mkhTuan.KeHoachTuan(iTuan).Den_ngay
            End If
        Next
        Return DateTime.MinValue
    End Function
    ''' <summary>
    '''  Hàm kiểm tra xem sự kiện bị trùng với sự kiện khác về tgian với 1 giáo viên
    ''' </summary>
    Private Function isTrungLichGiaoVien(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_nam As Integer, ByVal Den_nam As Integer, ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer) As Boolean

        ' Teacher ids shorter than 36 characters skip the check and count as no clash.
        If sk.ID_cb.Length < 36 Then Return False
        Dim TuNgay As DateTime = GetTuNgay(Tu_nam, Tu_tuan)
        Dim DenNgay As DateTime = GetDenNgay(Den_nam, Den_tuan)

        ' If either week is missing from the plan, the check reports no clash.
        If TuNgay = DateTime.MinValue Then Return False
        If DenNgay = DateTime.MinValue Then Return False
        ' Another session clashes when it has the same teacher, is neither shared nor flagged
        ' isTrung, and falls on the same weekday with overlapping dates. It must also either cover
        ' tiet, or start within tiet to tiet+3. For example, with x.Tiet=5 and So_tiet=2, tiet=3
        ' clashes through the second test. The window of 3 is fixed and does not depend on
        ' sk.So_tiet.
        Dim listsu_kien As List(Of Su_kienModel) = mListSuKien.Where(Function(x) x.ID <> sk.ID And x.ID_cb = sk.ID_cb And x.isMonChung = False And x.isTrung = False And (x.Thu = thu And ((x.Tiet <= tiet And tiet <= x.Tiet + x.So_tiet - 1) Or (tiet <= x.Tiet And x.Tiet <= tiet + 3)) And (x.Tu_ngay <= DenNgay And x.Den_ngay >= TuNgay))).ToList()


        If listsu_kien.Count > 0 Then Return True
        Return False
    End Function

    ''' <summary>
    '''  Hàm kiểm tra xem sự kiện bị trùng với sự kiện khác về tgian với 1 giáo viên
    ''' </summary>
    Private Function isTrungLichGiaoVien(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer, ByVal TuNgay As DateTime, ByVal DenNgay As DateTime) As Boolean

        ' Same rule as the week-based overload, but the date range is passed in directly, so no
        ' week lookup can fail.
        If sk.ID_cb.Length < 36 Then Return False
        Dim listsu_kien As List(Of Su_kienModel) = mListSuKien.Where(Function(x) x.ID <> sk.ID And x.ID_cb = sk.ID_cb And x.isMonChung = False And x.isTrung = False And (x.Thu = thu And ((x.Tiet <= tiet And tiet <= (x.Tiet + x.So_tiet - 1)) Or (tiet <= x.Tiet And x.Tiet <= (tiet + 3))) And (x.Tu_ngay <= DenNgay And x.Den_ngay >= TuNgay))).ToList()

        If listsu_kien.Count > 0 Then Return True
        Return False
    End Function

    ''' <summary>
    '''  Hàm kiểm tra xem sự kiện bị trùng với sự kiện khác về tgian với lớp tịn chỉ 
    ''' </summary>
    Private Function isTrungPhamVi(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_ngay As DateTime, ByVal Den_ngay As DateTime) As Boolean
        If Not chkCheckDieuKienPhamVi.Checked Then Return False
        If sk.ID_lops.Count = 0 Then Return False 'Lớp tịn chỉ không có lớp học thì khỏi kiểm tra
        ' Returns at the first class id that has a clashing session. Only sessions whose periods
        ' cover tiet count here, with no look-ahead window like the teacher check has.
        For iLop As Integer = 0 To sk.ID_lops.Count - 1
            ' Another session sharing a class id counts when it is on the same weekday, tiet falls
            ' inside its periods and the dates overlap, as in the room check below.
            Dim listsu_kien As List(Of Su_kienModel) = mListSuKien.Where(Function(x) x.ID <> sk.ID And x.ID_lops.Contains(sk.ID_lops(iLop)) And x.isMonChung = False And x.isTrung = False And x.Thu = thu And (x.Tiet <= tiet And tiet <= x.Tiet + x.So_tiet - 1) And x.Tu_ngay <= Den_ngay And x.Den_ngay >= Tu_ngay).ToList()
            If listsu_kien.Count > 0 Then Return True
        Next
        Return False
    End Function


    ''' <summary>
    '''  Hàm kiểm tra xem sự kiện bị trùng phòng
    ''' </summary>
    Private Function isTrungLichPhongHoc(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer, ByVal TuNgay As DateTime, ByVal DenNgay As DateTime) As Boolean
        ' Room id 0 skips the check. Only sessions whose periods cover tiet count. For example,
        ' with x.Tiet=2 and So_tiet=2, tiet=3 clashes but tiet=1 does not.
        If sk.ID_phong = 0 Then Return False

        Dim listsu_kien As List(Of Su_kienModel) = mListSuKien.Where(Function(x) x.ID <> sk.ID And x.ID_phong = sk.ID_phong And x.isMonChung = False And x.isTrung = False And x.Thu = thu And (x.Tiet <= tiet And tiet <= x.Tiet + x.So_tiet - 1) And (x.Tu_ngay <= DenNgay And x.Den_ngay >= TuNgay)).ToList()
        If listsu_kien.Count > 0 Then Return True
        Return False

    End Function
#End Region
End Class
