' Builds the data behind the scheduling form's side grids and answers the conflict questions asked
' when a session is placed. When the focused session changes, the focused-row handler copies its
' ID, course section, week range, room and lecturer into shared fields. It then loads the room
' schedule (only when a room is set), the lecturer schedule and the main timetable, in that order.
' LoadLichPhamVi gathers the sessions of the class groups linked to the focused section into one
' row per section, with a column pair per weekday, and ranks the rows by how their weeks relate to
' the focused session. The isTrung functions test a proposed day and period against the in-memory
' session list or the business layer, and the Message functions hand the same question to the
' business layer for a text answer.
Imports ESS.Bussines
Imports ESS.Utility
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors

Partial Public Class frmXepLichThuCong_New_List
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs mThu_bat_dau, mThu_ket_thuc, mTu_tuan and mDen_tuan to be set already, and overwrites
    ''' mID from the focused row. The grid's data source is assigned only at the very end, so any
    ''' exception shows a message and leaves the grid as it was.
    ''' </summary>
    Private Sub LoadLichPhamVi()
        Try
            Dim mdtPhamVi As New DataTable
            mID = grvSuKien.GetFocusedDataRow.Item("ID")
            mdtPhamVi.Columns.Add("Ten_mon")
            mdtPhamVi.Columns.Add("ID_lop_tc")
            ' Holds the name of the weekday column whose cell contains the focused session.
            mdtPhamVi.Columns.Add("isFocused", GetType(String))
            mdtPhamVi.Columns.Add("STT", GetType(Integer))
            Dim totalColummn As Integer
            ' This is the number of day columns; for example, days 2 to 7 give 6. It is the base
            ' of the STT weights: an overlapping session adds 6*7=42, an earlier one adds 7 and a
            ' later one adds 1, and rows are later sorted by that total, highest first.
            totalColummn = mThu_ket_thuc - mThu_bat_dau + 1
            For i As Integer = mThu_bat_dau To mThu_ket_thuc
                ' Each day gets a visible text column Thu_i and a hidden Thu_i_hide column, which
                ' stores the relation marker for that cell.
                mdtPhamVi.Columns.Add("Thu_" & i)
                mdtPhamVi.Columns.Add("Thu_" & i & "_hide")
            Next

            Dim rowNew As DataRow
            rowNew = mdtPhamVi.NewRow


            Dim mdtSuKien As DataTable
            mdtSuKien = grcSuKien.DataSource

            Dim obj_Su_Kien_Dang_Xep As New Su_kienModel
            ' Stops without touching the grid if the focused ID is not in mListSuKien.
            obj_Su_Kien_Dang_Xep = (From h In mListSuKien
                                    Where h.ID = mID).FirstOrDefault
            If IsNothing(obj_Su_Kien_Dang_Xep) Then
                Exit Sub
            End If
            Dim lst_ID_lops As New List(Of Integer)
            ' The candidates are sessions whose ID_lop_tc equals one of the focused section's
            ' ID_lops values. When the section is not in mListLopTinChi, the list stays empty and
            ' the grid gets an empty table.
            Dim ID_lop_tc As Integer = grvSuKien.GetFocusedRow()("ID_lop_tc")
            Dim objLop = (From lop In mListLopTinChi
                          Where lop.ID_lop_tc = ID_lop_tc).FirstOrDefault
            If Not IsNothing(objLop) Then
                lst_ID_lops = objLop.ID_lops
            End If
            Dim lstSuKien As New List(Of Su_kienModel)
            For Each idlop In lst_ID_lops
                Dim lstSuKien_tmp = (From ht In mListSuKien
                                     Where ht.ID_lop_tc = idlop).ToList
                For Each ht In lstSuKien_tmp
                    ' Keeps a session from being added twice when ID_lops repeats a value.
                    If (Not lstSuKien.Contains(ht)) Then
                        lstSuKien.Add(ht)
                    End If
                Next

            Next
            For Each sk In lstSuKien

                Dim iNewRow As DataRow
                iNewRow = mdtPhamVi.NewRow
                ' Rows are kept one per course section: an existing row is found by ID_lop_tc and
                ' reused, so several sessions of one section add to the same cells and the same
                ' STT total.
                Dim row_find() = mdtPhamVi.Select("ID_lop_tc='" & sk.ID_lop_tc & "'")

                Dim IsNewRow As Boolean = True
                If row_find.Length > 0 Then
                    iNewRow = row_find(0)
                    IsNewRow = False
                End If

                iNewRow("Ten_mon") = sk.Ten_mon

                If Not IsNumeric(iNewRow("STT")) Then
                    iNewRow("STT") = 0
                End If

                ' An unplaced session, with a negative Thu, skips the rest of the loop. If its
                ' section had no row yet, none is added, because rows are only added at the bottom
                ' of the loop.
                If sk.Thu < 0 Then Continue For

                'Tô màu những tiết trước và sau phạm vi của sự kiện đang chọn

                'Với những tiet_trung của 1 sự kiện. Chỉ đếm là 1. Không đếm theo tiet_trung
                If sk.isMonChung = False And Not (IsNumeric(iNewRow("Thu_" & sk.Thu & "_hide"))) And sk.Tu_tuan <= obj_Su_Kien_Dang_Xep.Den_tuan And sk.Den_tuan >= obj_Su_Kien_Dang_Xep.Tu_tuan Then
                    ' A session that is not shared, and whose weeks overlap the focused session's,
                    ' is marked same-group. For example, weeks 3-8 against 6-10 overlap, since
                    ' 3<=10 and 8>=6.
                    iNewRow("Thu_" & sk.Thu & "_hide") = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CHUNG_CUNG_NHOM_LOP.ToString
                    iNewRow("STT") += totalColummn * (totalColummn + 1)
                End If

                ' A session ending before mTu_tuan is marked earlier, unless the cell already
                ' carries the same-group marker. The weight totalColummn+1 is added in both cases.
                If sk.Den_tuan < mTu_tuan And Not (IsNumeric(iNewRow("Thu_" & sk.Thu & "_hide"))) Then
                    If iNewRow("Thu_" & sk.Thu & "_hide").ToString <> EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CHUNG_CUNG_NHOM_LOP.ToString Then
                        iNewRow("Thu_" & sk.Thu & "_hide") = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_TRUOC.ToString
                    End If
                    iNewRow("STT") += totalColummn + 1
                End If



                ' This mirrors the earlier-session case for sessions starting after mDen_tuan,
                ' with weight 1.
                If sk.Tu_tuan > mDen_tuan And Not (IsNumeric(iNewRow("Thu_" & sk.Thu & "_hide"))) Then
                    If iNewRow("Thu_" & sk.Thu & "_hide").ToString <> EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CHUNG_CUNG_NHOM_LOP.ToString Then
                        iNewRow("Thu_" & sk.Thu & "_hide") = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_SAU.ToString
                    End If
                    iNewRow("STT") += 1
                End If

                'Nếu thông tin rỗng
                If iNewRow("Thu_" & sk.Thu).ToString.Trim = String.Empty Then
                    ' Periods are shown 1-based: Tiet 0 with So_tiet 3 prints "Tiết: 1-3",
                    ' followed by the in-term week range and the room.
                    iNewRow("Thu_" & sk.Thu) = sk.Ten_lop_tc & vbCrLf & "Tiết: " & (sk.Tiet + 1) & "-" & (sk.So_tiet + sk.Tiet) & "(Tuần:" & sk.Tu_tuan_trong_dot & "-" & sk.Den_tuan_trong_dot & ")" & vbCrLf & "P: " & sk.So_phong
                Else
                    ' A second session on the same day is appended below a dashed separator, so
                    ' one cell can list several sessions.
                    iNewRow("Thu_" & sk.Thu) = iNewRow("Thu_" & sk.Thu).ToString.Trim & vbCrLf & "-----------" & vbCrLf & sk.Ten_lop_tc & vbCrLf & "Tiết: " & (sk.Tiet + 1) & "-" & (sk.So_tiet + sk.Tiet) & "(Tuần:" & sk.Tu_tuan_trong_dot & "-" & sk.Den_tuan_trong_dot & ")" & vbCrLf & "P: " & sk.So_phong
                End If

                iNewRow("Thu_" & sk.Thu) = iNewRow("Thu_" & sk.Thu).ToString.Trim

                'Kiểm tra là focused
                If sk.ID = mID And sk.Thu >= 0 And sk.Tiet >= 0 Then
                    ' Flags the day column only when the focused session has both a day and a
                    ' period.
                    iNewRow("isFocused") = "Thu_" & sk.Thu.ToString
                End If
                If IsNewRow Then
                    iNewRow("ID_lop_tc") = sk.ID_lop_tc
                    ' A new row joins the table here, after its cells are filled, and only once,
                    ' since later sessions of the section find it through Select.
                    mdtPhamVi.Rows.Add(iNewRow)
                End If

            Next

            grcLichDaoTao.LookAndFeel.UseDefaultLookAndFeel = True
            grvLichDaoTao.ColumnPanelRowHeight = 15


            ' DefaultView plus ToTable yields a new table in STT-descending order, so the grid
            ' shows the most related sections first.
            Dim dv As DataView = mdtPhamVi.DefaultView
            dv.Sort = "STT DESC"
            Dim sortedDT As DataTable = dv.ToTable
            mdtPhamVi = sortedDT

            grcLichDaoTao.DataSource = mdtPhamVi

        Catch ex As Exception

            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try

    End Sub


    ''' <summary>
    ''' With the department box ticked, the lecturer schedule is narrowed to the department of the
    ''' focused session's subject, looked up in mdtMon. A missing subject row or a non-numeric ID_bm
    ''' gives -1, the same value passed when the box is unticked.
    ''' </summary>
    Private Sub LoadLichGiaoVien(ByVal Tuan_thu As Integer, ByVal ID_cb As String)

        Try

            If ckGiaoVienBoMon.Checked = True Then
                Dim ID_mon As Integer = grvSuKien.GetFocusedDataRow.Item("ID_mon")
                Dim rowFindMon() As DataRow = mdtMon.Select("ID_mon='" & ID_mon & "'")
                Dim ID_bm As Integer = -1
                If rowFindMon.Length > 0 Then
                    ID_bm = IIf(IsNumeric(rowFindMon(0)("ID_bm")), rowFindMon(0)("ID_bm"), -1)
                End If

                mdtLichBanGiaoVien = mbllThoiKhoaBieu.LichBanGiaoVien(Tuan_thu, ID_cb, ID_bm)

            Else
                mdtLichBanGiaoVien = mbllThoiKhoaBieu.LichBanGiaoVien(Tuan_thu, ID_cb, -1)

            End If

            mdtLichBanGiaoVien.TableName = "dtGiaoVien"

            grcGiaoVien.DataSource = mdtLichBanGiaoVien
            ' Column widths are fitted after binding so they match the new data.
            grvGiaoVien.BestFitColumns()


            colHo_ten.BestFit()

            colMa_gv.BestFit()

        Catch ex As Exception

            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try


    End Sub

    ''' <summary>
    ''' The mode follows the selected tab page, whose name is compared case-insensitively. The
    ''' one-room page shows that room across the whole term's weeks. Otherwise the room grid loads
    ''' either by the focused session's week range and ID, when session-based is ticked, or by one
    ''' week and room.
    ''' </summary>
    Private Sub LoadLichPhongHoc(ByVal Tuan_thu As Integer, ByVal ID_phong As Integer)
        If TabPane1.SelectedPage.Name.ToString.ToLower = "tabLichBan1Phong".ToLower Then
            Dim idphong = ID_phong
            Dim sophong = mbllThoiKhoaBieu.bllPhongHoc.Tim_Ten_phong(idphong)
            txtSo_phong.Text = sophong
            Dim dtReturn As DataTable = mbllThoiKhoaBieu.LichBanPhongHocFullGiaiDoan(idphong, Tuan_bat_dau_ky, Tuan_ket_thuc_ky, mTiet_bat_dau, mTiet_ket_thuc)
            ' The source is detached, the columns are rebuilt by formatgridviewphong, and only
            ' then is the new table bound.
            grcLichBanCua1Phong.DataSource = Nothing
            formatgridviewphong()
            grcLichBanCua1Phong.DataSource = dtReturn
            grvLichBanCua1Phong.ViewCaption = mbllThoiKhoaBieu.bllPhongHoc.TimThongTinBoSungPhong(idphong)
            grcLichBanCua1Phong.RefreshDataSource()
        Else
            If ckTheoBuoiHoc.Checked = True Then
                ' In this branch the query takes mTu_tuan, mDen_tuan and the focused session ID
                ' instead of Tuan_thu and ID_phong.
                mdtLichBanPhongHoc = mbllThoiKhoaBieu.LichBanPhongHoc(mTu_tuan, mDen_tuan, mID)
            Else
                mdtLichBanPhongHoc = mbllThoiKhoaBieu.LichBanPhongHoc(Tuan_thu, ID_phong)
            End If



            mdtLichBanPhongHoc.TableName = "dtPhongHoc"

            grcPhongHoc.DataSource = mdtLichBanPhongHoc
            grvPhongHoc.BestFitColumns()

        End If

    End Sub
    ''' <summary>
    ''' Clears and rebuilds every column: a hidden ID_phong, then Thu, Tiet and Cap_tiet, then one
    ''' per week of the term. Merging is enabled only for Thu and Cap_tiet, so repeated day and
    ''' period-pair values join into one tall cell.
    ''' </summary>
    Private Sub formatgridviewphong()
        grvLichBanCua1Phong.Columns.Clear()
        grvLichBanCua1Phong.OptionsView.AllowCellMerge = True
        'Add ma ID neu can
        Dim iColumnID As New DevExpress.XtraGrid.Columns.GridColumn
        iColumnID.Caption = "ID"
        iColumnID.FieldName = "ID_phong"
        grvLichBanCua1Phong.Columns.Add(iColumnID)
        iColumnID.Visible = False
        iColumnID.VisibleIndex = -1
        iColumnID.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False


        Dim iColumnThu As New DevExpress.XtraGrid.Columns.GridColumn
        iColumnThu.Caption = "Thứ"
        iColumnThu.FieldName = "Thu"
        grvLichBanCua1Phong.Columns.Add(iColumnThu)
        iColumnThu.Visible = True
        iColumnThu.VisibleIndex = 0
        iColumnThu.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.True

        Dim iColumnTiet As New DevExpress.XtraGrid.Columns.GridColumn
        iColumnTiet.Caption = "Tiết"
        iColumnTiet.FieldName = "Tiet"
        grvLichBanCua1Phong.Columns.Add(iColumnTiet)
        iColumnTiet.Visible = True
        iColumnTiet.VisibleIndex = 1
        iColumnTiet.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False

        Dim iColumnTiet2 As New DevExpress.XtraGrid.Columns.GridColumn
        iColumnTiet2.Caption = "Cặp tiết"
        iColumnTiet2.FieldName = "Cap_tiet"
        grvLichBanCua1Phong.Columns.Add(iColumnTiet2)
        iColumnTiet2.Visible = True
        iColumnTiet2.VisibleIndex = 2
        iColumnTiet2.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.True

        ' iview starts at 3 and is increased before use, so weeks 1 to 20 get visible indexes 4 to
        ' 23.
        Dim iview As Integer = 3
        For i As Integer = _mTuan_bat_dau_ky To _mTuan_ket_thuc_ky
            iview = iview + 1
            Dim iColumnID_phong As New DevExpress.XtraGrid.Columns.GridColumn
            iColumnID_phong.Caption = i
            ' Week columns bind to field names made of a dot plus the week number, such as ".7".
            ' The table from LichBanPhongHocFullGiaiDoan must carry columns named that way to fill
            ' them.
            iColumnID_phong.FieldName = "." & i
            grvLichBanCua1Phong.Columns.Add(iColumnID_phong)
            iColumnID_phong.Visible = True
            iColumnID_phong.VisibleIndex = iview
            iColumnID_phong.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False
        Next

        grvLichBanCua1Phong.OptionsView.RowAutoHeight = False
        grvLichBanCua1Phong.RowHeight = 10
        grcLichBanCua1Phong.Refresh()
    End Sub
    ''' <summary>
    ''' Returns True when a session starting at tiet would run past the end of its block of periods.
    ''' For school code DAV the blocks are 1-6, 7-12 and 13-18; otherwise they are 1-5, 6-11 and
    ''' 12-17. A session longer than 6 periods always gives False. Example for a non-DAV school:
    ''' tiet 4 with 3 periods ends at 4+3-1=6, which is past 5, so the result is True.
    ''' </summary>
    Private Function isNotTietOK(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer) As Boolean
        If sk.So_tiet > 6 Then Return False
        If mdlCommon.gMa_truong = "DAV" Then
            '6 tiet 1 buoi (6-6-6)
            ' Neu Tiet bat dau < =6 (SK) + So tiet cua su kien > 6 => True
            If tiet <= 6 And tiet + sk.So_tiet - 1 > 6 Then Return True
            If tiet > 6 And tiet <= 12 And tiet + sk.So_tiet - 1 > 12 Then
                ' Starting exactly on period 12 (or 11 for other schools) returns False, even when
                ' the run goes past the block, for example tiet 11 with 2 periods ending at 12.
                If tiet = 12 Then
                    Return False
                End If
                Return True
            End If
            If tiet > 12 And tiet <= 18 And tiet + sk.So_tiet - 1 > 18 Then Return True

        Else
            If tiet <= 5 And tiet + sk.So_tiet - 1 > 5 Then Return True
            If tiet > 5 And tiet <= 11 And tiet + sk.So_tiet - 1 > 11 Then
                If tiet = 11 Then
                    Return False
                End If

                Return True
            End If
            If tiet > 11 And tiet <= 17 And tiet + sk.So_tiet - 1 > 17 Then Return True

        End If


        Return False
    End Function
    Private Function isTrungLich(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer) As Boolean
        ' A slot inside the session's own current placement is never a conflict. For example, Thu
        ' 3 with Tiet 2 and 3 periods covers periods 2-4 on day 3. Any other slot asks the
        ' business layer, lecturer first and then room, and either refusal counts as a conflict.
        If (thu = sk.Thu) Then
            If tiet >= sk.Tiet And tiet <= sk.Tiet + sk.So_tiet - 1 Then
                Return False
            End If
        End If

        If Not mbllThoiKhoaBieu.isGiaoVienOK(sk, sk.ID_cb, thu, tiet) Then
            Return True
        End If
        If Not mbllThoiKhoaBieu.isPhongHocOK(sk, sk.ID_phong, thu, tiet, False) Then
            Return True
        End If
        Return False
    End Function
    Private Function isTrungLichGiaoVien(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer) As Boolean
        ' Nothing converts to False here. An ID that is not exactly 36 characters also returns
        ' False, so only 36-character lecturer IDs reach the list search.
        If String.IsNullOrEmpty(sk.ID_cb) Then Return Nothing
        If sk.ID_cb.Length <> 36 Then Return False
        ' Any other placed session of the same teacher conflicts if it covers this day and
        ' period and its date range overlaps this session's. Both conditions must hold.
        ' VB And does not short-circuit, so the date conversion runs for every
        ' session in the list.
        Dim lstFind = mListSuKien.Where(Function(x) x.ID <> sk.ID And x.Thu >= 0 And x.Tiet >= 0 And x.ID_cb = sk.ID_cb And ((thu = x.Thu And tiet >= x.Tiet And tiet <= x.Tiet + x.So_tiet - 1) And (mdlCommon.MyGetByTimeInt(x.Ngay_bat_dau_hoc) <= mdlCommon.MyGetByTimeInt(sk.Ngay_ket_thuc_hoc) And mdlCommon.MyGetByTimeInt(x.Ngay_ket_thuc_hoc) >= mdlCommon.MyGetByTimeInt(sk.Ngay_bat_dau_hoc)))).ToList
        If lstFind.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Function isTrungPhamVi(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer) As Boolean
        ' Returns Nothing, which is False, when the scope checkbox is unticked or the session has
        ' no class groups.
        If Not chkCheckDieuKienPhamVi.Checked Then Return Nothing
        If sk.ID_lops.Count = 0 Then Return Nothing
        ' Checks each class group of the session in turn and returns at the first group that has
        ' another placed session on the same day and period with overlapping dates.
        For li As Integer = 0 To sk.ID_lops.Count - 1
            'Check theo ds lop lai, neu trung tuan va > thi ra cac su kien con lai
            Dim lstFind = mListSuKien.Where(Function(x) x.ID <> sk.ID And x.ID_lops.Contains(sk.ID_lops(li)) And x.Thu >= 0 And x.Tiet >= 0 And ((thu = x.Thu And tiet >= x.Tiet And tiet <= x.Tiet + x.So_tiet - 1) And (mdlCommon.MyGetByTimeInt(x.Ngay_bat_dau_hoc) <= mdlCommon.MyGetByTimeInt(sk.Ngay_ket_thuc_hoc) And mdlCommon.MyGetByTimeInt(x.Ngay_ket_thuc_hoc) >= mdlCommon.MyGetByTimeInt(sk.Ngay_bat_dau_hoc)))).ToList
            If lstFind.Count > 0 Then Return True
        Next

        Return False
    End Function
    Private Function isTrungLichPhongHoc(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer) As Boolean
        ' A room ID of 0 never conflicts. Unlike the lecturer and scope checks, overlap here
        ' compares week numbers rather than dates: weeks 1-5 and 5-9 overlap at week 5.
        If (sk.ID_phong = 0) Then Return False
        'Check theo ds lop lai, neu trung tuan va > thi ra cac su kien con lai
        Dim lstFind = mListSuKien.Where(Function(x) x.ID <> sk.ID And x.Thu >= 0 And x.Tiet >= 0 And x.ID_phong = sk.ID_phong And ((thu = x.Thu And tiet >= x.Tiet And tiet <= x.Tiet + x.So_tiet - 1) And (x.Tu_tuan <= sk.Den_tuan And x.Den_tuan >= sk.Tu_tuan))).ToList

        If lstFind.Count > 0 Then
            Return True
        End If
        Return False
    End Function

    Private Function isTrungNgayNghi(ByVal sk As Su_kienModel, ByVal Thu As Integer) As Boolean
        If mdtLichBanNgayNghi.Rows.Count = 0 Then
            Return False
        End If
        ' The day is matched as a substring of the Thus text with LIKE, and the holiday's week
        ' range must also overlap the session's. An empty holiday table skips the query.
        Dim dtRowsFind() As DataRow = mdtLichBanNgayNghi.Select("(Thus LIKE '%" & Thu & "%') AND (Tu_tuan <= " & sk.Den_tuan & " And Den_tuan >= " & sk.Tu_tuan & ")")

        If dtRowsFind.Length > 0 Then
            Return True
        End If

        Return False
    End Function
    Private Function isTrungLichGiaoVienMessage(ByVal sk As Su_kienModel, ByVal ID_cb As String, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer) As String
        Return mbllThoiKhoaBieu.isGiaoVienOK_Message(sk, ID_cb, thu, tiet, Tu_tuan, Den_tuan)

    End Function
    Private Function isKiemTraCoSoGiaoVienMessage(ByVal sk As Su_kienModel, ByVal ID_cb As String, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer) As String
        Return mbllThoiKhoaBieu.isGiaoVienCoSoOK_Message(sk, ID_cb, thu, tiet, Tu_tuan, Den_tuan)
    End Function
    Private Function isTrungLichPhamViMessage(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer) As String
        ' Always passes mTu_tuan and mDen_tuan, the week range copied from the focused row.
        Return mbllThoiKhoaBieu.isPhamViOK_Message(sk, thu, tiet, mTu_tuan, mDen_tuan)
    End Function

    Private Function isTrungLichPhongHocMessage(ByVal sk As Su_kienModel, ByVal ID_phong As Integer, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer) As String
        ' Adds the capacity checkbox state, so the business layer can also weigh room size.
        Return mbllThoiKhoaBieu.isPhongHocOK_Message(sk, ID_phong, thu, tiet, Tu_tuan, Den_tuan, ckSucChua.Checked)
    End Function

    Private Sub crdSuKien_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvSuKien.FocusedRowChanged
        Try
            ' Nothing loads while loader is False, although the Finally block still closes the
            ' wait form.
            If loader = True Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                mID = grvSuKien.GetFocusedDataRow()("ID")
                mID_lop_tc = grvSuKien.GetFocusedDataRow()("ID_lop_tc")
                ' A missing or non-numeric room gives 0, which skips the room load below, and an
                ' empty lecturer ID becomes 0.
                Dim ID_phong As Integer = IIf(IsNumeric(grvSuKien.GetFocusedDataRow()("ID_phong")), grvSuKien.GetFocusedDataRow()("ID_phong"), 0)
                Dim ID_cb As String = IIf(String.IsNullOrEmpty(grvSuKien.GetFocusedDataRow()("ID_cb").ToString), 0, grvSuKien.GetFocusedDataRow()("ID_cb"))
                mTu_tuan = IIf(IsNumeric(grvSuKien.GetFocusedDataRow()("Tu_tuan")), grvSuKien.GetFocusedDataRow()("Tu_tuan"), 0)
                mDen_tuan = IIf(IsNumeric(grvSuKien.GetFocusedDataRow()("Den_tuan")), grvSuKien.GetFocusedDataRow()("Den_tuan"), 0)
                ' Both schedule loads use the week chosen in the current-week combo, mapped
                ' through GetTuanThuByID_kh.
                If ID_phong > 0 Then LoadLichPhongHoc(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), ID_phong)

                LoadLichGiaoVien(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), ID_cb)
                LoadLich()
            End If
        Catch ex As Exception
            ' Any failure clears the timetable grid so it does not show data for a previous
            ' session.
            grcTKB.DataSource = Nothing
            ' A group row has no data row: focusing it is no failure and shows no message.
            If grvSuKien.GetFocusedDataRow() IsNot Nothing Then Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Closing in Finally means the wait form goes away on every path, including failures.
            SplashScreenManager.CloseForm(False)
        End Try


    End Sub


    Private Sub btnThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThoat.Click
        Me.Close()

    End Sub

End Class
