' Lets the user load chosen subjects into a grid of credit classes and their events, then add or
' remove events and classes before saving. It also refreshes the cohort, major, subject and class
' lookups as the filters change. The table bound to grcDanhSachLopSuKien is the only working
' state. Each button copies the current view into a table, edits the copy, renumbers it with
' SetIndexTT and binds it again. The mLoad flag is cleared while a filter handler runs, so the
' lookups it refills do not start their own reloads.
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports ESSConnect

Partial Public Class lorlaVia_ThemLopTinChiVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the rows of subjects that are still selected and drops the rest. It then adds one
    ''' default class row for each newly selected subject. mID_mons and mID_mon_indexs are parallel
    ''' comma lists matched by position, so the index list needs at least as many entries as the
    ''' subject list.
    ''' </summary>
    Private Sub btnTai_Click(sender As Object, e As EventArgs) Handles btnTai.Click
        Try
            ' An empty selection clears the grid and stops before any table is built.
            If mID_mons = "" Then
                grcDanhSachLopSuKien.DataSource = Nothing
                Return
            End If

            Dim dt As New DataTable
            ' The schema is built only when the grid has no data yet. Later loads reuse the bound
            ' rows, so edits already made to existing classes survive a reload.
            If IsNothing(grcDanhSachLopSuKien.DataSource) = True Then

                dt.Columns.Add("Chon", GetType(Boolean))
                dt.Columns.Add("TT", GetType(Integer))

                dt.Columns.Add("ID_mon", GetType(Integer))
                dt.Columns.Add("Ky_hieu_ten_mon", GetType(String))
                dt.Columns.Add("Ky_hieu", GetType(String))
                dt.Columns.Add("Ten_mon", GetType(String))
                dt.Columns.Add("Ly_thuyet", GetType(Integer))
                dt.Columns.Add("Thuc_hanh", GetType(Integer))
                dt.Columns.Add("Bai_tap", GetType(Integer))
                dt.Columns.Add("Bai_tap_lon", GetType(Integer))
                dt.Columns.Add("Thuc_tap", GetType(Integer))
                dt.Columns.Add("Tu_chon", GetType(Integer))
                dt.Columns.Add("Tu_hoc", GetType(Integer))
                dt.Columns.Add("Thao_luan", GetType(Integer))
                dt.Columns.Add("Thi_nghiem", GetType(Integer))
                dt.Columns.Add("Tich_hop", GetType(Integer))
                dt.Columns.Add("Kiem_tra", GetType(Integer))
                dt.Columns.Add("Tong_tiet", GetType(Integer))

                dt.Columns.Add("ID_lop_tc", GetType(Integer))
                dt.Columns.Add("ID_lop_tc_insert", GetType(Integer))
                dt.Columns.Add("ID_lop_lt", GetType(Integer))
                dt.Columns.Add("ID_lop_lt_insert", GetType(Integer))
                dt.Columns.Add("Ky_hieu_lop_tc", GetType(String))
                dt.Columns.Add("Ten_lop_hp", GetType(String))
                dt.Columns.Add("STT_lop", GetType(Integer))
                dt.Columns.Add("isThuc_hanh", GetType(Boolean))
                dt.Columns.Add("So_tin_chi", GetType(Double))
                dt.Columns.Add("So_sv_min", GetType(Integer))
                dt.Columns.Add("So_sv_max", GetType(Integer))
                dt.Columns.Add("Tong_tiet_da_xep", GetType(Integer))

                'sự kiện
                dt.Columns.Add("ID", GetType(Integer))
                dt.Columns.Add("Sk", GetType(String))
                dt.Columns.Add("Tu_nam", GetType(Integer))
                dt.Columns.Add("Den_nam", GetType(Integer))
                dt.Columns.Add("Tu_tuan", GetType(Integer))
                dt.Columns.Add("Den_tuan", GetType(Integer))
                dt.Columns.Add("Tu_ngay", GetType(Date))
                dt.Columns.Add("Den_ngay", GetType(Date))
                dt.Columns.Add("ID_cb", GetType(String))
                dt.Columns.Add("Ma_cb", GetType(String))
                dt.Columns.Add("Ho_ten", GetType(String))
                dt.Columns.Add("ID_phong", GetType(Integer))
                dt.Columns.Add("So_phong", GetType(String))
                dt.Columns.Add("So_tiet", GetType(Integer))
                dt.Columns.Add("Thu", GetType(Integer))
                dt.Columns.Add("Tiet", GetType(Integer))

                dt.Columns.Add("ID_lops", GetType(String))
            Else
                dt = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable
            End If

            Dim arrIDIndex = mID_mon_indexs.Split(",")
            Dim arrMon = mID_mons.Split(",")

            ' A cohort that is not numeric leaves DotHoc at 0, which picks the "00" form of the
            ' class code further down.
            Dim DotHoc As Integer = 0
            If IsNumeric(luKhoa_hoc.EditValue) = True Then
                DotHoc = CInt(luKhoa_hoc.EditValue)
            End If

            Dim i As Integer
            If dt.Rows.Count > 0 Then
                ' Walks backwards so that RemoveAt does not shift rows not yet visited. The match
                ' compares strings against the split entries, so an entry with stray spaces would
                ' not match.
                For i = dt.Rows.Count - 1 To 0 Step -1
                    If arrMon.Contains(dt.Rows(i)("ID_mon").ToString) = False Then
                        dt.Rows.RemoveAt(i)
                    End If
                Next
            End If

            For v = 0 To arrMon.Length - 1
                Dim ID_Index As Integer = CInt(arrIDIndex(v))
                Dim ID_mon As Integer = CInt(arrMon(v))

                Dim drlt = dt.Select("ID_mon = " & ID_mon)
                ' A subject that already has rows is left untouched, so reloading never duplicates
                ' its class.
                If drlt.Length > 0 Then
                    Continue For
                End If

                ' The subject is looked up by both its id and its position in the list. If nothing
                ' matches, no row is added for it and no message is shown.
                Dim drTMs = mdtMon.Select("ID_mon = " & ID_mon & " AND TT = " & ID_Index)
                If drTMs.Length > 0 Then
                    Dim dr As DataRow

                    dr = dt.NewRow
                    dr("Chon") = False

                    dr("ID_mon") = ID_mon
                    dr("Ky_hieu_ten_mon") = drTMs(0)("Ky_hieu") & "-" & drTMs(0)("Ten_mon")
                    dr("Ky_hieu") = drTMs(0)("Ky_hieu")
                    dr("Ten_mon") = drTMs(0)("Ten_mon")

                    dr("Ly_thuyet") = drTMs(0)("Ly_thuyet")
                    dr("Thuc_hanh") = drTMs(0)("Thuc_hanh")
                    dr("Bai_tap") = drTMs(0)("Bai_tap")
                    dr("Bai_tap_lon") = drTMs(0)("Bai_tap_lon")
                    dr("Thuc_tap") = drTMs(0)("Thuc_tap")
                    dr("Tu_chon") = drTMs(0)("Tu_chon")
                    dr("Tu_hoc") = drTMs(0)("Tu_hoc")
                    dr("Thao_luan") = drTMs(0)("Thao_luan")
                    dr("Thi_nghiem") = drTMs(0)("Thi_nghiem")
                    dr("Tich_hop") = drTMs(0)("Tich_hop")
                    dr("Kiem_tra") = drTMs(0)("Kiem_tra")
                    dr("Tong_tiet") = GetTongTietTheoThanhPhan(drTMs(0), mdtThietLapTongTiet)
                    ' The class id is one past the highest class id already in the table, so
                    ' each subject starts as its own class.
                    Dim maxLop = dt.Compute("MAX(ID_lop_tc)", "")
                    ' For an empty table, Compute returns DBNull, so the first class gets 1. With
                    ' classes 1 and 4 present, the next one gets 5. Each row is added before the
                    ' next subject is handled, so the following subject gets 6.
                    dr("ID_lop_tc") = If(IsDBNull(maxLop), 0, CInt(maxLop)) + 1
                    dr("ID_lop_tc_insert") = 0
                    dr("ID_lop_lt") = 0
                    dr("ID_lop_lt_insert") = 0

                    dr("STT_lop") = 0
                    If gMa_truong = "BELTAREX" Then
                        If DotHoc = 0 Then
                            dr("Ky_hieu_lop_tc") = drTMs(0)("Ky_hieu") & _KyCode & "00" & 1.ToString("d2")
                        Else
                            ' Uses the last two digits of the cohort, e.g. cohort 2021 gives
                            ' Ky_hieu + _KyCode + "21" + "01". A one-digit cohort is padded to
                            ' two digits.
                            dr("Ky_hieu_lop_tc") = drTMs(0)("Ky_hieu") & _KyCode & CInt(Microsoft.VisualBasic.Strings.Right(DotHoc.ToString, 2)).ToString("d2") & 1.ToString("d2")
                        End If
                        ' For this school the class name is the subject name followed directly by
                        ' "01", with no separator.
                        dr("Ten_lop_hp") = drTMs(0)("Ten_mon") & 1.ToString("d2")
                    ElseIf gMa_truong = "PELRINO" Then
                        dr("Ky_hieu_lop_tc") = drTMs(0)("Ky_hieu")
                        ' For this school the class name uses the text of the chosen
                        ' administrative class when there is one.
                        If luID_lop.Text <> "" Then
                            dr("Ten_lop_hp") = drTMs(0)("Ten_mon").ToString & "_" & luID_lop.Text
                        Else
                            dr("Ten_lop_hp") = drTMs(0)("Ten_mon").ToString & " " & 1.ToString("d2")
                        End If
                    Else
                        dr("Ky_hieu_lop_tc") = drTMs(0)("Ky_hieu")
                        dr("Ten_lop_hp") = drTMs(0)("Ky_hieu") & " " & 1.ToString("d2")
                    End If

                    ' The new row starts as a class's first event: ID 1 and Sk "#1". Later events
                    ' added by btnThemSk are numbered from this one. The student limits default to
                    ' 1 and 99, and the event to 5 periods.
                    dr("isThuc_hanh") = False
                    dr("So_tin_chi") = drTMs(0)("So_hoc_trinh")
                    dr("So_sv_min") = 1
                    dr("So_sv_max") = 99
                    dr("Tong_tiet_da_xep") = 0

                    dr("ID") = 1
                    dr("Sk") = "#1"
                    dr("Tu_nam") = 0
                    dr("Den_nam") = 0
                    dr("Tu_tuan") = 0
                    dr("Den_tuan") = 0
                    dr("ID_cb") = 0
                    dr("Ma_cb") = ""
                    dr("Ho_ten") = ""
                    dr("ID_phong") = 0
                    dr("So_phong") = ""
                    dr("So_tiet") = 5
                    dr("Thu") = -1
                    dr("Tiet") = -1
                    dt.Rows.Add(dr)
                End If
            Next

            ' SetIndexTT takes the table ByRef and replaces it with a sorted copy, so the table
            ' bound on the next line is the sorted one.
            SetIndexTT(dt)
            grcDanhSachLopSuKien.DataSource = dt
            grvDanhSachLopSuKien.BestFitColumns()

            ' Each week lookup gets its own table built from mdtTuan's view, so the two editors do
            ' not share one data source.
            luTuTuan.DataSource = mdtTuan.DefaultView.ToTable
            luDenTuan.DataSource = mdtTuan.DefaultView.ToTable

            SetColInGridView(grvDanhSachLopSuKien, mTableFileName, mliColNotEdit)
        Catch ex As Exception
            ' Any failure during loading is reported to the user in a message box rather than
            ' rethrown.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Sorts the rows and fills TT with a running class number. The number goes up by one each time
    ''' ID_lop_tc changes between neighbouring rows. For example, class ids 4, 4, 2, 7 in sorted
    ''' order give TT 1, 1, 2, 3.
    ''' </summary>
    Private Sub SetIndexTT(ByRef dt As DataTable)
        If dt.Columns.Contains("TT") = False Then
            ' When TT is missing it is added without a type, unlike the Integer column that
            ' btnTai_Click creates.
            dt.Columns.Add("TT")
        End If

        Dim dv As New DataView(dt)
        ' Rows of one class share Ten_lop_hp, so this sort keeps a class's events together. The
        ' numbering below depends on that adjacency. This sort also decides the final row order,
        ' overriding the sorts the callers apply first.
        dv.Sort = "Ky_hieu_ten_mon,Ten_lop_hp,ID"
        ' Reassigning the ByRef parameter is what hands the sorted table back to the caller.
        ' Numbering the old table would not change what gets bound.
        dt = dv.ToTable

        Dim lanChay = 0

        ' The tracker starts at 0 while created class ids start at 1, so the first row always
        ' opens number 1.
        Dim ID_lop_tc = 0

        For Each r As DataRow In dt.Rows
            If r("ID_lop_tc") <> ID_lop_tc Then
                ID_lop_tc = r("ID_lop_tc")
                lanChay = lanChay + 1
            End If
            r("TT") = lanChay
        Next
    End Sub

    ''' <summary>
    ''' Adds an event to the focused class by copying the focused row. The copy takes the next event
    ''' number within that class only, so event numbers count separately per class.
    ''' </summary>
    Private Sub btnThemSk_Click(sender As Object, e As EventArgs) Handles btnThemSk.Click
        Try
            Dim dt As DataTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable
            Dim ID_Lop_TC As Integer = grvDanhSachLopSuKien.GetFocusedDataRow("ID_lop_tc")
            Dim drs = dt.Select("ID_lop_tc = " & ID_Lop_TC)
            Dim dr = dt.NewRow
            dr.ItemArray = grvDanhSachLopSuKien.GetFocusedDataRow.ItemArray
            dr("ID") = getMaxFilter(drs, "ID") + 1
            ' Sk mirrors the new ID. For example, a class with events 1 and 2 gets a third event
            ' with ID 3 and Sk "#3".
            dr("Sk") = "#" & dr("ID").ToString
            dt.Rows.Add(dr)

            dt.DefaultView.Sort = "ID_lop_tc, ID"
            dt = dt.DefaultView.ToTable

            SetIndexTT(dt)
            grcDanhSachLopSuKien.DataSource = dt
            ' TinhTongTiet runs for the affected class only after the new table is bound.
            TinhTongTiet(ID_Lop_TC)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Removes the focused event, and also every other row whose Chon box is ticked, whichever
    ''' class it belongs to.
    ''' </summary>
    Private Sub btnXoaSk_Click(sender As Object, e As EventArgs) Handles btnXoaSk.Click
        Try
            Dim dt As DataTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable
            Dim ID_Lop_TC As Integer = grvDanhSachLopSuKien.GetFocusedDataRow("ID_lop_tc")
            Dim ID As Integer = grvDanhSachLopSuKien.GetFocusedDataRow("ID")
            Dim i As Integer
            For i = dt.Rows.Count - 1 To 0 Step -1
                If dt.Rows(i)("ID_lop_tc") = ID_Lop_TC And dt.Rows(i)("ID") = ID Then
                    dt.Rows.RemoveAt(i)
                Else
                    ' An unset Chon gives an empty string, which is skipped before CBool could
                    ' fail on it.
                    If String.IsNullOrEmpty(dt.Rows(i)("Chon").ToString) = False Then
                        If CBool(dt.Rows(i)("Chon").ToString) = True Then
                            dt.Rows.RemoveAt(i)
                            Continue For
                        End If
                    End If
                End If
            Next

            dt.DefaultView.Sort = "ID_lop_tc, ID"
            dt = dt.DefaultView.ToTable

            SetIndexTT(dt)
            grcDanhSachLopSuKien.DataSource = dt
            TinhTongTiet(ID_Lop_TC)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Duplicates the focused class. Every event row of that class is copied into one new class,
    ''' which gets the next free class number for the same subject.
    ''' </summary>
    Private Sub btnThemLop_Click(sender As Object, e As EventArgs) Handles btnThemLop.Click
        Try
            Dim dt As DataTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable
            ' dtID_lop_tc holds the distinct class ids. dtID_mon holds one row per class and
            ' subject pair.
            Dim dtID_lop_tc As DataTable = dt.DefaultView.ToTable(True, "ID_lop_tc")
            Dim dtID_mon As DataTable = dt.DefaultView.ToTable(True, "ID_lop_tc", "ID_mon")

            Dim ID_Lop_TC As Integer = grvDanhSachLopSuKien.GetFocusedDataRow("ID_lop_tc")
            Dim drs = dt.Select("ID_lop_tc = " & ID_Lop_TC)

            ' One entry per class of the focused subject, so drm.Length is how many classes that
            ' subject already has.
            Dim drm = dtID_mon.Select("ID_mon = " & grvDanhSachLopSuKien.GetFocusedDataRow("ID_mon"))
            Dim DotHoc As Integer = 0
            If IsNumeric(luKhoa_hoc.EditValue) = True Then
                DotHoc = CInt(luKhoa_hoc.EditValue)
            End If

            Dim soLop As Integer = drm.Length + 1
            Dim drsMon = dt.Select("ID_mon = " & grvDanhSachLopSuKien.GetFocusedDataRow("ID_mon"))
            ' Example: a subject whose classes are named "X 01" and "X 03" has two classes, so
            ' soLop starts at 3. "X 03" is taken, so it moves on to 4. The BELTAREX name has no
            ' space, matching the names built in btnTai_Click.
            Do While drsMon.Any(Function(r) r("Ten_lop_hp").ToString = If(gMa_truong = "BELTAREX", grvDanhSachLopSuKien.GetFocusedDataRow("Ten_mon").ToString, grvDanhSachLopSuKien.GetFocusedDataRow("Ky_hieu").ToString & " ") & soLop.ToString("d2"))
                soLop += 1
            Loop

            For i = 0 To drs.Length - 1
                Dim dr = dt.NewRow
                dr.ItemArray = drs(i).ItemArray
                ' dtID_lop_tc is computed once, before the loop, so every copied row gets the same
                ' new class id. The copies keep the source's event IDs and Sk values.
                dr("ID_lop_tc") = getMaxFilter(dtID_lop_tc, "ID_lop_tc") + 1
                ' Only BELTAREX gets its own codes here. Every other school, PELRINO included,
                ' takes the general branch.
                If gMa_truong = "BELTAREX" Then
                    If DotHoc = 0 Then
                        ' The new class number starts at that count plus one and moves past any
                        ' number a class of this subject already uses.
                        dr("Ky_hieu_lop_tc") = grvDanhSachLopSuKien.GetFocusedDataRow("Ky_hieu") & _KyCode & "00" & soLop.ToString("d2")
                    Else
                        dr("Ky_hieu_lop_tc") = grvDanhSachLopSuKien.GetFocusedDataRow("Ky_hieu") & _KyCode & CInt(Microsoft.VisualBasic.Strings.Right(DotHoc.ToString, 2)).ToString("d2") & soLop.ToString("d2")
                    End If
                    dr("Ten_lop_hp") = grvDanhSachLopSuKien.GetFocusedDataRow("Ten_mon") & soLop.ToString("d2")
                Else
                    dr("Ky_hieu_lop_tc") = grvDanhSachLopSuKien.GetFocusedDataRow("Ky_hieu")
                    dr("Ten_lop_hp") = grvDanhSachLopSuKien.GetFocusedDataRow("Ky_hieu") & " " & soLop.ToString("d2")
                End If
                dt.Rows.Add(dr)
            Next

            dt.DefaultView.Sort = "ID_lop_tc, ID"
            dt = dt.DefaultView.ToTable

            SetIndexTT(dt)
            grcDanhSachLopSuKien.DataSource = dt
            ' Column settings are applied again because the grid was bound to a new table.
            SetColInGridView(grvDanhSachLopSuKien, mTableFileName, mliColNotEdit)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Removes every row of the focused class, and also any ticked row elsewhere. Unlike the event
    ''' buttons, it does not call TinhTongTiet afterwards.
    ''' </summary>
    Private Sub btnXoaLop_Click(sender As Object, e As EventArgs) Handles btnXoaLop.Click
        Try
            Dim dt As DataTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable
            Dim ID_Lop_TC As Integer = grvDanhSachLopSuKien.GetFocusedDataRow("ID_lop_tc")
            Dim i As Integer
            For i = dt.Rows.Count - 1 To 0 Step -1
                If dt.Rows(i)("ID_lop_tc") = ID_Lop_TC Then
                    dt.Rows.RemoveAt(i)
                Else
                    If String.IsNullOrEmpty(dt.Rows(i)("Chon").ToString) = False Then
                        If CBool(dt.Rows(i)("Chon").ToString) = True Then
                            dt.Rows.RemoveAt(i)
                            Continue For
                        End If
                    End If
                End If
            Next

            dt.DefaultView.Sort = "ID_lop_tc, ID"
            dt = dt.DefaultView.ToTable

            SetIndexTT(dt)
            grcDanhSachLopSuKien.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub

    Private Sub luID_he_EditValueChanged(sender As Object, e As EventArgs) Handles luID_he.EditValueChanged
        ' mLoad is cleared before the lookups are refilled, so their change handlers skip their
        ' own reloads. It is set again only once everything is filled.
        If mLoad And IsNumeric(luID_he.EditValue) = True Then
            mLoad = False

            Dim sSQL As String
            ' Loads the distinct cohorts that have classes under the chosen system.
            sSQL = "Select DISTINCT Khoa_hoc As ID, Khoa_hoc " & _
                 " FROM STU_Lop WHERE ID_he = " & luID_he.EditValue & _
                 " ORDER BY Khoa_hoc"
            Dim dtKhoa_hoc As DataTable = Connect.SelectTable(sSQL, False, 300)
            Dim arrLookUpColumn_Info_KHs As New List(Of LookUpColumn_Info)(New LookUpColumn_Info() _
                                                                    {
                                                                        New LookUpColumn_Info("Khoa_hoc", "Khóa học", 100)
                                                                    })
            FillLookupEdit(luKhoa_hoc, dtKhoa_hoc, "ID", "Khoa_hoc", arrLookUpColumn_Info_KHs, 500, DevExpress.XtraEditors.Controls.SearchMode.AutoFilter)

            ' The subject list is refilled before the class list.
            FillMon()
            FillLop()
            mLoad = True
        End If
    End Sub

    Private Sub luID_co_so_EditValueChanged(sender As Object, e As EventArgs) Handles luID_co_so.EditValueChanged
        If mLoad And IsNumeric(luID_co_so.EditValue) = True Then
            mLoad = False
            ' A campus change refills only the class list. The cohort and subject lists stay as
            ' they are.
            FillLop()
            mLoad = True
        End If
    End Sub

    Private Sub luID_khoa_EditValueChanged(sender As Object, e As EventArgs) Handles luID_khoa.EditValueChanged
        If mLoad And IsNumeric(luID_khoa.EditValue) = True Then
            mLoad = False
            ' A major picked under the previous faculty does not narrow the new lists.
            luID_chuyen_nganh.EditValue = Nothing

            Dim sSQL As String
            ' "1=1" lets each optional filter below be appended with a leading " And".
            sSQL = "Select DISTINCT Khoa_hoc As ID, Khoa_hoc" & _
                " FROM STU_Lop WHERE 1=1"

            Dim sSQL1 As String
            ' The join with STU_Lop limits the major list to majors that have classes under the
            ' same filters.
            sSQL1 = "Select DISTINCT a.ID_chuyen_nganh, a.Ma_chuyen_nganh, a.Chuyen_nganh " & _
                    "FROM dmChuyenNganh a " & _
                    "JOIN STU_Lop b On b.ID_chuyen_nganh = a.ID_chuyen_nganh " & _
                    "WHERE 1=1 "

            If IsNumeric(luID_he.EditValue) = True Then
                sSQL += " And ID_he = " & luID_he.EditValue
                sSQL1 += " And b.ID_he = " & luID_he.EditValue
            End If

            If IsNumeric(luID_khoa.EditValue) = True Then
                sSQL += " And ID_khoa = " & luID_khoa.EditValue
                sSQL1 += " And b.ID_khoa = " & luID_khoa.EditValue
            End If

            ' The major was cleared at the start of this handler, so on this path this filter does
            ' not apply to either query.
            If IsNumeric(luID_chuyen_nganh.EditValue) = True Then
                sSQL += " And ID_chuyen_nganh = " & luID_chuyen_nganh.EditValue
                sSQL1 += " And b.ID_chuyen_nganh = " & luID_chuyen_nganh.EditValue
            End If
            ' Only the cohort query gets an ORDER BY. The major query returns its rows unsorted.
            sSQL += " ORDER BY Khoa_hoc"

            Dim dtKhoa_hoc As DataTable = Connect.SelectTable(sSQL, False, 300)
            Dim arrLookUpColumn_Info_KHs As New List(Of LookUpColumn_Info)(New LookUpColumn_Info() _
                                                                     {
                                                                         New LookUpColumn_Info("Khoa_hoc", "Khóa học", 100)
                                                                     })
            FillLookupEdit(luKhoa_hoc, dtKhoa_hoc, "ID", "Khoa_hoc", arrLookUpColumn_Info_KHs, 500, DevExpress.XtraEditors.Controls.SearchMode.AutoFilter)

            Dim dtChuyenNganh As DataTable = Connect.SelectTable(sSQL1, False, 300)
            Dim arrLookUpColumn_Info_CNs As New List(Of LookUpColumn_Info)(New LookUpColumn_Info() _
                                                                 {
                                                                    New LookUpColumn_Info("Ma_chuyen_nganh", "Mã chuyên ngành", 50),
                                                                    New LookUpColumn_Info("Chuyen_nganh", "Chuyên ngành", 200)
                                                                 })
            FillLookupEdit(luID_chuyen_nganh, dtChuyenNganh, "ID_chuyen_nganh", "Chuyen_nganh", arrLookUpColumn_Info_CNs, 500, DevExpress.XtraEditors.Controls.SearchMode.AutoFilter)

            FillMon()
            FillLop()
            mLoad = True
        End If
    End Sub

End Class
