' Shows the lecturers of the current gMa_truong in one grid and, for the focused lecturer, their
' assigned subjects in a second grid. Menu items and buttons add, edit and delete lecturers,
' assign or remove subjects, save user groups and print a list. Load builds the lecturer query,
' turns the single UserGroup value into three checkbox columns and binds the result. The add,
' edit, delete and subject-assignment paths call Load after writing so the grid is requeried.
' Focus changes in the lecturer grid reload the subject grid. When gMa_truong is a key of
' dicTruongSSO, a new lecturer is first created through the SSO API and takes the returned GUID as
' ID_cb.
Imports DevExpress.XtraGrid
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing
Imports ESSConnect
Imports Newtonsoft.Json
Imports API.SSO

Public Class frmGiaoVienList

    ''' <summary>
    ''' False until the form's Load event fires; Load checks it and does nothing before then, so
    ''' calls made while the form is still being built touch no database.
    ''' </summary>
    Private Loader As Boolean
    ''' <summary>
    ''' Request body for API.SSO CreateUser. Newtonsoft serializes it using the property names as
    ''' JSON keys, and ThemGv fills it from the form with a new GUID as id.
    ''' </summary>
    Public Class ObjGvInput
        Public Property id As String
        Public Property userName As String
        Public Property email As String
        Public Property passwordHash As String
        Public Property phoneNumber As String
        Public Property name As String
    End Class

    ''' <summary>
    ''' Response parsed from the CreateUser reply. Only code is read, and ThemGv accepts "0000" as
    ''' success.
    ''' </summary>
    Public Class ObjGvOuput
        Public Property code As String
        Public Property message As String
        Public Property result As String
        Public Property recordsTotal As String
        Public Property icon As String

    End Class
    Sub New()
        ' Set before InitializeComponent so that any Load call raised while the designer code runs
        ' exits at the Loader check.
        Loader = False
        InitializeComponent()
    End Sub
    Private Sub frmGiaoVienList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Loader must be True before Load runs, or the first fill of the grid is skipped.
        Loader = True
        Load()
    End Sub


    ''' <summary>
    ''' Rebuilds the lecturer grid from the database. Any exception is caught with no message, so a
    ''' failed query leaves the grid as it was.
    ''' </summary>
    Private Sub Load()
        Try
            If Loader Then

                Dim strSQL As String
                ' The three UserGroup_ bit columns start as False and are set per row below.
                ' Gender, title, position, rank and degree tables are read from the database named
                ' by getDatabaseNameCategory(gMa_truong); the other tables come from the current
                ' one. LEFT JOINs keep lecturers that lack any of these, with nulls. A lecturer
                ' with several dmBoMonGiangVien rows appears once per row. ID_bm comes from that
                ' link table, while Bo_mon is joined on gv.ID_bm.
                strSQL = " SELECT Convert(bit,0) as UserGroup_Admin,Convert(bit,0) as UserGroup_LanhDao,Convert(bit,0) as UserGroup_GiangVien, Thinh_giang, " & vbCrLf _
                          & " bm.ID_bm,gv.*,gt.gioi_tinh,cd.Ma_chuc_danh,cd.Chuc_danh,cv.Ma_chuc_vu,cv.Chuc_vu,hh.Ma_hoc_ham,Ten_hoc_ham Hoc_ham,hv.Ma_hoc_vi,hv.Hoc_vi, " & vbCrLf _
                          & " k.Ma_khoa,k.Ten_khoa, dmbm.Bo_mon " & vbCrLf _
                          & " FROM PLAN_GiaoVien gv LEFT JOIN " & vbCrLf _
                          & getDatabaseNameCategory(gMa_truong) & ".dbo.dmGioiTinh gt ON gv.id_gioi_tinh=gt.id_gioi_tinh LEFT JOIN " & vbCrLf _
                          & " dmKhoa k ON gv.id_khoa=k.id_khoa LEFT JOIN " & vbCrLf _
                          & getDatabaseNameCategory(gMa_truong) & ".dbo.dmChucDanh cd ON gv.ID_chuc_danh = cd.ID_chuc_danh LEFT JOIN " & vbCrLf _
                          & getDatabaseNameCategory(gMa_truong) & ".dbo.dmChucVu cv ON gv.ID_chuc_vu = cv.ID_chuc_vu LEFT JOIN " & vbCrLf _
                          & getDatabaseNameCategory(gMa_truong) & ".dbo.dmHocHam hh ON gv.ID_hoc_ham = hh.ID_hoc_ham LEFT JOIN " & vbCrLf _
                          & getDatabaseNameCategory(gMa_truong) & ".dbo.dmHocVi hv ON gv.ID_hoc_vi = hv.ID_hoc_vi LEFT JOIN " & vbCrLf _
                          & " dmBoMonGiangVien bm ON gv.ID_cb=bm.ID_cb LEFT JOIN " & vbCrLf _
                          & " dmBoMon dmbm ON gv.ID_bm = dmbm.ID_bm " & vbCrLf _
                          & " Where 1=1 "
                Dim dtb As DataTable = Connect.SelectTable(strSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' Maps UserGroup to one checked flag: 0 sets UserGroup_Admin, 1 sets
                ' UserGroup_LanhDao and 2 sets UserGroup_GiangVien. For example, UserGroup = 1
                ' gives False, True, False. A null or empty value is skipped, and a value outside
                ' 0 to 2 matches no branch, so all three flags stay False in both cases.
                For Each r As DataRow In dtb.Rows
                    If String.IsNullOrEmpty(r("UserGroup").ToString) = True Then
                        Continue For
                    End If
                    If r("UserGroup") = 0 Then
                        r("UserGroup_Admin") = True
                        r("UserGroup_LanhDao") = False
                        r("UserGroup_GiangVien") = False
                    ElseIf r("UserGroup") = 1 Then
                        r("UserGroup_Admin") = False
                        r("UserGroup_LanhDao") = True
                        r("UserGroup_GiangVien") = False
                    ElseIf r("UserGroup") = 2 Then
                        r("UserGroup_Admin") = False
                        r("UserGroup_LanhDao") = False
                        r("UserGroup_GiangVien") = True
                    End If
                Next
                ' Replaces the bound table with the new one, and the caption shows its row count,
                ' which counts duplicated lecturers more than once.
                grcDanhSachGiaoVien.DataSource = dtb
                grvDanhSachGiaoVien.ViewCaption = "Tổng số " & dtb.Rows.Count

            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub frmGiaoVienList_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' The Delete key is passed to HandleCombo_Delkey with this form.
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' A right-click opens the lecturer menu at the cursor only when the focused row is an existing
    ''' data row. Nothing happens for a null or new row. A negative handle, as on a group row, hides
    ''' the menu instead.
    ''' </summary>
    Private Sub grvDanhSachGiaoVien_MouseUp(sender As Object, e As MouseEventArgs) Handles grvDanhSachGiaoVien.MouseUp
        Try
            If e.Button = MouseButtons.Right Then
                Dim RowIndex As Object
                Dim Row As Object
                RowIndex = Me.grvDanhSachGiaoVien.FocusedRowHandle
                Row = CType(Me.grvDanhSachGiaoVien.GetFocusedRow, DataRowView)
                If Row Is Nothing OrElse Row.IsNew Then Exit Sub
                If RowIndex >= 0 Then
                    PopupMenu1.ShowPopup(Me.BarManager1, System.Windows.Forms.Control.MousePosition)
                Else
                    PopupMenu1.HidePopup()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same right-click rule as the lecturer grid, but for the subject grid and PopupMenu2.
    ''' </summary>
    Private Sub grvDanhSachMon_MouseUp(sender As Object, e As MouseEventArgs) Handles grvDanhSachMon.MouseUp
        Try
            If e.Button = MouseButtons.Right Then
                Dim RowIndex As Object
                Dim Row As Object
                RowIndex = Me.grvDanhSachMon.FocusedRowHandle
                Row = CType(Me.grvDanhSachMon.GetFocusedRow, DataRowView)
                If Row Is Nothing OrElse Row.IsNew Then Exit Sub
                If RowIndex >= 0 Then
                    PopupMenu2.ShowPopup(Me.BarManager1, System.Windows.Forms.Control.MousePosition)
                Else
                    PopupMenu2.HidePopup()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnThemGv_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnThemGv.ItemClick
        ThemGv()
    End Sub

    Private Sub btnSuaGv_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSuaGv.ItemClick
        SuaGv()
    End Sub

    Private Sub btnXoaGv_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXoaGv.ItemClick
        XoaGv()
    End Sub

    ''' <summary>
    ''' Writes the UserGroup column back for each row of the grid's data source, with one UPDATE per
    ''' row keyed by ID_cb. The three UserGroup_ flag columns are not written. If a statement fails
    ''' partway through, the rows already sent stay updated and the error text is shown. The grid is
    ''' not reloaded afterwards.
    ''' </summary>
    Private Sub btnCapNhatTrangThai_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCapNhatTrangThai.ItemClick
        Try
            Dim bll = New ESS.Bussines.DanhMuc_Bussines
            Dim dtv As DataView = grvDanhSachGiaoVien.DataSource
            Dim strsql = ""
            For i As Integer = 0 To dtv.Count - 1
                ' UserGroup is inserted as an unquoted value. Single quotes in ID_cb are doubled
                ' so it stays one string literal.
                strsql = "UPDATE PLAN_GiaoVien SET UserGroup=" & dtv(i)("UserGroup") & " WHERE ID_cb='" & Replace(dtv(i)("ID_cb").ToString, "'", "''") & "'"
                bll.Execute(strsql)
            Next
            Thongbao("Cập nhật thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Assigns subjects picked in frmBoMonChonMonHoc to the focused lecturer. It does the same as
    ''' btnThemMonChoGiaoVien_ItemClick. Any exception, including one from having no focused row, is
    ''' caught with no message.
    ''' </summary>
    Private Sub btnThemMon_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnThemMon.ItemClick
        Try
            Dim rowgv As DataRow = grvDanhSachGiaoVien.GetFocusedDataRow
            Dim ID_cb As String = rowgv("ID_cb")
            ' The department id falls back to 0 when the row's ID_bm is null or not numeric, as it
            ' is after the LEFT JOIN finds no department link.
            Dim ID_bm As Integer = 0
            If IsNumeric(rowgv("ID_bm").ToString) = True Then
                ID_bm = CInt(rowgv("ID_bm"))
            End If
            Dim fchonmon = New frmBoMonChonMonHoc
            Dim bll = New ESS.Bussines.GiangVienMonDay_BLL
            Dim pms = New ESS.Objects.GiangVienMonDay
            fchonmon.ShowDialog()
            ' Continues only if the dialog was not closed with Thoat set and at least one subject
            ' was chosen.
            If fchonmon.Thoat = False And fchonmon.MonHoc.Count > 0 Then
                ' One GiangVienMonDay object is reused for every subject. Its fields are
                ' overwritten on each pass, and the insert runs only when the (ID_cb, ID_mon,
                ' ID_bm) triple is not already stored, so picking a subject the lecturer already
                ' has adds nothing.
                For i As Integer = 0 To fchonmon.MonHoc.Count - 1
                    pms.ID_mon = fchonmon.MonHoc(i).ID_mon
                    pms.ID_bm = ID_bm
                    pms.ID_cb = ID_cb
                    If Not bll.CheckExist_GiangVienMonDay(pms.ID_cb, pms.ID_mon, pms.ID_bm) Then
                        bll.Insert_GiangVienMonDay(pms)
                    End If
                Next
                Load()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Removes the focused subject from the focused lecturer under that lecturer's department id,
    ''' which is 0 when not numeric, after a Yes/No confirmation.
    ''' </summary>
    Private Sub btnXoaMon_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXoaMon.ItemClick
        Try
            Dim rowgv As DataRow = grvDanhSachGiaoVien.GetFocusedDataRow
            Dim ID_bm As Integer = 0
            If IsNumeric(rowgv("ID_bm").ToString) = True Then
                ID_bm = CInt(rowgv("ID_bm"))
            End If

            Dim ID_cb As String = rowgv("ID_cb")
            ' When the lecturer has no subjects, the focused row is the placeholder added in
            ' FocusedRowChanged, whose ID_mon is 0.
            Dim ID_mon As Integer = grvDanhSachMon.GetFocusedDataRow("ID_mon")
            Dim bll = New ESS.Bussines.GiangVienMonDay_BLL
            If Thongbao("Bạn có muốn xóa môn học này ra khỏi bộ môn không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Dim bll1 = New ESS.Bussines.GiangVienMonDay_BLL
                bll1.Delete_GiangVienMonDay(ID_cb, ID_mon, ID_bm)
                Load()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reloads the subject grid whenever the focused lecturer changes. With no focused row, the
    ''' subject grid is unbound.
    ''' </summary>
    Private Sub grvDanhSachGiaoVien_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvDanhSachGiaoVien.FocusedRowChanged
        Dim r As DataRow = grvDanhSachGiaoVien.GetFocusedDataRow
        ' Starts as "0" through the string conversion and is replaced by the row's ID_cb before it
        ' is used.
        Dim ID_cb As String = CInt(0)
        If Not r Is Nothing Then
            ID_cb = r("ID_cb")
            Dim strSQL As String
            ' Lists subjects not flagged as deleted (isDelete = 0) for this ID_cb, joined to the
            ' lecturer, the subject and the subject's department. The inner joins drop links whose
            ' lecturer or subject row is missing.
            strSQL = " SELECT * FROM PLAN_GiaoVienMonDay a " & vbCrLf &
                     " INNER JOIN PLAN_GiaoVien b On b.ID_cb=a.ID_cb " & vbCrLf &
                     " INNER JOIN dmMonHoc c ON c.ID_mon=a.ID_mon" & vbCrLf &
                     " LEFT JOIN dmBoMon d ON c.ID_bm = d.ID_bm" & vbCrLf &
                     " WHERE (a.ID_cb = '" & Replace(ID_cb, "'", "''") & "' ) AND a.isDelete = 0 "
            Dim dtb As DataTable = Connect.SelectTable(strSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' An empty result gets one placeholder row with ID_mon 0 and text columns filled in,
            ' so the grid shows a message row instead of nothing. The caption then shows that text
            ' in place of a count.
            If dtb.Rows.Count = 0 Then
                Dim r1 As DataRow = dtb.NewRow()
                r1("ID_mon") = 0
                r1("Bo_mon") = "None"
                r1("Ky_hieu") = "None"
                r1("Ten_mon") = "Chưa được gán môn học"
                dtb.Rows.Add(r1)
                grvDanhSachMon.ViewCaption = "Chưa được gán môn học"
            Else
                grvDanhSachMon.ViewCaption = "Tổng số " & dtb.Rows.Count
            End If

            grcDanhSachMon.DataSource = dtb
        Else
            grcDanhSachMon.DataSource = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same flow as btnThemMon_ItemClick: it reads the focused lecturer's ID_cb and ID_bm, where
    ''' ID_bm is 0 when not numeric, then inserts each chosen subject that is not already linked and
    ''' reloads.
    ''' </summary>
    Private Sub btnThemMonChoGiaoVien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnThemMonChoGiaoVien.ItemClick
        Try
            Dim rowgv As DataRow = grvDanhSachGiaoVien.GetFocusedDataRow
            Dim ID_bm As Integer = 0
            If IsNumeric(rowgv("ID_bm").ToString) = True Then
                ID_bm = CInt(rowgv("ID_bm"))
            End If

            Dim ID_cb As String = rowgv("ID_cb")

            Dim fchonmon = New frmBoMonChonMonHoc
            Dim bll = New ESS.Bussines.GiangVienMonDay_BLL
            Dim pms = New ESS.Objects.GiangVienMonDay
            fchonmon.ShowDialog()
            If fchonmon.Thoat = False And fchonmon.MonHoc.Count > 0 Then
                For i As Integer = 0 To fchonmon.MonHoc.Count - 1
                    pms.ID_mon = fchonmon.MonHoc(i).ID_mon
                    pms.ID_bm = ID_bm
                    pms.ID_cb = ID_cb
                    If Not bll.CheckExist_GiangVienMonDay(pms.ID_cb, pms.ID_mon, pms.ID_bm) Then
                        bll.Insert_GiangVienMonDay(pms)
                    End If
                Next
                Load()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the lecturer list report and prints it. Any failure is caught with no message.
    ''' </summary>
    Private Sub btnIn_Click(sender As Object, e As EventArgs) Handles btnIn.Click
        Try
            Dim strSQL As String
            ' Unlike Load, this query joins STU_GioiTinh and the PLAN_ tables for title, position,
            ' rank and degree, and joins the department through bm.ID_bm. Rows are sorted by
            ' dmbm.ID_bm so lecturers of one department are adjacent in rptDanhSachCanBo.
            strSQL = " SELECT Convert(bit,0) as UserGroup_Admin,Convert(bit,0) as UserGroup_LanhDao,Convert(bit,0) as UserGroup_GiangVien, Thinh_giang,  bm.ID_bm,gv.*,gt.gioi_tinh,cd.Ma_chuc_danh,cd.chuc_danh," _
                  & "cv.Ma_chuc_vu,cv.Chuc_vu,hh.Ma_hoc_ham,Ten_hoc_ham hoc_ham,hv.Ma_hoc_vi, " _
                  & " hv.hoc_vi,k.ma_khoa,k.ten_khoa, dmbm.Bo_mon  " _
                  & "FROM PLAN_GiaoVien gv LEFT JOIN " _
                  & " STU_GioiTinh gt ON gv.id_gioi_tinh=gt.id_gioi_tinh LEFT JOIN " _
                  & " dmKhoa k ON gv.id_khoa=k.id_khoa LEFT JOIN " _
                  & " PLAN_ChucDanh cd ON gv.ID_chuc_danh = cd.ID_chuc_danh LEFT JOIN " _
                  & " PLAN_ChucVu cv ON gv.ID_chuc_vu = cv.ID_chuc_vu LEFT JOIN " _
                  & " PLAN_HocHam hh ON gv.ID_hoc_ham = hh.ID_hoc_ham LEFT JOIN " _
                  & " PLAN_HocVi hv ON gv.ID_hoc_vi = hv.ID_hoc_vi LEFT JOIN " _
                  & " dmBoMonGiangVien bm ON gv.ID_cb=bm.ID_cb LEFT JOIN " _
                  & " dmBoMon dmbm On dmbm.ID_bm = bm.ID_bm " _
                  & " ORDER BY dmbm.ID_bm"
            Dim dtb As DataTable = Connect.SelectTable(strSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim rep As rptDanhSachCanBo
            rep = New rptDanhSachCanBo(dtb)
            PrintXtraReport(rep)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnThem_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnThem.ButtonClick
        ThemGv()
    End Sub

    Private Sub btnSua_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnSua.ButtonClick
        SuaGv()
    End Sub

    Private Sub btnXoa_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnXoa.ButtonClick
        XoaGv()
    End Sub
    ''' <summary>
    ''' Shows frmGiaoVien for a new lecturer and saves it. Every branch after the dialog leaves the
    ''' loop, so the dialog is shown at most once per call. Errors are shown as a message.
    ''' </summary>
    Private Sub ThemGv()
        Try

            Dim pms = New ESS.Objects.GiangVien
            Dim f = New frmGiaoVien
            Do While True
                ' The department picker is made visible because its selection becomes the new
                ' lecturer's dmBoMonGiangVien link.
                f.cmbBoMon.Visible = True
                f.lblBoMon.Visible = True
                f.ShowDialog()
                If f.Thoat Then Exit Do
                pms = f.getValueFromUI
                ' Schools listed in dicTruongSSO get an SSO account first. Otherwise ID_cb is left
                ' to the local insert.
                If mdlCommon.dicTruongSSO.ContainsKey(mdlCommon.gMa_truong) Then
                    Dim inp = New ObjGvInput
                    ' The GUID sent to SSO becomes ID_cb when SSO replies with code "0000". Any
                    ' other code shows a message and saves nothing locally.
                    inp.id = Guid.NewGuid.ToString
                    inp.userName = pms.Ma_cb
                    inp.email = pms.Email
                    inp.passwordHash = "<DEFAULT_PASSWORD>"
                    inp.phoneNumber = pms.Dien_thoai
                    inp.name = pms.Ho_ten
                    ' The JSON reply is deserialized into ObjGvOuput. A reply that is not valid
                    ' JSON throws, and the outer Catch shows the message.
                    Dim re As String = API.SSO.mdlCommonSSO.CreateUser(JsonConvert.SerializeObject(inp))
                    Dim ouput As ObjGvOuput = JsonConvert.DeserializeObject(Of ObjGvOuput)(re)
                    If ouput.code = "0000" Then
                        pms.ID_cb = inp.id
                    Else
                        Thongbao("SSO từ chối truy cập, thử lại sau", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Do
                    End If

                    Dim bll1 = New ESS.Bussines.GiangVien_BLL

                    ' A new lecturer is inserted only when no row has the same Ma_cb. The N prefix
                    ' keeps the literal Unicode, and doubling quotes keeps it one string.
                    Dim dtb As DataTable = Connect.SelectTable("SELECT * FROM PLAN_GiaoVien WHERE Ma_cb = N'" & Replace(pms.Ma_cb, "'", "''") & "'", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    If dtb.Rows.Count = 0 Then
                        ' Insert_GiangVienSSO receives the ID_cb already set from the SSO id.
                        bll1.Insert_GiangVienSSO(pms)
                        Dim pms2 = New ESS.Objects.BoMonGiangVien
                        pms2.ID_bm = f.cmbBoMon.SelectedValue
                        ' The department link uses the SSO id given to the new lecturer.
                        pms2.ID_cb = pms.ID_cb
                        Dim bll2 = New ESS.Bussines.BoMonGiangVIen_BLL
                        bll2.Insert_BoMonGiangVien(pms2)
                        Thongbao("Đã cập nhật thành công !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                        Load()
                        Exit Do
                    Else
                        Thongbao("Mã cán bộ này đã tồn tại !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Do
                    End If
                Else
                    Dim bll = New ESS.Bussines.GiangVien_BLL

                    Dim dtb As DataTable = Connect.SelectTable("SELECT * FROM PLAN_GiaoVien WHERE Ma_cb = N'" & Replace(pms.Ma_cb, "'", "''") & "'", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    If dtb.Rows.Count = 0 Then
                        ' This insert must come first, because the department link below reads its
                        ' id from GetMaxID_GiangVien afterwards.
                        bll.Insert_GiangVien(pms)
                        Dim pms2 = New ESS.Objects.BoMonGiangVien
                        pms2.ID_bm = f.cmbBoMon.SelectedValue
                        pms2.ID_cb = bll.GetMaxID_GiangVien
                        Dim bll2 = New ESS.Bussines.BoMonGiangVIen_BLL
                        bll2.Insert_BoMonGiangVien(pms2)
                        Thongbao("Đã cập nhật thành công !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                        Load()
                        Exit Do
                    Else
                        Thongbao("Mã bộ môn này đã tồn tại !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Do
                    End If
                End If
            Loop

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Fills a GiangVien from the focused row, shows it in frmGiaoVien, then updates the same
    ''' ID_cb. With no focused row, reading rowgv throws and the Catch shows the error.
    ''' </summary>
    Private Sub SuaGv()
        Try
            Dim pms = New ESS.Objects.GiangVien
            Dim rowgv As DataRow = grvDanhSachGiaoVien.GetFocusedDataRow
            Dim f = New frmGiaoVien
            ' The trimmed original code is kept so the uniqueness check below runs only when the
            ' code is changed.
            Dim Ma_cb As String = rowgv("Ma_cb").ToString.Trim
            Dim ID_cb As String = rowgv("ID_cb").ToString
            Dim bll = New ESS.Bussines.GiangVien_BLL

            If String.IsNullOrEmpty(rowgv("Ma_cb").ToString) = False Then
                pms.Ma_cb = rowgv("Ma_cb").ToString
            End If
            If String.IsNullOrEmpty(rowgv("Ho_ten").ToString) = False Then
                pms.Ho_ten = rowgv("Ho_ten").ToString
            End If
            ' Each column is copied only when it has a usable value. A null column reads as an
            ' empty string, so IsNumeric is False and the property keeps its default.
            If IsNumeric(rowgv("ID_gioi_tinh").ToString) = True Then
                pms.ID_gioi_tinh = rowgv("ID_gioi_tinh")
            End If
            If IsNumeric(rowgv("Thinh_giang").ToString) = True Then
                pms.Thinh_giang = rowgv("Thinh_giang")
            End If


            ' The birth date is set to an empty string, not left unset, when the column is null or
            ' empty.
            If String.IsNullOrEmpty(rowgv("Ngay_sinh").ToString) = False Then
                pms.Ngay_sinh = rowgv("Ngay_sinh")
            Else
                pms.Ngay_sinh = ""
            End If

            If IsNumeric(rowgv("ID_khoa").ToString) = True Then
                pms.ID_khoa = rowgv("ID_khoa")
            End If

            If IsNumeric(rowgv("ID_hoc_ham").ToString) = True Then
                pms.ID_hoc_ham = rowgv("ID_hoc_ham")
            End If

            If IsNumeric(rowgv("ID_hoc_vi").ToString) = True Then
                pms.ID_hoc_vi = rowgv("ID_hoc_vi")
            End If

            If IsNumeric(rowgv("ID_chuc_danh").ToString) = True Then
                pms.ID_chuc_danh = rowgv("ID_chuc_danh")
            End If

            If IsNumeric(rowgv("ID_chuc_vu").ToString) = True Then
                pms.ID_chuc_vu = rowgv("ID_chuc_vu")
            End If

            If IsNumeric(rowgv("ID_bm").ToString) = True Then
                pms.ID_bo_mon = rowgv("ID_bm")
            End If

            ' Any non-empty phone value is carried over. A null or empty value leaves
            ' Dien_thoai unset for the form.
            If String.IsNullOrEmpty(rowgv("Dien_thoai").ToString) = False Then
                pms.Dien_thoai = rowgv("Dien_thoai").ToString
            End If

            If String.IsNullOrEmpty(rowgv("Active").ToString) = False Then
                pms.Active = CBool(rowgv("Active").ToString)
            End If

            If String.IsNullOrEmpty(rowgv("Email").ToString) = False Then
                pms.Email = rowgv("Email").ToString
            End If

            ' Every path after the dialog exits the loop, so the loop body runs at most once.
            Do While True
                f.setValueToUI(pms)
                f.ShowDialog()
                If f.Thoat Then Exit Do
                pms = f.getValueFromUI
                ' ID_cb is restored from the grid row after reading the form, so the update
                ' targets the row that was opened.
                pms.ID_cb = ID_cb
                ' For example, changing the code from A01 to A02 looks up A02, and any existing
                ' row stops the update with a message. If the code is unchanged, no lookup is
                ' made.
                If Ma_cb <> pms.Ma_cb Then
                    Dim dtb1 As DataTable = Connect.SelectTable("SELECT * FROM PLAN_GiaoVien WHERE Ma_cb = N'" & Replace(pms.Ma_cb, "'", "''") & "'", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    If dtb1.Rows.Count > 0 Then
                        Thongbao("Mã cán bộ này đã tồn tại !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Do
                    End If
                End If

                bll.Update_GiangVien(pms)
                Thongbao("Đã cập nhật thành công !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Load()
                Exit Do

            Loop
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the focused lecturer by ID_cb after a Yes/No confirmation, then reloads the grid.
    ''' </summary>
    Private Sub XoaGv()
        Try

            ' Read before the confirmation. With no focused data row this throws, and the
            ' Catch ends the delete and shows the error.
            Dim ID_cb As String = grvDanhSachGiaoVien.GetFocusedDataRow("ID_cb")
            Dim bll = New ESS.Bussines.GiangVien_BLL

            If Thongbao("Bạn có muốn xóa không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                ' Only runs on Yes. Choosing No leaves the database and grid untouched.
                bll.Delete_GiangVien(ID_cb)
                Thongbao("Đã cập nhật thành công !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Load()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
