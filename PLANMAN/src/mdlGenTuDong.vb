' Builds and scores candidate timetables for automatic scheduling. Each candidate is a DataTable
' of session rows with columns such as Thu, Tiet, So_tiet, ID_phong, ID_cb, Tu_tuan and Den_tuan.
' AddCaHoc and AddCanBoPhongHoc prefill a table's shift, teacher and room from lookup tables, and
' DotBien redraws day, period, room and teacher at random through the random-pick helpers.
' LaiGhepNgauNhien swaps column tails between two candidates, and TinhDoThichNghi writes a
' weighted Do_thich_nghi score to every row. Module-level fields hold shared context such as
' mdtKeHoachTuan, mdtMon, the faculty and department lists and the class scope, so they must be
' loaded before the helpers that read them run.
Imports ESS.Bussines
Imports ESS.DBManager
Imports ESSConnect
Module mdlGenTuDong
    Public mClearly As Boolean = True
    Public mAutoSouce As New AutoCompleteStringCollection
    Public mID_lop_tc As Integer = 0
    Public mListLopTinChi As List(Of LopTinChiModel)
    Public mListSuKien As List(Of Su_kienModel)
    Public mbllThoiKhoaBieu As ThoiKhoaBieu_SYVEREL
    Public mdtLichBanGiaoVien As DataTable
    Public mdtLichBanPhongHoc As DataTable
    Public mHoc_ky As Integer
    Public mID_kh As Integer
    Public mID_kh_tuan As Integer
    ''' <summary>
    ''' Week plan rows with ID_kh_tuan and Tuan_thu, which GetTuanThuByID_kh reads directly, so this
    ''' table must be loaded before any call.
    ''' </summary>
    Public mdtKeHoachTuan As DataTable
    ''' <summary>
    ''' Subject rows read by IsKhoaBoMon, which needs the columns ID_mon, ID_khoa and ID_bm.
    ''' </summary>
    Public mdtMon As DataTable
    Public mID_he As Integer
    Public mID_khoa As Integer
    Public mKhoa_hoc As Integer
    Public mID_chuyen_nganh As Integer
    ''' <summary>
    ''' Class IDs held as strings; while this is Nothing, IsContainPhamVi lets every class list
    ''' through.
    ''' </summary>
    Public dsID_lop_pham_vi() As String
    Public dtLopHanhChinh As DataTable
    Public mListID_phong_goiY As List(Of Integer)
    Public mkhMonCT As New KehoachMonChiTiet_BLL

    Private mID As Integer = -1

    Private mLocked As Boolean

    Private mNam_hoc As String

    Public loader As Boolean = False
    Private mTuan_thu As Integer

    Private mHienTai_bllThoiKhoaBieu As ThoiKhoaBieu_SYVEREL

    Public mTu_tuan As Integer = 0

    Public mDen_tuan As Integer = 100

    Public mTiet_bat_dau As Integer = 0

    Public mTiet_ket_thuc As Integer = 15

    ''' <summary>
    ''' Day bounds 0 to 5 use the Thu numbering of LoadListThu, where 0 shows as 2 and 5 as 7.
    ''' </summary>
    Public mThu_bat_dau As Integer = 0

    Public mThu_ket_thuc As Integer = 5

    Public mID_lops As String = "0"

    Public Property Locked() As Boolean
        Get
            Return mLocked
        End Get

        Set(ByVal Value As Boolean)
            mLocked = Value
        End Set
    End Property

    Public Property Hoc_ky() As Integer
        Get
            Return mHoc_ky
        End Get

        Set(ByVal Value As Integer)
            mHoc_ky = Value
        End Set
    End Property

    Public Property Nam_hoc() As String
        Get
            Return mNam_hoc
        End Get

        Set(ByVal Value As String)
            mNam_hoc = Value
        End Set
    End Property

    Public Property Tuan_thu() As Integer
        Get
            Return mTuan_thu
        End Get

        Set(ByVal Value As Integer)
            mTuan_thu = Value
        End Set
    End Property

    Private mID_khoas As String

    Public Property ID_khoas() As String
        Get
            Return mID_khoas
        End Get
        Set(ByVal Value As String)
            mID_khoas = Value
        End Set
    End Property

    Private mID_bms As String

    Public Property ID_bms() As String
        Get
            Return mID_bms
        End Get
        Set(ByVal Value As String)
            mID_bms = Value
        End Set
    End Property

    ''' <summary>
    ''' kiểu kỳ đây là kỳ đăng ký, 1 2 3 4
    ''' </summary>
    Private mKy_dang_ky As Integer


    Public Property Ky_dang_ky() As Integer
        Get
            Return mKy_dang_ky
        End Get
        Set(ByVal value As Int32)
            mKy_dang_ky = value
        End Set
    End Property

    Private _mTuan_bat_dau_ky As Integer
    Public Property Tuan_bat_dau_ky() As Integer
        Get
            Return _mTuan_bat_dau_ky
        End Get
        Set(ByVal value As Integer)
            _mTuan_bat_dau_ky = value
        End Set
    End Property

    Private _mTuan_ket_thuc_ky As Integer
    Public Property Tuan_ket_thuc_ky() As Integer
        Get
            Return _mTuan_ket_thuc_ky
        End Get
        Set(ByVal value As Integer)
            _mTuan_ket_thuc_ky = value
        End Set
    End Property

    ''' <summary>
    ''' Returns every period from PLAN_GioHoc in one Tiet column, and the random period helpers draw
    ''' from it.
    ''' </summary>
    Public Function LoadListTiet() As DataTable
        Dim dtS As DataTable = Connect.SelectTable("SELECT Tiet FROM PLAN_GioHoc")
        Return dtS
    End Function

    ''' <summary>
    ''' Builds one row per day from 0 up to So_ngay_hoc_dinh_muc, capped at 6, so the bound is
    ''' inclusive: passing 5 gives six rows, Thu 0 to 5. A negative count gives an empty table.
    ''' </summary>
    Public Function LoadListThu(ByVal So_ngay_hoc_dinh_muc As Integer) As DataTable
        Dim table As DataTable = New DataTable
        table.Columns.Add("Thu")
        table.Columns.Add("Thu_hien_thi")

        For thu As Integer = 0 To So_ngay_hoc_dinh_muc
            If thu > 6 Then
                Exit For
            End If
            Dim r As DataRow = table.NewRow()
            r("Thu") = thu
            ' Display labels: Thu 0 shows as 2, Thu 5 as 7, and Thu 6 as CN.
            If thu < 6 Then r("Thu_hien_thi") = thu + 2
            If thu = 6 Then r("Thu_hien_thi") = "CN"
            table.Rows.Add(r)
        Next
        Return table
    End Function

    ''' <summary>
    ''' Picks a random whole number between the bounds named by two parameter rows of dt, each row
    ''' giving a value in Gia_tri and a comparison operator in Toan_tu. An empty dt fails at
    ''' Rows(0).
    ''' </summary>
    Public Function GetThamSoNgauNhien(ByVal dt As DataTable, ByVal Ten_tham_so_toi_thieu As String, ByVal Ten_tham_so_toi_da As String) As Integer
        Dim Min As Integer = dt.Rows(0)("Gia_tri")
        Dim Max As Integer = dt.Rows(0)("Gia_tri")
        For Each row As DataRow In dt.Rows
            If (Min > row("Gia_tri")) Then
                Min = row("Gia_tri")
            End If

            If (Max < row("Gia_tri")) Then
                Max = row("Gia_tri")
            End If
        Next

        ' Candidate numbers cover every integer from the smallest to the largest Gia_tri in dt, so
        ' the named bounds can only narrow this range.
        Dim table As New DataTable
        table.Columns.Add("Toan_tu", GetType(Integer))
        Dim i As Integer = 0
        Dim So_Min As Integer = 0
        Dim So_Max As Integer = 0
        Dim Toan_tu_min As String = ""
        Dim Toan_tu_max As String = ""
        For i = Min To Max
            table.Rows.Add(i)
        Next
        Dim r_toi_thieu() As DataRow = dt.Select("Ten_tham_so = '" + Ten_tham_so_toi_thieu + "'")
        If (r_toi_thieu.Length > 0) Then
            So_Min = r_toi_thieu(0)("Gia_tri")
            Toan_tu_min = r_toi_thieu(0)("Toan_tu")
        End If
        Dim r_toi_da() As DataRow = dt.Select("Ten_tham_so = '" + Ten_tham_so_toi_da + "'")
        If (r_toi_da.Length > 0) Then
            So_Max = r_toi_da(0)("Gia_tri")
            Toan_tu_max = r_toi_da(0)("Toan_tu")
        End If
        ' Example: Gia_tri values spanning 1 to 10, a minimum row with >= and 2, and a maximum row
        ' with <= and 4 give the filter Toan_tu <= 4 AND Toan_tu >= 2, which leaves 2, 3 and 4 to
        ' draw from.
        Dim r() As DataRow = table.Select("Toan_tu " & Toan_tu_max & " " & So_Max & " AND Toan_tu " & Toan_tu_min & " " & So_Min)
        If (r.Length > 0) Then
            Dim idx As Integer = Random(0, r.Length)
            Return r(idx)("Toan_tu")
        End If
        ' Zero is returned when no candidate passes both bounds.
        Return 0
    End Function

    Public Function GetTietNgauNhien() As Integer
        Dim dt As DataTable = LoadListTiet()
        Dim r() As DataRow = dt.Select("1=1")
        If (r.Length > 0) Then
            Dim idx As Integer = Random(0, r.Length)
            Return r(idx)("Tiet")
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Ca_hoc 0 limits the draw to periods 0 to 6, and Ca_hoc 1 limits it to periods 7 to 13,
    ''' replacing the database list. Any other value draws from every period in PLAN_GioHoc.
    ''' </summary>
    Public Function GetTietNgauNhien(ByVal Ca_hoc As Integer) As Integer
        Dim dt As DataTable = LoadListTiet()
        Dim r() As DataRow
        If Ca_hoc = 0 Then
            ' Clearing keeps the Tiet column, so Rows.Add(t) fills it with the new period numbers.
            dt.Clear()
            For t As Integer = 0 To 6
                dt.Rows.Add(t)
            Next
        ElseIf (Ca_hoc = 1) Then
            dt.Clear()
            For t As Integer = 7 To 13
                dt.Rows.Add(t)
            Next
        End If

        r = dt.Select("1=1")
        If (r.Length > 0) Then
            Dim idx As Integer = Random(0, r.Length)
            Return r(idx)("Tiet")
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Draws a day index from LoadListThu, so the result lies between 0 and the smaller of
    ''' So_ngay_hoc_dinh_muc and 6, or is 0 when that table is empty.
    ''' </summary>
    Public Function GetThuNgauNhien(ByVal So_ngay_hoc_dinh_muc As Integer) As Integer
        Dim dt As DataTable = LoadListThu(So_ngay_hoc_dinh_muc)
        Dim r() As DataRow = dt.Select("1=1")
        If (r.Length > 0) Then
            Dim idx As Integer = Random(0, r.Length)
            Return r(idx)("Thu")
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Draws from all rows of dt, the candidate room list, and returns 0 when it is empty.
    ''' </summary>
    Public Function GetPhongNgauNhien(ByVal ID_co_so As Integer, ByVal dt As DataTable) As Integer
        Dim r() As DataRow = dt.Select("1=1")
        If (r.Length > 0) Then
            Dim idx As Integer = Random(0, r.Length)
            Return r(idx)("ID_phong")
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Takes only the first dt row for the subject and reads its ID_cbs as a comma-separated
    ''' teacher list; for example, "12,15" yields 12 or 15. No row or an empty list gives 0.
    ''' </summary>
    Public Function GetGiaoVienNgauNhien(ByVal ID_mon As Integer, ByVal dt As DataTable) As Integer
        Dim r() As DataRow = dt.Select("ID_mon = " & ID_mon)
        If (r.Length > 0) Then
            If r(0)("ID_cbs").ToString <> "" Then
                Dim arr() As String = r(0)("ID_cbs").ToString.Split(",")
                If (arr.Length > 0) Then
                    Dim idx As Integer = Random(0, arr.Length)
                    ' The chosen text is converted to the Integer return type, so a non-numeric
                    ' entry fails here.
                    Return arr(idx).ToString
                End If
            End If
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Joins one column's values with commas; for values 3 and 7 the text "3,7," is trimmed to
    ''' "3,7". An empty table returns an empty string.
    ''' </summary>
    Public Function ConvertColumeToString(ByVal dt As DataTable, ByVal FileName As String) As String
        Dim values As String = ""
        For Each r As DataRow In dt.Rows
            values &= r(FileName) & ","
        Next
        If (values.Length > 1) Then
            values = values.Substring(0, values.Length - 1)
        End If
        Return values
    End Function

    ''Lay tuan thu cua ke hoach
    Public Function GetTuanThuByID_kh(ByVal ID_kh_tuan As Integer) As Integer
        ' ID_kh_tuan is matched against mdtKeHoachTuan, and 0 is returned when no week row
        ' matches.
        Dim r() As DataRow = mdtKeHoachTuan.Select("ID_kh_tuan='" & ID_kh_tuan & "'")
        If r.Length > 0 Then
            Return r(0)("Tuan_thu")
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Both conversions return the week number unchanged, so the two numberings are treated as
    ''' identical.
    ''' </summary>
    Public Function ConvertTuanThu_SYVEREL_ToNamViet(ByVal Tuan_thu As Integer) As Integer
        Return Tuan_thu
    End Function

    Public Function ConvertTuanThu_NamViet_ToSYVEREL(ByVal Tuan_thu As Integer) As Integer
        Return Tuan_thu
    End Function

    ''' <summary>
    ''' Returns True when no scope is set, when the class list is empty, or when any class ID
    ''' appears in dsID_lop_pham_vi, compared as text.
    ''' </summary>
    Private Function IsContainPhamVi(ByVal listID_lop As List(Of Integer)) As Boolean
        If IsNothing(dsID_lop_pham_vi) Then
            Return True
        Else
            If listID_lop.Count = 0 Then
                Return True
            Else
                For Each ID_lop As Integer In listID_lop
                    If dsID_lop_pham_vi.Contains(CStr(ID_lop)) Then
                        Return True
                    End If
                Next
                Return False
            End If
        End If
    End Function

    ''Kiem tra giang vien - mon coqui dinh cua bo mon khoa nay k
    Private Function IsKhoaBoMon(ByVal ID_mon As Integer) As Boolean
        Dim sTemp As String = ID_bms
        Dim sKhoa_temp As String = ID_khoas
        Dim bResult As Boolean = False
        ' A user with no faculty or no department passes every subject; Or evaluates both sides.
        If gobjUser.ID_khoa = 0 Or gobjUser.ID_Bomon = 0 Then
            Return True
        End If

        ' A subject missing from mdtMon passes. A found subject must have its faculty in ID_khoas
        ' and its department in ID_bms, both comma-separated and both required to be set.
        Dim r() As DataRow = mdtMon.Select("ID_mon='" & ID_mon & "'")
        If r.Length > 0 Then
            Dim ID_khoa_bm As String = r(0)("ID_khoa").ToString
            Dim ID_bm_mon As String = r(0)("ID_bm").ToString

            If ID_khoas.Split(",").Contains(ID_khoa_bm) = False Then
                Return False
            End If

            If ID_bms.Split(",").Contains(ID_bm_mon) = False Then
                Return False
            End If

        End If
        Return True
    End Function

    ''' <summary>
    ''' Uses the same comma joining as ConvertColumeToString, applied to a list of integers; an
    ''' empty list gives an empty string.
    ''' </summary>
    Public Function ListToString(ByVal List As List(Of Integer)) As String
        Dim sChuoi As String = ""

        For i As Integer = 0 To List.Count - 1
            sChuoi &= List.Item(i) & ","
        Next
        If sChuoi.Length > 1 Then
            sChuoi = sChuoi.Substring(0, sChuoi.Length - 1)
        End If

        Return sChuoi
    End Function

    ''' <summary>
    ''' Scores every row of dt, writes the total to its Do_thich_nghi column, and returns dt
    ''' modified in place. dtSuKien also changes because dt's rows are merged into it.
    ''' </summary>
    Public Function TinhDoThichNghi(ByVal dt As DataTable, ByVal dtThamSoDanhGia As DataTable, ByVal dtPhongHoc As DataTable, ByVal dtSuKien As DataTable) As DataTable
        Dim isSucChuaPhong As Integer = 0
        Dim isTrungPhong As Integer = 0
        Dim isTrungGiaoVien As Integer = 0
        Dim isTrungPhamVi As Integer = 0

        ' Weights come from rows named by Ten_tham_so; a missing name leaves its weight at 0,
        ' which switches that check off.
        For Each r As DataRow In dtThamSoDanhGia.Rows
            If (r("Ten_tham_so").ToString() = "isSucChuaPhong") Then
                isSucChuaPhong = r("Gia_tri")
            End If
            If (r("Ten_tham_so").ToString() = "isTrungPhong") Then
                isTrungPhong = r("Gia_tri")
            End If
            If (r("Ten_tham_so").ToString() = "isTrungGiaoVien") Then
                isTrungGiaoVien = r("Gia_tri")
            End If
            If (r("Ten_tham_so").ToString() = "isTrungPhamVi") Then
                isTrungPhamVi = r("Gia_tri")
            End If

        Next

        ' Merges the candidate into dtSuKien: a row with the same ID is replaced, otherwise the
        ' row is appended, so the overlap checks compare against the candidate's current
        ' placement. With two or more matching IDs nothing is removed and a further copy is
        ' appended.
        For Each r2 As DataRow In dt.Rows
            Dim r() As DataRow = dtSuKien.Select("ID = " & r2("ID"))
            If r.Length = 1 Then
                dtSuKien.Rows.Remove(r(0))
                dtSuKien.ImportRow(r2)
            Else
                dtSuKien.ImportRow(r2)
            End If
        Next

        For Each r1 As DataRow In dt.Rows
            Dim Do_thich_nghi As Integer = 0

            If isSucChuaPhong > 0 Then
                'Tinh do thich nghi - Sức chứa phòng
                Dim r() As DataRow = dtPhongHoc.Select("ID_phong = " & r1("ID_phong"))
                If (r.Length > 0) Then
                    ' Capacity passes when the session's student count fits the room's Suc_chua; a
                    ' room missing from dtPhongHoc earns nothing.
                    If (r1("So_sv") <= r(0)("Suc_chua")) Then
                        Do_thich_nghi = Do_thich_nghi + isSucChuaPhong
                    End If
                End If
                'End Tinh do thich nghi - Sức chứa phòng
            End If

            If (isTrungPhong > 0) Then
                'Tinh do thich nghi - So tuan phong dang xet da co ai su dung chua
                Dim Dieu_kien_thu = "Thu = " & r1("Thu")
                ' Only sessions whose week range overlaps this row's Tu_tuan to Den_tuan range
                ' count. The teacher and class checks use the same week filter.
                Dim Dieu_kien_tuan = "Tu_tuan <= " & r1("Den_tuan") & " AND Den_tuan >= " & r1("Tu_tuan")
                ' Two period ranges overlap when this row starts before the other ends and ends at
                ' or after the other's start. Example: Tiet 2 with So_tiet 3 covers 2 to 4; a row
                ' at Tiet 4 with So_tiet 2 gives 3 <= 6 and 4 >= 4, an overlap, while one at Tiet
                ' 5 fails 4 >= 5.
                Dim Dieu_kien_tiet = r1("Tiet") + 1 & " <= (Tiet + So_tiet) AND " & r1("Tiet") + r1("So_tiet") - 1 & " >= Tiet"
                Try
                    Dim r() As DataRow = dtSuKien.Select("(" & Dieu_kien_thu & ") AND (" & Dieu_kien_tuan & ") AND (" & Dieu_kien_tiet & ") AND ID_phong = " & r1("ID_phong"))
                    ' The merged copy of this row always matches its own filter, so a count of at
                    ' most one means no other session uses the room at that time. A failing Select
                    ' leaves the room weight unearned.
                    If r.Length <= 1 Then
                        Do_thich_nghi = Do_thich_nghi + isTrungPhong
                    End If
                Catch ex As Exception

                End Try
                'End Tinh do thich nghi - So tuan phong dang xet da co ai su dung chua
            End If

            If isTrungGiaoVien > 0 Then
                'Tinh do thich nghi - So tuan giao vien co lop khac trung lich khong
                Dim Dieu_kien_thu = "Thu = " & r1("Thu")
                Dim Dieu_kien_cb = "ID_cb = " & r1("ID_cb")
                Dim Dieu_kien_tuan = "Tu_tuan <= " & r1("Den_tuan") & " AND Den_tuan >= " & r1("Tu_tuan")
                Dim Dieu_kien_tiet = r1("Tiet") + 1 & " <= (Tiet + So_tiet) AND " & r1("Tiet") + r1("So_tiet") - 1 & " >= Tiet"
                ' The teacher follows the same rule: the weight is added only when this ID_cb has
                ' no other session overlapping in day, weeks and periods.
                Dim r() As DataRow = dtSuKien.Select("(" & Dieu_kien_cb & ") AND (" & Dieu_kien_tuan & ") AND (" & Dieu_kien_tiet & ") AND (" & Dieu_kien_thu & ")")
                If r.Length <= 1 Then
                    Do_thich_nghi = Do_thich_nghi + isTrungGiaoVien
                End If
                'End Tinh do thich nghi - So tuan giao vien co lop khac trung lich khong
            End If

            If isTrungPhamVi > 0 Then
                'Tinh do thich nghi - Su kien khong dan den bi trung lich cua khoi lop khac
                Dim Dieu_kien_thu = "Thu = " & r1("Thu")
                ' Classes match only on the exact ID_lops text, so "1,2" and "2,1" count as
                ' different groups; single quotes are doubled to keep the filter literal valid.
                Dim Dieu_kien_lop = "ID_lops = '" & r1("ID_lops").ToString().Replace("'", "''") & "'"
                Dim Dieu_kien_tuan = "Tu_tuan <= " & r1("Den_tuan") & " AND Den_tuan >= " & r1("Tu_tuan")
                Dim Dieu_kien_tiet = r1("Tiet") + 1 & " <= (Tiet + So_tiet) AND " & r1("Tiet") + r1("So_tiet") - 1 & " >= Tiet"
                Dim r() As DataRow = dtSuKien.Select("(" & Dieu_kien_lop & ") AND (" & Dieu_kien_tuan & ") AND (" & Dieu_kien_tiet & ") AND (" & Dieu_kien_thu & ")")
                If r.Length <= 1 Then
                    Do_thich_nghi = Do_thich_nghi + isTrungPhamVi
                End If
                'End Tinh do thich nghi - Su kien khong trung voi doi tuong no phục vụ
            End If

            ' Example: with all four weights at 1 and every check passing, the row scores 4.
            r1("Do_thich_nghi") = Do_thich_nghi
        Next

        Return dt
    End Function

    ''' <summary>
    ''' Crosses two candidates in place by swapping column values row by row, then returns copies of
    ''' both through the ByRef outputs. Both tables must list the same sessions in the same order,
    ''' and dtCa_the_2 needs at least as many rows as dtCa_the_1.
    ''' </summary>
    Public Sub LaiGhepNgauNhien(ByVal dtCa_the_1 As DataTable, ByVal dtCa_the_2 As DataTable, ByRef dtCa_the_12 As DataTable, ByRef dtCa_the_21 As DataTable, ByVal isXepGiaoVien As Integer, ByVal isXepPhong As Integer)
        Try
            ' A cut point lies in 0 to Count-1. Example: with 5 rows and cut 2, rows 0 and 1 keep
            ' each parent's own value, and rows 2 to 4 swap values between the two parents.
            Dim Idx_mm_1 As Integer = Random(0, dtCa_the_1.Rows.Count)
            ' Each of the four columns gets its own cut point, so teacher, room, day and period
            ' can split at different rows.
            Dim Idx_mm_2 As Integer = Random(0, dtCa_the_1.Rows.Count)
            Dim Idx_mm_3 As Integer = Random(0, dtCa_the_1.Rows.Count)
            Dim Idx_mm_4 As Integer = Random(0, dtCa_the_1.Rows.Count)

            For i_mm As Integer = 0 To dtCa_the_1.Rows.Count - 1
                ' Teacher and room columns take part only when their flags are positive; day and
                ' period always do.
                If isXepGiaoVien > 0 Then
                    If i_mm >= Idx_mm_1 Then
                        HoanDoiGiaTri(dtCa_the_1.Rows(i_mm), dtCa_the_2.Rows(i_mm), "ID_cb")
                    End If
                End If

                If isXepPhong > 0 Then
                    If i_mm >= Idx_mm_2 Then
                        HoanDoiGiaTri(dtCa_the_1.Rows(i_mm), dtCa_the_2.Rows(i_mm), "ID_phong")
                    End If
                End If

                If i_mm >= Idx_mm_3 Then
                    HoanDoiGiaTri(dtCa_the_1.Rows(i_mm), dtCa_the_2.Rows(i_mm), "Thu")
                End If

                If i_mm >= Idx_mm_4 Then
                    HoanDoiGiaTri(dtCa_the_1.Rows(i_mm), dtCa_the_2.Rows(i_mm), "Tiet")
                End If
            Next
            ' The inputs themselves now hold the swapped values, and the outputs are copies of
            ' them. If anything throws, the error is swallowed and the outputs keep what the
            ' caller passed.
            dtCa_the_12 = dtCa_the_1.Copy
            dtCa_the_21 = dtCa_the_2.Copy
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Swaps one column between two rows through a temporary value.
    ''' </summary>
    Private Sub HoanDoiGiaTri(ByVal r1 As DataRow, ByVal r2 As DataRow, ByVal Ten_cot As String)
        Dim tmp As Object = r1(Ten_cot)
        r1(Ten_cot) = r2(Ten_cot)
        r2(Ten_cot) = tmp
    End Sub

    ''' <summary>
    ''' Redraws the placement of every row, not a subset: period, day, and, when their flags are
    ''' positive, room and teacher. The same table is modified and returned.
    ''' </summary>
    Public Function DotBien(ByVal dtSuKien As DataTable, ByVal So_ngay_hoc_dinh_muc As Integer, ByVal dtPhongHoc As DataTable, ByVal dtGiaoVien As DataTable, ByVal isXepGiaoVien As Integer, ByVal isXepPhong As Integer) As DataTable
        Dim Tiet_nn As Integer = 0
        Dim Thu_nn As Integer = 0
        Dim ID_phong_nn As Integer = 0
        Dim ID_cb_nn As Integer = 0

        For i As Integer = 0 To dtSuKien.Rows.Count - 1

            Tiet_nn = GetTietNgauNhien(dtSuKien.Rows(i)("Ca_hoc"))
            'Xet tiet tranh truong hop "sang" ma xep qua gio trua, "chieu" ma ma xep qua gio chieu
            While (Tiet_nn < 5 And Tiet_nn + dtSuKien.Rows(i)("So_tiet") > 5) OrElse (Tiet_nn > 10 And Tiet_nn + dtSuKien.Rows(i)("So_tiet") > 16)
                Tiet_nn = GetTietNgauNhien(dtSuKien.Rows(i)("Ca_hoc"))
            End While

            dtSuKien.Rows(i)("Tiet") = Tiet_nn
            'Thu_nn
            Thu_nn = GetThuNgauNhien(So_ngay_hoc_dinh_muc)
            dtSuKien.Rows(i)("Thu") = Thu_nn

            If isXepPhong > 0 Then
                'ID_phong_nn
                ID_phong_nn = GetPhongNgauNhien(dtSuKien.Rows(i)("ID_co_so"), dtPhongHoc)
                dtSuKien.Rows(i)("ID_phong") = ID_phong_nn
            End If

            If isXepGiaoVien > 0 Then
                'ID_cb_nn
                ID_cb_nn = GetGiaoVienNgauNhien(dtSuKien.Rows(i)("ID_mon"), dtGiaoVien)
                dtSuKien.Rows(i)("ID_cb") = ID_cb_nn
            End If
        Next
        Return dtSuKien
    End Function

    ''' <summary>
    ''' Copies Ca_hoc from dtCa using the first class ID in ID_lops; for "15,16" it looks up ID_lop
    ''' = 15. Rows with Ca_hoc below -1 keep their value, and a class missing from dtCa leaves it
    ''' unchanged.
    ''' </summary>
    Public Function AddCaHoc(ByVal dt As DataTable, ByVal dtCa As DataTable) As DataTable
        For Each r As DataRow In dt.Rows
            If r("Ca_hoc") >= -1 Then
                Dim r_lop() As DataRow = dtCa.Select("ID_lop = " & r("ID_lops").ToString.Split(",")(0))
                If r_lop.Length > 0 Then
                    r("Ca_hoc") = r_lop(0)("Ca_hoc")
                End If
            End If
        Next
        Return dt
    End Function

    ''Thêm Cán bộ phòng học cố định của môn và lớp đã đăng ký
    Public Function AddCanBoPhongHoc(ByVal dt As DataTable, ByVal dtCanBoPhongHoc As DataTable, ByVal isXepPhong As Integer, ByVal isXepGiaoVien As Integer) As DataTable
        ' The fixed teacher and room are looked up by subject plus the first class in ID_lops.
        ' Only the first matching row is used, and rows with no match keep their values.
        For Each r As DataRow In dt.Rows
            Dim r_bp() As DataRow = dtCanBoPhongHoc.Select("ID_mon = " & r("ID_mon") & " AND ID_lop = " & r("ID_lops").ToString.Split(",")(0))
            If r_bp.Length > 0 Then
                If isXepGiaoVien > 0 Then
                    r("ID_cb") = r_bp(0)("ID_cb")
                End If

                ' The room comes from ID_phong_hoc in the lookup table. A later DotBien call on
                ' this table with the same flags would redraw these columns.
                If isXepPhong > 0 Then
                    r("ID_phong") = r_bp(0)("ID_phong_hoc")
                End If

            End If
        Next
        Return dt
    End Function


End Module
