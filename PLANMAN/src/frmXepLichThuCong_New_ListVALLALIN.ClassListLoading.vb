' Builds the tables behind two grids of a manual timetabling form. LoadLopTinChi keeps the
' sections in mListLopTinChi that pass IsContainPhamVi and IsKhoaBoMon. It flattens each kept
' section's sessions from mListSuKien into rows, with a period total reduced by holiday rows, and
' binds them to grcSuKien. LoadLich takes the session whose ID is mID and builds a
' period-by-weekday matrix of clash flags. It then marks the cells used by the placed sessions of
' mID_lop_tc and binds the result to grcTKB. Both methods read shared fields that must already be
' filled: mListSuKien, mListLopTinChi, mdtKeHoachTuan and mdtLichBanNgayNghi.
Imports DevExpress.Utils
Imports ESS.Bussines
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmXepLichThuCong_New_ListVALLALIN
    Inherits System.Windows.Forms.Form

    Private Sub LoadLopTinChi()
        ' AddPhamvi runs before the early exit, so it runs even when mListLopTinChi is Nothing; in
        ' that case the grid keeps its old data.
        AddPhamvi()

        If IsNothing(mListLopTinChi) Then Exit Sub

        Dim dt As DataTable = New DataTable
        ' The current top row is saved so that the scroll position can be restored after the grid
        ' is rebound below.
        Dim selectedrowindex As Integer = grvSuKien.TopRowIndex

        dt.TableName = "dtSuKien"
        ' Chon starts unticked for every row, and Locked is copied from the session.
        dt.Columns.Add("Chon", GetType(Boolean))
        dt.Columns.Add("Locked", GetType(Boolean))
        dt.Columns.Add("ID_lop_tc", GetType(Integer))
        dt.Columns.Add("Loai_lop", GetType(String))
        dt.Columns.Add("Ky_hieu_lop_tc", GetType(String))
        dt.Columns.Add("Ten_lop_tc", GetType(String))
        dt.Columns.Add("Si_so", GetType(Integer))
        dt.Columns.Add("ID", GetType(Integer))
        dt.Columns.Add("Tu_tuan", GetType(Integer))
        dt.Columns.Add("Den_tuan", GetType(Integer))
        dt.Columns.Add("Tu_nam", GetType(Integer))
        dt.Columns.Add("Den_nam", GetType(Integer))

        dt.Columns.Add("Tu_ngay", GetType(Date))
        dt.Columns.Add("Den_ngay", GetType(Date))

        dt.Columns.Add("ID_cb", GetType(String))
        dt.Columns.Add("ID_phong", GetType(Integer))
        dt.Columns.Add("So_tiet", GetType(Integer))
        dt.Columns.Add("Buoi_hoc", GetType(String))
        dt.Columns.Add("So_phong", GetType(String))

        dt.Columns.Add("Ma_cb", GetType(String))
        dt.Columns.Add("Ho_ten", GetType(String))
        dt.Columns.Add("Ten_mon", GetType(String))
        dt.Columns.Add("ID_mon", GetType(Integer))
        dt.Columns.Add("Thu", GetType(String))
        dt.Columns.Add("Tiet", GetType(String))
        dt.Columns.Add("Nhom_tu_chon", GetType(Integer))
        dt.Columns.Add("Ca_hoc", GetType(String))
        dt.Columns.Add("So_tiet_da_xep", GetType(Integer))

        For Each o As LopTinChiModel In mListLopTinChi
            Dim check_lop_enable As Boolean = False
            If o.ID_lop_tc = 39229 Then
                o.ID_lop_tc = 39229
            End If
            ' A section is listed only when IsContainPhamVi is true for its ID_lops and
            ' IsKhoaBoMon is true for its ID_mon; if either is false, the whole section is
            ' skipped.
            If IsContainPhamVi(o.ID_lops) = True Then
                check_lop_enable = True
            End If

            If Not IsKhoaBoMon(o.ID_mon) And check_lop_enable = True Then
                check_lop_enable = False
            End If

            If Not IsNothing(o) And check_lop_enable = True Then
                ' tiet and TietXep are totals for the whole section, so every row of the same
                ' section shows the same So_tiet_da_xep.
                Dim tmplist = mListSuKien.Where(Function(x) x.ID_lop_tc = o.ID_lop_tc).OrderBy(Function(x) x.Buoi_so).ToList
                Dim TietXep As Integer = 0
                Dim tiet As Integer = 0
                '***** Trường hợp đặc biệt tính số tiết cho lẻ khác******************
                For Each item In tmplist
                    ' Sessions with a negative Thu or Tiet, or with week bounds that are not
                    ' positive, add nothing to the total but still get a row in the loop further
                    ' down.
                    If item.Thu < 0 Then
                        Continue For
                    End If
                    If item.Tiet < 0 Then
                        Continue For
                    End If
                    If Not item.Tu_tuan > 0 Then
                        Continue For
                    End If
                    If Not item.Den_tuan > 0 Then
                        Continue For
                    End If

                    ' When both years are set and differ, the week numbers are not subtracted.
                    ' Instead the code counts the distinct Tu_ngay values in mdtKeHoachTuan that
                    ' fall from the session's Tu_ngay up to, but not including, its Den_ngay.
                    If item.Tu_nam <> 0 And item.Den_nam <> 0 And item.Tu_nam <> item.Den_nam Then


                        Dim lstTuan As New List(Of Date)
                        For Each row_tuan As DataRow In mdtKeHoachTuan.Rows
                            If row_tuan("Tu_ngay").ToString >= item.Tu_ngay And row_tuan("Tu_ngay").ToString < item.Den_ngay Then
                                If Not lstTuan.Contains(row_tuan("Tu_ngay").ToString) Then
                                    lstTuan.Add(row_tuan("Tu_ngay").ToString)
                                End If
                            End If
                        Next
                        tiet = tiet + item.So_tiet * lstTuan.Count

                    Else
                        ' For example, So_tiet 3 over weeks 2 to 10 adds 3 × 9 = 27 periods.
                        tiet = tiet + item.So_tiet * (item.Den_tuan - item.Tu_tuan + 1)
                    End If
                    If Not IsNothing(mdtLichBanNgayNghi) Then
                        Dim tuanDaTru As New List(Of String)
                        For Each ngay_nghi As DataRow In mdtLichBanNgayNghi.Rows
                            ' Holiday rows whose week bounds are not numeric are ignored.
                            If Not IsNumeric(ngay_nghi("Tu_tuan").ToString) Then Continue For
                            If Not IsNumeric(ngay_nghi("Den_tuan").ToString) Then Continue For

                            ' Each holiday week whose day list contains this session's day and
                            ' which falls in the session's weeks takes away one session's periods,
                            ' so a day covered by two holiday rows counts once.
                            If ngay_nghi("Thus").ToString.Split(",").Contains(CStr(item.Thu)) And ngay_nghi("Tu_tuan") <= item.Den_tuan And ngay_nghi("Den_tuan") >= item.Tu_tuan _
                                And Not tuanDaTru.Contains(ngay_nghi("Tu_tuan").ToString) Then
                                ' For example, a session on Thu 2 in weeks 1–10 and a holiday row
                                ' with Thus "2,4" in weeks 5–5 subtract So_tiet once; a second row
                                ' that starts at week 5 subtracts nothing more.
                                tuanDaTru.Add(ngay_nghi("Tu_tuan").ToString)
                                TietXep += item.So_tiet
                            End If
                        Next
                    End If
                Next
                For Each rs In tmplist
                    Dim row As DataRow = dt.NewRow
                    row("Chon") = False

                    ' A session counts as TH when it points to a theory class (ID_lop_lt > 0) or
                    ' when its section is a practice section; otherwise it is LT.
                    If rs.ID_lop_lt > 0 Or o.isThuc_hanh Then
                        row("Loai_lop") = "TH"
                    Else
                        row("Loai_lop") = "LT"
                    End If

                    row("ID_lop_tc") = rs.ID_lop_tc
                    row("Ky_hieu_lop_tc") = o.Ky_hieu_lop_tc
                    row("Ten_lop_tc") = o.Ten_lop_tc
                    row("Si_so") = o.Si_so
                    row("ID_cb") = rs.ID_cb
                    row("ID_phong") = rs.ID_phong
                    row("Ho_ten") = rs.Ho_ten
                    row("Ma_cb") = rs.Ma_cb
                    ' The subject name is shown with credits, theory and practice periods
                    ' appended, so sorting by Ten_mon also sorts by that text.
                    row("Ten_mon") = o.Ten_mon & " ( TC: " & o.So_tin_chi & "/ LT: " & o.Ly_thuyet & "/ TH: " & o.Thuc_hanh & " )"
                    row("ID_mon") = o.ID_mon
                    ' Nhom_tu_chon stays DBNull when it is zero or negative.
                    If o.Nhom_tu_chon > 0 Then
                        row("Nhom_tu_chon") = o.Nhom_tu_chon
                    End If

                    row("ID") = rs.ID
                    row("Buoi_hoc") = "#" & rs.Buoi_so
                    row("Tu_tuan") = rs.Tu_tuan
                    row("Den_tuan") = rs.Den_tuan
                    row("Tu_nam") = rs.Tu_nam
                    row("Den_nam") = rs.Den_nam
                    row("Tu_ngay") = rs.Tu_ngay
                    row("Den_ngay") = rs.Den_ngay

                    row("So_tiet") = rs.So_tiet
                    row("So_phong") = rs.So_phong

                    ' Tiet is stored zero-based and shown as a one-based range: Tiet 2 with
                    ' So_tiet 3 becomes "3-5". Unplaced values (-1) leave the cell empty.
                    If rs.Tiet > -1 Then row("Tiet") = rs.Tiet + 1 & "-" & rs.Tiet + rs.So_tiet
                    ' Thu is stored zero-based and shown offset by two: 0 becomes 2.
                    If rs.Thu > -1 Then row("Thu") = rs.Thu + 2

                    ' Thu 6 gives 8 and is shown as "CN"; Thu -1 gives 1 and stays blank.
                    If rs.Thu + 2 = 8 Then row("Thu") = "CN"
                    row("Ca_hoc") = o.Ca_hoc

                    ' The result is the periods in the session weeks minus the periods that fall
                    ' on holidays.
                    row("So_tiet_da_xep") = tiet - TietXep

                    row("Locked") = rs.Locked
                    dt.Rows.Add(row)
                Next
            End If

        Next

        Dim dv As DataView = dt.DefaultView
        ' The sort is set on DefaultView, which is what binding a DataTable displays, so the grid
        ' shows rows in this order.
        dv.Sort = "Ten_mon,Ten_lop_tc,Loai_lop,Tu_tuan,Thu,Tiet"

        If Not IsNothing(grvSuKien.DataSource) And Not IsNothing(grvSuKien.GetFocusedDataRow) Then
            Dim foucerow As Integer = IIf(IsNothing(grvSuKien.GetFocusedDataRow()("ID")), -1, grvSuKien.GetFocusedDataRow()("ID"))

            grcSuKien.DataSource = dt
            grvSuKien.TopRowIndex = selectedrowindex
        Else
            grcSuKien.DataSource = dt
            grvSuKien.TopRowIndex = selectedrowindex
        End If
    End Sub
    Private Sub LoadTienDo()
    End Sub
    Private Sub LoadLich()
        Try
            Dim week_code As Integer = GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue)

            ' The teacher and room schedules are rebuilt through mbllThoiKhoaBieu before the
            ' isTrungLichGiaoVien and isTrungLichPhongHoc checks in the loop read them.
            mbllThoiKhoaBieu.KhoiTaoLichGiaoVien()
            mbllThoiKhoaBieu.KhoiTaoLichPhongHoc()
            ' If no session has ID mID, the matrix grid is cleared instead.
            Dim item As Su_kienModel = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault
            Dim dt As DataTable = New DataTable

            If Not IsNothing(item) Then
                dt.TableName = "dtTKB"
                dt.Columns.Add("Tiet", GetType(String))

                ' Each weekday j gets six columns. Thu_j holds the teacher clash flag and _show
                ' holds the session labels. The rest hold the period, room, holiday and
                ' IsTrungPhamVi checks.
                For i As Integer = mThu_bat_dau To mThu_ket_thuc
                    dt.Columns.Add("Thu_" & i.ToString, GetType(Boolean))
                    dt.Columns.Add("Thu_" & i.ToString & "_show", GetType(String))
                    dt.Columns.Add("Thu_" & i.ToString & "_checktiet", GetType(String))
                    dt.Columns.Add("Thu_" & i.ToString & "_checkphong", GetType(Boolean))
                    dt.Columns.Add("Thu_" & i.ToString & "_checkngaynghi", GetType(Boolean))
                    dt.Columns.Add("Thu_" & i.ToString & "_checkphamvi", GetType(Boolean))
                Next
                ' There is one row per period i, and its Tiet text is i + 1, matching the
                ' one-based display used by LoadLopTinChi.
                For i As Integer = mTiet_bat_dau To mTiet_ket_thuc

                    Dim newrow As DataRow = dt.NewRow

                    For j As Integer = mThu_bat_dau To mThu_ket_thuc
                        If j = 6 And i = 5 Then
                            j = 6
                        End If
                        newrow("Tiet") = (i + 1).ToString
                        newrow("Thu_" & j.ToString & "_show") = String.Empty

                        If isTrungLichGiaoVien(item, j, i, item.Tu_ngay, item.Den_ngay) Then
                            newrow("Thu_" & j.ToString) = True
                        Else
                            newrow("Thu_" & j.ToString) = False
                        End If

                        ' For the two listed values of gMa_truong, the period check is always
                        ' False. The _checktiet column is a String, so it holds the text of the
                        ' Boolean.
                        If "SOLVIVAN,ELRETEC".Split(",").Contains(gMa_truong.ToUpper) Then
                            newrow("Thu_" & j.ToString & "_checktiet") = False
                        Else
                            newrow("Thu_" & j.ToString & "_checktiet") = isNotTietOK(item, j, i)
                        End If

                        If isTrungLichPhongHoc(item, j, i, item.Tu_ngay, item.Den_ngay) Then
                            newrow("Thu_" & j.ToString & "_checkphong") = True
                        Else
                            newrow("Thu_" & j.ToString & "_checkphong") = False
                        End If


                        newrow("Thu_" & j.ToString & "_checkngaynghi") = isTrungNgayNghi(item, j)
                        newrow("Thu_" & j.ToString & "_checkphamvi") = isTrungPhamVi(item, j, i, item.Tu_ngay, item.Den_ngay)

                    Next


                    dt.Rows.Add(newrow)
                Next
                ' The cells are filled from every session of section mID_lop_tc, not only from the
                ' selected one.
                Dim list_tmp As List(Of Su_kienModel) = mListSuKien.Where(Function(x) x.ID_lop_tc = mID_lop_tc).OrderBy(Function(x) x.Buoi_so).ToList
                '**** Kiểm tra xem có môn không
                For Each o As Su_kienModel In list_tmp
                    If Not IsNothing(o) Then
                        ' A placed session covers periods o.Tiet to o.Tiet + So_tiet - 1. For Tiet
                        ' 2 and So_tiet 3, rows "3", "4" and "5" are marked.
                        For t As Integer = mTiet_bat_dau To mTiet_ket_thuc
                            If o.isXep = True Then
                                If t >= o.Tiet Then
                                    If t <= o.Tiet + o.So_tiet - 1 Then
                                        Dim rowfound() As DataRow = dt.Select("Tiet='" & t + 1 & "'")
                                        ' A session whose Thu has no column in the shown weekday
                                        ' range is left out. Two sessions in one cell are joined,
                                        ' for example "#1#3".
                                        If rowfound.Length > 0 And dt.Columns.Contains("Thu_" & o.Thu & "_show") Then
                                            If rowfound(0)("Thu_" & o.Thu.ToString & "_show").ToString.Trim = String.Empty Then
                                                rowfound(0)("Thu_" & o.Thu.ToString & "_show") = "#" & o.Buoi_so
                                            Else
                                                rowfound(0)("Thu_" & o.Thu.ToString & "_show") += "#" & o.Buoi_so
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
                grcTKB.DataSource = dt

            Else
                grcTKB.DataSource = Nothing
            End If

            ' LoadLichPhamVi runs after the binding, even when no session was found.
            LoadLichPhamVi()

        Catch ex As Exception
            ' Any error is shown to the user through Thongbao and is not raised further.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
