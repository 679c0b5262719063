''' <summary>
''' A modal dialog that records an exam plan for one credit-course section within a given term and
''' school year. The caller passes the term and year to ShowDialog, and Load uses them to fill the
''' subject combo. Choosing a subject fills the section combo, and choosing a section loads its
''' credit classes into the grid with a Boolean "Chon" column added. Ticking rows or toggling optAll
''' sums the ticked classes' So_sv into txtSo_sv. The save button inserts one MARK_TochucThi_TC row
''' built from the combos, the exam date and the section's registration scope.
''' </summary>
Public Class lorlaVia_KeHoachThi_LapKeHoachChiTiet_HPTinChi
    ''' <summary>
    ''' Set True only after Load has filled cmbID_mon, so the SelectedIndexChanged raised while
    ''' FillCombo binds the list does not run the section query early.
    ''' </summary>
    Dim Loader As Boolean = False
    Public mHoc_ky As Integer = 0
    Public mNam_hoc As String = ""
    Dim mID_he As Integer = 0
    Dim mID_khoa As Integer = 0
    Dim mLan_thi As Integer = 0
    Dim mDot_thi As Integer = 0
    Dim mID_mon As Integer = 0
    Dim mID_mon_tc As Integer = 0
    Dim mNhom_tiet As Integer = 0
    ''' <summary>
    ''' Term and year must be stored before MyBase.ShowDialog, because the Load event raised inside
    ''' it builds its query from mHoc_ky and mNam_hoc.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal Hoc_Ky As Integer, ByVal Nam_hoc As String)
        Try
            mHoc_ky = Hoc_Ky
            mNam_hoc = Nam_hoc
            lblHocKyNam.Text = "LẬP KẾ HOẠCH THI, HỌC KỲ: " & mHoc_ky & " - NĂM HỌC: " & mNam_hoc
            MyBase.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub lorlaVia_KeHoachThi_HocPhanTinCHi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim _mdanhmuc As New ESS.Bussines.DanhMuc_Bussines
            ' Lists each subject with at least one credit class in the term and year that has
            ' approved, not-cancelled registrations (Duyet=1, Huy_dang_ky=0, counted per class as
            ' So_SV). DISTINCT collapses several classes of one subject into one entry, and single
            ' quotes in the year are doubled so the SQL string literal stays closed.
            Dim _sql As String = "SELECT DISTINCT a.ID_Mon,Ten_mon " & _
                                 "FROM dmMonHoc a INNER JOIN PLAN_MonTinChi_TC b ON a.ID_mon=b.ID_mon " & _
                                 "INNER JOIN PLAN_HocKyDangKy_TC c ON b.Ky_dang_ky=c.Ky_dang_ky " & _
                                 "INNER JOIN PLAN_LopTinChi_TC d ON b.ID_mon_tc=d.ID_mon_tc " & _
                                 "INNER JOIN (SELECT Count(*) AS So_SV,ID_lop_tc FROM STU_DANHSACHLOPTINCHI WHERE Duyet=1 AND Huy_dang_ky=0 	GROUP BY ID_lop_tc) f ON d.ID_lop_tc=f.ID_lop_tc " & _
                                 "WHERE Hoc_ky=" & mHoc_ky & " AND Nam_hoc='" & Replace(mNam_hoc, "'", "''") & "' AND So_sv>0 ORDER BY Ten_mon"
            FillCombo(cmbID_mon, _mdanhmuc.LoadDanhMuc(_sql))
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub cmdkeHoachThi_View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdkeHoachThi_View.Click
        Dim frm As New lorlaVia_KeHoachThiChiTiet_TongQuat
        frm.ShowDialog()
        frm.Dispose()
    End Sub
    Private Sub lorlaVia_KeHoachThi_HocPhanTinCHi_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim mBrush As System.Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(mBrush, 0, 0, Me.Width, Me.Height)
        mBrush.Dispose()
    End Sub
    Private Sub cmbID_mon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_mon.SelectedIndexChanged
        Try
            ' Ignores the change events raised while Load is still binding the combo.
            If Not Loader Then Exit Sub
            Dim _mdanhmuc As New ESS.Bussines.DanhMuc_Bussines
            ' Same filter as Load, narrowed to the selected subject, giving one entry per
            ' ID_mon_tc labelled subject name, a dash and the class code. Any exception here is
            ' swallowed and no message is shown.
            Dim _sql As String = "SELECT DISTINCT b.ID_Mon_tc,Ten_mon +'-'+ Ky_hieu_lop_tc AS Ten_mon " & _
                                 "FROM dmMonHoc a INNER JOIN PLAN_MonTinChi_TC b ON a.ID_mon=b.ID_mon " & _
                                 "INNER JOIN PLAN_HocKyDangKy_TC c ON b.Ky_dang_ky=c.Ky_dang_ky " & _
                                 "INNER JOIN PLAN_LopTinChi_TC d ON b.ID_mon_tc=d.ID_mon_tc " & _
                                 "INNER JOIN (SELECT Count(*) AS So_SV,ID_lop_tc FROM STU_DANHSACHLOPTINCHI WHERE Duyet=1 AND Huy_dang_ky=0 	GROUP BY ID_lop_tc) f ON d.ID_lop_tc=f.ID_lop_tc " & _
                                 "WHERE Hoc_ky=" & mHoc_ky & " AND Nam_hoc='" & Replace(mNam_hoc, "'", "''") & "' AND So_sv>0  AND a.ID_mon=" & cmbID_mon.SelectedValue & " ORDER BY Ten_mon"
            FillCombo(cmbID_hoc_phan, _mdanhmuc.LoadDanhMuc(_sql))
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmbID_hoc_phan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_hoc_phan.SelectedIndexChanged
        Try
            ' Empty text means no section is selected, so the grid is left as it is.
            If cmbID_hoc_phan.Text.Trim = "" Then Exit Sub
            Dim _mdanhmuc As New ESS.Bussines.DanhMuc_Bussines
            ' Returns the chosen section's credit classes with their approved head count f.So_sv.
            ' The LEFT JOINs to existing exam plans and rooms keep classes that have no plan yet,
            ' with those columns null.
            Dim _sql As String = "SELECT d.*,STT_LOP AS Ten_lop_TC,b.ID_mon,f.So_sv,b.ID_mon_tc,Ten_phong " & _
                                 "FROM PLAN_LopTINCHI_TC a INNER JOIN PLAN_MonTinChi_TC b ON a.ID_mon_tc=b.ID_mon_tc INNER JOIN PLAN_HocKyDangKy_TC c ON b.Ky_dang_ky=c.Ky_dang_ky " & _
                                 "INNER JOIN (SELECT Count(*) AS So_SV,ID_lop_tc FROM STU_DANHSACHLOPTINCHI WHERE Duyet=1 AND Huy_dang_ky=0 GROUP BY ID_lop_tc) f ON a.ID_lop_tc=f.ID_lop_tc " & _
                                 "LEFT JOIN MARK_TochucThi_TC d ON b.ID_Mon_tc=d.ID_mon_tc LEFT JOIN MARK_ToChucThiPhong_TC e ON e.ID_thi_ke_hoach=d.ID_thi WHERE c.Hoc_ky=" & mHoc_ky & " AND c.Nam_hoc='" & Replace(mNam_hoc, "'", "''") & "' " & _
                                  "AND b.ID_mon_tc=" & cmbID_hoc_phan.SelectedValue & " AND ID_lop_lt=0 ORDER BY STT_Lop,Ky_hieu_lop_tc"
            Dim _dt As DataTable = _mdanhmuc.LoadDanhMuc(_sql)
            ' Adds the unbound "Chon" tick column that the count handlers read; every row starts
            ' False, so the running total starts at zero.
            _dt.Columns.Add("Chon", GetType(System.Boolean))
            For i As Integer = 0 To _dt.Rows.Count - 1
                _dt.Rows(i)("Chon") = False
            Next
            grcDanhSachLop.DataSource = _dt.DefaultView
        Catch ex As Exception
            ' Clears the grid on failure so classes from the previous section do not stay shown.
            grcDanhSachLop.DataSource = Nothing
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub
    Private Sub grvDanhSachHocPhan_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvDanhSachHocPhan.CellValueChanged
        Try
            ' Recomputes the total from scratch on every edit by summing So_sv over rows whose
            ' Chon is True; for example, ticked classes of 40 and 35 students give 75. Errors are
            ' ignored and leave txtSo_sv at its last value.
            Dim _dt As DataView = grvDanhSachHocPhan.DataSource
            Dim _sohocphan As Integer = 0
            For i As Integer = 0 To _dt.Count - 1
                If _dt(i)("Chon") Then
                    _sohocphan = _sohocphan + _dt(i)("So_sv")
                End If
            Next
            txtSo_sv.Text = _sohocphan
            txtSo_sv.Focus()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub grvDanhSachHocPhan_SelectionChanged(ByVal sender As Object, ByVal e As DevExpress.Data.SelectionChangedEventArgs) Handles grvDanhSachHocPhan.SelectionChanged
        Try
            ' Same sum as the cell-change handler, so the total also refreshes when the grid
            ' selection changes.
            Dim _dt As DataView = grvDanhSachHocPhan.DataSource
            Dim _sohocphan As Integer = 0
            For i As Integer = 0 To _dt.Count - 1
                If _dt(i)("Chon") Then
                    _sohocphan = _sohocphan + _dt(i)("So_sv")
                End If
            Next
            txtSo_sv.Text = _sohocphan
            txtSo_sv.Focus()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cndLietKe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cndSave.Click
        Try
            ' Every plan field and a ticked date are required before anything is written.
            If cmbCap_tiet.Text = "" Or cmbDot_thi.Text = "" Or cmbHinh_thuc_thi.Text = "" Or cmbID_hoc_phan.Text = "" Or cmbLan_thi.Text = "" Or Not dtpNgay_thi.Checked Then
                Thongbao("Hãy nhập các thông tin về kế hoạch thi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            Else
                Dim _mdanhmuc As New ESS.Bussines.DanhMuc_Bussines
                Dim _sql As String = ""
                ' Reads the section's registration scope, whose first row supplies ID_he, ID_khoa
                ' and Ky_dang_ky for the insert. If the section has no scope rows, nothing is
                ' inserted and no message is shown.
                _sql = "SELECT * FROM PLAN_PhamViDangKy_TC a INNER JOIN PLAN_MonTinChi_TC b ON a.ID_mon_tc=b.ID_mon_tc WHERE a.ID_mon_tc=" & cmbID_hoc_phan.SelectedValue
                Dim _dt As DataTable = _mdanhmuc.LoadDanhMuc(_sql)
                Dim _sv As Integer = 0
                Dim _lop_tc As Integer = 0
                Dim _hinh_thuc_thi_tc As Integer = 0
                ' Ca_thi comes from the period group: 1 or 2 gives 0, and any other value gives 1,
                ' so group 3 gives 1. The comparison converts the combo text to a number, so
                ' non-numeric text throws and is reported by the Catch.
                If cmbCap_tiet.Text = 1 Or cmbCap_tiet.Text = 2 Then
                    _hinh_thuc_thi_tc = 0
                Else
                    _hinh_thuc_thi_tc = 1
                End If
                If _dt.Rows.Count > 0 Then
                    ' The date is written in invariant ISO form with a literal T, so its format
                    ' does not depend on the client culture, and Locked starts at 0. Lan_thi,
                    ' Dot_thi and Nhom_tiet go in as the raw combo text, while the ticked grid
                    ' rows and txtSo_sv are not part of the insert.
                    _sql = "INSERT INTO dbo.MARK_TochucThi_TC (Hoc_ky,Nam_hoc,ID_he,ID_khoa,ID_mon,Lan_thi,Dot_thi,Ngay_thi,Ca_thi,Nhom_tiet,Ky_dang_ky,ID_mon_tc,Locked) " & _
                           "VALUES (" & mHoc_ky & ",'" & Replace(mNam_hoc, "'", "''") & "'," & _dt.Rows(0)("ID_he") & "," & _dt.Rows(0)("ID_khoa") & "," & cmbID_mon.SelectedValue & "," & cmbLan_thi.Text & "," & cmbDot_thi.Text & ",'" & _
                           dtpNgay_thi.Value.ToString("yyyy-MM-dd'T'HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "'," & _hinh_thuc_thi_tc & "," & cmbCap_tiet.Text & "," & _dt.Rows(0)("Ky_dang_ky") & "," & cmbID_hoc_phan.SelectedValue & ",0)"
                    _mdanhmuc.Execute(_sql)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged
        Try
            Dim _dt As DataView = grvDanhSachHocPhan.DataSource
            Dim _sohocphan As Integer = 0
            For i As Integer = 0 To _dt.Count - 1
                ' Sets Chon on every row to optAll's state, so the total is the sum of all So_sv
                ' when checked and 0 when unchecked; three classes of 30, 40 and 25 give 95.
                _dt(i)("Chon") = optAll.Checked
                If optAll.Checked Then
                    _sohocphan = _sohocphan + _dt(i)("So_sv")
                End If
            Next
            txtSo_sv.Text = _sohocphan
        Catch ex As Exception

        End Try
    End Sub

End Class
