' Builds the schedule grids for the focused event and checks where it can be placed without
' clashing. LoadLichPhamVi pivots the events of the focused row's credit-class group into one row
' per class, with one column per weekday, and ranks the rows. The teacher and room loaders fill
' their grids from the business layer over the range mTu_ngay–mDen_ngay. The isTrung* checks scan
' mListSuKien in memory and look for a shared teacher, room or class on the same day, where both
' the period spans and the date ranges overlap. The *Message variants hand the same questions to
' mbllThoiKhoaBieu and return its text.
Imports C1.Win.C1FlexGrid
Imports DevExpress.XtraEditors
Imports ESS
Imports TorvoLor
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Paint
Imports DevExpress.XtraEditors.Repository
Imports PLANMAN.Business
Imports ESS.Bussines


Partial Public Class frmXepLichThuCong_New_ListVALLALIN
    Inherits System.Windows.Forms.Form

#Region "Load lịch của mỗi phạm vi"
    ''' <summary>
    ''' Fills grcLichDaoTao with one row per ID_lop_tc. Each row takes the events whose ID_lop_tc
    ''' equals one of the ID_lops of the credit class on the focused row. Each day's cell shows
    ''' those events, and the matching _hide column holds a marker for how the event relates to the
    ''' focused event's dates.
    ''' </summary>
    Private Sub LoadLichPhamVi()
        Try
            Dim dt As New DataTable()
            ' This reads the focused row before the table is built, so an empty grid with no
            ' focused row throws, and the Catch reports the error.
            mID = grvSuKien.GetFocusedDataRow()("ID")
            dt.Columns.Add("Ten_mon")
            dt.Columns.Add("ID_lop_tc")
            dt.Columns.Add("isFocused", GetType(String))
            ' STT is a ranking score summed per row, and rows are later sorted on it in descending
            ' order.
            dt.Columns.Add("STT", GetType(Integer))

            ' The span is counted inclusively, so days 2 to 7 give so_tuan = 6. It is the base of
            ' the STT weights below.
            Dim so_tuan As Integer = mThu_ket_thuc - mThu_bat_dau + 1
            For i As Integer = mThu_bat_dau To mThu_ket_thuc
                dt.Columns.Add("Thu_" & i)
                dt.Columns.Add("Thu_" & i & "_hide")
            Next

            Dim dr As DataRow = dt.NewRow()

            Dim Dt_Su_kien As DataTable = grcSuKien.DataSource
            Dim sk As New Su_kienModel
            sk = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault()

            If IsNothing(sk) Then
                ' If the focused ID is not in mListSuKien, the grid keeps its previous data
                ' source.
                Exit Sub
            End If
            Dim ListLops As New List(Of Integer)

            '-------------Hiện GV nhóm lớp ----------------
            Dim ID_nhom As Integer = grvSuKien.GetFocusedRow()("ID_lop_tc")


            ' When no credit class matches, ListLops stays empty and the grid is bound to a table
            ' with columns but no rows.
            Dim loptc As LopTinChiModel = mListLopTinChi.Where(Function(o) o.ID_lop_tc = ID_nhom).FirstOrDefault()
            If Not IsNothing(loptc) Then ListLops = loptc.ID_lops

            Dim ListSKs As New List(Of Su_kienModel)
            For Each ID_lop As Integer In ListLops

                Dim listSK_Lop As List(Of Su_kienModel) = mListSuKien.Where(Function(x) x.ID_lop_tc = ID_lop).ToList()

                For Each sk_nhom As Su_kienModel In listSK_Lop
                    ' Contains keeps an event from being listed twice when several class IDs lead
                    ' to the same event.
                    If Not ListSKs.Contains(sk_nhom) Then ListSKs.Add(sk_nhom)
                Next
            Next

            For Each sk_nhom As Su_kienModel In ListSKs


                Dim drsk As DataRow = dt.NewRow()
                ' Only one row is kept per ID_lop_tc. All the events of that class merge into it,
                ' and the ID is compared as text because the column is untyped.
                Dim rs As DataRow() = dt.Select("ID_lop_tc='" & sk_nhom.ID_lop_tc & "'")
                Dim isAddNew As Boolean = True
                If rs.Length > 0 Then
                    drsk = rs(0)
                    isAddNew = False
                End If
                drsk("Ten_mon") = sk_nhom.Ten_mon

                If Not IsNumeric(drsk("STT")) Then
                    drsk("STT") = 0
                End If

                ' Events with a negative Thu have no day column and are left out of the grid
                ' entirely.
                If Not sk_nhom.Thu < 0 Then

                    ' The marker is set for a non-shared subject whose dates overlap the focused
                    ' event's dates, inclusive at both ends. Each such event adds
                    ' so_tuan*(so_tuan+1). With so_tuan = 6 that is 42, which outweighs up to five
                    ' "before" events at 7 each, so overlapping rows sort first.
                    If (sk_nhom.isMonChung = False And Not IsNumeric(drsk("Thu_" & sk_nhom.Thu & "_hide")) And
                    sk_nhom.Tu_ngay <= sk.Den_ngay And sk_nhom.Den_ngay >= sk.Tu_ngay) Then
                        drsk("Thu_" & sk_nhom.Thu & "_hide") = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CHUNG_CUNG_NHOM_LOP.ToString()
                        drsk("STT") += so_tuan * (so_tuan + 1)
                    End If

                    ' Events ending before the range add so_tuan+1 (7 when so_tuan = 6), and
                    ' events starting after it add 1. This puts earlier events above later ones
                    ' without reaching the overlap weight. The SU_KIEN_CHUNG_CUNG_NHOM_LOP marker
                    ' is never overwritten.
                    If sk_nhom.Den_ngay < mTu_ngay And Not IsNumeric(drsk("Thu_" & sk_nhom.Thu & "_hide")) Then
                        If drsk("Thu_" & sk_nhom.Thu & "_hide").ToString <> EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CHUNG_CUNG_NHOM_LOP.ToString Then
                            drsk("Thu_" & sk_nhom.Thu & "_hide") = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_TRUOC.ToString()
                        End If
                        drsk("STT") += so_tuan + 1
                    End If
                    If sk_nhom.Tu_ngay > mDen_ngay And Not IsNumeric(drsk("Thu_" & sk_nhom.Thu & "_hide")) Then
                        If drsk("Thu_" & sk_nhom.Thu & "_hide").ToString <> EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CHUNG_CUNG_NHOM_LOP.ToString Then
                            drsk("Thu_" & sk_nhom.Thu & "_hide") = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_SAU.ToString()
                        End If
                        drsk("STT") += 1
                    End If

                    ' Tiet is stored zero-based, so Tiet = 2 with So_tiet = 3 shows "Tiết: 3-5". A
                    ' second event on the same day is appended below a dashed separator.
                    If drsk("Thu_" & sk_nhom.Thu).ToString.Trim = String.Empty Then
                        drsk("Thu_" & sk_nhom.Thu) = sk_nhom.Ten_lop_tc & vbNewLine & "Tiết: " & sk_nhom.Tiet + 1 & "-" & (sk_nhom.So_tiet + sk_nhom.Tiet) &
                        "(Tuần:" & sk_nhom.Tu_tuan_trong_dot & "-" & sk_nhom.Den_tuan_trong_dot & ")" & vbNewLine & "P: " & sk_nhom.So_phong
                    Else
                        drsk("Thu_" & sk_nhom.Thu) = drsk("Thu_" & sk_nhom.Thu).ToString.Trim & vbNewLine & "-----------" & vbNewLine & sk_nhom.Ten_lop_tc & vbNewLine & "Tiết: " & sk_nhom.Tiet + 1 & "-" & (sk_nhom.So_tiet + sk_nhom.Tiet) &
                        "(Tuần:" & sk_nhom.Tu_tuan_trong_dot & "-" & sk_nhom.Den_tuan_trong_dot & ")" & vbNewLine & "P: " & sk_nhom.So_phong
                    End If
                    drsk("Thu_" & sk_nhom.Thu) = drsk("Thu_" & sk_nhom.Thu).ToString.Trim

                    ' isFocused records the day column of the focused event, which lets the grid
                    ' single out that cell.
                    If sk_nhom.ID = mID And sk_nhom.Thu >= 0 And sk_nhom.Tiet >= 0 Then
                        drsk("isFocused") = "Thu_" & sk_nhom.Thu.ToString
                    End If
                    ' ID_lop_tc is written only when the row is first added. Rows found through
                    ' Select already carry it.
                    If isAddNew Then
                        drsk("ID_lop_tc") = sk_nhom.ID_lop_tc
                        dt.Rows.Add(drsk)
                    End If

                End If

            Next

            grcLichDaoTao.LookAndFeel.UseDefaultLookAndFeel = True
            grvLichDaoTao.ColumnPanelRowHeight = 15

            Dim dvLichDaoTao As DataView = dt.DefaultView
            dvLichDaoTao.Sort = "STT DESC"
            ' ToTable copies the rows in DataView order, so the bound table itself is ranked by
            ' STT, highest first.
            dt = dvLichDaoTao.ToTable

            grcLichDaoTao.DataSource = dt
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the teacher busy schedule for ID_cb over mTu_ngay–mDen_ngay into grcGiaoVien. When
    ''' ckGiaoVienBoMon is ticked, the department of the focused event's subject is passed as well.
    ''' Tuan_thu is not used.
    ''' </summary>
    Private Sub LoadLichGiaoVien(Tuan_thu As Integer, ByVal ID_cb As String)
        Try
            If ckGiaoVienBoMon.Checked Then
                Dim ID_mon As Integer = grvSuKien.GetFocusedDataRow()("ID_mon")
                Dim drs As DataRow() = mdtMon.Select("ID_mon='" & ID_mon & "'")
                Dim ID_bm As Integer = -1
                ' A subject missing from mdtMon, or one with a non-numeric ID_bm, falls back to
                ' -1, the same value the unticked branch passes.
                If drs.Length > 0 Then ID_bm = IIf(IsNumeric(drs(0)("ID_bm")), drs(0)("ID_bm"), -1)
                ' The time-slot table is passed as a copy of mdtTiets' current view, so any filter
                ' or sort on that view applies.
                mdtLichBanGiaoVien = mbllThoiKhoaBieu.LichBanGiaoVienFullGiaiDoan(mTu_ngay, mDen_ngay, ID_cb, ID_bm, mdtTiets.DefaultView.ToTable(), True)
            Else
                mdtLichBanGiaoVien = mbllThoiKhoaBieu.LichBanGiaoVienFullGiaiDoan(mTu_ngay, mDen_ngay, ID_cb, -1, mdtTiets.DefaultView.ToTable(), True)
            End If
            ' The table is renamed after the call so the grid always sees "dtGiaoVien", whatever
            ' name the business layer gave it.
            mdtLichBanGiaoVien.TableName = "dtGiaoVien"
            grcGiaoVien.DataSource = mdtLichBanGiaoVien
            grvGiaoVien.ViewCaption = "LỊCH GIÁO VIÊN TỪ " & mTu_ngay.ToString("dd/MM/yyyy") & " - " & mDen_ngay.ToString("dd/MM/yyyy")
            grvGiaoVien.BestFitColumns()
            colHo_ten.BestFit()
            colMa_cb.BestFit()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Load theo giá trị mặc định Ma_phong
    ''' </summary>
    ''' <param name="Tuan_thu"></param>
    ''' <param name="ID_phong"></param>
    ''' <remarks></remarks>
    Private Sub LoadLichPhongHoc(Tuan_thu As Integer, ID_phong As Integer)
        ' The page name is compared case-insensitively. On the single-room page, the room's
        ' schedule is laid out week by week across the mkhTuan weeks. Otherwise, the all-rooms
        ' busy grid is filled for the focused event.
        If TabPanePhong.SelectedPage.Name.ToString.ToLower = "tabLichBan1Phong".ToLower Then
            Dim Ma_phong As String = mbllThoiKhoaBieu.bllPhongHoc.Tim_Ten_phong(ID_phong)
            txtSo_phong.Text = Ma_phong

            Dim dt As DataTable = mbllThoiKhoaBieu.LichBanTheoPhongHocFullGiaiDoan(ID_phong, mkhTuan)

            ' The data source is cleared before formatgridviewphong clears and rebuilds the
            ' columns. It is then rebound so the grid binds to the new column set.
            grcLichBanCua1Phong.DataSource = Nothing

            formatgridviewphong()
            grcLichBanCua1Phong.DataSource = dt
            grvLichBanCua1Phong.ViewCaption = mbllThoiKhoaBieu.bllPhongHoc.TimThongTinBoSungPhong(ID_phong)
            grcLichBanCua1Phong.RefreshDataSource()
        Else

            Dim sk As Su_kienModel = mListSuKien.Where(Function(x) x.ID = mID And mID > 0).FirstOrDefault()
            ' The all-rooms view is keyed by the focused event mID, not by ID_phong.
            mdtLichBanPhongHoc = mbllThoiKhoaBieu.LichBanPhongHoc(mTu_ngay, mDen_ngay, mID, mdtTiets.DefaultView.ToTable(), False, True)
            mdtLichBanPhongHoc.TableName = "dtPhongHoc"
            grcPhongHoc.DataSource = mdtLichBanPhongHoc
            grvPhongHoc.ViewCaption = "LỊCH BẬN PHÒNG TỪ " & mTu_ngay.ToString("dd/MM/yyyy") & " - " & mDen_ngay.ToString("dd/MM/yyyy")
            grvPhongHoc.BestFitColumns()

        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the single-room grid's columns: hidden ID_phong and Cap_tiet, Thu at position 0,
    ''' Tiet at position 1, then one column per planned week.
    ''' </summary>
    Private Sub formatgridviewphong()
        grvLichBanCua1Phong.Columns.Clear()
        ' Cell merging is on, but only the Thu column allows it, so consecutive periods of the
        ' same day show one merged day cell.
        grvLichBanCua1Phong.OptionsView.AllowCellMerge = True

        Dim gcId_phong As New GridColumn()
        gcId_phong.Caption = "ID"
        gcId_phong.FieldName = "ID_phong"
        grvLichBanCua1Phong.Columns.Add(gcId_phong)
        gcId_phong.Visible = False
        gcId_phong.OptionsColumn.AllowMerge = DefaultBoolean.False

        Dim gcThu = New GridColumn()
        gcThu.Caption = "Thứ"
        gcThu.FieldName = "Thu"
        grvLichBanCua1Phong.Columns.Add(gcThu)
        gcThu.VisibleIndex = 0
        gcThu.OptionsColumn.AllowMerge = DefaultBoolean.True

        Dim gcCap_tiet As New GridColumn()
        gcCap_tiet.Caption = "Cặp tiết"
        gcCap_tiet.FieldName = "Cap_tiet"
        grvLichBanCua1Phong.Columns.Add(gcCap_tiet)
        gcCap_tiet.Visible = False
        gcCap_tiet.OptionsColumn.AllowMerge = DefaultBoolean.False

        Dim gcTiet As New GridColumn()
        gcTiet.Caption = "Tiết"
        gcTiet.FieldName = "Tiet"
        grvLichBanCua1Phong.Columns.Add(gcTiet)
        gcTiet.VisibleIndex = 1
        gcTiet.OptionsColumn.AllowMerge = DefaultBoolean.False

        ' sott is incremented before use, so the first week column gets VisibleIndex 2, right
        ' after Thu and Tiet.
        Dim sott As Integer = 1
        For i = 0 To mkhTuan.Count - 1
            sott += 1
            Dim gc As New GridColumn()
            gc.Caption = mkhTuan.KeHoachTuan(i).Tuan_thu
            ' Week columns bind to fields named "." plus the week plan ID. A week shows data only
            ' if the table has a column of exactly that name.
            gc.FieldName = "." & mkhTuan.KeHoachTuan(i).ID_kh_tuan
            grvLichBanCua1Phong.Columns.Add(gc)
            gc.VisibleIndex = sott
            gc.OptionsColumn.AllowMerge = DefaultBoolean.False
        Next

        grvLichBanCua1Phong.OptionsView.RowAutoHeight = False
        grvLichBanCua1Phong.RowHeight = 10
        grcLichBanCua1Phong.Refresh()

    End Sub
    ''' <summary>
    ''' Returns True when a block of sk.So_tiet periods starting at tiet would spill past the end of
    ''' the morning or afternoon session. With mTietCuoiSang = 5 and So_tiet = 3, tiet = 4 ends at 6
    ''' and returns True. A start beyond mTietCuoiChieu returns False, and thu is not used.
    ''' </summary>
    Private Function isNotTietOK(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer) As Boolean
        ' Blocks longer than 6 periods are never flagged here.
        If sk.So_tiet > 6 Then Return False
        Dim flag As Boolean = False
        If tiet <= mTietCuoiSang Then
            If tiet + sk.So_tiet - 1 > mTietCuoiSang Then
                flag = True
            End If
        End If
        If tiet > mTietCuoiSang And tiet <= mTietCuoiChieu Then
            ' Starting exactly on the last afternoon period is accepted, whatever the block
            ' length.
            If tiet = mTietCuoiChieu Then
                flag = False
            ElseIf tiet + sk.So_tiet - 1 > mTietCuoiChieu Then
                flag = True
            End If

        End If

        Return flag
    End Function

    ''' <summary>
    ''' Returns True when the slot conflicts for the event's teacher or room, as judged by the
    ''' business layer.
    ''' </summary>
    Private Function isTrungLich(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer) As Boolean
        ' A slot inside the event's own current span on its own day is never a conflict, so moving
        ' within its existing position is allowed.
        If thu = sk.Thu Then
            If tiet >= sk.Tiet And tiet <= sk.Tiet + sk.So_tiet - 1 Then
                Return False
            End If
        End If
        If Not mbllThoiKhoaBieu.isGiaoVienOK(sk, sk.ID_cb, thu, tiet) Then Return True
        If Not mbllThoiKhoaBieu.isPhongHocOK(sk, sk.ID_phong, thu, tiet, False) Then Return True
        Return False
    End Function
#End Region

#Region "Hàm kiểm tra trùng lịch"
    ''' <summary>
    ''' Linear search of mkhTuan for the week's start date. If no week matches, Nothing gives
    ''' DateTime.MinValue, which callers check for.
    ''' </summary>
    Private Function GetTuNgay(ByVal Nam As Integer, ByVal Tuan_thu As Integer) As DateTime
        For i As Integer = 0 To mkhTuan.Count - 1
            If mkhTuan.KeHoachTuan(i).Tuan_thu = Tuan_thu And mkhTuan.KeHoachTuan(i).Nam = Nam Then
                Return mkhTuan.KeHoachTuan(i).Tu_ngay
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Counterpart of GetTuNgay for the week's end date, with the same MinValue result when nothing
    ''' matches.
    ''' </summary>
    Private Function GetDenNgay(ByVal Nam As Integer, ByVal Tuan_thu As Integer) As DateTime
        For i As Integer = 0 To mkhTuan.Count - 1
            If mkhTuan.KeHoachTuan(i).Tuan_thu = Tuan_thu And mkhTuan.KeHoachTuan(i).Nam = Nam Then
                Return mkhTuan.KeHoachTuan(i).Den_ngay
            End If
        Next
        Return Nothing
    End Function

#Region "Kiểm tra trùng giáo viên - thời gian phạm vi - phòng học"
    ''' <summary>
    ''' Week-based teacher check. It turns the year/week bounds into dates through mkhTuan and then
    ''' applies the same in-memory overlap test as the date-based overload.
    ''' </summary>
    Private Function isTrungLichGiaoVien(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_nam As Integer, ByVal Den_nam As Integer, ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer) As Boolean
        ' A teacher ID shorter than 36 characters is treated as no teacher and never conflicts.
        If sk.ID_cb.Length < 36 Then Return False
        Dim Tu_ngay As DateTime = GetTuNgay(Tu_nam, Tu_tuan)
        Dim Den_ngay As DateTime = GetDenNgay(Den_nam, Den_tuan)
        ' If either week is not in mkhTuan, the check gives up and reports no conflict.
        If Tu_ngay = DateTime.MinValue Then Return False
        If Den_ngay = DateTime.MinValue Then Return False
        ' The periods overlap when each span starts no later than the other ends. For example, sk
        ' at tiet 3 with So_tiet 2 covers 3–4, and x at Tiet 4 with So_tiet 3 covers 4–6; since 3
        ' ≤ 6 and 4 ≥ 4, they clash. The dates must also overlap, inclusive at both ends, and sk's
        ' own entry is excluded by ID.
        Dim listteam As List(Of Su_kienModel) = mListSuKien.Where(Function(x) x.ID_cb = sk.ID_cb And x.ID <> sk.ID And x.Thu = thu And tiet <= x.Tiet + x.So_tiet - 1 And tiet + sk.So_tiet - 1 >= x.Tiet And x.Tu_ngay <= Den_ngay And x.Den_ngay >= Tu_ngay).ToList()
        If listteam.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Same test as the week overload, but on explicit dates. Only events already loaded in
    ''' mListSuKien are considered.
    ''' </summary>
    Private Function isTrungLichGiaoVien(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer, ByVal TuNgay As Date, ByVal DenNgay As Date) As Boolean
        If sk.ID_cb.Length < 36 Then Return False
        Dim listteam As List(Of Su_kienModel) = mListSuKien.Where(Function(x) x.ID_cb = sk.ID_cb And x.ID <> sk.ID And x.Thu = thu And tiet <= x.Tiet + x.So_tiet - 1 And tiet + sk.So_tiet - 1 >= x.Tiet And x.Tu_ngay <= DenNgay And x.Den_ngay >= TuNgay).ToList()
        If listteam.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reports a clash when any other event shares one of sk's classes, on the same day, with
    ''' overlapping periods and dates. It is skipped entirely unless chkCheckDieuKienPhamVi is
    ''' ticked, and an event with no classes never clashes.
    ''' </summary>
    Private Function isTrungPhamVi(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_ngay As DateTime, ByVal Den_ngay As DateTime) As Boolean
        If Not chkCheckDieuKienPhamVi.Checked Then Return False
        If sk.ID_lops.Count = 0 Then Return False

        For i As Integer = 0 To sk.ID_lops.Count - 1
            Dim ID_lop As Integer = sk.ID_lops(i)
            Dim listteam As List(Of Su_kienModel) = mListSuKien.Where(Function(x) x.ID_lops.Contains(ID_lop) And x.ID <> sk.ID And x.Thu = thu And tiet <= x.Tiet + x.So_tiet - 1 And tiet + sk.So_tiet - 1 >= x.Tiet And x.Tu_ngay <= Den_ngay And x.Den_ngay >= Tu_ngay).ToList()
            If listteam.Count > 0 Then
                ' It returns at the first class that has a clash, so the remaining classes are not
                ' checked.
                Return True
            End If
        Next
        Return False
    End Function

    Private Function isTrungLichPhongHoc(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer, ByVal TuNgay As Date, ByVal DenNgay As Date) As Boolean
        ' A room ID of 0 means no room is assigned, which can never clash.
        If sk.ID_phong = 0 Then Return False
        Dim listteam As List(Of Su_kienModel) = mListSuKien.Where(Function(x) x.ID_phong = sk.ID_phong And x.ID <> sk.ID And x.Thu = thu And tiet <= x.Tiet + x.So_tiet - 1 And tiet + sk.So_tiet - 1 >= x.Tiet And x.Tu_ngay <= DenNgay And x.Den_ngay >= TuNgay).ToList()

        If listteam.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Week-based room check. Unlike the teacher overload, it resolves dates from the
    ''' mdtKeHoachTuan table rather than mkhTuan, and a missing week reports no conflict.
    ''' </summary>
    Private Function isTrungLichPhongHoc(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_nam As Integer, ByVal Den_nam As Integer, ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer) As Boolean
        If sk.ID_phong = 0 Then Return False
        Dim TuNgay As Date
        Dim DenNgay As Date
        Dim drs As DataRow() = mdtKeHoachTuan.Select("Nam = " & Tu_nam & " AND Tuan_thu = " & Tu_tuan)
        If drs.Length > 0 Then
            ' The cell is converted to Date through its string form because of the implicit
            ' conversion into a Date variable.
            TuNgay = drs(0)("Tu_ngay").ToString
        Else
            Return False
        End If
        drs = mdtKeHoachTuan.Select("Nam = " & Den_nam & " AND Tuan_thu = " & Den_tuan)
        If drs.Length > 0 Then
            DenNgay = drs(0)("Den_ngay").ToString
        Else
            Return False
        End If
        Dim listteam As List(Of Su_kienModel) = mListSuKien.Where(Function(x) x.ID_phong = sk.ID_phong And x.ID <> sk.ID And x.Thu = thu And tiet <= x.Tiet + x.So_tiet - 1 And tiet + sk.So_tiet - 1 >= x.Tiet And x.Tu_ngay <= DenNgay And x.Den_ngay >= TuNgay).ToList()
        If listteam.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Reports whether day Thu falls on a holiday row whose week range overlaps sk's
    ''' Tu_tuan–Den_tuan. A missing or empty holiday table means no clash.
    ''' </summary>
    Private Function isTrungNgayNghi(ByVal sk As Su_kienModel, ByVal Thu As Integer) As Boolean
        If IsNothing(mdtLichBanNgayNghi) Then Return False
        If mdtLichBanNgayNghi.Rows.Count = 0 Then Return False
        ' Thus holds day numbers as text, and the day is matched as a substring with Like.
        Dim drs As DataRow() = mdtLichBanNgayNghi.Select("(Thus Like '%" & Thu & "%') AND (Tu_tuan <= " & sk.Den_tuan & " And Den_tuan >= " & sk.Tu_tuan & ")")
        If drs.Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region


#Region "Hàm isMessage báo chi tiết : ví dụ ai trùng lịch"
    ''' <summary>
    ''' Thin wrappers follow: each one passes its arguments to mbllThoiKhoaBieu and returns that
    ''' method's explanatory text unchanged.
    ''' </summary>
    Private Function isTrungLichGiaoVienMessage(ByVal sk As Su_kienModel, ByVal ID_cb As String, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_ngay As DateTime, ByVal Den_ngay As DateTime) As String
        Return mbllThoiKhoaBieu.isGiaoVienOK_Message(sk, ID_cb, thu, tiet, Tu_ngay, Den_ngay)
    End Function
    ''' <summary>
    ''' Nguyên nhân trùng lịch do phân quyền:chưa mở cơ sở hiện tại cho giáo viên
    ''' Nhận nhắc khi giáo viên chưa login vào cơ sở hiện tại
    ''' </summary>
    ''' <param name="sk"></param>
    ''' <param name="ID_cb"></param>
    ''' <param name="thu"></param>
    ''' <param name="tiet"></param>
    ''' <param name="Tu_ngay"></param>
    ''' <param name="Den_ngay"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function isKiemTraCoSoGiaoVienMessage(ByVal sk As Su_kienModel, ByVal ID_cb As String, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_ngay As DateTime, ByVal Den_ngay As DateTime) As String
        Return mbllThoiKhoaBieu.isGiaoVienCoSoOK_Message(sk, ID_cb, thu, tiet, Tu_ngay, Den_ngay)
    End Function
    ''' <summary>
    ''' It ignores any caller range and always uses the form's mTu_ngay–mDen_ngay.
    ''' </summary>
    Private Function isTrungLichPhamViMessage(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer) As String
        Return mbllThoiKhoaBieu.isPhamViOK_Message(sk, thu, tiet, mTu_ngay, mDen_ngay)
    End Function

    ''' <summary>
    ''' The state of ckSucChua is forwarded, so the room message depends on that checkbox as well as
    ''' on the slot.
    ''' </summary>
    Private Function isTrungLichPhongHocMessage(ByVal sk As Su_kienModel, ByVal ID_phong As Integer, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer) As String
        Return mbllThoiKhoaBieu.isPhongHocOK_Message(sk, ID_phong, thu, tiet, Tu_tuan, Den_tuan, ckSucChua.Checked)
    End Function

    ''' <summary>
    ''' Date-range overload of the room message, forwarding ckSucChua in the same way.
    ''' </summary>
    Private Function isTrungLichPhongHocMessage(ByVal sk As Su_kienModel, ByVal ID_phong As Integer, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_ngay As DateTime, ByVal Den_ngay As DateTime) As String
        Return mbllThoiKhoaBieu.isPhongHocOK_Message(sk, ID_phong, thu, tiet, Tu_ngay, Den_ngay, ckSucChua.Checked)
    End Function

#End Region
#End Region

End Class
