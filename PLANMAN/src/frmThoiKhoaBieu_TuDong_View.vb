' Shows the results of one automatic timetable run, identified by the ID passed to the
' constructor, in two grids. The constructor reads every detail row of the run once into
' dtChiTiet, fills the class combo and only then sets mLoader, so selection events fired while the
' combo fills do not trigger a redraw. Each redraw goes through ReloadSource, which filters a copy
' of those rows, fills the flat event list and hands the same rows to ReloadTKB. ReloadTKB splits
' the weeks into phases wherever the set of active events changes and builds a weekday grid with
' two rows per phase. The save button writes placed results back to the events table, and several
' public helpers fill combos from stored procedures.
Imports ESSConnect.Business
Imports ESSConnect
Imports TorvoLor
Imports TorvoLor.Reports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Localization
Imports System.Net.Mime.MediaTypeNames
Imports System.ComponentModel
Imports ESS.Objects

Public Class frmThoiKhoaBieu_TuDong_View
    Dim dtSouce As DataTable 'Bảng mở tín chỉ
    '-----Lọc ----
    Dim mID_he As Integer 'ID hệ
    Dim mID_khoa As Integer 'ID khoa
    Dim mKhoa_hoc As Integer 'Khóa học
    Dim mID_chuyen_nganh As Integer 'ID chuyên ngành
    Dim mID_lops As String = "-1" 'ID lớp
    '--- Thông tin cơ bản ----------
    Dim dtKhoa, dtBoMon As DataTable 'Bảng khoa
    ''' <summary>
    ''' Holds every detail row of the run for the form's lifetime; filtering works on copies, so
    ''' this table and its default view stay unfiltered.
    ''' </summary>
    Dim dtChiTiet As DataTable 'Bảng chi tiết
    Dim dtLopHanhChinh As DataTable
    '--------
    Dim ID_tham_so_hoc_hoi As Integer
    ''' <summary>
    ''' Stays False until the constructor has filled cmbLop, and cmbLop_SelectedIndexChanged does
    ''' nothing while it is False.
    ''' </summary>
    Dim mLoader As Boolean = False

    Public Sub New(ByVal ID_tham_so_hoc_hoi As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' NẠP ngôn ngữ.
        GridLocalizer.Active = New VietNameseGridView
        '----------
        dtBoMon = ESSConnect.Connect.SelectTable("Select ID_bm,Bo_mon from dmBoMon", False)
        dtKhoa = ESSConnect.Connect.SelectTable("Select ID_khoa,Ten_khoa from dmKhoa", False)
        dtLopHanhChinh = ESSConnect.Connect.SelectTable("Select ID_lop,ID_he,ID_khoa,Khoa_hoc,ID_chuyen_nganh FROM STU_lop WHERE Ra_truong=0", False)
        mLoader = False
        Me.ID_tham_so_hoc_hoi = ID_tham_so_hoc_hoi

        ' Rows with a negative Thu get a "could not be placed" note in Ghi_chu. Ten_lop falls back
        ' to ten_lop_tc when no class matches id_lops, and Buoi_hoc is exposed as STT.
        Dim strQr As String = "select CASE WHEN a.Thu < 0 THEN N'Không tìm được thông tin thỏa mãn để xếp' ELSE '' END AS Ghi_chu,a.*,isnull(b.Ten_lop,a.ten_lop_tc) as Ten_lop, a.Buoi_hoc as STT from Plan_ThamSoHocHoiChiTiet a left join stu_lop b ON convert(nvarchar(10),b.id_lop)= a.id_lops WHERE a.ID_tham_so_hoc_hoi= " & ID_tham_so_hoc_hoi & " ORDER  BY ID_lops, ID_mon "
        dtChiTiet = ESSConnect.Connect.SelectTable(strQr, False)


        ' Distinct pairs of class ID and class name from the run's rows become the combo items.
        Dim dt = dtChiTiet.DefaultView.ToTable(True, "ID_lop_tc", "Ten_lop_tc")
        FillCombo(cmbLop, dt)
        mLoader = True
        ReloadSource()
    End Sub
    Private Sub ReloadSource()
        Try
            ' LỌC 
            Dim ID_lop As Integer = cmbLop.SelectedValue 'ID lớp
            ' Filters a copy so the RowFilter never touches dtChiTiet's own view.
            Dim dv = dtChiTiet.Copy.DefaultView

            '' LỌC TheO ID_lop
            If ID_lop > 0 Then dv.RowFilter = "ID_lop_tc IN (" & ID_lop & ")"

            Dim t As New DataTable
            t.Columns.Add("ID")
            t.Columns.Add("Tuan") 'Tuần
            t.Columns.Add("Ten_mon") 'Tên môn
            t.Columns.Add("Ten_lop")  'Tên lớp
            t.Columns.Add("STT")  'Số thứ tự
            t.Columns.Add("Thu")  'Thứ
            t.Columns.Add("Tiet")  'Tiết
            t.Columns.Add("Ghi_chu") 'Ghi chú


            Dim dt = dv.ToTable
            For i = 0 To dt.Rows.Count - 1
                Dim newrow As DataRow = t.NewRow
                newrow("ID") = dt.Rows(i)("ID").ToString
                ' The week range is shown as text, e.g. Tu_tuan 1 and Den_tuan 8 give "1 - 8".
                newrow("Tuan") = dt.Rows(i)("Tu_tuan") & " - " & dt.Rows(i)("Den_tuan")
                newrow("Ten_mon") = dt.Rows(i)("Ten_mon")
                newrow("Ten_lop") = dt.Rows(i)("Ten_lop_tc")
                newrow("STT") = dt.Rows(i)("STT")
                ' Rows whose Thu, Tiet or So_tiet is empty or not numeric are left out of the
                ' list. Rows with a negative Thu stay in, with blank Thu and Tiet and only the
                ' note.
                If IsNumeric(dt.Rows(i)("Thu").ToString) And IsNumeric(dt.Rows(i)("Tiet").ToString) And IsNumeric(dt.Rows(i)("So_tiet").ToString) Then
                    ' Thứ kiểm tra khác NULL thì chuyển thành biến
                    If dt.Rows(i)("Thu") >= 0 Then newrow("Thu") = dt.Rows(i)("Thu") + 2
                    ' The weekday is shifted by two, so a stored 0 shows as 2. Periods are shown
                    ' one-based: Tiet 2 with So_tiet 3 gives "3 - 5".
                    If dt.Rows(i)("Thu") >= 0 Then newrow("Tiet") = dt.Rows(i)("Tiet") + 1 & " - " & dt.Rows(i)("Tiet") + dt.Rows(i)("So_tiet")
                    newrow("Ghi_chu") = dt.Rows(i)("Ghi_chu")
                    t.Rows.Add(newrow)
                End If

            Next

            grcSuKien.DataSource = t


            ' Passes a fresh table because ReloadTKB sets Sort and RowFilter on the table's
            ' DefaultView.
            ReloadTKB(dv.ToTable())
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub ReloadTKB(ByVal dt As DataTable)
        Try

            ' Lấy hết tuần của nhóm tín chỉ -> lặp tuần -> lấy nhóm học phần trong tuần X
            ' Kiểm tra xem nhóm pp có = với nhóm trong tuần trước k -> nếu = k add  Xen
            ' khac thì add nhóm vào xen và giữ thông tin tuần.. đưa cho 1 biến tạm = text
            Dim lsXen As New List(Of Integer)
            ' Sentinel bounds so the first row sets both limits. With no rows the week loop never
            ' runs, lsXen holds only 1, no phase is built and the weekly grid comes out empty.
            Dim Tu_tuan As Integer = 99999
            Dim Den_tuan As Integer = 0
            For j = 0 To dt.Rows.Count - 1
                Dim min As Integer = dt.Rows(j)("Tu_tuan")
                Dim max As Integer = dt.Rows(j)("Den_tuan")
                If min < Tu_tuan Then Tu_tuan = min
                If max > Den_tuan Then Den_tuan = max
            Next
            Dim Temp As String = ""
            ' Each week gets a signature of the IDs active in it, and a week whose signature
            ' differs from the previous one starts a phase. Example: ID 7 in weeks 1-8 and ID 9 in
            ' weeks 5-10 give "7", "7,9", "9", so the breaks are 1, 5 and 9 and the phases are
            ' 1-4, 5-8 and 9-10 once 11 is appended.
            For x = Tu_tuan To Den_tuan
                Dim lsNhomtemp As New List(Of Integer)
                Dim dtt = dt.Select("Tu_tuan <=" & x & " AND Den_tuan >=" & x)
                For y = 0 To dtt.Length - 1
                    lsNhomtemp.Add(dtt(y)("ID"))
                Next
                ' Sorting makes the signature independent of row order.
                lsNhomtemp = lsNhomtemp.OrderBy(Function(z) z).ToList
                Dim Tempnhom As String = String.Join(",", lsNhomtemp)

                If Tempnhom <> Temp Then
                    lsXen.Add(x)
                    Temp = Tempnhom
                End If
            Next
            ' The week after the last is added as a closing bound so the final phase has an end.
            lsXen.Add(Den_tuan + 1)
            lsXen = lsXen.OrderBy(Function(z) z).ToList
            Dim lsGiaiDoan As New List(Of GiaiDoan)
            For i = 0 To lsXen.Count - 2
                If i = lsXen.Count - 2 Then
                    ' The last phase's label and range end one week before the closing bound.
                    ' Example: breaks 1, 5, 11, 16 give "Tuần 1 - 4",
                    ' "Tuần 5 - 10" and "Tuần 11 - 15".
                    lsGiaiDoan.Add(New GiaiDoan(lsXen(i), lsXen(i + 1) - 1, "Tuần " & lsXen(i) & " - " & lsXen(i + 1) - 1))
                Else
                    lsGiaiDoan.Add(New GiaiDoan(lsXen(i), lsXen(i + 1) - 1, "Tuần " & lsXen(i) & " - " & lsXen(i + 1) - 1))
                End If
            Next

            ' Nhip holds the phase label, and T_0 to T_6 hold the events for stored weekdays 0 to
            ' 6.
            Dim t As New DataTable
            t.Columns.Add("Nhip")
            For y = 0 To 6
                t.Columns.Add("T_" & y)
            Next

            Dim dv1 As DataView = dt.DefaultView
            ' Sorting by day and period lists each day's events in order of their start period.
            dv1.Sort = "Thu, Tiet"
            For j = 0 To lsGiaiDoan.Count - 1
                Dim Sum_Min As Integer = lsGiaiDoan(j).Tu_tuan
                Dim Sum_Max As Integer = lsGiaiDoan(j).Den_tuan
                ' This is an overlap test, so an event spanning several phases appears in each of
                ' them.
                dv1.RowFilter = "Tu_tuan <=" & Sum_Max & " AND Den_tuan >=" & Sum_Min
                Dim dt1 As DataTable = dv1.ToTable
                ' Each phase gets two grid rows: newrow takes events with Tiet 5 or lower, and
                ' newrow1 takes the rest.
                Dim newrow As DataRow = t.NewRow
                Dim newrow1 As DataRow = t.NewRow
                newrow("Nhip") = lsGiaiDoan(j).Text
                newrow1("Nhip") = lsGiaiDoan(j).Text
                For i = 0 To 6  ' Lặp thứ
                    If i = 6 Then
                        i = 6
                    End If
                    Dim lsSuKienLoaiBoTrung As New List(Of Integer)
                    ' Rows with a negative Thu match no column, so unplaced events never reach
                    ' this grid.
                    Dim dtr() = dt1.Select("Thu='" & i & "'")
                    For k = 0 To dtr.Count - 1 ' Lặp thứ con đang bằng nhau
                        ' Skips events already merged into an earlier block of the same subject.
                        If lsSuKienLoaiBoTrung.Contains(dtr(k)("ID")) Then Continue For
                        If IsNumeric(dtr(k)("Tiet").ToString) And IsNumeric(dtr(k)("So_tiet").ToString) Then
                            Dim Min_Tiet As Integer = dtr(k)("Tiet") + 1
                            Dim Max_Tiet As Integer = dtr(k)("Tiet") + dtr(k)("So_tiet")
                            Dim isLocked As Boolean = False
                            If IsNumeric(dtr(k)("isLocked").ToString) Then isLocked = dtr(k)("isLocked")
                            ' Joins another event of the same subject that starts right where this
                            ' block ends. Example: Tiet 0 with So_tiet 3 ends at 3, and a second
                            ' event with Tiet 3 and So_tiet 2 starts there, so the block reads 1-5
                            ' and the second event is skipped later.
                            For l = 0 To dtr.Count - 1
                                If dtr(l)("ID_mon") = dtr(k)("ID_mon") And l <> k Then
                                    If dtr(l)("Tiet") = Max_Tiet Then
                                        Max_Tiet = dtr(l)("Tiet") + dtr(l)("So_tiet")
                                        lsSuKienLoaiBoTrung.Add(dtr(l)("ID"))

                                    End If
                                End If
                            Next
                            ' The cell text takes its room, weeks and teacher from the first event
                            ' only, even when later events were merged into it.
                            Dim ConSu = dtr(k)("Ten_mon") & vbCrLf & "Phòng: " & dtr(k)("So_phong") & vbCrLf & "Tiết: " & Min_Tiet & "-" & Max_Tiet & vbCrLf & "Tuần : " & dtr(k)("Tu_tuan") & "-" & dtr(k)("Den_tuan") & vbCrLf & "GV: " & dtr(k)("Ho_ten")
                            If isLocked Then ConSu += vbCrLf & "--ĐÃ XẾP--"
                            If dtr(k)("Tiet") <= 5 Then
                                ' The first event fills an empty cell; later events are appended
                                ' after a line break.
                                If newrow("T_" & i).ToString = "" Then
                                    newrow("T_" & i) = ConSu
                                Else
                                    newrow("T_" & i) += vbCrLf & ConSu
                                End If
                            Else
                                If newrow1("T_" & i).ToString = "" Then
                                    newrow1("T_" & i) = ConSu
                                Else
                                    newrow1("T_" & i) += vbCrLf & ConSu
                                End If
                            End If
                        End If
                    Next
                Next
                t.Rows.Add(newrow)
                t.Rows.Add(newrow1)
            Next

            grcDanhSach.DataSource = t
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ' Load combo hệ
    Public Sub FillHe(ByVal cmbHe As ComboBox)
        ' The procedure's first two columns become the combo's value and text inside FillCombo.
        Dim dt As DataTable = ESSConnect.Connect.SelectTableSP("dmHe_LoadAll")

        FillCombo(cmbHe, dt)
    End Sub
    'Load combo khoa theo cmbhe
    Public Sub FillKhoa(ByVal cmbKhoa As DevExpress.XtraEditors.CheckedComboBoxEdit, Optional ByVal ID_he As Integer = 0, Optional ByVal Khoa_hoc As Integer = 0)
        Dim cp(1) As SqlClient.SqlParameter
        cp(0) = New SqlClient.SqlParameter("@ID_he", ID_he)
        cp(1) = New SqlClient.SqlParameter("@Khoa_hoc", Khoa_hoc)
        Dim dt As DataTable = ESSConnect.Connect.SelectTableSP("dmKhoa_LoadAll", cp)
        ' Binds the first column as the value and the second as the display text, so the
        ' procedure's column order matters.
        cmbKhoa.Properties.DataSource = dt
        cmbKhoa.Properties.ValueMember = dt.Columns(0).ColumnName
        cmbKhoa.Properties.DisplayMember = dt.Columns(1).ColumnName

    End Sub
    Public Sub FillKhoa(ByVal cmbKhoa As System.Windows.Forms.ComboBox, Optional ByVal ID_he As Integer = 0, Optional ByVal Khoa_hoc As Integer = 0)
        Dim cp(1) As SqlClient.SqlParameter
        cp(0) = New SqlClient.SqlParameter("@ID_he", ID_he)
        cp(1) = New SqlClient.SqlParameter("@Khoa_hoc", Khoa_hoc)
        Dim dt As DataTable = ESSConnect.Connect.SelectTableSP("dmKhoa_LoadAll", cp)
        FillCombo(cmbKhoa, dt)
    End Sub
    ' fill combo khóa học
    Public Sub FillKhoahoc(ByVal cmbKhoaHoc As System.Windows.Forms.ComboBox, Optional ByVal ID_he As Integer = 0, Optional ByVal ID_khoa As Integer = 0)
        Dim cp(1) As SqlClient.SqlParameter
        cp(0) = New SqlClient.SqlParameter("@ID_he", ID_he)
        cp(1) = New SqlClient.SqlParameter("@ID_khoa", ID_khoa)
        Dim dt As DataTable = ESSConnect.Connect.SelectTableSP("dmKhoaHoc_LoadAll", cp)
        FillCombo(cmbKhoaHoc, dt)
    End Sub
    ' Fill combo chuyên ngành
    Public Sub FillChuyenNganh(ByVal cmbChuyenNganh As ComboBox, Optional ByVal ID_he As Integer = 0, Optional ByVal ID_khoa As Integer = 0, Optional ByVal Khoa_hoc As Integer = 0)
        Dim cp(2) As SqlClient.SqlParameter
        cp(0) = New SqlClient.SqlParameter("@ID_he", ID_he)
        cp(1) = New SqlClient.SqlParameter("@ID_khoa", ID_khoa)
        cp(2) = New SqlClient.SqlParameter("@Khoa_hoc", Khoa_hoc)
        Dim dt As DataTable = ESSConnect.Connect.SelectTableSP("PLAN_STU_ChuyeNganh_LoadAll", cp)
        FillCombo(cmbChuyenNganh, dt)
    End Sub
    ' Load combo lớp chuyên ngành
    Public Sub FillLop(ByVal cmbLop As System.Windows.Forms.ComboBox, Optional ByVal ID_he As Integer = 0, Optional ByVal ID_khoa As Integer = 0, Optional ByVal Khoa_hoc As Integer = 0, Optional ByVal ID_chuyen_nganh As Integer = 0)
        Dim cp(3) As SqlClient.SqlParameter
        cp(0) = New SqlClient.SqlParameter("@ID_he", ID_he)
        cp(1) = New SqlClient.SqlParameter("@ID_khoa", ID_khoa)
        cp(2) = New SqlClient.SqlParameter("@Khoa_hoc", Khoa_hoc)
        cp(3) = New SqlClient.SqlParameter("@ID_chuyen_nganh", ID_chuyen_nganh)
        Dim dt As DataTable = ESSConnect.Connect.SelectTableSP("STU_Lop_LoadAll", cp)
        FillCombo(cmbLop, dt)
    End Sub

    Public Sub FillLop(ByVal cmbLop As DevExpress.XtraEditors.CheckedComboBoxEdit, Optional ByVal ID_he As Integer = 0, Optional ByVal ID_khoa As Integer = 0, Optional ByVal Khoa_hoc As Integer = 0, Optional ByVal ID_chuyen_nganh As Integer = 0)
        Dim cp(3) As SqlClient.SqlParameter
        cp(0) = New SqlClient.SqlParameter("@ID_he", ID_he)
        cp(1) = New SqlClient.SqlParameter("@ID_khoa", ID_khoa)
        cp(2) = New SqlClient.SqlParameter("@Khoa_hoc", Khoa_hoc)
        cp(3) = New SqlClient.SqlParameter("@ID_chuyen_nganh", ID_chuyen_nganh)
        Dim dt As DataTable = ESSConnect.Connect.SelectTableSP("STU_Lop_LoadAll", cp)
        ' Like the CheckedComboBoxEdit overload of FillKhoa, this uses column 1 for display and
        ' column 0 for value.
        cmbLop.Properties.DataSource = dt
        cmbLop.Properties.DisplayMember = dt.Columns(1).ColumnName
        cmbLop.Properties.ValueMember = dt.Columns(0).ColumnName
    End Sub
    Private Sub frmXepThoiKhoaBieuTinChi_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Delete passes the whole form to HandleCombo_Delkey, and any exception it raises is
            ' swallowed.
            If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbLop_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLop.SelectedIndexChanged
        ' Ignores the events fired while the constructor fills the combo.
        If mLoader = True Then
            If Not IsNothing(cmbLop.SelectedValue) Then
                mID_lops = cmbLop.SelectedValue.ToString
            Else
                mID_lops = "-1"
            End If
            ReloadSource()
        End If
    End Sub

    Private Sub btnReload_Click(sender As Object, e As EventArgs) Handles btnReload.Click
        ' Redraws from the rows already in memory without querying the database again.
        ReloadSource()
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            ' Copies teacher, room, weekday and period from this run's details onto the matching
            ' events by ID, skipping rows that could not be placed. On failure the error is shown.
            Connect.Execute(" UPDATE PLAN_SukiensTinChi_TC SET ID_cb = b.ID_cb, ID_phong = b.ID_phong, Thu =b.Thu, Tiet = b.Tiet  FROM PLAN_SukiensTinChi_TC a JOIN  Plan_ThamSoHocHoiChiTiet b ON b.ID = a.ID And b.Thu >= 0 And b.ID_tham_so_hoc_hoi = " & ID_tham_so_hoc_hoi)
            Thongbao("Thành công")
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub frmThoiKhoaBieu_TuDong_View_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ' Only the flat event list is exported, not the weekly grid.
        ExportGirdControlToFile(grcSuKien)
    End Sub
End Class
