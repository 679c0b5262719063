' Copies planning data for classes from a source Hoc_ky, Nam_hoc and registration period to a
' target one. Pressing btnKhopDanhSach builds _dtSource and binds it to grcDanhSach. That table
' pairs each target-side class and subject with the class of the previous Khoa_hoc that holds the
' same position in its group, and adds the subjects found on only one side. The import buttons
' then walk the checked grid rows and write status flags back into the grid. ImportKehoachMon
' copies PLAN_KeHoachMon rows and their week details, ImportLopTinChi copies single-class
' PLAN_LOPTINCHI_TC rows and their PLAN_SUKIENSTINCHI_TC events, and ImportLopTinChi_LopGhep
' copies classes whose ID_lops lists several classes. Matching must run before any import, because
' the imports read only the grid.
Imports ESSConnect
Imports ESS.Bussines
Imports DevExpress.XtraGrid.Views.Grid
Public Class frmSaoChepAllNamCuSangNamMoi
    ''' <summary>
    ''' These four fields are set from the combos when matching runs. The filters and imports below
    ''' read the combos' Text directly instead.
    ''' </summary>
    Private _Hoc_ky_from As Integer = 0
    Private _Hoc_ky_to As Integer = 0
    Private _Nam_hoc_from As String = ""
    Private _Nam_hoc_to As String = ""
    ''' <summary>
    ''' Backing table for the grid. CreateSource replaces it on every match, the match appends
    ''' paired and unpaired rows to it, and at the end it is swapped for a sorted table, so the grid
    ''' holds a different table from the one CreateSource made.
    ''' </summary>
    Private _dtSource As DataTable
    ''' <summary>
    ''' Fills the four selection combos, sets _mLoaded, then calls both Nam_hoc handlers once so
    ''' both period combos are filled for the initial selections.
    ''' </summary>
    Private Sub frmSaoChepAllNamCuSangNamMoi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Add_Hocky(cmbHoc_ky_from)
        Add_Hocky(cmbHoc_ky_to)
        Add_Namhoc(cmbNam_hoc_from)
        Add_Namhoc(cmbNam_hoc_to)
        _mLoaded = True
        cmbNam_hoc_from_SelectedIndexChanged(Nothing, Nothing)
        cmbNam_hoc_to_SelectedIndexChanged(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Builds the match list in two passes over one query result. The first pass pairs target rows
    ''' with source rows for the same subject; the second adds, per source class, the subjects found
    ''' on only one side.
    ''' </summary>
    Private Sub btnKhopDanhSach_Click(sender As Object, e As EventArgs) Handles btnKhopDanhSach.Click
        _Hoc_ky_from = cmbHoc_ky_from.SelectedValue
        _Hoc_ky_to = cmbHoc_ky_to.SelectedValue
        _Nam_hoc_from = cmbNam_hoc_from.SelectedText
        _Nam_hoc_to = cmbNam_hoc_to.SelectedText
        CreateSource()
        Dim dt As New DataTable
        ' Returns one row per class, subject and curriculum term with Ky_thu > 0. Hoc_ky is 1 for
        ' odd Ky_thu and 2 for even Ky_thu, and Nam_hoc advances by one for every pair of terms
        ' from the first four characters of Nien_khoa. With those characters 2020, Ky_thu 3 gives
        ' (3-1)/2 = 1, so Hoc_ky 1 and Nam_hoc 2021-2022. Ky_thu 4 gives the same Nam_hoc with
        ' Hoc_ky 2.
        Dim svSQL = " select l.ID_he,l.ID_lop,l.Ten_lop,l.Khoa_hoc,l.ID_chuyen_nganh,l.ID_dt,c.ID_mon,c.Ten_mon,b.So_hoc_trinh,l.Ra_truong " _
             & " , b.Ky_thu,l.Nien_khoa, " _
             & " CASE b.Ky_thu % 2 WHEN 1 THEN 1 ELSE 2 END AS Hoc_ky, " _
             & " CONVERT(varchar(4),SUBSTRING(l.Nien_khoa,1,4) + ((b.Ky_thu -1)/2)) + '-' + CONVERT(varchar(4),(SUBSTRING(l.Nien_khoa,1,4) + ((b.Ky_thu -1)/2)  +1)) AS Nam_hoc " _
             & " from stu_lop l  " _
             & "  join PLAN_ChuongTrinhDaoTao a ON l.ID_dt = a.ID_dt " _
             & "  join PLAN_ChuongTrinhDaoTaoChiTiet b ON a.ID_dt = b.ID_dt " _
             & "  join dmMonHoc c ON b.ID_mon = c.ID_mon " _
             & "  WHERE Ky_thu >0 " _
             & " ORDER BY Khoa_hoc "
        dt = Connect.SelectTable(svSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
        Dim dv = dt.DefaultView
        ' The target side keeps only rows with Ra_truong 0 in the chosen target Hoc_ky and
        ' Nam_hoc. The source side below has no Ra_truong filter.
        dv.RowFilter = "Ra_truong = 0 AND Hoc_ky=" + cmbHoc_ky_to.Text + " AND Nam_hoc='" + cmbNam_hoc_to.Text + "'"
        Dim dtTo As DataTable = dv.ToTable
        ' Changing the filter on dv leaves dtTo alone, because ToTable already made a separate
        ' table. After this, dt holds only the source-side rows.
        dv.RowFilter = "Hoc_ky=" + cmbHoc_ky_from.Text + " AND Nam_hoc='" + cmbNam_hoc_from.Text + "'"
        dt = dv.ToTable
        ' Each class gets STT_lop, its 1-based position inside its ID_chuyen_nganh, Khoa_hoc and
        ' ID_he group. That position is what pairs a target class with a class one Khoa_hoc
        ' earlier.
        Dim dtLop As DataTable = GetDanhSachLop()
        For i = 0 To dtTo.Rows.Count - 1
            Dim r = dtTo.Rows(i)
            Dim ID_lop, ID_dt, Khoa_hoc, ID_mon, Ky_thu, ID_he, ID_chuyen_nganh As Integer
            Dim Ten_lop, Ten_mon As String
            Dim So_tin_chi As Double
            ID_lop = r("ID_lop")
            ID_dt = r("ID_dt")
            Khoa_hoc = r("Khoa_hoc")
            ID_mon = r("ID_mon")
            Ten_lop = r("Ten_lop")
            Ten_mon = r("Ten_mon")
            ID_he = r("ID_he")
            Ky_thu = r("Ky_thu")
            So_tin_chi = r("So_hoc_trinh")
            ID_chuyen_nganh = r("ID_chuyen_nganh")
            Dim STT_lop As Integer = GetSTT_lop(ID_lop, dtLop)
            'Truong hop lien thong
            Dim lRow = dt.Select("ID_chuyen_nganh='" + CStr(ID_chuyen_nganh) + "' AND ID_mon='" + CStr(ID_mon) + "' AND Khoa_hoc='" + CStr(Khoa_hoc - 1) + "' AND So_hoc_trinh='" + CStr(So_tin_chi) + "' AND ID_he = '" + CStr(ID_he) + "'")
            For j = 0 To lRow.Length - 1
                Dim ID_lop_from, ID_dt_from, ID_mon_from, Ky_thu_from, STT_lop_from As Integer
                Dim So_tin_chi_from As Double
                Dim Ten_lop_from, Ten_mon_from As String
                ID_lop_from = lRow(j)("ID_lop")
                ID_mon_from = ID_mon
                Ten_lop_from = lRow(j)("Ten_lop").ToString
                Ten_mon_from = Ten_mon
                So_tin_chi_from = lRow(j)("So_hoc_trinh")
                ID_dt_from = lRow(j)("ID_dt")

                Ky_thu_from = lRow(j)("Ky_thu")
                STT_lop_from = GetSTT_lop(ID_lop_from, dtLop)
                ' Only the candidate at the same STT_lop is paired, so the second class of a group
                ' maps to the second class of the previous Khoa_hoc's group. Classes missing from
                ' dtLop both get 0 from GetSTT_lop and therefore pair with each other.
                If STT_lop_from = STT_lop Then
                    ' Paired rows carry the same ID_mon on both sides and have both subject names
                    ' filled. The import loops test for both names to pick out paired rows.
                    Dim rNew As DataRow = _dtSource.NewRow
                    rNew("Chon") = False
                    rNew("ID_lop_from") = ID_lop_from
                    rNew("ID_lop_to") = ID_lop
                    rNew("ID_mon_from") = ID_mon
                    rNew("ID_mon_to") = ID_mon
                    rNew("Ten_lop_from") = Ten_lop_from
                    rNew("Ten_lop_to") = Ten_lop
                    rNew("Ten_mon_from") = Ten_mon_from
                    rNew("Ten_mon_to") = Ten_mon
                    rNew("So_tin_chi_from") = So_tin_chi_from
                    rNew("So_tin_chi_to") = So_tin_chi
                    rNew("ID_dt_to") = ID_dt
                    rNew("ID_dt_from") = ID_dt_from
                    rNew("Ky_thu_from") = Ky_thu_from
                    rNew("Ky_thu_to") = Ky_thu
                    _dtSource.Rows.Add(rNew)
                End If

            Next
        Next
        ' dv still belongs to the original query table, so an always-true filter restores the full
        ' result across every Hoc_ky and Nam_hoc. The lookups below need the terms of any class.
        dv.RowFilter = "1=1"
        dt = dv.ToTable
        Dim nDongData As Integer = dt.Rows.Count
        ' Unpaired rows go into a clone and are imported only after the loop. That way the
        ' duplicate checks below see only the paired rows.
        Dim dtTemp = _dtSource.Clone

        ' Each source class is handled once, using the first paired row found for it. If one
        ' source class was paired with several target classes, only the first target class and its
        ' Ky_thu values are used here.
        Dim listLopDaXuLy As New List(Of Integer)
        For i = 0 To _dtSource.Rows.Count - 1
            Dim ID_lop_from As Integer = _dtSource.Rows(i)("ID_lop_from")
            If listLopDaXuLy.Contains(ID_lop_from) Then
                Continue For
            Else
                listLopDaXuLy.Add(ID_lop_from)
            End If
            Dim Ky_thu_from As Integer = _dtSource.Rows(i)("Ky_thu_from")
            Dim ID_lop_to As Integer = _dtSource.Rows(i)("ID_lop_to")
            Dim Ky_thu_to As Integer = _dtSource.Rows(i)("Ky_thu_to")

            ' Subjects of the source class in its paired Ky_thu become rows with ID_mon_to 0 and
            ' an empty Ten_mon_to. A subject is skipped when the target class already has it
            ' paired.
            Dim lRow = dt.Select("ID_lop='" + CStr(ID_lop_from) + "' AND Ky_thu='" + CStr(Ky_thu_from) + "'")
            For j = 0 To lRow.Length - 1
                Dim ID_mon As Integer = lRow(j)("ID_mon")
                'Kiểm tra nếu đã có dữ liệu rồi thì ko thêm
                Dim nCount As Integer = _dtSource.Select("ID_lop_to='" + CStr(ID_lop_to) + "' AND ID_mon_to='" + CStr(ID_mon) + "'").Count
                If nCount > 0 Then
                    Continue For
                End If
                Dim rNew As DataRow = dtTemp.NewRow
                rNew("Chon") = False
                rNew("ID_lop_from") = ID_lop_from
                rNew("ID_lop_to") = ID_lop_to
                rNew("ID_mon_from") = ID_mon
                rNew("ID_mon_to") = 0
                rNew("Ten_lop_from") = _dtSource.Rows(i)("Ten_lop_from")
                rNew("Ten_lop_to") = _dtSource.Rows(i)("Ten_lop_to")
                rNew("Ten_mon_from") = lRow(j)("Ten_mon")
                rNew("Ten_mon_to") = String.Empty
                rNew("So_tin_chi_from") = lRow(j)("So_hoc_trinh")
                rNew("Ky_thu_from") = Ky_thu_from
                rNew("Ky_thu_to") = Ky_thu_to
                dtTemp.Rows.Add(rNew)
            Next

            ' The mirror case: subjects of the target class in its Ky_thu that the source class
            ' has no pair for become rows with ID_mon_from 0 and an empty Ten_mon_from.
            lRow = dt.Select("ID_lop='" + CStr(ID_lop_to) + "' AND Ky_thu='" + CStr(Ky_thu_to) + "'")
            For j = 0 To lRow.Length - 1
                Dim ID_mon As Integer = lRow(j)("ID_mon")
                'Kiểm tra nếu đã có dữ liệu rồi thì ko thêm
                Dim nCount As Integer = _dtSource.Select("ID_lop_from='" + CStr(ID_lop_from) + "' AND ID_mon_from='" + CStr(ID_mon) + "'").Count
                If nCount > 0 Then
                    Continue For
                End If
                Dim rNew As DataRow = dtTemp.NewRow
                rNew("Chon") = False
                rNew("ID_lop_from") = ID_lop_from
                rNew("ID_lop_to") = ID_lop_to
                rNew("ID_mon_from") = 0
                rNew("ID_mon_to") = ID_mon
                rNew("Ten_lop_from") = _dtSource.Rows(i)("Ten_lop_from")
                rNew("Ten_lop_to") = _dtSource.Rows(i)("Ten_lop_to")
                rNew("Ten_mon_from") = String.Empty
                rNew("Ten_mon_to") = lRow(j)("Ten_mon")
                rNew("So_tin_chi_to") = lRow(j)("So_hoc_trinh")
                rNew("Ky_thu_from") = Ky_thu_from
                rNew("Ky_thu_to") = Ky_thu_to
                dtTemp.Rows.Add(rNew)
            Next
        Next

        For i = 0 To dtTemp.Rows.Count - 1
            _dtSource.ImportRow(dtTemp.Rows(i))
        Next

        ' ToTable on the sorted view makes a new table, which replaces _dtSource and is bound to
        ' the grid. Sorting by source class name keeps each class's paired and unpaired subjects
        ' together.
        dv = _dtSource.DefaultView
        dv.Sort = "Ten_lop_from,Ten_mon_from"
        _dtSource = dv.ToTable()
        grcDanhSach.DataSource = _dtSource

    End Sub
    ''' <summary>
    ''' Returns the class's STT_lop from the table built by GetDanhSachLop, or 0 when the class is
    ''' not in it.
    ''' </summary>
    Private Function GetSTT_lop(ID_lop As Integer, _dtLop As DataTable) As Integer
        Dim STT_lop As Integer = 0
        Dim lRow = _dtLop.Select("ID_lop='" + CStr(ID_lop) + "'")
        STT_lop = IIf(lRow.Length > 0, lRow(0)("STT_lop"), 0)
        Return STT_lop
    End Function
    ''' <summary>
    ''' Numbers classes within groups. After sorting by ID_chuyen_nganh, Khoa_hoc, ID_he and
    ''' Ten_lop, the counter restarts whenever any of the first three values changes. For example,
    ''' classes B1 and B2 in one group and C1 in the next get 1, 2 and 1. Because Ten_lop breaks
    ''' ties, the class names decide which classes pair up across Khoa_hoc.
    ''' </summary>
    Private Function GetDanhSachLop() As DataTable
        Dim dt As DataTable = Connect.SelectTable("select * from STU_Lop order by ID_chuyen_nganh,Khoa_hoc,Ten_lop", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        Dim Ten_lop As String
        For i = 0 To dt.Rows.Count - 1
            Ten_lop = dt.Rows(i)("Ten_lop")
            ' A '+' in a class name is replaced with 'Plus' on the loaded rows. This changes where
            ' that class sorts, and so its STT_lop.
            If Ten_lop.Contains("+") Then
                Ten_lop = Ten_lop.Replace("+", "Plus")
            End If
            dt.Rows(i)("Ten_lop") = Ten_lop
        Next
        Dim dv = dt.DefaultView
        dv.Sort = "ID_chuyen_nganh,Khoa_hoc,ID_he,Ten_lop"
        dt = dv.ToTable
        dt.Columns.Add("STT_lop", GetType(Integer))
        Dim ID_chuyen_nganh As Integer = 0
        Dim Khoa_hoc As Integer = 0
        Dim ID_he As Integer = 0
        Dim STT As Integer = 0
        For i = 0 To dt.Rows.Count - 1
            If dt.Rows(i)("ID_chuyen_nganh") <> ID_chuyen_nganh Or dt.Rows(i)("Khoa_hoc") <> Khoa_hoc Or dt.Rows(i)("ID_he") <> ID_he Then
                ID_chuyen_nganh = dt.Rows(i)("ID_chuyen_nganh")
                Khoa_hoc = dt.Rows(i)("Khoa_hoc")
                ID_he = dt.Rows(i)("ID_he")
                STT = 0
            End If
            STT += 1
            dt.Rows(i)("STT_lop") = STT
        Next
        Return dt
    End Function
    ''' <summary>
    ''' Defines the grid columns. The three status columns start empty; the import methods first set
    ''' them to False, then to True as each step succeeds for a row.
    ''' </summary>
    Private Sub CreateSource()
        _dtSource = New DataTable
        _dtSource.Columns.Add("Chon", GetType(Boolean))
        _dtSource.Columns.Add("ID_lop_from", GetType(Integer))
        _dtSource.Columns.Add("ID_mon_from", GetType(Integer))
        _dtSource.Columns.Add("ID_lop_to", GetType(Integer))
        _dtSource.Columns.Add("ID_mon_to", GetType(Integer))
        _dtSource.Columns.Add("Ten_lop_from", GetType(String))
        _dtSource.Columns.Add("Ten_mon_from", GetType(String))
        _dtSource.Columns.Add("Ten_lop_to", GetType(String))
        _dtSource.Columns.Add("Ten_mon_to", GetType(String))
        _dtSource.Columns.Add("ID_dt_from", GetType(Integer))
        _dtSource.Columns.Add("ID_dt_to", GetType(Integer))
        _dtSource.Columns.Add("So_tin_chi_from", GetType(Double))
        _dtSource.Columns.Add("So_tin_chi_to", GetType(Double))
        _dtSource.Columns.Add("Ky_thu_from", GetType(Integer))
        _dtSource.Columns.Add("Ky_thu_to", GetType(Integer))
        _dtSource.Columns.Add("isKeHoachMonOK", GetType(Boolean))
        _dtSource.Columns.Add("isLopTinChiOK", GetType(Boolean))
        _dtSource.Columns.Add("isTKBOK", GetType(Boolean))

    End Sub
    ''' <summary>
    ''' Runs both imports in order. Any exception stops the remaining work and is shown as a
    ''' message, and the grid is exported in Finally either way, so it includes the status flags
    ''' written so far.
    ''' </summary>
    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        Try
            btnImport.Enabled = False
            ImportKehoachMon()
            ImportLopTinChi()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ExportToExcel(grcDanhSach)
            btnImport.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Copies PLAN_KeHoachMon rows for checked paired rows. Every grid row has its three status
    ''' flags cleared first, including rows that are then skipped, so flags from an earlier run do
    ''' not carry over.
    ''' </summary>
    Private Sub ImportKehoachMon()
        Dim sSQL As String = ""
        For i = 0 To grvDanhSach.RowCount - 1
            grvDanhSach.SetRowCellValue(i, "isKeHoachMonOK", False)
            grvDanhSach.SetRowCellValue(i, "isLopTinChiOK", False)
            grvDanhSach.SetRowCellValue(i, "isTKBOK", False)
            ' Unpaired rows have one subject name empty and are skipped, even when checked.
            If grvDanhSach.GetRowCellValue(i, "Chon") And grvDanhSach.GetRowCellValue(i, "Ten_mon_from").ToString <> "" And grvDanhSach.GetRowCellValue(i, "Ten_mon_to").ToString <> "" Then
                Dim ID_lop_from As Integer = grvDanhSach.GetRowCellValue(i, "ID_lop_from")
                Dim ID_lop_to As Integer = grvDanhSach.GetRowCellValue(i, "ID_lop_to")
                Dim ID_mon_from As Integer = grvDanhSach.GetRowCellValue(i, "ID_mon_from")
                Dim ID_mon_to As Integer = grvDanhSach.GetRowCellValue(i, "ID_mon_to")
                Dim Hoc_ky_from As Integer = cmbHoc_ky_from.Text
                Dim Hoc_ky_to As Integer = cmbHoc_ky_to.Text
                Dim Nam_hoc_from As String = cmbNam_hoc_from.Text.Replace("'", "''")
                Dim Nam_hoc_to As String = cmbNam_hoc_to.Text.Replace("'", "''")
                Dim isUpdate As Boolean = False
                Dim ID_kh_mon_to As Integer = 0
                Dim ID_kh_mon_from As Integer = 0
                Dim dtKHM = Connect.SelectTable("Select * from plan_kehoachmon where ID_lop=" + CStr(ID_lop_to) + " AND ID_mon=" + CStr(ID_mon_to) + " AND Hoc_ky=" + CStr(Hoc_ky_to) + " AND Nam_hoc='" + Nam_hoc_to + "'", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' The source lookup filters by ID_mon_to. For paired rows this value equals
                ' ID_mon_from.
                Dim dtKHM_copy = Connect.SelectTable("Select * from plan_kehoachmon where ID_lop=" + CStr(ID_lop_from) + " AND ID_mon=" + CStr(ID_mon_to) + " AND Hoc_ky=" + CStr(Hoc_ky_from) + " AND Nam_hoc='" + Nam_hoc_from + "'", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                isUpdate = dtKHM.Rows.Count > 0
                ' When a source plan exists, its key is kept for copying details. When neither a
                ' source nor a target plan exists, the row is skipped. When only the target plan
                ' exists, ID_kh_mon_from stays 0 and the detail steps below still run.
                If dtKHM_copy.Rows.Count > 0 Then
                    ID_kh_mon_from = dtKHM_copy.Rows(0)("ID_kh_mon")
                ElseIf Not isUpdate Then
                    Continue For
                End If
                If Not isUpdate Then
                    ' Creates the target plan by copying the source row's columns under the target
                    ' Hoc_ky, Nam_hoc, class and subject. The appended SELECT @@IDENTITY makes
                    ' ExecuteScalar return the new row's key.
                    sSQL = "INSERT INTO PLAN_KeHoachMon (Hoc_ky,Nam_hoc,ID_lop,ID_mon,Ly_thuyet,Thuc_hanh,Bai_tap,Bai_tap_lon,Thuc_tap,So_hoc_trinh,So_top,STT_mon,ID_cb,ID_lop_ghep,Fix,ID_hinh_thuc) " _
                    + "Select " + CStr(Hoc_ky_to) + ",'" + Nam_hoc_to + "'," + CStr(ID_lop_to) + ", " + CStr(ID_mon_to) + ",Ly_thuyet,Thuc_hanh,Bai_tap,Bai_tap_lon,Thuc_tap,So_hoc_trinh,So_top,STT_mon,ID_cb,ID_lop_ghep,Fix,ID_hinh_thuc  " _
                    + "FROM PLAN_KeHoachMon WHERE ID_kh_mon =" + CStr(ID_kh_mon_from)
                    sSQL += "Select @@identity"
                    ID_kh_mon_to = Connect.ExecuteScalar(sSQL)
                Else
                    ' An existing target plan is reused, not overwritten; only its detail rows are
                    ' replaced below.
                    ID_kh_mon_to = dtKHM.Rows(0)("ID_kh_mon")
                End If
                ' Update Kehoachmonchitiet

                sSQL = "DELETE FROM PLAN_KEHOACHMONCHITIET  " _
                    + "WHERE ID_kh_mon=" + CStr(ID_kh_mon_to)
                ' The target's details are removed first, so running the import again replaces
                ' them instead of adding duplicates.
                Connect.Execute(sSQL)
                ' Details move onto the target year's weeks by Tuan_thu. A detail in the source
                ' week with Tuan_thu 5 gets the ID_kh_tuan of the week with Tuan_thu 5 under the
                ' PLAN_KeHoachNam whose Nam_hoc is the target. The inner joins drop details that
                ' have no matching target week, and each PLAN_KeHoachNam row with that Nam_hoc
                ' produces its own copy.
                sSQL = "INSERT INTO PLAN_KEHOACHMONCHITIET(ID_kh_tuan,ID_kh_mon,So_tiet_ly_thuyet,So_tiet_thuc_hanh,Phan_doan,Ghi_chu,Ngay_thi,Ca_thi,Thoi_gian_thi,So_tiet_thi,Tiet) " _
                    + "Select e.ID_kh_tuan," + CStr(ID_kh_mon_to) + ",So_tiet_ly_thuyet,So_tiet_thuc_hanh,Phan_doan,Ghi_chu,Ngay_thi,Ca_thi,Thoi_gian_thi,So_tiet_thi,Tiet " _
                    + "FROM PLAN_KEHOACHMONCHITIET a " _
                    + " JOIN PLAN_KeHoachTuan b ON a.ID_kh_tuan = b.ID_kh_tuan " _
                    + " JOIN PLAN_KeHoachNam c ON c.ID_kh = b.ID_kh " _
                    + " JOIN PLAN_KeHoachNam d ON d.Nam_hoc='" + Nam_hoc_to + "' " _
                    + "JOIN PLAN_KeHoachTuan e ON e.ID_kh = d.ID_kh AND e.Tuan_thu = b.Tuan_thu " _
                    + "WHERE a.ID_kh_mon=" + CStr(ID_kh_mon_from)
                Connect.Execute(sSQL)

                ' This flag is set only after both statements ran without an exception.
                grvDanhSach.SetRowCellValue(i, "isKeHoachMonOK", True)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Copies single-class PLAN_LOPTINCHI_TC rows for checked paired rows from the source period
    ''' into the target period. It then builds the class maps that ImportLopTinChi_LopGhep uses.
    ''' </summary>
    Private Sub ImportLopTinChi()
        ' Both period keys come from the combos filled by the Nam_hoc handlers, and the queries
        ' below compare them with Ky_dang_ky.
        Dim ID_dot_from As Integer = cmbDotFrom.SelectedValue
        Dim ID_dot_to As Integer = cmbDotTo.SelectedValue
        Dim Hoc_ky_from As Integer = cmbHoc_ky_from.Text
        Dim Hoc_ky_to As Integer = cmbHoc_ky_to.Text
        Dim Nam_hoc_from As String = cmbNam_hoc_from.Text.Replace("'", "''")
        Dim Nam_hoc_to As String = cmbNam_hoc_to.Text.Replace("'", "''")
        Dim ID_kh As Integer = 0
        ' ID_kh comes from the first PLAN_KeHoachNam row for the target Nam_hoc and is used to
        ' remap event dates. If there is no such row, ID_kh stays 0.
        Dim dt1 = Connect.SelectTable("Select * FROM PLAN_KEHoachNam WHERE Nam_hoc='" + Nam_hoc_to + "'", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        If dt1.Rows.Count > 0 Then
            ID_kh = dt1.Rows(0)("ID_kh")
        End If
        ' One instance for the target period serves every class created in the loop.
        Dim svb As New ThoiKhoaBieu_SYVEREL(ID_dot_to, 0, 0, 0, True)
        Dim dtlop = Connect.SelectTable("Select ID_he,ID_khoa,Khoa_hoc,ID_chuyen_nganh,ID_lop FROM STU_Lop", False, CacheConnect.CacheExpiryTime.FiveMinutes)

        For i = 0 To grvDanhSach.RowCount - 1
            If grvDanhSach.GetRowCellValue(i, "Chon") And grvDanhSach.GetRowCellValue(i, "Ten_mon_from").ToString <> "" And grvDanhSach.GetRowCellValue(i, "Ten_mon_to").ToString <> "" Then
                Dim ID_lop_from As Integer = grvDanhSach.GetRowCellValue(i, "ID_lop_from")
                Dim ID_lop_to As Integer = grvDanhSach.GetRowCellValue(i, "ID_lop_to")
                Dim ID_mon_from As Integer = grvDanhSach.GetRowCellValue(i, "ID_mon_from")
                Dim ID_mon_to As Integer = grvDanhSach.GetRowCellValue(i, "ID_mon_to")
                Dim So_tin_chi_to As Double = grvDanhSach.GetRowCellValue(i, "So_tin_chi_to")
                Dim Ten_lop_to As String = grvDanhSach.GetRowCellValue(i, "Ten_lop_to")
                Dim So_tin_chi As Double

                Dim sSQL As String = ""
                Dim ID_lop_tc_to As Integer = 0
                'khop voi lop cung ID_mon cung so tin chi
                sSQL = " select a.*, b.ID_mon, b.So_tin_chi " _
                    & " FROM PLAN_LopTinChi_TC a " _
                    & " JOIN PLAN_MonTinChi_TC b ON a.ID_mon_tc = b.ID_mon_tc " _
                    & " WHERE b.Ky_dang_ky=" + CStr(ID_dot_to) + "" _
                    & " And a.ID_lops ='" + CStr(ID_lop_to) + "' AND b.ID_mon =" + CStr(ID_mon_to) _
                    & " AND b.So_tin_chi=" + So_tin_chi_to.ToString
                ' A target class counts as existing only if its ID_lops is exactly the target
                ' class id, with the same subject and So_tin_chi in the target period. Classes
                ' listed together with others are handled by ImportLopTinChi_LopGhep.
                Dim dtLTC = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)

                If dtLTC.Rows.Count > 0 Then
                    ID_lop_tc_to = dtLTC.Rows(0)("ID_lop_tc")
                End If
                'Tim Id lop tin chi ben ky cu

                Dim ID_lop_tc_from As Integer = 0
                Dim Ky_hieu_lop As String = ""

                ' If no target class exists, the source class for the source class id and subject
                ' is copied. If there is no source class either, nothing is created for this row.
                If ID_lop_tc_to <= 0 Then
                    sSQL = " select a.*,b.ID_mon_tc,b.ID_mon,b.So_tin_chi,b.He_so " _
                            & " FROM PLAN_LopTinChi_TC a " _
                            & " JOIN PLAN_MonTinChi_TC b ON a.ID_mon_tc = b.ID_mon_tc " _
                            & " WHERE b.Ky_dang_ky=" + CStr(ID_dot_from) + "" _
                            & " AND a.ID_lops ='" + CStr(ID_lop_from) + "' AND b.ID_mon =" + CStr(ID_mon_from)
                    Dim dt = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    If dt.Rows.Count > 0 Then
                        Dim so_tin_chi_from As Double = dt.Rows(0)("So_tin_chi")
                        Dim He_so_from As Double = dt.Rows(0)("He_so")
                        Dim ID_mon_tc As Integer = dt.Rows(0)("ID_mon_tc")
                        ID_lop_tc_from = dt.Rows(0)("ID_lop_tc")
                        Dim ID_mon_tc_to As Integer = 0
                        ' A target-period PLAN_MONTINCHI_TC is reused only if its So_tin_chi,
                        ' subject and He_so all match the source. Otherwise the source row is
                        ' copied into the target period.
                        sSQL = "Select a.*  from PLAN_MONTINCHI_TC a " _
                            & " WHERE Ky_dang_ky=" + CStr(ID_dot_to) + " AND So_tin_chi=" + CStr(so_tin_chi_from) _
                            & " AND ID_mon=" + CStr(ID_mon_to) + " AND He_so=" + CStr(He_so_from)

                        Dim ldt = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)

                        If ldt.Rows.Count > 0 Then
                            ID_mon_tc_to = ldt.Rows(0)("ID_mon_tc")
                            Ky_hieu_lop = ldt.Rows(0)("Ky_hieu_lop_tc")
                        Else

                            'Insert vao mon tin chi cua dot moi
                            sSQL = "INSERT INTO PLAN_MONTINCHI_TC(Ky_dang_ky,Ky_hieu_lop_tc,ID_mon,So_tin_chi,He_so,So_tien,Ly_thuyet,Thuc_hanh,Bai_tap,Bai_tap_lon,Locked,Elearning,Ngay_dang_ky,Ghi_chu) " _
                               + "Select " + CStr(ID_dot_to) + ",Ky_hieu_lop_tc,ID_mon,So_tin_chi,He_so,So_tien,Ly_thuyet,Thuc_hanh,Bai_tap,Bai_tap_lon,Locked,Elearning,Ngay_dang_ky,Ghi_chu  " _
                               + "FROM PLAN_MONTINCHI_TC a WHERE a.ID_mon_tc=" + CStr(ID_mon_tc)
                            ' SELECT @@IDENTITY returns the new key, and the new row's
                            ' Ky_hieu_lop_tc is then read back to build the class name.
                            sSQL = sSQL + " Select @@identity"
                            ID_mon_tc_to = Connect.ExecuteScalar(sSQL)
                            Ky_hieu_lop = Connect.SelectTable("Select * FROM PLAN_MONTINCHI_TC WHERE ID_mon_tc=" + CStr(ID_mon_tc_to), False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)("Ky_hieu_lop_tc")
                        End If
                        ' A class name longer than two characters that starts with '20' loses
                        ' those two characters. For example, Ky_hieu_lop_tc ABC and class 20K1
                        ' give Ten_lop_hp ABC_K1.
                        If Ten_lop_to.Length > 2 And Ten_lop_to.Substring(0, 2) = "20" Then
                            Ten_lop_to = Ten_lop_to.Substring(2, Ten_lop_to.Length - 2)
                        End If
                        ' The copy keeps the source's schedule fields. It sets ID_lop_lt,
                        ' ID_phong, ID_cb and Si_so to 0, sets ID_dts to '', sets Cho_trong to
                        ' So_sv_max and sets ID_lops to the target class alone.
                        sSQL = "INSERT INTO PLAN_LOPTINCHI_TC(ID_lop_lt,ID_mon_tc,STT_lop,So_sv_min,So_sv_max,Tu_ngay,Den_ngay,Ca_hoc,So_tiet_tuan,ID_phong,ID_cb,Huy_lop,Ly_do,Nhom_dang_ky,Ngay_thi,BT,Cho_trong,Ten_lop_hp,Nhom_chuyen_nganh,Nhom_nganh,Tu_tuan,Den_tuan,ID_dts,ID_lops,Si_so,is_MienHoc,He_so_ngoai_gio,Ghi_chu)" _
                                    + "SELECT 0," + CStr(ID_mon_tc_to) + ",STT_lop,So_sv_min,So_sv_max,Tu_ngay,Den_ngay,Ca_hoc,So_tiet_tuan,0,0,Huy_lop,Ly_do,Nhom_dang_ky,Ngay_thi,BT,So_sv_max,N'" + Ky_hieu_lop.Replace("'", "''") + "_" + Ten_lop_to.Replace("'", "''") + "',Nhom_chuyen_nganh,Nhom_nganh,Tu_tuan,Den_tuan,'','" + CStr(ID_lop_to) + "',0,is_MienHoc,He_so_ngoai_gio,Ghi_chu FROM PLAN_LOPTINCHI_TC WHERE ID_lop_tc =" + CStr(ID_lop_tc_from)
                        sSQL = sSQL + " Select @@identity"
                        'Copy du lieu lop
                        ID_lop_tc_to = Connect.ExecuteScalar(sSQL)
                        ' Both calls run on the new class right after its insert. isLopTinChiOK is
                        ' set only for classes created here, not for ones that already existed.
                        svb.ChuanHoaMonTinChi(ID_lop_tc_to)
                        svb.CapNhatPhamViDangKy(ID_lop_tc_to, dtlop)
                        grvDanhSach.SetRowCellValue(i, "isLopTinChiOK", True)
                    End If
                End If
                ' Events are copied whenever a target class exists, whether it was found or just
                ' created. For a class that was found, the source class is looked up at this
                ' point.
                If ID_lop_tc_to > 0 Then
                    If ID_lop_tc_from <= 0 Then
                        sSQL = " select a.*,b.ID_mon_tc,b.ID_mon,b.So_tin_chi,b.He_so " _
                            & " FROM PLAN_LopTinChi_TC a " _
                            & " JOIN PLAN_MonTinChi_TC b ON a.ID_mon_tc = b.ID_mon_tc " _
                            & " WHERE b.Ky_dang_ky=" + CStr(ID_dot_from) + "" _
                            & " AND a.ID_lops ='" + CStr(ID_lop_from) + "' AND b.ID_mon =" + CStr(ID_mon_from)
                        Dim dt = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                        If dt.Rows.Count > 0 Then
                            ID_lop_tc_from = dt.Rows(0)("ID_lop_tc")
                        End If
                    End If
                    ' The target's existing events are replaced by the source class's events, with
                    ' ID_cb set to 0. Tu_ngay and Den_ngay come from the ID_kh weeks whose
                    ' Tuan_thu equal the event's Tu_tuan and Den_tuan; the inner joins drop events
                    ' whose weeks have no match.
                    If ID_lop_tc_from > 0 Then
                        ' Copy kdu lieu su kien tin chi
                        sSQL = "DELETE FROM PLAN_SUKIENSTINCHI_TC WHERE ID_lop_tc=" + CStr(ID_lop_tc_to)
                        Connect.Execute(sSQL)
                        sSQL = "INSERT INTO PLAN_SUKIENSTINCHI_TC (ID_lop_tc,ID_phong,ID_cb,Ca_hoc,Thu,Tiet,So_tiet,Loai_tiet,Da_xep_lich,Tu_ngay,Den_ngay,Tu_tuan,Den_tuan) " _
                            & "SELECT " + CStr(ID_lop_tc_to) + ",ID_phong,0,Ca_hoc,Thu,Tiet,So_tiet,Loai_tiet,Da_xep_lich,b.Tu_ngay,c.Den_ngay,Tu_tuan,Den_tuan " _
                            & " FROM PLAN_SUKIENSTINCHI_TC a " _
                            & " JOIN PLAN_KeHoachTuan b ON a.Tu_tuan = b.Tuan_thu AND b.ID_kh=" + ID_kh.ToString() _
                            & " JOIN PLAN_KeHoachTuan c ON a.Den_tuan = c.Tuan_thu AND c.ID_kh=" + ID_kh.ToString() _
                            & " WHERE ID_lop_tc=" + CStr(ID_lop_tc_from)
                        Connect.Execute(sSQL)
                        grvDanhSach.SetRowCellValue(i, "isTKBOK", True)
                    End If

                End If

            End If
        Next

        ' dicID_lop_all maps each source class in the whole list, checked or not, to the first
        ' target class it appears with. dicID_lop_ID_mon_chon records each checked row under the
        ' key 'class_subject' from the source side.
        Dim dicID_lop_all As New Dictionary(Of Integer, Integer)
        Dim dicID_lop_chon As New Dictionary(Of Integer, Integer)
        Dim dicID_lop_ID_mon_chon As New Dictionary(Of String, String)
        ' The grid's data source is the sorted table built during matching, so 'first' follows
        ' that sort order.
        Dim dtSource As DataTable = grcDanhSach.DataSource
        For i = 0 To dtSource.Rows.Count - 1
            Dim ID_lop_from As Integer = dtSource.Rows(i)("ID_lop_from")
            Dim ID_lop_to As Integer = dtSource.Rows(i)("ID_lop_to")
            Dim ID_mon_from As Integer = dtSource.Rows(i)("ID_mon_from")
            Dim ID_mon_to As Integer = dtSource.Rows(i)("ID_mon_to")
            If Not dicID_lop_all.ContainsKey(ID_lop_from) Then
                dicID_lop_all.Add(ID_lop_from, ID_lop_to)
            End If
        Next
        For i = 0 To grvDanhSach.RowCount - 1
            Dim ID_lop_ranotname_from As Integer = grvDanhSach.GetRowCellValue(i, "ID_lop_from")
            Dim ID_lop_ranotname_to As Integer = grvDanhSach.GetRowCellValue(i, "ID_lop_to")
            Dim ID_mon_from_ranotname As Integer = grvDanhSach.GetRowCellValue(i, "ID_mon_from")
            Dim ID_mon_to_ranotname As Integer = grvDanhSach.GetRowCellValue(i, "ID_mon_to")
            ' Unlike the loops above, this loop does not require both subject names. A checked
            ' source-only row still records its class and subject.
            If grvDanhSach.GetRowCellValue(i, "Chon") Then
                If Not dicID_lop_chon.ContainsKey(ID_lop_ranotname_from) Then
                    dicID_lop_chon.Add(ID_lop_ranotname_from, ID_lop_ranotname_to)
                End If
                If Not dicID_lop_ID_mon_chon.ContainsKey(ID_lop_ranotname_from & "_" & ID_mon_from_ranotname) Then
                    dicID_lop_ID_mon_chon.Add(ID_lop_ranotname_from & "_" & ID_mon_from_ranotname, ID_lop_ranotname_to & "_" & ID_mon_to_ranotname)
                End If
            End If
        Next
        ImportLopTinChi_LopGhep(dicID_lop_all, dicID_lop_ID_mon_chon)
    End Sub
    ''' <summary>
    ''' Handles source-period classes whose ID_lops lists several classes. Such a class is copied
    ''' when any listed class was checked in the grid for its subject, and its target ID_lops is
    ''' built by mapping each listed class through dicID_lop_all.
    ''' </summary>
    Private Sub ImportLopTinChi_LopGhep(dicID_lop_all As Dictionary(Of Integer, Integer), dicID_lop_ID_mon_chon As Dictionary(Of String, String))
        Dim sSQL As String = ""
        Dim ID_dot_from As Integer = cmbDotFrom.SelectedValue
        Dim ID_dot_to As Integer = cmbDotTo.SelectedValue
        ' Selects source-period classes whose ID_lops contains a comma, together with the subject
        ' name and the PLAN_MONTINCHI_TC values the copy needs.
        sSQL = "Select a.*,b.He_so,b.So_tin_chi,b.ID_mon,b.ID_mon_tc,c.Ten_mon  " _
            & "FROM PLAN_LOPTINCHI_TC a " _
            & " JOIN PLAN_MONTINCHI_TC b ON a.ID_mon_tc = b.ID_mon_tc" _
            & " JOIN dmMonHoc c ON c.ID_mon = b.ID_mon" _
            & " WHERE b.Ky_dang_ky = " + CStr(ID_dot_from) _
            & " AND a.ID_lops LIKE N'%,%'"
        Dim dtLopGhep = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
        ' Same setup as in ImportLopTinChi: one instance for the target period, the class list,
        ' and ID_kh for the target Nam_hoc, which is 0 if there is none.
        Dim svb As New ThoiKhoaBieu_SYVEREL(ID_dot_to, 0, 0, 0, True)
        Dim dtlop = Connect.SelectTable("Select ID_he,ID_khoa,Khoa_hoc,ID_chuyen_nganh,ID_lop,Ten_lop FROM STU_Lop", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        Dim ID_kh As Integer = 0
        Dim dt1 = Connect.SelectTable("Select * FROM PLAN_KEHoachNam WHERE Nam_hoc='" + cmbNam_hoc_to.Text.Replace("'", "''") + "'", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        If dt1.Rows.Count > 0 Then
            ID_kh = dt1.Rows(0)("ID_kh")
        End If
        For i = 0 To dtLopGhep.Rows.Count - 1
            Dim ID_lops As String = dtLopGhep.Rows(i)("ID_lops")
            ' A leading '0,' is removed, and a list that is then down to one class is skipped. So
            ' '0,12,15' becomes '12,15' and is kept, while '0,12' becomes '12' and is skipped.
            If ID_lops.Length > 2 Then
                If ID_lops.Substring(0, 2) = "0," Then
                    ID_lops = ID_lops.Substring(2, ID_lops.Length - 2)
                    If ID_lops.Contains(",") = False Then
                        Continue For
                    End If
                End If
            End If
            Dim ID_lop_tc_from As Integer = dtLopGhep.Rows(i)("ID_lop_tc")
            Dim lID_lop As String() = ID_lops.Split(",")
            Dim so_tin_chi_from As Integer = dtLopGhep.Rows(i)("So_tin_chi")
            Dim He_so_from As Double = dtLopGhep.Rows(i)("He_so")
            Dim ID_mon_from As Integer = dtLopGhep.Rows(i)("ID_mon")
            Dim ID_mon_to As Integer = dtLopGhep.Rows(i)("ID_mon")
            Dim ID_mon_tinchi_from As Integer = dtLopGhep.Rows(i)("ID_mon_tc")
            Dim allCheck As Boolean = False
            ' allCheck becomes true as soon as one listed class was checked with this subject in
            ' the grid.
            For h = 0 To lID_lop.Length - 1
                Dim ID_lop_or_from As Integer = lID_lop(h)
                If dicID_lop_ID_mon_chon.ContainsKey(ID_lop_or_from & "_" & ID_mon_from) Then
                    allCheck = True
                    Exit For
                End If
            Next

            If allCheck Then
                Dim ID_lops_to As String = ""
                ' Listed classes are mapped in order, and a class not in dicID_lop_all is left
                ' out. For example, '12,15' with only 12 mapped to 40 gives '40'.
                For h = 0 To lID_lop.Length - 1
                    Dim ID_lop_or_from As Integer = lID_lop(h)
                    If dicID_lop_all.ContainsKey(ID_lop_or_from) Then
                        Dim ID_lop_or_to As Integer = dicID_lop_all(ID_lop_or_from)
                        ID_lops_to = IIf(ID_lops_to <> "", ID_lops_to + "," + ID_lop_or_to.ToString, ID_lop_or_to.ToString)
                    End If
                Next
                Dim ten_lop_from As String = dtLopGhep.Rows(i)("Ten_mon").ToString
                ' An existing target class must have this exact ID_lops string and hold the source
                ' ID_lop_tc in Nhom_chuyen_nganh, which the insert below writes. A rerun therefore
                ' finds the class it created earlier instead of adding another.
                sSQL = " select a.*, b.ID_mon, b.So_tin_chi " _
                    & " FROM PLAN_LopTinChi_TC a " _
                    & " JOIN PLAN_MonTinChi_TC b ON a.ID_mon_tc = b.ID_mon_tc " _
                    & " WHERE b.Ky_dang_ky=" + CStr(ID_dot_to) + "" _
                    & " And a.ID_lops ='" + ID_lops_to + "' AND b.ID_mon =" + CStr(ID_mon_to) _
                    & " AND b.So_tin_chi=" + so_tin_chi_from.ToString _
                    & " AND a.Nhom_chuyen_nganh='" + ID_lop_tc_from.ToString + "'"
                Dim dtLTC = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim ID_lop_tc_to As Integer = 0
                If dtLTC.Rows.Count > 0 Then
                    ID_lop_tc_to = dtLTC.Rows(0)("ID_lop_tc")
                End If
                Dim Ky_hieu_lop As String = ""
                If ID_lop_tc_to <= 0 Then
                    ' A target-period PLAN_MONTINCHI_TC is reused when So_tin_chi, subject and
                    ' He_so match; otherwise the source row is copied.
                    sSQL = "Select a.*  from PLAN_MONTINCHI_TC a " _
                           & " WHERE Ky_dang_ky=" + CStr(ID_dot_to) + " AND So_tin_chi=" + CStr(so_tin_chi_from) _
                           & " AND ID_mon=" + CStr(ID_mon_to) + " AND He_so=" + CStr(He_so_from)

                    Dim ldt = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    Dim Id_mon_tc_to As Integer = 0
                    If ldt.Rows.Count > 0 Then
                        Id_mon_tc_to = ldt.Rows(0)("ID_mon_tc")
                    Else
                        'Insert vao mon tin chi cua dot moi
                        sSQL = "INSERT INTO PLAN_MONTINCHI_TC(Ky_dang_ky,Ky_hieu_lop_tc,ID_mon,So_tin_chi,He_so,So_tien,Ly_thuyet,Thuc_hanh,Bai_tap,Bai_tap_lon,Locked,Elearning,Ngay_dang_ky,Ghi_chu) " _
                               + "Select " + CStr(ID_dot_to) + ",Ky_hieu_lop_tc,ID_mon,So_tin_chi,He_so,So_tien,Ly_thuyet,Thuc_hanh,Bai_tap,Bai_tap_lon,Locked,Elearning,Ngay_dang_ky,Ghi_chu  " _
                               + "FROM PLAN_MONTINCHI_TC a WHERE a.ID_mon_tc=" + CStr(ID_mon_tinchi_from)
                        sSQL = sSQL + " Select @@identity"
                        Id_mon_tc_to = Connect.ExecuteScalar(sSQL)
                    End If
                    ' Unlike the single-class path, the name starts with dmMonHoc.Ky_hieu of the
                    ' subject. The first target class found in dtlop is appended, with a leading
                    ' '20' removed as before.
                    Ky_hieu_lop = Connect.SelectTable("Select * FROM dmMonHoc WHERE ID_mon=" + CStr(ID_mon_from), False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)("Ky_hieu")
                    'Copy du lieu lop
                    Dim ten_lop_to As String
                    Dim so_ky_tu As Integer = ID_lops_to.Split(",").Length
                    For h = 0 To so_ky_tu
                        Dim lRowLopTo = dtlop.Select("ID_lop='" + ID_lops_to.Split(",")(h) + "'")
                        If lRowLopTo.Length > 0 Then
                            ten_lop_to = lRowLopTo(0)("Ten_lop")
                            If ten_lop_to.Length > 2 And ten_lop_to.Substring(0, 2) = "20" Then
                                ten_lop_to = ten_lop_to.Substring(2, ten_lop_to.Length - 2)
                            End If
                            Ky_hieu_lop = Ky_hieu_lop + "_" + ten_lop_to
                            Exit For
                        End If
                    Next
                    ' The name is the '_Ghep' name plus the first suffix from ' 1' to ' 101' that
                    ' no class in the target period uses. If ABC_K1_Ghep 1 is taken, the name
                    ' becomes ABC_K1_Ghep 2. If every suffix is taken, the name without a number
                    ' is kept.
                    Dim ten_lop_ghep = Ky_hieu_lop + "_Ghep"
                    For j = 0 To 100
                        Dim ten_lop_temp As String = ten_lop_ghep + " " + (j + 1).ToString
                        Dim nCount As Integer = Connect.SelectTable("Select a.ID_lop_tc FROM PLAN_LOPTINCHI_TC a " _
                            & "JOIN PLAN_MONTINCHI_TC b ON a.ID_mon_tc = b.ID_mon_tc " _
                            & "WHERE b.Ky_dang_ky=" + CStr(ID_dot_to) + " AND a.Ten_lop_hp=N'" + ten_lop_temp.Replace("'", "''") + "'", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows.Count
                        If nCount = 0 Then
                            ten_lop_ghep = ten_lop_temp
                            Exit For
                        End If
                    Next
                    ' Same column copy as the single-class path, except for four columns.
                    ' Ten_lop_hp is the name chosen above, Nhom_chuyen_nganh holds the source
                    ' ID_lop_tc for later lookups, ID_lops is the mapped list, and Ghi_chu is
                    ' cleared.
                    sSQL = "INSERT INTO PLAN_LOPTINCHI_TC(ID_lop_lt,ID_mon_tc,STT_lop,So_sv_min,So_sv_max,Tu_ngay,Den_ngay,Ca_hoc,So_tiet_tuan,ID_phong,ID_cb,Huy_lop,Ly_do,Nhom_dang_ky,Ngay_thi,BT,Cho_trong,Ten_lop_hp,Nhom_chuyen_nganh,Nhom_nganh,Tu_tuan,Den_tuan,ID_dts,ID_lops,Si_so,is_MienHoc,He_so_ngoai_gio,Ghi_chu)" _
                           + "SELECT 0," + CStr(Id_mon_tc_to) + ",STT_lop,So_sv_min,So_sv_max,Tu_ngay,Den_ngay,Ca_hoc,So_tiet_tuan,0,0,Huy_lop,Ly_do,Nhom_dang_ky,Ngay_thi,BT,So_sv_max,N'" + ten_lop_ghep.Replace("'", "''") + "','" + CStr(ID_lop_tc_from) + "',Nhom_nganh,Tu_tuan,Den_tuan,'','" + ID_lops_to + "',0,is_MienHoc,He_so_ngoai_gio,'' FROM PLAN_LOPTINCHI_TC WHERE ID_lop_tc =" + CStr(ID_lop_tc_from)
                    sSQL = sSQL + " Select @@identity"
                    'Copy du lieu lop
                    ID_lop_tc_to = Connect.ExecuteScalar(sSQL)
                    svb.ChuanHoaMonTinChi(ID_lop_tc_to)
                    svb.CapNhatPhamViDangKy(ID_lop_tc_to, dtlop)
                    ' One shared class covers several grid rows. isLopTinChiOK is therefore set on
                    ' every checked row with this subject whose target class appears in the new
                    ' ID_lops.
                    Dim lID_lop_to = ID_lops_to.Split(",")
                    For h = 0 To grvDanhSach.RowCount - 1
                        If grvDanhSach.GetRowCellValue(h, "Chon") Then
                            Dim ID_loptoDSChon As Integer = grvDanhSach.GetRowCellValue(h, "ID_lop_to")
                            Dim ID_mon_toDSChon As Integer = grvDanhSach.GetRowCellValue(h, "ID_mon_to")
                            If ID_mon_toDSChon = ID_mon_to And lID_lop_to.Contains(ID_loptoDSChon.ToString) Then
                                grvDanhSach.SetRowCellValue(h, "isLopTinChiOK", True)
                            End If
                        End If
                    Next
                End If
                ' Events are replaced exactly as in ImportLopTinChi, and isTKBOK is set on the
                ' same grid rows as above.
                If ID_lop_tc_to > 0 Then
                    If ID_lop_tc_from > 0 Then
                        ' Copy kdu lieu su kien tin chi
                        sSQL = "DELETE FROM PLAN_SUKIENSTINCHI_TC WHERE ID_lop_tc=" + CStr(ID_lop_tc_to)
                        Connect.Execute(sSQL)
                        sSQL = "INSERT INTO PLAN_SUKIENSTINCHI_TC (ID_lop_tc, ID_phong, ID_cb, Ca_hoc, Thu, Tiet, So_tiet, Loai_tiet, Da_xep_lich, Tu_ngay, Den_ngay, Tu_tuan, Den_tuan) " _
                          & "Select " + CStr(ID_lop_tc_to) + ", ID_phong,0, Ca_hoc, Thu, Tiet," _
                          & " So_tiet, Loai_tiet, Da_xep_lich, b.Tu_ngay,c.Den_ngay,Tu_tuan,Den_tuan FROM PLAN_SUKIENSTINCHI_TC a " _
                          & " JOIN PLAN_KeHoachTuan b On a.Tu_tuan = b.Tuan_thu And b.ID_kh=" + ID_kh.ToString _
                          & " JOIN PLAN_KeHoachTuan c On a.Den_tuan = c.Tuan_thu And c.ID_kh=" + ID_kh.ToString _
                          & " WHERE ID_lop_tc=" + CStr(ID_lop_tc_from)
                        Connect.Execute(sSQL)
                        Dim lID_lop_to = ID_lops_to.Split(",")
                        For h = 0 To grvDanhSach.RowCount - 1
                            If grvDanhSach.GetRowCellValue(h, "Chon") Then
                                Dim ID_loptoDSChon As Integer = grvDanhSach.GetRowCellValue(h, "ID_lop_to")
                                Dim ID_mon_toDSChon As Integer = grvDanhSach.GetRowCellValue(h, "ID_mon_to")
                                If ID_mon_toDSChon = ID_mon_to And lID_lop_to.Contains(ID_loptoDSChon.ToString) Then
                                    grvDanhSach.SetRowCellValue(h, "isTKBOK", True)
                                End If
                            End If
                        Next
                    End If

                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Sets Chon to the check box's state on each row the view currently shows.
    ''' </summary>
    Private Sub ckAll_CheckedChanged(sender As Object, e As EventArgs) Handles ckAll.CheckedChanged
        For i = 0 To grvDanhSach.RowCount - 1
            grvDanhSach.SetRowCellValue(i, "Chon", ckAll.Checked)
        Next
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub
    ''' <summary>
    ''' False until Load has filled the combos; while it is False, the combo handlers below do
    ''' nothing.
    ''' </summary>
    Dim _mLoaded As Boolean = False
    ''' <summary>
    ''' Fills the source period combo from PLAN_HocKyDangKy_TC for the chosen source Hoc_ky and
    ''' Nam_hoc. Each row is labelled with Dot and its dates, formatted with CONVERT style 103
    ''' (day/month/year).
    ''' </summary>
    Private Sub cmbNam_hoc_from_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNam_hoc_from.SelectedIndexChanged
        If _mLoaded Then
            Dim sSQL = "Select Ky_dang_ky, N'Đợt ' + CONVERT(nvarchar(1),Dot) + N', từ ngày ' + CONVERT(nvarchar(15),Tu_ngay,103) " _
             & " +N' đến ngày ' +  CONVERT(nvarchar(15),Den_ngay,103) AS Dot_show " _
             & ",Hoc_ky,Nam_hoc,Tu_tuan,Den_tuan,Dot FROM PLAN_HocKyDangKy_TC where Hoc_ky = " + cmbHoc_ky_from.Text + " AND Nam_hoc = '" + cmbNam_hoc_from.Text.Replace("'", "''") + "'"
            FillCombo(cmbDotFrom, Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes))
        End If
    End Sub

    ''' <summary>
    ''' Target-side counterpart of the handler above; fills cmbDotTo.
    ''' </summary>
    Private Sub cmbNam_hoc_to_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNam_hoc_to.SelectedIndexChanged
        If _mLoaded Then
            Dim sSQL = "Select Ky_dang_ky, N'Đợt ' + CONVERT(nvarchar(1),Dot) + N', từ ngày ' + CONVERT(nvarchar(15),Tu_ngay,103) " _
             & " +N' đến ngày ' +  CONVERT(nvarchar(15),Den_ngay,103) AS Dot_show " _
             & ",Hoc_ky,Nam_hoc,Tu_tuan,Den_tuan,Dot FROM PLAN_HocKyDangKy_TC where Hoc_ky = " + cmbHoc_ky_to.Text + " AND Nam_hoc = '" + cmbNam_hoc_to.Text.Replace("'", "''") + "'"
            FillCombo(cmbDotTo, Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes))
        End If
    End Sub

    ''' <summary>
    ''' Colours cells in columns with AllowMerge False when the row is unpaired on either side or
    ''' its two So_tin_chi values differ as text. A source-only row has an empty So_tin_chi_to, so
    ''' it is always coloured. Any exception raised here is caught and ignored.
    ''' </summary>
    Private Sub grvDanhSach_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grvDanhSach.RowCellStyle
        Try
            Dim view As GridView = CType(sender, GridView)
            If e.Column.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False Then
                If view.GetRowCellValue(e.RowHandle, "Ten_mon_to").ToString = "" Then
                    e.Appearance.BackColor = Color.LightSalmon
                    e.Appearance.BackColor2 = Color.LightSalmon
                End If
                If view.GetRowCellValue(e.RowHandle, "Ten_mon_from").ToString = "" Then
                    e.Appearance.BackColor = Color.LightSalmon
                    e.Appearance.BackColor2 = Color.LightSalmon
                End If
                If view.GetRowCellValue(e.RowHandle, "So_tin_chi_from").ToString <> view.GetRowCellValue(e.RowHandle, "So_tin_chi_to").ToString Then
                    e.Appearance.BackColor = Color.LightSalmon
                    e.Appearance.BackColor2 = Color.LightSalmon
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs only the PLAN_KeHoachMon import, with the same error message and export as btnImport.
    ''' </summary>
    Private Sub btnImportKeHoachMon_Click(sender As Object, e As EventArgs) Handles btnImportKeHoachMon.Click
        Try
            btnImport.Enabled = False
            ImportKehoachMon()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ExportToExcel(grcDanhSach)
            btnImport.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Runs only the class import, including the multi-class step, with the same error handling and
    ''' export.
    ''' </summary>
    Private Sub btnImportLopTinChi_Click(sender As Object, e As EventArgs) Handles btnImportLopTinChi.Click
        Try
            btnImport.Enabled = False
            ImportLopTinChi()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ExportToExcel(grcDanhSach)
            btnImport.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' A Hoc_ky change reruns the source Nam_hoc handler, so the period list follows both combos.
    ''' </summary>
    Private Sub cmbHoc_ky_from_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHoc_ky_from.SelectedIndexChanged
        If _mLoaded Then
            cmbNam_hoc_from_SelectedIndexChanged(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Target-side counterpart: a Hoc_ky change refills cmbDotTo.
    ''' </summary>
    Private Sub cmbHoc_ky_to_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHoc_ky_to.SelectedIndexChanged
        If _mLoaded Then
            cmbNam_hoc_to_SelectedIndexChanged(Nothing, Nothing)
        End If
    End Sub
End Class
