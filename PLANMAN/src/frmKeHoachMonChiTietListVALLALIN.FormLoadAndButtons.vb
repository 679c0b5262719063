' Sets up a form for viewing and editing detailed subject plans for a semester and year, ties its
' buttons to access rights, and builds a department menu whose items produce a week-by-week
' subject summary. Load fills the lookups, caches the teacher, room, class and class-size tables,
' and creates one menu item per department, each of which calls khoaClick with its ID_bm. Opening
' a plan through the dialog copies the chosen semester, year, week range and class list into
' module-level fields before the plan is shown and the credit-term lookup is filled. Filter
' narrows the shown rows through the source table's DataView, and the loader flag keeps it idle
' until Load has run.
Imports ESS.Bussines
Imports ESSConnect
Imports ESSUtility
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' WinForms raises the form's KeyDown for keys pressed inside child controls only when
    ''' KeyPreview is True; Delete hands the whole form to HandleCombo_Delkey.
    ''' </summary>
    Private Sub frmKeHoachMonChiTietList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' SetControlForm(False) runs before any plan is open. loader is set only after every lookup is
    ''' filled, so any Filter call made while they are being filled returns at once.
    ''' </summary>
    Private Sub frmKeHoachMonChiTiet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetControlForm(False)
        FillLuCoSo(luID_co_so)
        FillLuHe(luID_he)
        FillLuChuyenNganh(luID_chuyen_nganh, 0, 0, 0)
        FillLuKhoahoc(luKhoaHoc, 0, 0)
        FillLuBoMon(luID_bm, 0)
        loader = True

        ' Each call hands a group of up to four buttons to SetQuyenTruyCap. Nothing fills an empty
        ' fourth slot, and some buttons appear twice in the same call.
        SetQuyenTruyCap(cmdAdd, cmdSave, cmdKeHoach, btnXoa)
        SetQuyenTruyCap(cmdChonMon, cmdCopy, cmdKeHoach, btnXoaLopTinChi)
        SetQuyenTruyCap(btnChonMonHocTuDongChuyenNganh, btnChonMonHocTuDongChuyenNganh, btnXoaTatCa, Nothing)
        SetQuyenTruyCap(btnTaoLopTinChi, btnTaoLopTinChi, btnXoaLopTinChi, Nothing)


        ' These reads use a five-minute cache expiry. The teacher list passes through
        ' LocTrangThaiGiaoVien before it is bound, and the room query renames ID_phong to
        ' ID_phong_hoc.
        dtGiaoVienMain = LocTrangThaiGiaoVien(Connect.SelectTableSP("PLAN_GiaoVien_SelectAll", False, CacheConnect.CacheExpiryTime.FiveMinutes))
        dtPhongHoc = Connect.SelectTable("SELECT So_phong, Suc_chua, ID_co_so, ID_phong AS ID_phong_hoc FROM dmPhongHoc " &
                                        "ORDER BY ID_co_so, So_phong", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        ' Only classes with Ra_truong = 0 are loaded.
        dtLopPhamVI = Connect.SelectTable("Select ID_lop,Ten_lop FROM STU_Lop WHERE Ra_truong=0", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        grcGiaoVien.DataSource = dtGiaoVienMain

        grcPhongHoc.DataSource = dtPhongHoc
        ' Holds one row per ID_lop, with So_uong giving the number of ID_Sv entries for that class
        ' in STU_DanhSach.
        _dtDanhSach = Connect.SelectTable("Select COUNT(ds.ID_Sv) AS So_uong,ID_lop FROM STU_DanhSach ds GROUP BY ID_lop", False, CacheConnect.CacheExpiryTime.FiveMinutes)

        ' The department drop-down is cleared and rebuilt on every load, so its items are never
        ' duplicated.
        Dim tblBoMon As DataTable = Connect.SelectTable("Select ID_bm,Bo_mon from dmBoMon", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        tsdKeHoachThiBoMon.DropDownItems.Clear()
        For Each dr As DataRow In tblBoMon.Rows
            Dim tsm As New ToolStripMenuItem
            tsm.Tag = dr("ID_bm")
            tsm.Text = dr("Bo_mon")
            tsm.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            ' tsm is declared inside the loop body, so each lambda captures its own item, and a
            ' click sends that item's ID_bm as text through d to khoaClick.
            Dim d As New MyDelegate(AddressOf khoaClick)
            AddHandler tsm.Click, Sub(s As Object, ev As EventArgs) d(tsm.Tag.ToString())
            tsdKeHoachThiBoMon.DropDownItems.Add(tsm)
        Next


    End Sub
    ''' <summary>
    ''' Starting from "1=1" lets every clause begin with AND. Lookups whose EditValue is not
    ''' numeric, such as an empty lookup, add nothing. For example, campus 2 and year 2020 give "1=1
    ''' AND ID_co_so =2 AND Khoa_hoc =2020". Setting RowFilter on DefaultView changes every control
    ''' bound to that view. Exceptions are caught and ignored.
    ''' </summary>
    Private Sub Filter()
        Try
            If Not loader Then Return
            If IsNothing(_dtSouce) Then
                Exit Sub
            End If
            Dim strFilter As String = "1=1 "

            If IsNumeric(luID_co_so.EditValue) Then
                strFilter = strFilter + " AND ID_co_so =" & luID_co_so.EditValue
            End If
            If IsNumeric(luID_he.EditValue) Then
                strFilter = strFilter + " AND ID_he =" & luID_he.EditValue
            End If
            If IsNumeric(luKhoaHoc.EditValue) Then
                strFilter = strFilter + " AND Khoa_hoc =" & luKhoaHoc.EditValue
            End If
            If IsNumeric(luID_chuyen_nganh.EditValue) Then
                strFilter = strFilter + " AND ID_chuyen_nganh =" & luID_chuyen_nganh.EditValue
            End If
            If IsNumeric(luID_bm.EditValue) Then
                strFilter = strFilter + " AND ID_bo_mon =" & luID_bm.EditValue
            End If
            If IsNumeric(luID_mon.EditValue) Then
                strFilter = strFilter + " AND ID_mon =" & luID_mon.EditValue
            End If

            Dim dv As DataView
            dv = _dtSouce.DefaultView

            dv.RowFilter = strFilter

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' When Ky_dang_ky is 0, the method shows a message and returns 0 before running any plan
    ''' query. Otherwise it loads the weeks, the per-week detail rows and the subject plans for the
    ''' semester, year and department, then folds them into tblMonTudong. The normal path also
    ''' returns 0, the Integer default.
    ''' </summary>
    Public Function khoaClick(ByVal ID_bm As Integer) As Integer
        Try
            Dim tbl As DataTable = Connect.SelectTable("Select * FROM dmBoMon WHERE ID_bm=" & ID_bm, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim Bo_mon As String = ""
            If tbl.Rows.Count > 0 Then
                Bo_mon = tbl.Rows(0)("Bo_mon").ToString
            End If

            Dim TBKeHoachTuan As New DataTable
            If Ky_dang_ky = 0 Then
                Thongbao("Vui lòng chọn đợt học tín chỉ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return 0
            End If

            Dim param(2) As SqlClient.SqlParameter
            param(0) = New SqlClient.SqlParameter("@Hoc_ky", mHoc_ky)
            param(1) = New SqlClient.SqlParameter("@Nam_hoc", mNam_hoc)
            param(2) = New SqlClient.SqlParameter("@Ky_dang_ky", Ky_dang_ky)

            TBKeHoachTuan = Connect.SelectTableSP("PLan_KeHoachTuan_loadByHocKyNamHoc", param, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim TBKeHoachMonChiTiet As New DataTable

            Dim param1(2) As SqlClient.SqlParameter
            param1(0) = New SqlClient.SqlParameter("@Hoc_ky", mHoc_ky)
            param1(1) = New SqlClient.SqlParameter("@Nam_hoc", mNam_hoc)
            param1(2) = New SqlClient.SqlParameter("@ID_bm", ID_bm)

            TBKeHoachMonChiTiet = Connect.SelectTableSP("PLAN_KeHoachMonChiTiet_LoadByBoMon", param1, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            Dim TBKeHoachMon As New DataTable

            Dim param2(2) As SqlClient.SqlParameter
            param2(0) = New SqlClient.SqlParameter("@Hoc_ky", mHoc_ky)
            param2(1) = New SqlClient.SqlParameter("@Nam_hoc", mNam_hoc)
            param2(2) = New SqlClient.SqlParameter("@ID_bm", ID_bm)

            TBKeHoachMon = Connect.SelectTableSP("PLAN_KeHoachMon_LoadByBoMon", param2, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' Every fixed column holds text, and the week columns added below have no type, so
            ' they default to String. For that reason the Select filters below compare against
            ' quoted values.
            Dim tblMonTudong As New DataTable
            tblMonTudong.Columns.Add("Khoa_hoc", GetType(String))
            tblMonTudong.Columns.Add("Ten_mon", GetType(String))
            tblMonTudong.Columns.Add("ID_mon", GetType(String))
            tblMonTudong.Columns.Add("ID_lop", GetType(String))
            tblMonTudong.Columns.Add("ID_chuyen_nganh", GetType(String))
            tblMonTudong.Columns.Add("Chuyen_nganh", GetType(String))
            tblMonTudong.Columns.Add("ID_kh_mon", GetType(String))
            tblMonTudong.Columns.Add("Ky_hieu", GetType(String))
            tblMonTudong.Columns.Add("Tin_chi", GetType(String))
            tblMonTudong.Columns.Add("Tong_tiet", GetType(String))
            tblMonTudong.Columns.Add("So_lop", GetType(String))
            tblMonTudong.Columns.Add("Ten_lop", GetType(String))
            tblMonTudong.Columns.Add("Ma_cb", GetType(String))
            tblMonTudong.Columns.Add("Ho_ten", GetType(String))
            tblMonTudong.Columns.Add("So_phong", GetType(String))


            ' Adds one column per week row, named T_ plus its ID_kh_tuan. For example, weeks 11
            ' and 12 give T_11 and T_12.
            For i As Integer = 0 To TBKeHoachTuan.Rows.Count - 1
                tblMonTudong.Columns.Add("T_" & TBKeHoachTuan.Rows(i)("ID_kh_tuan").ToString)
            Next
            ' Builds one row per subject and major pair. Later plan rows for the same pair go to
            ' the first row with equal weekly hours, or else to a row of their own.
            For Each dr As DataRow In TBKeHoachMon.Rows
                Dim ID_kh_mon As Integer = dr("ID_kh_mon")
                ' Finds existing rows for the same subject and major. Both IDs are compared as
                ' quoted text because the columns are strings.
                Dim drAr As DataRow() = tblMonTudong.Select("ID_mon='" & dr("ID_mon").ToString & "' AND ID_chuyen_nganh='" & dr("ID_chuyen_nganh") & "'")
                Dim drmon As DataRow
                If drAr.Length = 0 Then

                    drmon = tblMonTudong.NewRow
                    drmon("Khoa_hoc") = dr("Khoa_hoc")
                    drmon("Ten_mon") = dr("Ten_mon")
                    drmon("ID_mon") = dr("ID_mon")
                    drmon("ID_chuyen_nganh") = dr("ID_chuyen_nganh")
                    drmon("Chuyen_nganh") = dr("Chuyen_nganh")
                    drmon("ID_lop") = dr("ID_lop")
                    drmon("ID_kh_mon") = dr("ID_kh_mon")
                    drmon("Ky_hieu") = dr("Ky_hieu")
                    drmon("Tin_chi") = dr("Tin_chi")
                    drmon("Tong_tiet") = dr("Tong_tiet")
                    ' So_lop counts how many plans have been merged into this row, starting at 1.
                    drmon("So_lop") = 1
                    drmon("Ten_lop") = dr("Ten_lop")
                    drmon("Ma_cb") = dr("Ma_cb")
                    drmon("Ho_ten") = dr("Ho_ten")
                    drmon("So_phong") = dr("So_phong")

                Else
                    ' A repeated pair starts from a copy of the first row with its own plan, class,
                    ' teacher and room and empty week cells.
                    drmon = tblMonTudong.NewRow
                    drmon.ItemArray = drAr(0).ItemArray
                    For i As Integer = 0 To TBKeHoachTuan.Rows.Count - 1
                        drmon("T_" & TBKeHoachTuan.Rows(i)("ID_kh_tuan").ToString) = DBNull.Value
                    Next
                    For Each c As String In {"Khoa_hoc", "ID_lop", "ID_kh_mon", "Tong_tiet", "Ten_lop", "Ma_cb", "Ho_ten", "So_phong"}
                        drmon(c) = dr(c)
                    Next
                    drmon("So_lop") = 1
                End If
                ' This filter grows week by week until it matches only a row with the same
                ' subject, major and hours in every week.
                Dim strFilter As String = "ID_mon='" & dr("ID_mon").ToString & "' AND ID_chuyen_nganh='" & dr("ID_chuyen_nganh").ToString & "'"
                For i As Integer = 0 To TBKeHoachTuan.Rows.Count - 1
                    ' The text form of ID_kh_tuan is converted back to Integer here, which relies
                    ' on implicit conversion.
                    Dim ID_kh_tuan As Integer = TBKeHoachTuan.Rows(i)("ID_kh_tuan").ToString

                    Dim drKHC As DataRow() = TBKeHoachMonChiTiet.Select("ID_kh_mon='" & ID_kh_mon & "' AND ID_kh_tuan='" & ID_kh_tuan & "'")
                    ' If several detail rows match one week, the cell keeps the last value, but
                    ' the filter gets one clause per match. Differing values therefore match no
                    ' existing row.
                    For j As Integer = 0 To drKHC.Length - 1
                        drmon("T_" & ID_kh_tuan.ToString) = drKHC(j)("Tong_tiet").ToString
                        strFilter = strFilter + " AND T_" & ID_kh_tuan.ToString + " ='" & drKHC(j)("Tong_tiet").ToString & "'"

                    Next
                    ' A week with no detail row must be empty in the matching row. For example,
                    ' with 3 hours in week 11 and none in week 12, the filter is "ID_mon='7' AND
                    ' ID_chuyen_nganh='2' AND T_11 ='3' AND T_12 IS NULL".
                    If drKHC.Length = 0 Then
                        strFilter = strFilter + " AND T_" & ID_kh_tuan.ToString + " IS NULL"
                    End If
                Next
                ' A new pair, or a pair with no row of equal weekly hours, adds drmon. Otherwise
                ' drmon is dropped and the first match's So_lop rises. For example, two plans for
                ' the same pair, each with 3 hours in week 11, leave one row with So_lop 2.
                Dim dr2 As DataRow() = tblMonTudong.Select(strFilter)
                If drAr.Length = 0 OrElse dr2.Length = 0 Then
                    tblMonTudong.Rows.Add(drmon)
                Else
                    If dr2.Length > 0 Then
                        Dim dc = dr2(0)
                        ' So_lop holds text, so += 1 uses late-bound conversion: "1" plus 1 gives
                        ' 2, which is stored back as "2".
                        dc("So_lop") += 1
                    End If
                End If
            Next


        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' A 90-degree angle draws the gradient from top to bottom, from gBgColor1 to gBgColor2, across
    ''' the form's outer Width and Height. The Using block disposes the brush after each paint.
    ''' </summary>
    Private Sub frmKeHoachMonChiTiet_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Using b As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    ''' <summary>
    ''' Creating a plan does not open it. The log entry and message appear only when the dialog
    ''' reports OK.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim fTao As New frmKeHoachMonChiTietCreate
        fTao.ShowDialog()
        If fTao.OK = True Then
            SaveLog(733, mdlEnumNConst.LoaiSuKien.Them, gobjUser.UserName & " tạo mới kế hoạch " & fTao.luHocKy.EditValue & " năm" & fTao.luNamHoc.Text)
            Thongbao("Đã tạo xong kế hoạch các môn học trong kỳ, Bạn hãy bấm nút Mở để mở kế hoạch", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    ''' <summary>
    ''' The dialog receives a fresh KeHoachLop_BLL and zero or empty defaults. Every selection is
    ''' copied into the module fields before HienThiKeHoach and FillDot run, because FillDot reads
    ''' mID_khs.
    ''' </summary>
    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        Dim fOpen As New frmKeHoachMonChiTietOpenVALLALIN
        Dim bands As New KeHoachLop_BLL
        fOpen.ShowDialog(bands, 0, "", 0, 0, 0, 0, 0)
        If fOpen.OK = True Then
            mHoc_ky = fOpen.Hoc_ky
            mNam_hoc = fOpen.Nam_hoc
            mID_he = fOpen.ID_he
            mKhoa_hoc = fOpen.Khoa_hoc
            misChoPhepThaoTacKhacKhoa = fOpen.isChoPhepNhinMonKhacKhoa
            mID_khoa = fOpen.ID_khoa
            mID_chuyen_nganh = fOpen.ID_chuyen_nganh
            Tu_tuan = fOpen.Tu_tuan
            Den_tuan = fOpen.Den_tuan
            mTu_nam = fOpen.Tu_nam
            mDen_nam = fOpen.Den_nam
            _khTuan = New KeHoachTuan_BLL(mTu_nam, mDen_nam, Tu_tuan, Den_tuan)

            mID_khs = fOpen.ID_khs
            mdsID_lops = fOpen.dsID_lops
            mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
            HienThiKeHoach()
            SetControlForm(True)
            FillDot()
            grvDanhSach.ViewCaption = "KẾ HOẠCH CHI TIẾT MÔN THEO KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
            Dim dmBUS As New ESS.Bussines.DanhMuc_Bussines
            ' Lists only subjects that have a plan in this semester and year, each shown with its
            ' Ky_hieu in parentheses.
            Dim dtBLU As DataTable = dmBUS.LoadDanhMuc("SELECT DISTINCT a.ID_mon,Ten_mon + ' ('+ Ky_hieu +')' AS Ten_mon FROM dmMonHoc a INNER JOIN " &
                                                       "PLAN_KeHoachMon b ON a.ID_mon=b.ID_mon WHERE Hoc_ky=" & mHoc_ky & " AND " &
                                                       "Nam_hoc='" & mNam_hoc & "' ORDER BY Ten_mon")
            luID_mon.Properties.DataSource = dtBLU
            luID_mon.Properties.NullText = "Môn học"

            ' Class plan rows are joined to their symbols and weeks. Rows are kept when the first
            ' four characters of the year's Nam_hoc fall between mTu_nam and mDen_nam inclusive,
            ' so with 2022 to 2023, a Nam_hoc starting with 2023 is kept.
            mdtKeHoachLop = Connect.SelectTable(" SELECT a.*, b.*, c.* FROM PLAN_KeHoachLop a JOIN " & vbCrLf &
                                                " dmKeHoachKyHieu b ON b.ID_ky_hieu = a.ID_ky_hieu JOIN " & vbCrLf &
                                                " PLAN_KeHoachTuan c ON c.ID_kh_tuan = a.ID_kh_tuan JOIN " & vbCrLf &
                                                " PLAN_KeHoachNam d ON d.ID_kh = c.ID_kh " & vbCrLf &
                                                " WHERE " & mTu_nam & " <= LEFT(d.Nam_hoc,4) AND LEFT(d.Nam_hoc,4) <= " & mDen_nam, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            SaveLog(733, mdlEnumNConst.LoaiSuKien.Sua, gobjUser.UserName & " mở kế hoạch học kì " & mHoc_ky & " năm" & mNam_hoc)

        End If

        ' Access rights are reapplied whether or not a plan was opened, this time with Nothing in
        ' the fourth slot.
        SetQuyenTruyCap(cmdAdd, cmdSave, cmdKeHoach, Nothing)
        SetQuyenTruyCap(cmdChonMon, cmdSave, cmdKeHoach, Nothing)
    End Sub
    ''' <summary>
    ''' mID_khs is placed directly inside IN, so it must be a comma-separated list of ID_kh values.
    ''' Ky_phu and Hoc_tu_nguyen show as X when they are 1. Style 103 formats the dates as
    ''' dd/mm/yyyy in the display text. The method also sets loader.
    ''' </summary>
    Private Sub FillDot()
        Dim sql As String = " SELECT CASE a.Ky_phu WHEN 1 THEN N'X' ELSE N'' END AS Ky_phu_hien_thi," &
                            "CASE a.Hoc_tu_nguyen WHEN 1 THEN N'X' ELSE N'' END AS Hoc_tu_nguyen_hien_thi," &
                            " a.*, " &
                            " CONCAT(N'Đợt:', a.Dot, N' Kỳ:', a.Hoc_ky, '/', a.Nam_hoc, N' Ngày:', CONVERT(NVARCHAR(10), a.Tu_ngay, 103), ' - ', CONVERT(NVARCHAR(10), a.Den_ngay, 103)) AS Hien_thi " &
                            " FROM PLAN_HocKyDangKy_TC a JOIN " &
                            " PLAN_KeHoachNam b ON b.Nam_hoc = a.Nam_hoc " &
                            " WHERE b.ID_kh IN (" & mID_khs & ") " &
                            " ORDER BY a.Dot"
        mdtDot = Connect.SelectTable(sql, False, CacheConnect.CacheExpiryTime.FiveMinutes)
        luDot.Properties.DataSource = mdtDot
        luDot.Properties.NullText = "Đợt tín chỉ"
        loader = True
    End Sub
    ''' <summary>
    ''' Saving is handed to LuuKeHoach, which receives the success message to show.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        LuuKeHoach("Lưu kế hoạch thành công")
    End Sub

    ''' <summary>
    ''' The chosen class comes from the focused grid row.
    ''' </summary>
    Private Sub cmdChonMon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChonMon.Click
        Dim fCMon As New frmKeHoachMonChiTietChonMonLop
        Dim bnChonMon As New KeHoachMon_BLL(mHoc_ky, mNam_hoc, "0")
        Dim ID_lop As Integer = 0
        ' When no row is focused, or the row lacks ID_lop, the lookup throws and 0 is used
        ' instead.
        Try
            ID_lop = grvDanhSach.GetFocusedRow()("ID_lop")
        Catch ex As Exception
            ID_lop = 0
        End Try
        fCMon.ShowDialog(bnChonMon, ID_lop, mHoc_ky, mNam_hoc, mdsID_lops)
        ' After a successful choice, a new KehoachMonChiTiet_BLL is built so that HienThiKeHoach
        ' reflects the added subjects.
        If fCMon.OK = True Then
            mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
            HienThiKeHoach()
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        fCMon.Dispose()
    End Sub

    Private Sub cmdKeHoach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeHoach.Click
        ' When optLichThi is checked, the button does nothing. Otherwise it calls
        ' XepKeHoachThuCong with 0.
        If optLichThi.Checked = True Then Exit Sub
        XepKeHoachThuCong(0)
    End Sub

End Class
