' Lets a user schedule exams for one class: choosing a semester, a year and a tree node fills the
' subject list and shows the node's student count, then the user sets subject, round, attempt,
' period pair, date and exam rooms and saves. A save writes one header row per exam and detail
' rows for its rooms, first checking for a duplicate exam and for rooms already used at that date
' and period pair. The lower grid lists saved exams for the chosen semester and year and is
' reloaded after saves and deletes. Its focused row feeds the room and invigilator edit dialogs,
' and a date range drives the printed timetable.
Imports ESS.Bussines
Imports ESS.Objects
Imports ESSConnect
Imports DevExpress.XtraPrinting
Imports System.Drawing.Text
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Public Class lorlaVia_ToChucThiChonPhong
    ''' <summary>
    ''' Stays False while the Load handler runs, so the tree and semester/year handlers that fire as
    ''' controls are filled don't query with half-set selections.
    ''' </summary>
    Private Loader As Boolean = False
    Dim mID_he As Integer = 0
    ''' <summary>
    ''' Comma-separated IDs copied from the tree and placed as-is inside SQL IN(...) lists and the
    ''' curriculum object; "0" until a node is chosen.
    ''' </summary>
    Dim dsID_lop As String = "0"
    Dim dsID_dt As String = "0"
    Dim mNien_khoa As String = ""
    ''' <summary>
    ''' Rebuilt on each tree selection from the programme IDs; Add_MonHoc needs it set, so it is
    ''' only called right after this is assigned.
    ''' </summary>
    Dim clsCTDT As ChuongTrinhDaoTao_Bussines
    Dim mLan_thi As Integer = 1
    ''' <summary>
    ''' ID_thi of the header row most recently inserted by btnSave, -1 before any save; btnXoa_TCT
    ''' declares a local of the same name and leaves this field alone.
    ''' </summary>
    Dim mID_thi As Integer = -1
    Dim cls As New Scheduling_TC_Bussines
    Private Sub lorlaVia_ToChucThiChonPhong_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Add_Hocky(cmbHoc_ky)

        Add_Namhoc(cmbNam_hoc)
        TrvLop_ChuanHoa1.Load_TreeView_ChuyenNganh(False)
        ' Rooms are bound here so the room grid already has a DataView behind it before any save
        ' reads it back.
        Load_PhongThi()
        cmbHinh_thuc_thi.SelectedIndex = 0
        Load_ToChucThiChiTiet()
        Loader = True
    End Sub

    Private Sub TrvLop_ChuanHoa_TreeNodeSelected_() Handles TrvLop_ChuanHoa1.TreeNodeSelected_
        Try
            If Loader Then
                ' A node without a class list leaves the earlier selection, subjects and student
                ' count unchanged.
                If TrvLop_ChuanHoa1.ID_lop_list Is Nothing Then Exit Sub
                mID_he = TrvLop_ChuanHoa1.ID_he
                dsID_lop = TrvLop_ChuanHoa1.ID_lop_list
                dsID_dt = TrvLop_ChuanHoa1.ID_dt_list
                mNien_khoa = TrvLop_ChuanHoa1.Nien_khoa
                ' Subjects are loaded only when there is a programme list; otherwise the subject
                ' combo keeps whatever it held before.
                If dsID_dt <> "" Then
                    clsCTDT = New ESS.Bussines.ChuongTrinhDaoTao_Bussines(dsID_dt, gobjUser.ID_Bomon)
                    Call Add_MonHoc()
                End If

                ' Counts every STU_DanhSach row for the chosen classes, e.g. classes of 30 and 25
                ' students show 55; the table may come from a five-minute cache, so recent
                ' enrolments can lag.
                Dim sSQL As String = "SELECT ID_sv FROm STU_DanhSach WHERE ID_lop IN(" & dsID_lop & ")"
                Dim dt As DataTable = ESSConnect.Connect.SelectTable(sSQL, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                lbSo_sv.Text = dt.Rows.Count
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub Add_MonHoc()
        Try
            Dim dt As DataTable
            Dim KyNH As Integer
            Dim hocky As Integer = cmbHoc_ky.SelectedValue
            Dim namhoc As String = cmbNam_hoc.Text
            ' Ky2to10 combines the semester, the year text and the intake from the tree into the
            ' term key that DanhSachMonHoc takes.
            KyNH = Ky2to10(hocky, namhoc, mNien_khoa)
            dt = clsCTDT.DanhSachMonHoc(KyNH)

            ' The combo is refilled only when the subject IDs differ, so re-selecting a node with
            ' the same subjects keeps the user's current subject choice.
            If Not CompareData(dt, cmbID_mon.DataSource) Then
                FillCombo(cmbID_mon, dt)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' True only when both tables exist, have equal row counts and the same ID_mon at each
    ''' position; the same subjects in another order count as different, and a missing table always
    ''' does.
    ''' </summary>
    Private Function CompareData(ByVal dt As DataTable, ByVal dt1 As DataTable) As Boolean
        If dt Is Nothing Or dt1 Is Nothing Then Return False
        If dt.Rows.Count <> dt1.Rows.Count Then Return False
        For iR As Integer = 0 To dt.Rows.Count - 1
            If dt.Rows(iR)("ID_mon") <> dt1.Rows(iR)("ID_mon") Then Return False
        Next
        Return True
    End Function

    Private Sub Load_PhongThi()
        Try
            Dim cls As New Scheduling_TC_Bussines
            Dim dt As New DataTable
            dt = cls.TCTPhong_HienThi_DanhSach()

            ' Chon holds the per-room tick that btnSave filters on.
            dt.Columns.Add("Chon", GetType(Boolean))
            If dt.Rows.Count > 0 Then
                ' Each row gets a definite False instead of an empty value, so every room starts
                ' unticked.
                For iR = 0 To dt.Rows.Count - 1
                    dt.Rows(iR).Item("Chon") = False
                Next
            End If

            ' Bound as a DataView, because btnSave assigns DataSource straight to a DataView
            ' variable and sets RowFilter on it.
            grcPhong_thi.DataSource = dt.DefaultView

            ' DataRowCount counts the rows the grid currently shows, so the caption also follows
            ' column filters through the ColumnFilterChanged handlers.
            grvPhong_thi.ViewCaption = "DANH SÁCH PHÒNG THI: " & grvPhong_thi.DataRowCount

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Private Sub Load_ToChucThiChiTiet()
        Try
            cls = New Scheduling_TC_Bussines
            Dim dv As New DataView
            ' Lists saved exams for the semester and year currently chosen in the combos.
            dv = cls.ToChucThiChiTiet_NienChe_Load_List(cmbHoc_ky.SelectedValue, cmbNam_hoc.Text).DefaultView
            grcDanhSach.DataSource = dv
            grvDanhSach.ViewCaption = "DANH SÁCH PHÒNG THI: " & grvDanhSach.DataRowCount
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            cls = New Scheduling_TC_Bussines

            Dim mID_lop As Integer = 0
            ' The exam is one class's. A node of several classes gives a comma list and a programme
            ' or intake node gives "0"; neither is a class, so the save stops here.
            If Not Integer.TryParse(TrvLop_ChuanHoa1.ID_lop_list, mID_lop) OrElse mID_lop <= 0 Then
                Thongbao("Bạn hãy chọn Lớp cần Tổ chức thi !", MsgBoxStyle.Information, "Thông báo !", ContentAlignment.MiddleCenter)
                Exit Sub
            ElseIf cmbID_mon.Text.ToString = "" Then
                Thongbao("Bạn hãy chọn Môn học cần Tổ chức thi !", MsgBoxStyle.Information, "Thông báo !", ContentAlignment.MiddleCenter)
                Exit Sub
            ElseIf cmbDot_thi.Text.ToString = "" Then
                Thongbao("Bạn hãy chọn Đợt thi cần Tổ chức thi !", MsgBoxStyle.Information, "Thông báo !", ContentAlignment.MiddleCenter)
                Exit Sub
            ElseIf cmbLan_thi.Text.ToString = "" Then
                Thongbao("Bạn hãy chọn Lần thi cần Tổ chức thi !", MsgBoxStyle.Information, "Thông báo !", ContentAlignment.MiddleCenter)
                Exit Sub
            ElseIf cmbCap_tiet.Text.ToString = "" Then
                Thongbao("Bạn hãy chọn Cặp tiết cần Tổ chức thi !", MsgBoxStyle.Information, "Thông báo !", ContentAlignment.MiddleCenter)
                Exit Sub

            ElseIf dtpNgay_thi.Checked = False Then
                Thongbao("Bạn hãy chọn Ngày thi cần Tổ chức thi !", MsgBoxStyle.Information, "Thông báo !", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' Duplicate check on semester, year, subject, class, round and attempt; a match stops
            ' the save before anything is written.
            Dim result As Boolean = cls.ToChucThiNienChe_CheckExist_MonThi(cmbHoc_ky.SelectedValue, cmbNam_hoc.Text, cmbID_mon.SelectedValue, mID_lop, cmbDot_thi.Text, cmbLan_thi.Text)
            'Thêm môn thi và ngày thi -- thêm vào bảng MARK_ToChucThi
            If result = False Then
                ' Inserts the header row and keeps its ID_thi for the room rows; the date goes in
                ' as a short date string in the machine's culture format.
                mID_thi = cls.ToChucThi_NienChe_Insert(cmbHoc_ky.SelectedValue, cmbNam_hoc.Text, cmbID_mon.SelectedValue, cmbCap_tiet.Text, cmbDot_thi.Text, cmbLan_thi.Text, cmbHinh_thuc_thi.Text, dtpNgay_thi.Value.ToShortDateString, txtGio_thi.Text, mID_lop)
            Else
                Thongbao("Môn học này đã được Tổ chức thi !", MsgBoxStyle.Information, "Thông báo!", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' Room rows are written only when the header insert returned a positive ID.
            If mID_thi > 0 Then
                'Thêm phòng thi vào bảng MARK_ToChucThiChiTiet
                Dim dv As New DataView
                ' This is the same view the room grid displays, so the filter below also narrows
                ' the grid until it is reset.
                dv = grcPhong_thi.DataSource
                dv.RowFilter = "Chon = True"


                ' Nothing ticked: Yes keeps the exam with a single detail row whose room ID is 0,
                ' No deletes the header just inserted so no exam is left behind.
                If dv.Count = 0 Then
                    If Thongbao("Bạn chưa chọn phòng thi nào để Tổ chức thi, Ban vẫn muốn tiếp tục ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = vbYes Then
                        cls.ToChucThiChiTiet_NienChe_Insert(mID_thi, 0, 0, "")
                        Thongbao("Đã tổ chức thi thành công !", MsgBoxStyle.Information, "Thông báo !", ContentAlignment.MiddleCenter)
                    Else
                        ESSConnect.Connect.Execute("DELETE FROM MARK_ToChucThi_NienChe WHERE ID_thi = " & mID_thi)
                    End If

                    dv.RowFilter = "1=1"
                Else

                    For iR As Integer = 0 To dv.Count - 1

                        ' Clash check on period pair, date and room only; e.g. a ticked room
                        ' already booked for the same period pair on the same date returns True
                        ' and the user is asked.
                        Dim result1 As Boolean = cls.ToChucThiNienChe_CheckExist(cmbCap_tiet.Text, dtpNgay_thi.Value.ToShortDateString, CInt(dv(iR).Item("ID_phong")))

                        If result1 = False Then
                            cls.ToChucThiChiTiet_NienChe_Insert(mID_thi, dv(iR).Item("ID_phong"), 0, "")
                        Else
                            If Thongbao("Phòng thi " & dv(iR).Item("Ten_phong") & " đã được sử dụng, Ban vẫn muốn tiếp tục ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = vbYes Then
                                cls.ToChucThiChiTiet_NienChe_Insert(mID_thi, dv(iR).Item("ID_phong"), 0, "")
                            Else
                                ' Declining a taken room still writes a detail row, with room ID
                                ' 0, so the exam keeps one detail row per ticked room.
                                cls.ToChucThiChiTiet_NienChe_Insert(mID_thi, 0, 0, "")
                            End If
                        End If
                    Next

                    Thongbao("Đã tổ chức thi thành công !", MsgBoxStyle.Information, "Thông báo !", ContentAlignment.MiddleCenter)
                End If

                ' 1=1 matches every row, clearing the Chon filter so the room grid shows all rooms
                ' again; the ticks themselves stay set.
                dv.RowFilter = "1=1"
            End If
            ' Runs on every path that gets past validation and the duplicate check, including a
            ' declined empty save.
            Call Load_ToChucThiChiTiet()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbHoc_ky_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        ' Both combos share this handler; the globals are written even during load, while the list
        ' reload waits for Loader.
        If Loader Then Load_ToChucThiChiTiet()
        getGlobalHocKy = cmbHoc_ky.SelectedValue
        getGlobalNamHoc = cmbNam_hoc.SelectedValue
    End Sub

    Private Sub btnXoa_TCT_Click(sender As Object, e As EventArgs) Handles btnXoa_TCT.Click
        Try
            If grvDanhSach.GetFocusedDataRow Is Nothing Then Exit Sub

            ' Local ID of the focused saved exam, separate from the field of the same name.
            Dim mID_thi As Integer = grvDanhSach.GetRowCellValue(grvDanhSach.FocusedRowHandle, "ID_thi")

            If Thongbao("Bạn có chắc chắn xóa lịch thi này không ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = vbYes Then
                ' Detail rows are deleted before the header, so no detail row is left pointing at
                ' an ID_thi that no longer exists.
                ESSConnect.Connect.Execute("DELETE FROM Mark_ToChucThiChiTiet_NienChe WHERE ID_thi = " & mID_thi)
                ESSConnect.Connect.Execute("DELETE FROM MARK_ToChucThi_NienChe WHERE ID_thi = " & mID_thi)

                Thongbao("Bạn đã xóa Tổ chức thi thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

            ' Reloads whether or not the user confirmed.
            Load_ToChucThiChiTiet()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grvPhong_thi_ColumnFilterChanged(sender As Object, e As EventArgs) Handles grvPhong_thi.ColumnFilterChanged
        ' Keeps the caption count equal to the rows left after a column filter.
        grvPhong_thi.ViewCaption = "DANH SÁCH PHÒNG THI: " & grvPhong_thi.DataRowCount
    End Sub

    Private Sub grvDanhSach_ColumnFilterChanged(sender As Object, e As EventArgs) Handles grvDanhSach.ColumnFilterChanged
        grvDanhSach.ViewCaption = "DANH SÁCH PHÒNG THI: " & grvDanhSach.DataRowCount
    End Sub

    Private Sub msCap_nhat_phong_thi_Click(sender As Object, e As EventArgs) Handles msCap_nhat_phong_thi.Click
        Try
            If grvDanhSach.GetFocusedDataRow Is Nothing Then Exit Sub

            ' Fields of the focused saved-exam row are passed to the room dialog, which is modal,
            ' so this handler resumes only after it closes.
            Dim ID_thi_ct As Integer = grvDanhSach.GetFocusedDataRow("ID_thi_ct")
            Dim mDot_thi As Integer = grvDanhSach.GetFocusedDataRow("Dot_thi")
            Dim mLan_thi As Integer = grvDanhSach.GetFocusedDataRow("Lan_thi")
            Dim mTen_mon As String = grvDanhSach.GetFocusedDataRow("Ten_mon")
            Dim mNgay_thi As Date = grvDanhSach.GetFocusedDataRow("Ngay_thi")
            Dim mTen_phong As String = grvDanhSach.GetFocusedDataRow("Ten_phong").ToString
            Dim mCap_tiet As String = grvDanhSach.GetFocusedDataRow("Cap_tiet")

            Dim frmPhongThi As lorlaVia_ToChucThi_NC_UpdatePhong = New lorlaVia_ToChucThi_NC_UpdatePhong(ID_thi_ct, mDot_thi, mLan_thi, mTen_mon, mNgay_thi, mTen_phong, mCap_tiet)
            frmPhongThi.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub msCap_nhat_gv_Click(sender As Object, e As EventArgs) Handles msCap_nhat_gv.Click
        Try
            If grvDanhSach.GetFocusedDataRow Is Nothing Then Exit Sub

            ' Same focused-row values as the room dialog, passed to the invigilator dialog, also
            ' shown modally.
            Dim ID_thi_ct As Integer = grvDanhSach.GetFocusedDataRow("ID_thi_ct")
            Dim mDot_thi As Integer = grvDanhSach.GetFocusedDataRow("Dot_thi")
            Dim mLan_thi As Integer = grvDanhSach.GetFocusedDataRow("Lan_thi")
            Dim mTen_mon As String = grvDanhSach.GetFocusedDataRow("Ten_mon")
            Dim mNgay_thi As Date = grvDanhSach.GetFocusedDataRow("Ngay_thi")
            Dim mTen_phong As String = grvDanhSach.GetFocusedDataRow("Ten_phong").ToString
            Dim mCap_tiet As String = grvDanhSach.GetFocusedDataRow("Cap_tiet")

            Dim frmPhongThi As lorlaVia_ToChucThi_NC_UpdateGV = New lorlaVia_ToChucThi_NC_UpdateGV(ID_thi_ct, mDot_thi, mLan_thi, mTen_mon, mNgay_thi, mTen_phong, mCap_tiet)
            frmPhongThi.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnIn_bao_cao_Click(sender As Object, e As EventArgs) Handles btnIn_bao_cao.Click
        Try
            ' Both ends of the range must be ticked; the range together with the chosen semester
            ' and year selects the exams printed.
            If dtpTu_ngay.Checked = False Or dtpDen_ngay.Checked = False Then
                Thongbao("Bạn phải chọn lịch thi Từ ngày - Đến ngày !", MsgBoxStyle.Information, "Thông báo !", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            cls = New Scheduling_TC_Bussines

            ' Table in the shape rptLichThiChiTiet reads, filled with one row per exam.
            Dim dt As New DataTable
            dt.Columns.Add("ID_lop", GetType(Integer))
            dt.Columns.Add("Ten_lop", GetType(String))
            dt.Columns.Add("ID_mon", GetType(Integer))
            dt.Columns.Add("Ten_mon", GetType(String))
            dt.Columns.Add("So_tin_chi", GetType(Integer))
            dt.Columns.Add("Ngay_thi", GetType(String))
            dt.Columns.Add("Phong_thi", GetType(String))
            dt.Columns.Add("Hinh_thuc_thi", GetType(String))

            Dim dv As DataView = cls.ToChucThi_NienChe_DanhSach(cmbHoc_ky.SelectedValue, cmbNam_hoc.Text, dtpTu_ngay.Value.ToShortDateString, dtpDen_ngay.Value.ToShortDateString).DefaultView
            If dv.Count > 0 Then
                For iR As Integer = 0 To dv.Count - 1
                    Dim dr As DataRow = dt.NewRow
                    dr("ID_lop") = dv(iR).Item("ID_lop")
                    dr("Ten_lop") = dv(iR).Item("Ten_lop").ToString
                    dr("ID_mon") = dv(iR).Item("ID_mon")
                    dr("Ten_mon") = dv(iR).Item("Ten_mon").ToString
                    ' Session text, a space, then the exam date, in one column.
                    dr("Ngay_thi") = dv(iR).Item("Buoi_thi").ToString & " " & dv(iR).Item("Ngay_thi")
                    dr("Hinh_thuc_thi") = dv(iR).Item("Hinh_thuc_thi").ToString

                    ' Room rows are fetched per exam by its ID_thi, one query for each exam
                    ' listed.
                    Dim dvPhong_thi As DataView = cls.ToChucThiChiTiet_NienChe_DanhSach(dv(iR).Item("ID_thi")).DefaultView
                    Dim mTenPhong As String = ""
                    If dvPhong_thi.Count > 0 Then
                        For iP As Integer = 0 To dvPhong_thi.Count - 1
                            ' Each room adds ", name(invigilator)"; rooms A1 with X and B2 with Y
                            ' give ", A1(X), B2(Y)".
                            mTenPhong += ", " & dvPhong_thi(iP).Item("Ten_phong").ToString & "(" & dvPhong_thi(iP).Item("Ho_ten").ToString & ")"
                        Next
                    End If
                    ' Substring(1) drops only the leading comma, so the example becomes " A1(X),
                    ' B2(Y)" with a leading space; no rooms gives an empty string.
                    dr("Phong_thi") = If(mTenPhong.Length > 0, mTenPhong.Substring(1), "")
                    dt.Rows.Add(dr)
                Next
            End If
            ' Titles use the semester's display text and the range dates in the machine's short
            ' date format.
            Dim mTieu_de As String = "LỊCH THI HOC KỲ " & cmbHoc_ky.Text & " NĂM HỌC " & cmbNam_hoc.Text
            Dim mTieu_de_phu As String = "TỪ NGÀY " & dtpTu_ngay.Value.ToShortDateString & " ĐẾN NGÀY " & dtpDen_ngay.Value.ToShortDateString
            Dim rpt As New rptLichThiChiTiet(dt.DefaultView, mTieu_de, mTieu_de_phu)
            PrintXtraReport(rpt)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
