' Sets up the exam-plan form and opens a plan. On load it fills the filter combos and grid styles
' from lookup tables, and it adds one department menu item per row, each passing that row's ID to
' khoaClick. Opening a plan shows the open dialog, refills the week and subject combos for the
' chosen semester and year, and copies the dialog's non-zero filters into form fields. It then
' stores the dialog in frm and starts BackgroundWorker1 behind the loading panel. HienThi reads
' frm back to rebuild the plan object and display it, and Save hands off to LuuKeHoach.
Imports ESS.Objects
Imports ESS.Bussines
Imports ESSConnect
Imports C1.Win.C1FlexGrid
Partial Public Class frmKeHoachThi_MILAREX
    Inherits System.Windows.Forms.Form

#Region "Khai bao form"
    Private Sub frmKeHoachMonChiTietList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Delete is passed to HandleCombo_Delkey with the whole form, so it applies to whichever
        ' control has focus.
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If

    End Sub
    ''' <summary>
    ''' The grid is prepared and the controls are disabled before any lookup data arrives. This
    ''' keeps the form inert until a plan is opened.
    ''' </summary>
    Private Sub frmKeHoachMonChiTiet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As DataTable
        PnLoading.Hide()
        Flexgrid_setup(fg)
        Format_fix_region(fg)
        SetControlForm(False)
        Dim mDT As New ESS.Bussines.DanhMuc_Bussines

        dt = mDT.LoadDanhMuc("Select ID_he,Ten_he from STU_HE")
        FillCombo(cmbID_he, dt)
        ' The cohort column is selected twice, so the ID and display columns that FillCombo
        ' receives hold the same value.
        dt = mDT.LoadDanhMuc("Select Distinct Khoa_hoc,Khoa_hoc from STU_LOP")
        FillCombo(cmbKhoa_hoc, dt)

        dt = mDT.LoadDanhMuc("Select ID_bm,Bo_mon from PLAN_BoMon")
        FillCombo(cmbID_bo_mon, dt)
        dt = mDT.LoadDanhMuc("Select ID_co_so,Ten_co_so from PLAN_COSODAOTAO")
        FillCombo(cmbID_co_so, dt)

        ' loader is set to True only after every combo is filled. cmdOpen_Click clears it while it
        ' refills combos.
        loader = True
        AddStyles(fg)

        Dim _Tbl As DataTable
        _Tbl = Connect.SelectTable("Select ID_bm,Bo_mon from PLAN_Bomon")

        ' The menu is cleared first, so running Load again does not duplicate department items.
        tsdKeHoachThiBoMon.DropDownItems.Clear()
        For Each r As DataRow In _Tbl.Rows
            Dim arrType As ToolStripMenuItem = New ToolStripMenuItem()
            arrType.Tag = r("ID_bm")
            arrType.Text = r("Bo_mon")
            arrType.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            Dim dlg As MyDelegate = AddressOf khoaClick
            ' arrType and dlg are declared inside the loop body, so each lambda captures its own
            ' item. A click therefore passes that item's ID_bm as a string, not the last row's.
            AddHandler arrType.Click, Sub(s As Object, ev As EventArgs) dlg(CStr(arrType.Tag))
            tsdKeHoachThiBoMon.DropDownItems.Add(arrType)
        Next
    End Sub
    ''' <summary>
    ''' Registers two named grid styles, "Active" (bold blue on light grey) and "Normal" (regular
    ''' black on white), both centred. Code elsewhere can then refer to them by name.
    ''' </summary>
    Private Sub AddStyles(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim font1 As New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point)
        Dim cs As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Active")
        cs.BackColor = Color.LightGray
        cs.ForeColor = Color.Blue
        cs.Font = font1
        cs.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        Dim font5 As New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim cs1 As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Normal")
        cs1.BackColor = Color.White
        cs1.ForeColor = Color.Black
        cs1.Font = font5
        cs1.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
    End Sub
    Private Sub frmKeHoachMonChiTiet_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' At 90 degrees the gradient runs vertically, from gBgColor1 at the top to gBgColor2 at
        ' the bottom. The brush is disposed right after filling because one is created on every
        ' paint.
        Dim viewBrush1 As System.Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(viewBrush1, 0, 0, Me.Width, Me.Height)
        viewBrush1.Dispose()
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New frmKeHoachMonChiTietCreate
        frm.ShowDialog()
        ' This only confirms the result. The new plan is not displayed until the user opens it
        ' through cmdOpen.
        If frm.OK Then Thongbao("Đã tạo xong kế hoạch các môn học trong kỳ, Bạn hãy bấm nút Mở để mở kế hoạch", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

    End Sub
    Private Sub HienThi()
        Dim Nganh_chuyen_nganh As Integer
        Dim Khoa As Integer
        Dim Khoa_hoc As Integer
        ' Depends on cmdOpen_Click having already stored the open dialog in frm. Semester and year
        ' come from that dialog.
        mHoc_ky = frm.Hoc_ky
        mNam_hoc = frm.Nam_hoc
        ' This call runs on the current mkhMonCT before it is replaced two lines below.
        mkhMonCT.Load_PLAN_KeHoachKy(mHoc_ky, mNam_hoc, Tu_tuan, Den_tuan)

        mID_kh = frm.ID_kh
        ' Nganh_chuyen_nganh and Khoa take the specialisation and faculty chosen in the open dialog.
        Nganh_chuyen_nganh = frm.ID_chuyen_nganh
        Khoa = frm.ID_khoa
        ' Hệ and cohort come from the form fields, which keep their earlier values when the dialog
        ' left them at zero. Specialisation and faculty are taken directly from the dialog.
        mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mID_he, mKhoa_hoc, Nganh_chuyen_nganh, Khoa)

        HienThiKeHoach()
    End Sub
#End Region

#Region "Mo bang thuc tap"
    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        ' loader stays False while the dialog runs and the combos are refilled. It is reset at the
        ' end whether or not the user confirmed.
        loader = False

        Dim frmOpen As New frmKeHoachMonChiTietOpen
        Dim list As New KeHoachLop_BLL
        frmOpen.ShowDialog(list, 0, "", 0, 0, 0, 0, 0)
        If frmOpen.OK Then
            Dim mBll As DanhMuc_Bussines
            mBll = New DanhMuc_Bussines
            Dim dt As DataTable
            ' This query returns the year plan's weeks that fall inside the chosen semester's
            ' Tu_tuan..Den_tuan range, ordered by week number. The start, end and closing week
            ' combos use identical queries. Single quotes in Nam_hoc are doubled so the SQL
            ' literal stays valid.
            dt = mBll.LoadDanhMuc("SELECT ID_kh_tuan,Tuan_thu" & _
                                  " FROM PLAN_KeHoachTuan a" & _
                                  " INNER JOIN PLAN_KeHoachNam b ON a.ID_kh=b.ID_kh" & _
                                  " INNER JOIN PLAN_KeHOachKy c ON b.Nam_hoc=c.Nam_hoc" & _
                                  " AND Tu_tuan<=Tuan_thu AND Den_Tuan>=Tuan_thu" & _
                                  " WHERE b.Nam_hoc='" & frmOpen.Nam_hoc.Trim.Replace("'", "''") & "'" & _
                                  " AND Hoc_ky=" & frmOpen.Hoc_ky & _
                                  " ORDER BY Tuan_thu")
            FillCombo(cmbTu_tuan, dt)

            Dim dt_den As DataTable
            dt_den = mBll.LoadDanhMuc("SELECT ID_kh_tuan,Tuan_thu" & _
                                 " FROM PLAN_KeHoachTuan a" & _
                                 " INNER JOIN PLAN_KeHoachNam b ON a.ID_kh=b.ID_kh" & _
                                 " INNER JOIN PLAN_KeHOachKy c ON b.Nam_hoc=c.Nam_hoc" & _
                                 " AND Tu_tuan<=Tuan_thu AND Den_Tuan>=Tuan_thu" & _
                                 " WHERE b.Nam_hoc='" & frmOpen.Nam_hoc.Trim.Replace("'", "''") & "'" & _
                                 " AND Hoc_ky=" & frmOpen.Hoc_ky & _
                                 " ORDER BY Tuan_thu")
            FillCombo(cmbDen_tuan, dt_den)

            Dim dt_mon As DataTable
            ' Lists each subject planned for that semester and year once, displayed as "name
            ' (symbol)".
            dt_mon = mBll.LoadDanhMuc("SELECT DISTINCT a.ID_mon,Ten_mon + ' ('+ Ky_hieu +')' AS Ten_mon" & _
                                     " FROM MARK_MonHoc a" & _
                                     " INNER JOIN PLAN_KeHoachMon b ON a.ID_mon=b.ID_mon" & _
                                     " WHERE Hoc_ky=" & frmOpen.Hoc_ky & _
                                     " AND Nam_hoc='" & frmOpen.Nam_hoc.Trim.Replace("'", "''") & "'" & _
                                     " ORDER BY Ten_mon")
            FillCombo(cmbID_mon, dt_mon)

            Dim dt_den_kethuc As DataTable
            dt_den_kethuc = mBll.LoadDanhMuc("SELECT ID_kh_tuan,Tuan_thu" & _
                                           " FROM PLAN_KeHoachTuan a" & _
                                           " INNER JOIN PLAN_KeHoachNam b ON a.ID_kh=b.ID_kh" & _
                                           " INNER JOIN PLAN_KeHOachKy c ON b.Nam_hoc=c.Nam_hoc" & _
                                           " AND Tu_tuan<=Tuan_thu AND Den_Tuan>=Tuan_thu" & _
                                           " WHERE b.Nam_hoc='" & frmOpen.Nam_hoc.Trim.Replace("'", "''") & "'" & _
                                           " AND Hoc_ky=" & frmOpen.Hoc_ky & _
                                           " ORDER BY Tuan_thu")
            FillCombo(cmbID_kh_tuan_ketthuc, dt_den_kethuc)


            mID_lops = frmOpen.mdsID_lops
            ' A zero in the dialog means "not chosen", so the previous form value is kept. For
            ' example, Khoa_hoc 0 leaves mKhoa_hoc unchanged.
            If frmOpen.Khoa_hoc <> 0 Then mKhoa_hoc = frmOpen.Khoa_hoc
            If frmOpen.ID_he <> 0 Then mID_he = frmOpen.ID_he
            If frmOpen.ID_khoa <> 0 Then mID_khoa = frmOpen.ID_khoa
            If frmOpen.ID_chuyen_nganh <> 0 Then mID_chuyen_nganh = frmOpen.ID_chuyen_nganh

            ' frm is assigned before the worker starts, so HienThi reads this dialog's choices.
            frm = frmOpen
            finish = False
            PnLoading.Show()
            Bat_dau = Date.Now
            ' RunWorkerAsync returns immediately, so loader becomes True again while the worker
            ' may still be running.
            BackgroundWorker1.RunWorkerAsync()

        End If
        loader = True
    End Sub

#End Region
    ''' <summary>
    ''' Saving is handled entirely by LuuKeHoach.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        LuuKeHoach()
    End Sub
End Class
