' Fills the manual-scheduling form's grids for the selected credit class and event, and supplies
' the conflict checks those grids use. LoadLopTinChi binds grcSuKien to a DataTable of the class's
' events. LoadLich reads that table back to build the period-by-day grid grcTKB, then calls
' LoadLichPhamVi, which reads it again to summarise every event of the related classes in
' grcLichDaoTao. All of them share mListSuKien, the selected IDs mID and mID_lop_tc, and the day
' and period bounds. In the models, days and periods are zero-based; the grids show day + 2 and
' period + 1.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports ESS.Bussines

Partial Public Class frmXepLichThuCong_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must run before LoadLich and LoadLichPhamVi, because both cast grcSuKien.DataSource back to
    ''' a DataTable and look up each row's ID in mListSuKien.
    ''' </summary>
    Private Sub LoadLopTinChi()
        Dim dtSuKien = New DataTable
        dtSuKien.TableName = "dtSuKien"
        dtSuKien.Columns.Add("ID_lop_tc", GetType(Integer))
        dtSuKien.Columns.Add("Ten_lop_tc", GetType(String))
        dtSuKien.Columns.Add("ID", GetType(Integer))
        dtSuKien.Columns.Add("Tu_tuan", GetType(Integer))
        dtSuKien.Columns.Add("Den_tuan", GetType(Integer))
        dtSuKien.Columns.Add("ID_cb", GetType(Integer))
        dtSuKien.Columns.Add("ID_phong", GetType(Integer))
        dtSuKien.Columns.Add("So_tiet", GetType(Integer))
        dtSuKien.Columns.Add("Buoi_hoc", GetType(String))
        dtSuKien.Columns.Add("So_phong", GetType(String))
        dtSuKien.Columns.Add("Ho_ten", GetType(String))
        dtSuKien.Columns.Add("Ten_mon", GetType(String))
        dtSuKien.Columns.Add("Dang_hoc", GetType(String))

        ' With no matching class, no rows are added, but the empty table is still bound so the
        ' readers get a valid DataTable.
        Dim mLopTinChi = mListLopTinChi.Where(Function(x) x.ID_lop_tc = mID_lop_tc).FirstOrDefault
        If Not IsNothing(mLopTinChi) Then
            ' Each later OrderBy becomes the primary key, and LINQ OrderBy is stable, so the list
            ' ends up ordered by Tiet, then Thu, then Tu_tuan; the view sort below decides the row
            ' order that is finally shown.
            Dim _SuKien = mListSuKien.Where(Function(x) x.ID_lop_tc = mID_lop_tc).OrderBy(Function(x) x.Tu_tuan).OrderBy(Function(x) x.Thu).OrderBy(Function(x) x.Tiet).ToList
            For Each sk In _SuKien
                Dim r As DataRow = dtSuKien.NewRow
                Dim Tuan_thu = GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue)
                r("ID_lop_tc") = sk.ID_lop_tc
                r("Ten_lop_tc") = mLopTinChi.Ten_lop_tc
                r("ID_cb") = sk.ID_cb
                r("ID_phong") = sk.ID_phong
                r("Ho_ten") = sk.Ho_ten
                r("Ten_mon") = mLopTinChi.Ten_mon
                r("ID") = sk.ID
                If sk.isXep = True Then
                    ' Thu and Tiet are zero-based, so Thu=0, Tiet=2, So_tiet=3 gives "Thứ: 2,
                    ' tiết: 3-5". Unscheduled events get an empty text.
                    r("Buoi_hoc") = "Thứ: " & sk.Thu + 2 & ", tiết: " & sk.Tiet + 1 & "-" & sk.Tiet + sk.So_tiet
                Else
                    r("Buoi_hoc") = String.Empty
                End If
                ' The shown weeks are converted, but the status test below compares the raw
                ' Tu_tuan and Den_tuan with Tuan_thu.
                r("Tu_tuan") = ConvertTuanThu_OISP_ToNamViet(sk.Tu_tuan)
                r("Den_tuan") = ConvertTuanThu_OISP_ToNamViet(sk.Den_tuan)
                r("So_tiet") = sk.So_tiet
                r("So_phong") = sk.So_phong

                ' The current week is checked against the event's inclusive week range. With range
                ' 3..8, week 5 gives "Hiện tại", week 9 gives the past label and week 2 the future
                ' label.
                If Tuan_thu >= sk.Tu_tuan And Tuan_thu <= sk.Den_tuan Then
                    r("Dang_hoc") = "Hiện tại"
                ElseIf Tuan_thu > sk.Den_tuan Then
                    r("Dang_hoc") = "Những tuần trước"
                ElseIf Tuan_thu < sk.Tu_tuan Then
                    r("Dang_hoc") = "Những tuần tới"
                End If
                dtSuKien.Rows.Add(r)
            Next
        End If
        Dim dvLopTinChi = dtSuKien.DefaultView
        dvLopTinChi.Sort = "Dang_hoc, Tu_tuan"
        ' ToTable copies the rows in the view's sorted order, so the bound DataTable is already
        ' sorted and grid row i matches display number i + 1 in LoadLich.
        grcSuKien.DataSource = dvLopTinChi.ToTable
    End Sub
    ''' <summary>
    ''' Builds one row per period and four columns per day for the event mID: a teacher-conflict
    ''' flag, a display cell, a session-boundary flag and a room-conflict flag.
    ''' </summary>
    Private Sub LoadLich()
        Try
            Dim Tuan_thu = GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue)

            ' Rebuilds the business layer's teacher and room schedules before any cell is
            ' evaluated.
            mbllThoiKhoaBieu.KhoiTaoLichGiaoVien()
            mbllThoiKhoaBieu.KhoiTaoLichPhongHoc()

            Dim mSuKien = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault
            Dim dtTKB = New DataTable
            If Not IsNothing(mSuKien) Then
                dtTKB.TableName = "dtTKB"
                dtTKB.Columns.Add("Tiet", GetType(String))

                For thu = mThu_bat_dau To mThu_ket_thuc
                    dtTKB.Columns.Add("Thu_" & thu.ToString, GetType(Boolean))
                    dtTKB.Columns.Add("Thu_" & thu.ToString & "_show", GetType(String))
                    dtTKB.Columns.Add("Thu_" & thu.ToString & "_checktiet", GetType(String))
                    dtTKB.Columns.Add("Thu_" & thu.ToString & "_checkphong", GetType(Boolean))
                Next

                For tiet = mTiet_bat_dau To mTiet_ket_thuc
                    Dim r As DataRow = dtTKB.NewRow
                    For thu = mThu_bat_dau To mThu_ket_thuc
                        ' Tiet is stored as a 1-based string; the Select on "Tiet='n'" below
                        ' depends on this format.
                        r("Tiet") = (tiet + 1).ToString
                        ' Each cell asks whether the selected event, if it started at this day and
                        ' period, would clash with another scheduled event of the same teacher.
                        If isTrungLichGiaoVien(mSuKien, thu, tiet) = True Then
                            r("Thu_" & thu.ToString) = True
                        Else
                            r("Thu_" & thu.ToString) = False
                        End If

                        ' Flags start periods where the event's length would run past its session
                        ' boundary.
                        If isNotTietOK(mSuKien, thu, tiet) = True Then
                            r("Thu_" & thu.ToString & "_checktiet") = True
                        Else
                            r("Thu_" & thu.ToString & "_checktiet") = False
                        End If

                        If isTrungLichPhongHoc(mSuKien, thu, tiet) = True Then
                            r("Thu_" & thu.ToString & "_checkphong") = True
                        Else
                            r("Thu_" & thu.ToString & "_checkphong") = False
                        End If

                    Next
                    dtTKB.Rows.Add(r)
                Next

                ' Stamps each scheduled event's grid position (i + 1) into the _show cells it
                ' occupies. For row index 0 with Thu=1, Tiet=2, So_tiet=3, rows "3", "4" and "5"
                ' get Thu_1_show = "1".
                Dim dtSuKien As DataTable = grcSuKien.DataSource
                For i = 0 To dtSuKien.Rows.Count - 1
                    ' A non-numeric ID becomes -1, so that row matches no event and is skipped.
                    Dim id As Integer = IIf(IsNumeric(dtSuKien.Rows(i)("ID")) = True, dtSuKien.Rows(i)("ID"), -1)
                    Dim SK = mListSuKien.Where(Function(x) x.ID = id).FirstOrDefault
                    If Not IsNothing(SK) Then
                        For t = mTiet_bat_dau To mTiet_ket_thuc
                            If SK.isXep = True AndAlso t >= SK.Tiet AndAlso t <= SK.Tiet + SK.So_tiet - 1 Then
                                Dim dr As DataRow() = dtTKB.Select("Tiet='" & t + 1 & "'")
                                ' Events on days outside mThu_bat_dau..mThu_ket_thuc have no _show
                                ' column and are not stamped.
                                If dr.Length > 0 And dtTKB.Columns.Contains("Thu_" & SK.Thu & "_show") Then
                                    dr(0)("Thu_" & SK.Thu.ToString & "_show") = (i + 1).ToString
                                End If
                            End If
                        Next
                    End If
                Next

                grcTKB.DataSource = dtTKB
            Else
                grcTKB.DataSource = Nothing
            End If
            ' Runs whether or not an event was selected, so the overview grid is always refreshed.
            Call LoadLichPhamVi()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' Lists every event of every class linked to the events in grcSuKien, one row each, with text
    ''' only in that event's day column. It then sets each day header to a count and a colour.
    ''' Exceptions are caught with no message.
    ''' </summary>
    Private Sub LoadLichPhamVi()
        Try
            Dim mSuKien As Su_kienModel
            Dim dtTKB = New DataTable
            dtTKB.Columns.Add("Ten_mon")
            For thu = mThu_bat_dau To mThu_ket_thuc
                dtTKB.Columns.Add("Thu_" & thu)
                dtTKB.Columns.Add("Thu_" & thu & "_hide")
            Next
            Dim dr As DataRow = dtTKB.NewRow
            Dim dtSuKien As DataTable = grcSuKien.DataSource
            mSuKien = New Su_kienModel
            ' Gathers the distinct class IDs from each event's ID_lops.
            Dim ID_lop_tcs As List(Of Integer) = New List(Of Integer)
            For i = 0 To dtSuKien.Rows.Count - 1
                Dim id As Integer = IIf(IsNumeric(dtSuKien.Rows(i)("ID")) = True, dtSuKien.Rows(i)("ID"), -1)
                ' After the loop, mSuKien holds the lookup result for the last grid row, and its
                ' ID_mon is the one compared below. If the grid has no rows, it stays the new
                ' empty model.
                mSuKien = mListSuKien.Where(Function(x) x.ID = id).FirstOrDefault
                If Not IsNothing(mSuKien) Then
                    'kiem tra ID_lop_tc
                    For Each ID_lop_tc In mSuKien.ID_lops
                        If Not ID_lop_tcs.Contains(ID_lop_tc) Then
                            ID_lop_tcs.Add(ID_lop_tc)
                        End If
                    Next
                End If
            Next
            Dim listSuKien As List(Of Su_kienModel) = New List(Of Su_kienModel)
            For Each ID_lop_tc In ID_lop_tcs
                Dim _listSuKien As List(Of Su_kienModel) = mListSuKien.Where(Function(x) x.ID_lop_tc = ID_lop_tc).ToList
                For Each sk In _listSuKien
                    ' An event reached through more than one class ID is added once.
                    If Not listSuKien.Contains(sk) Then
                        listSuKien.Add(sk)
                    End If
                Next
            Next
            For Each SK In listSuKien
                Dim r1 As DataRow = dtTKB.NewRow
                ' The category is first set from isMonChung; a matching ID_mon then overrides it
                ' with SU_KIEN_CUNG_MON.
                If SK.isMonChung = False Then
                    r1("Thu_" & SK.Thu & "_hide") = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CHUNG_CUNG_NHOM_LOP.ToString
                End If
                If SK.isMonChung = True Then
                    r1("Thu_" & SK.Thu & "_hide") = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_NHOM_LOP.ToString
                End If

                r1("Ten_mon") = SK.Ten_mon
                If SK.ID_mon = mSuKien.ID_mon Then
                    r1("Thu_" & SK.Thu & "_hide") = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_MON.ToString
                End If

                ' For example, Tiet=2 with So_tiet=3 shows "Tiết: 3-5".
                r1("Thu_" & SK.Thu) = SK.Ten_lop_tc & vbCrLf & "Tiết: " & SK.Tiet + 1 & "-" & SK.So_tiet + SK.Tiet & vbCrLf & "P: " & SK.So_phong
                dtTKB.Rows.Add(r1)
            Next

            grcLichDaoTao.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
            grcLichDaoTao.LookAndFeel.UseDefaultLookAndFeel = False
            grvLichDaoTao.ColumnPanelRowHeight = 50
            ' dr is a scratch row that is never added to dtTKB. It holds each day's count and the
            ' strongest category. The ranking is SU_KIEN_CUNG_MON, then SU_KIEN_CUNG_NHOM_LOP,
            ' then SU_KIEN_CHUNG_CUNG_NHOM_LOP.
            For thu = mThu_bat_dau To mThu_ket_thuc
                dr("Thu_" & thu) = 0
                ' SU_KIEN_CUNG_MON rows are always counted; a lower category is counted only while
                ' it does not fall below what is already recorded. For rows CHUNG, CUNG_NHOM_LOP,
                ' CHUNG on one day, the count ends at 2 and the category at CUNG_NHOM_LOP. Rows
                ' without text for this day read as "" and are ignored.
                For i = 0 To dtTKB.Rows.Count - 1
                    If dtTKB.Rows(i)("Thu_" & thu & "_hide").ToString = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_MON.ToString Then
                        dr("Thu_" & thu & "_hide") = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_MON.ToString
                        dr("Thu_" & thu) += 1
                    ElseIf dtTKB.Rows(i)("Thu_" & thu & "_hide").ToString = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_NHOM_LOP.ToString And (dr("Thu_" & thu & "_hide").ToString = "" Or dr("Thu_" & thu & "_hide").ToString = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CHUNG_CUNG_NHOM_LOP.ToString) Then
                        dr("Thu_" & thu & "_hide") = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_NHOM_LOP.ToString
                        dr("Thu_" & thu) += 1
                    ElseIf dtTKB.Rows(i)("Thu_" & thu & "_hide").ToString = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CHUNG_CUNG_NHOM_LOP.ToString And dr("Thu_" & thu & "_hide").ToString = "" Then
                        dr("Thu_" & thu & "_hide") = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CHUNG_CUNG_NHOM_LOP.ToString
                        dr("Thu_" & thu) += 1
                    End If
                Next
                Dim test As String = dr("Thu_" & thu & "_hide").ToString
                ' The designer grid must already have a column named Thu_n for each day. Its
                ' caption becomes the count, and its header is red, yellow or violet by category.
                Dim col As GridColumn = grvLichDaoTao.Columns("Thu_" & thu)
                col.Caption = dr("Thu_" & thu)
                If test = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_MON.ToString Then
                    col.AppearanceHeader.BackColor = Color.Red
                    col.AppearanceHeader.BackColor2 = Color.Red
                End If
                If test = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_NHOM_LOP.ToString Then
                    col.AppearanceHeader.BackColor = Color.Yellow
                    col.AppearanceHeader.BackColor2 = Color.Yellow
                End If
                If test = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CHUNG_CUNG_NHOM_LOP.ToString Then
                    col.AppearanceHeader.BackColor = Color.Violet
                    col.AppearanceHeader.BackColor2 = Color.Violet
                End If
            Next
            grcLichDaoTao.DataSource = dtTKB
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the teacher's busy table in mdtLichBanGiaoVien as well as showing it in grcGiaoVien.
    ''' </summary>
    Private Sub LoadLichGiaoVien(Tuan_thu As Integer, ID_cb As String)
        mdtLichBanGiaoVien = mbllThoiKhoaBieu.LichBanGiaoVien(Tuan_thu, ID_cb, -1)
        mdtLichBanGiaoVien.TableName = "dtGiaoVien"
        grcGiaoVien.DataSource = mdtLichBanGiaoVien
        grvGiaoVien.BestFitColumns()
        colHo_ten.BestFit()
        colMa_gv.BestFit()
    End Sub

    ''' <summary>
    ''' Keeps the room's busy table in mdtLichBanPhongHoc as well as showing it in grcPhongHoc.
    ''' </summary>
    Private Sub LoadLichPhongHoc(Tuan_thu As Integer, ID_phong As Integer)
        mdtLichBanPhongHoc = mbllThoiKhoaBieu.LichBanPhongHoc(Tuan_thu, ID_phong)
        mdtLichBanPhongHoc.TableName = "dtPhongHoc"
        grcPhongHoc.DataSource = mdtLichBanPhongHoc
        grvPhongHoc.BestFitColumns()
    End Sub


    ''' <summary>
    ''' Sessions span zero-based periods 0–5, 6–11 and 12 up to 14. Starting at tiet 4 with So_tiet
    ''' 3 ends at 6 &gt; 5, so it returns True; starting at 13 with length 3 ends at 15 &gt; 14,
    ''' also True. thu does not affect the result.
    ''' </summary>
    Private Function isNotTietOK(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer) As Boolean
        If tiet <= 5 And tiet + sk.So_tiet - 1 > 5 Then
            Return True
        ElseIf tiet > 5 And tiet <= 11 And tiet + sk.So_tiet - 1 > 11 Then
            Return True
        ElseIf tiet > 11 And tiet <= 17 And tiet + sk.So_tiet - 1 > 14 Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' The event's own current slot never counts as a conflict. Any other slot is checked against
    ''' the business layer's teacher check first, then its room check.
    ''' </summary>
    Private Function isTrungLich(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer) As Boolean
        'kiem tra thu tiet trong tab chinh - TKB chinh
        If thu = sk.Thu Then
            If tiet >= sk.Tiet And tiet <= sk.Tiet + sk.So_tiet - 1 Then
                Return False
            End If
        End If

        'kiem tra gv
        If mbllThoiKhoaBieu.isGiaoVienOK(sk, sk.ID_cb, thu, tiet) = False Then
            Return True
        End If
        'kiem tra phong
        If mbllThoiKhoaBieu.isPhongHocOK(sk, sk.ID_phong, thu, tiet, False) = False Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' An event with ID_cb 0 has no teacher and never conflicts. Otherwise, the test matches other
    ''' scheduled events (ID not mID) on the same day whose period ranges and week ranges both
    ''' overlap. For example, start 4 with length 3 covers 4–6 and overlaps an event at Tiet 6 with
    ''' length 2; weeks 5–10 overlap 1–5.
    ''' </summary>
    Private Function isTrungLichGiaoVien(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer) As Boolean
        If sk.ID_cb = 0 Then
            Return False
        Else
            Dim listSK = mListSuKien.Where(Function(x) x.ID <> mID AndAlso x.isXep = True AndAlso x.ID_cb = sk.ID_cb AndAlso x.Thu = thu AndAlso tiet <= x.Tiet + x.So_tiet - 1 AndAlso tiet + sk.So_tiet - 1 >= x.Tiet AndAlso x.Tu_tuan <= sk.Den_tuan AndAlso x.Den_tuan >= sk.Tu_tuan).ToList
            If listSK.Count > 0 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Uses the same overlap rules as isTrungLichGiaoVien but matches on ID_phong; ID_phong 0 never
    ''' conflicts.
    ''' </summary>
    Private Function isTrungLichPhongHoc(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer) As Boolean
        'kiem tra phong
        If sk.ID_phong = 0 Then
            Return False
        Else
            Dim listSK = mListSuKien.Where(Function(x) x.ID <> mID AndAlso x.isXep = True AndAlso x.ID_phong = sk.ID_phong AndAlso x.Thu = thu AndAlso tiet <= x.Tiet + x.So_tiet - 1 AndAlso tiet + sk.So_tiet - 1 >= x.Tiet AndAlso x.Tu_tuan <= sk.Den_tuan AndAlso x.Den_tuan >= sk.Tu_tuan).ToList
            If listSK.Count > 0 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns the business layer's teacher message for the form's week range mTu_tuan to
    ''' mDen_tuan.
    ''' </summary>
    Private Function isTrungLichGiaoVienMessage(ByVal sk As Su_kienModel, ByVal ID_cb As String, ByVal thu As Integer, ByVal tiet As Integer) As String

        'kiem tra gv
        Dim strGiaoVien = mbllThoiKhoaBieu.isGiaoVienOK_Message(sk, ID_cb, thu, tiet, mTu_tuan, mDen_tuan)

        Return strGiaoVien
    End Function

    ''' <summary>
    ''' Returns the business layer's room message; the call passes fixed arguments instead of the
    ''' form's week range.
    ''' </summary>
    Private Function isTrungLichPhongHocMessage(ByVal sk As Su_kienModel, ByVal ID_phong As Integer, ByVal thu As Integer, ByVal tiet As Integer) As String
        Dim strPhongHoc = mbllThoiKhoaBieu.isPhongHocOK_Message(sk, ID_phong, thu, tiet, 0, 100, True)
        Return strPhongHoc
    End Function
End Class
