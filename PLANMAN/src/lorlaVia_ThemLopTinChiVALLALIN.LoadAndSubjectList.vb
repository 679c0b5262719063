' Sets up a form around a multi-select lookup, luMonHoc, whose rows come from dmMonHoc joined to
' PLAN_ChuongTrinhDaoTaoChiTiet and filtered by several other lookups. The Load handler reads the
' isXepKeHoachMonTheoTongTiet setting and uses it to hide or show grid columns that match
' Loai_tiet rows. It then attaches a GridCheckMarksSelection to luMonHoc, fills the filter lookups
' and helper grids from cached queries, and finally sets mLoad. FillMon and FillLop build SQL from
' whichever filters hold numeric values and rebind their controls. Two handlers join the checked
' rows into display text and into the shared fields mID_mon_indexs and mID_mons.
Imports System.Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports ESSConnect

Partial Public Class lorlaVia_ThemLopTinChiVALLALIN
    Inherits System.Windows.Forms.Form


    Private Sub lorlaVia_ThemLopTinChi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Tag = False
        ' Only the exact string "1" turns the flag on; any other value leaves it False.
        misXepKeHoachMonTheoTongTiet = IIf(Doc_tham_so("isXepKeHoachMonTheoTongTiet") = "1", True, False)
        Dim _myKeHoachMon As New ESS.Bussines.KehoachMonChiTiet_DAL()
        mdtThanhPhanMon = KhoiTaoThanhPhanMon()
        mdtThietLapTongTiet = _myKeHoachMon.Load_Plan_KeHoachMonLuaChonTongTiet
        mdtThietLapThanhPhanMon = _myKeHoachMon.Load_Plan_KeHoachMonLuaThanhPhanMon
        ' Each column goes through two passes, and their order decides the result. The first pass
        ' hides every column whose FieldName equals a Loai_tiet in mdtThanhPhanMon. The second
        ' pass sets columns listed in mdtThietLapThanhPhanMon to the flag. So with the flag True,
        ' a field listed in both tables ends up visible, and a field listed only in the first
        ' table stays hidden.
        For Each col As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn In grvDanhSachLopSuKien.Columns
            For Each rThanhPhan As DataRow In mdtThanhPhanMon.Rows
                If col.FieldName = rThanhPhan("Loai_tiet") Then
                    col.Visible = False
                End If
            Next
            For Each rThietLapThanhPhan As DataRow In mdtThietLapThanhPhanMon.Rows
                If col.FieldName = rThietLapThanhPhan("Loai_tiet") Then
                    col.Visible = misXepKeHoachMonTheoTongTiet
                End If
            Next
        Next
        ' Applies the same two-pass visibility rule to the columns of grvMonHoc.
        For Each col As DevExpress.XtraGrid.Columns.GridColumn In grvMonHoc.Columns
            For Each rThanhPhan As DataRow In mdtThanhPhanMon.Rows
                If col.FieldName = rThanhPhan("Loai_tiet") Then
                    col.Visible = False
                End If
            Next
            For Each rThietLapThanhPhan As DataRow In mdtThietLapThanhPhanMon.Rows
                If col.FieldName = rThietLapThanhPhan("Loai_tiet") Then
                    col.Visible = misXepKeHoachMonTheoTongTiet
                End If
            Next
        Next
        ' What the editor shows is replaced by the CustomDisplayText handler, so the box displays
        ' the joined Ten_mon values, not TT.
        With luMonHoc
            .Properties.ValueMember = "Ten_mon"
            .Properties.DisplayMember = "TT"
            AddHandler .CustomDisplayText, AddressOf grvDanhSachMon_CustomColumnDisplayText
        End With
        luMonHoc.Properties.PopulateViewColumns()
        gridCheckMon = New GridCheckMarksSelection(luMonHoc.Properties)
        AddHandler gridCheckMon.SelectionChanged, AddressOf grvDanhSachMon_SelectionChanged
        ' The display handler finds the selection helper through Properties.Tag. If this
        ' assignment were missing, it would return early and the box would not show the checked
        ' names.
        luMonHoc.Properties.Tag = gridCheckMon
        grvMonHoc.BestFitColumns()
        ' Runs before the filter lookups below are given their data sources, so the first list
        ' reflects whatever EditValues those lookups hold at this point.
        FillMon()

        ' Each lookup table is read through a five-minute cache, so edits to these lists may take
        ' up to that long to appear here.
        Dim tblHe As DataTable = Connect.SelectTable("SELECT ID_he, Ma_he, Ten_he, Ten_bac_hoc FROM dmHe", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        Dim colHe As New List(Of LookUpColumn_Info)
        colHe.Add(New LookUpColumn_Info("Ma_he", "Mã hệ", 50))
        colHe.Add(New LookUpColumn_Info("Ten_he", "Tên hệ", 200))
        colHe.Add(New LookUpColumn_Info("Ten_bac_hoc", "Bậc học", 100))
        FillLookupEdit(luID_he, tblHe, "ID_he", "Ten_he", colHe, 500, SearchMode.AutoFilter)

        Dim tblKhoa As DataTable = Connect.SelectTable("SELECT ID_khoa, Ma_khoa, Ten_khoa FROM dmKhoa", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        Dim colKhoa As New List(Of LookUpColumn_Info)
        colKhoa.Add(New LookUpColumn_Info("Ma_khoa", "Mã khoa", 50))
        colKhoa.Add(New LookUpColumn_Info("Ten_khoa", "Tên khoa", 200))
        FillLookupEdit(luID_khoa, tblKhoa, "ID_khoa", "Ten_khoa", colKhoa, 500, SearchMode.AutoFilter)

        Dim tblKhoaHoc As DataTable = Connect.SelectTable("SELECT DISTINCT Khoa_hoc AS ID, Khoa_hoc  FROM STU_Lop ORDER BY Khoa_hoc", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        Dim colKhoaHoc As New List(Of LookUpColumn_Info)
        colKhoaHoc.Add(New LookUpColumn_Info("Khoa_hoc", "Khóa học", 100))
        FillLookupEdit(luKhoa_hoc, tblKhoaHoc, "ID", "Khoa_hoc", colKhoaHoc, 500, SearchMode.AutoFilter)


        Dim tblChuyenNganh As DataTable = Connect.SelectTable("SELECT ID_chuyen_nganh, Ma_chuyen_nganh, Chuyen_nganh FROM dmChuyenNganh", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        Dim colChuyenNganh As New List(Of LookUpColumn_Info)
        colChuyenNganh.Add(New LookUpColumn_Info("Ma_chuyen_nganh", "Mã chuyên ngành", 50))
        colChuyenNganh.Add(New LookUpColumn_Info("Chuyen_nganh", "Chuyên ngành", 200))
        FillLookupEdit(luID_chuyen_nganh, tblChuyenNganh, "ID_chuyen_nganh", "Chuyen_nganh", colChuyenNganh, 500, SearchMode.AutoFilter)

        Dim tblCSDT As DataTable = Connect.SelectTable("SELECT ID_co_so, Ten_co_so, Dia_chi FROM dmCOSODAOTAO", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        Dim colCSDT As New List(Of LookUpColumn_Info)
        colCSDT.Add(New LookUpColumn_Info("Ten_co_so", "Cơ sở đào tạo", 100))
        colCSDT.Add(New LookUpColumn_Info("Dia_chi", "Địa chỉ", 200))
        FillLookupEdit(luID_co_so, tblCSDT, "ID_co_so", "Ten_co_so", colCSDT, 200, SearchMode.AutoFilter)

        Dim tblGVCN As DataTable = Connect.SelectTable("SELECT ID_cb, Ma_cb, Ho_ten FROM PLAN_GiaoVien", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        grcGiaoVien.DataSource = tblGVCN

        Dim tblPhong As DataTable = Connect.SelectTable("SELECT ID_phong, So_phong, Suc_chua FROM dmPhongHoc ORDER BY ID_nha, ID_tang, So_phong", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        grcPhongHoc.DataSource = tblPhong

        'Load Tiết
        Dim tblTiet As DataTable = Connect.SelectTable("SELECT Tiet, CONVERT(NVARCHAR(5),(Tiet + 1)) AS TietShow, Gio_bat_dau, Gio_ket_thuc FROM dmGioHoc", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        ' Puts a blank row with Tiet = -1 at index 0 so the user can choose no period. For the
        ' other rows, TietShow is Tiet + 1, so Tiet 0 displays as "1".
        Dim rTiet = tblTiet.NewRow
        rTiet("Tiet") = -1
        rTiet("TietShow") = String.Empty
        rTiet("Gio_bat_dau") = String.Empty
        rTiet("Gio_ket_thuc") = String.Empty
        tblTiet.Rows.InsertAt(rTiet, 0)
        luTiet.DataSource = tblTiet

        'Load Thứ
        Dim tblThu As DataTable = New DataTable
        tblThu.Columns.Add("ThuShow")
        tblThu.Columns.Add("Thu")
        ' Builds the rows Thu -1 to 6. ThuShow is Thu + 2, so 0 gives "2" and 5 gives "7". Thu 6
        ' is overwritten with "CN", and -1 is blank. Both columns are untyped, so the values are
        ' stored as strings.
        For index = -1 To 6
            Dim regthu = tblThu.NewRow
            regthu("Thu") = index
            regthu("ThuShow") = index + 2
            If index = -1 Then
                regthu("ThuShow") = String.Empty
            End If
            If index = 6 Then
                regthu("ThuShow") = "CN"
            End If
            tblThu.Rows.Add(regthu)
        Next
        luThu.DataSource = tblThu

        ' WHERE 1=0 returns no rows but does supply the ID_lop, Ten_lop and Chuyen_nganh columns,
        ' so grcDaoTao starts empty with the right schema.
        Dim tblLop As DataTable = Connect.SelectTable("SELECT ID_lop, Ten_lop, b.Chuyen_nganh FROM STU_Lop a JOIN 
dmChuyenNganh b ON b.ID_chuyen_nganh = a.ID_chuyen_nganh 
WHERE 1=0 ", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        grcDaoTao.DataSource = tblLop

        ' mLoad becomes True only after every data source above has been assigned.
        mLoad = True
        SetColInGridView(grvDanhSachLopSuKien, mTableFileName, mliColNotEdit)

    End Sub

    ''' <summary>
    ''' Starts from rows with So_hoc_trinh &gt; 0 and appends a condition for each filter lookup
    ''' whose EditValue is numeric. An empty or non-numeric lookup leaves that dimension unfiltered.
    ''' DISTINCT covers every selected column, including the credit columns, so the same ID_mon can
    ''' appear more than once when its program rows differ.
    ''' </summary>
    Private Sub FillMon()
        Dim s = "SELECT DISTINCT m.ID_mon,m.Ky_hieu,m.Ten_mon,m.ID_bm,ISNULL(bm.Bo_mon,'') AS Bo_mon,ctdt.So_hoc_trinh, 
ctdt.Ly_thuyet, ctdt.Thuc_hanh, ctdt.Bai_tap, ctdt.Bai_tap_lon, ctdt.Thuc_tap, ctdt.Tu_chon, ctdt.Tu_hoc, ctdt.Thao_luan, ctdt.Thi_nghiem, ctdt.Tich_hop, ctdt.Kiem_tra, 
ctdt.So_hoc_trinh_ly_thuyet, ctdt.So_hoc_trinh_thuc_hanh 
From dbo.dmMonHoc m 
LEFT JOIN dbo.dmBoMon bm ON bm.ID_bm = m.ID_bm 
JOIN dbo.PLAN_ChuongTrinhDaoTaoChiTiet ctdt ON ctdt.ID_mon = m.ID_mon 
JOIN dbo.PLAN_ChuongTrinhDaoTao dt ON ctdt.ID_dt = dt.ID_dt 
JOIN dbo.dmChuyenNganh cn ON cn.ID_chuyen_nganh = dt.ID_chuyen_nganh 
JOIN dbo.dmHe h ON dt.ID_he = h.ID_he 
WHERE ctdt.So_hoc_trinh > 0 "
        If IsNumeric(luID_he.EditValue) Then
            s &= " AND dt.ID_he = " & luID_he.EditValue
        End If
        If IsNumeric(luID_khoa.EditValue) Then
            s &= " AND dt.ID_khoa = " & luID_khoa.EditValue
        End If
        If IsNumeric(luKhoa_hoc.EditValue) Then
            s &= " AND dt.Khoa_hoc = " & luKhoa_hoc.EditValue
        End If

        If IsNumeric(luID_chuyen_nganh.EditValue) Then
            s &= " AND dt.ID_chuyen_nganh = " & luID_chuyen_nganh.EditValue
        End If
        If IsNumeric(luID_chuyen_nganh.EditValue) Then
            s &= " AND dt.ID_chuyen_nganh = " & luID_chuyen_nganh.EditValue
        End If
        ' Keeps only programs that have a STU_Lop row with the chosen ID_lop, linked through
        ' ID_dt.
        If IsNumeric(luID_lop.EditValue) Then
            s &= vbNewLine & $"AND EXISTS (SELECT * FROM dbo.STU_Lop l WHERE l.ID_dt = dt.ID_dt AND l.ID_lop = {luID_lop.EditValue})"
        End If
        ' Filter môn học theo Học kỳ - Năm học tương ứng với chương trình đào tạo
        If tgHienThiMonDungTienDoCTDT.Checked Then
            ' Restricts rows to the Ky_thu that dbo.Get_KyThuByHocKyNamHoc returns for _Hoc_ky,
            ' _Nam_hoc and each program's Nien_khoa_ctdt.
            s &= vbNewLine & $" AND ctdt.Ky_thu = dbo.Get_KyThuByHocKyNamHoc({_Hoc_ky},{_Nam_hoc},dt.Nien_khoa_ctdt)"
        End If
        s &= vbNewLine & " ORDER BY m.Ten_mon,ctdt.So_hoc_trinh"
        mdtMon = Connect.SelectTable(s, False, CacheConnect.CacheExpiryTime.FiveMinutes)
        ' Adds the TT column, which the lookup uses as its DisplayMember and which both handlers
        ' collect into mID_mon_indexs.
        AddAutoIncrementColumn(mdtMon, "TT")

        luMonHoc.Properties.DataSource = mdtMon
    End Sub
    ''' <summary>
    ''' Filters STU_Lop the same way FillMon filters programs, and also by ID_co_so_dt when
    ''' luID_co_so is numeric. It does not use luID_lop or the toggle.
    ''' </summary>
    Private Sub FillLop()
        Dim s As String = "SELECT ID_lop,Ten_lop, b.Chuyen_nganh, c.Ten_he, a.Khoa_hoc FROM STU_Lop a JOIN 
dmChuyenNganh b ON b.ID_chuyen_nganh = a.ID_chuyen_nganh JOIN 
dmHe c ON a.ID_he = c.ID_he 
WHERE 1 = 1 "
        If IsNumeric(luID_co_so.EditValue) Then
            s &= " AND a.ID_co_so_dt = " & luID_co_so.EditValue
        End If
        If IsNumeric(luID_he.EditValue) Then
            s &= " AND a.ID_he = " & luID_he.EditValue
        End If
        If IsNumeric(luID_khoa.EditValue) Then
            s &= " AND a.ID_khoa = " & luID_khoa.EditValue
        End If
        If IsNumeric(luKhoa_hoc.EditValue) Then
            s &= " AND a.Khoa_hoc = " & luKhoa_hoc.EditValue
        End If
        If IsNumeric(luID_chuyen_nganh.EditValue) Then
            s &= " AND a.ID_chuyen_nganh = " & luID_chuyen_nganh.EditValue
        End If
        s &= " ORDER BY a.ID_he, a.ID_chuyen_nganh, Khoa_hoc"
        mdtLop = Connect.SelectTable(s, False, CacheConnect.CacheExpiryTime.FiveMinutes)
        ' Each ToTable call makes a separate DataTable copy, so the grid and the lookup do not
        ' share rows with each other or with mdtLop.
        grcDaoTaoChuaChon.DataSource = mdtLop.DefaultView.ToTable
        luID_lop.Properties.DataSource = mdtLop.DefaultView.ToTable
    End Sub

    ''' <summary>
    ''' Takes the sender's repository item, whether the sender is the editor itself or a
    ''' RepositoryItemGridLookUpEdit, and reads the selection helper from its Tag. It then builds
    ''' three parallel strings in selection order. Names are separated by ", " and TT and ID_mon
    ''' values by ",". For example, checked rows with TT 3, ID_mon 17 and TT 5, ID_mon 42 give "3,5"
    ''' and "17,42".
    ''' </summary>
    Private Sub grvDanhSachMon_CustomColumnDisplayText(sender As Object, e As CustomDisplayTextEventArgs)
        Try
            Dim sbD As StringBuilder = New StringBuilder()
            Dim sbIndex As StringBuilder = New StringBuilder()
            Dim sbID As StringBuilder = New StringBuilder()
            Dim gridCheck As GridCheckMarksSelection = TryCast(If(TypeOf sender Is GridLookUpEdit, TryCast(TryCast(sender, GridLookUpEdit).Properties, RepositoryItem), TryCast(TryCast(sender, RepositoryItemGridLookUpEdit), RepositoryItem)).Tag, GridCheckMarksSelection)
            If gridCheck Is Nothing Then Return
            For Each record As DataRowView In gridCheck.Selection

                If sbD.ToString().Length > 0 Then
                    sbD.Append(", ")
                    sbIndex.Append(",")
                    sbID.Append(",")
                End If

                Dim r As DataRow = record.Row
                sbD.Append(r("Ten_mon"))
                sbIndex.Append(r("TT"))
                sbID.Append(r("ID_mon"))
            Next
            e.DisplayText = sbD.ToString()
            ' Every time the text is rendered, the shared fields are overwritten as well, so they
            ' follow the current selection even when SelectionChanged has not run.
            mID_mon_indexs = sbIndex.ToString()
            mID_mons = sbID.ToString()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Acts only while the focused control is a GridLookUpEdit. It writes the joined names into
    ''' that control's Text and updates the same shared fields as the display handler, using the
    ''' same separators.
    ''' </summary>
    Private Sub grvDanhSachMon_SelectionChanged(sender As Object, e As EventArgs)
        Try
            If Me.ActiveControl Is Nothing OrElse TypeOf Me.ActiveControl Is GridLookUpEdit = False Then Return
            Dim strDisplayText As StringBuilder = New StringBuilder()
            Dim deptIndex As StringBuilder = New StringBuilder()
            Dim deptID As StringBuilder = New StringBuilder()
            For Each record As DataRowView In TryCast(sender, GridCheckMarksSelection).Selection
                If strDisplayText.ToString().Length > 0 Then
                    strDisplayText.Append(", ")
                    deptIndex.Append(",")
                    deptID.Append(",")
                End If

                Dim r = record.Row
                strDisplayText.Append(r("Ten_mon"))
                deptIndex.Append(r("TT"))
                deptID.Append(r("ID_mon"))
            Next
            TryCast(Me.ActiveControl, GridLookUpEdit).Text = strDisplayText.ToString()
            mID_mon_indexs = deptIndex.ToString()
            mID_mons = deptID.ToString()
        Catch ex As Exception

        End Try
    End Sub

End Class
