' Searches the timetable for classes, teachers or rooms that are busy or free, using filters for
' school year, term, week, date range, session, weekday, period range, department, building and
' class attributes. On load the filter combo boxes are filled from business-layer lookups, and
' changing the term or year reloads the week list through KehoachMonChiTiet_BLL and
' KeHoachTuan_BLL. The search button builds four SQL condition fragments (schedule, class,
' teacher, room) and passes them to the TimKiemThongKeTKB_BLL method that matches the checked
' option button. It then binds the returned DataView to grdViewKetQua and rebuilds the grid
' columns with the matching Format_ method. The export button sends the grid as it is currently
' laid out to Excel.
Imports ESS.Bussines
Imports System.Data
Imports ESSUtility
Imports System.Drawing.Drawing2D
Imports System.Globalization
Imports TorvoLor
''' <summary>
''' One form holds all six search modes. Each mode has a pair: a search call in btnSearch_Click and
''' a Format_ method. A new mode needs both, with column DataPropertyName values that match the
''' result set.
''' </summary>
Public Class frmTimKiem

    ''' <summary>
    ''' Builds the columns for the free-teacher result. btnSearch_Click calls it after setting
    ''' DataSource, so Columns.Clear discards any columns left from an earlier mode or created by
    ''' the binding. The new columns then pick up their values by DataPropertyName, so each name
    ''' must match a column returned by TimKiemGiaoVienRoi exactly.
    ''' </summary>
    Private Sub Format_giaovien_roi()
        grdViewKetQua.Columns.Clear()
        grdViewKetQua.AllowUserToOrderColumns = False
        Dim Ma_cb As New DataGridViewTextBoxColumn
        With Ma_cb
            .DataPropertyName = "Ma_cb"
            .HeaderText = "Mã CB"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 70
        End With
        grdViewKetQua.Columns.Add(Ma_cb)


        Dim Ho_ten As New DataGridViewTextBoxColumn
        With Ho_ten
            .DataPropertyName = "Ho_ten"
            .HeaderText = "Họ tên"
            .Width = 180
        End With
        grdViewKetQua.Columns.Add(Ho_ten)

        Dim Bo_mon As New DataGridViewTextBoxColumn
        With Bo_mon
            .DataPropertyName = "Bo_mon"
            .HeaderText = "Bộ môn"
            ' NullValue "" shows DBNull department values as a blank cell. Ma_cb and Ho_ten have
            ' no such setting, so they fall back to the grid's default null display.
            .DefaultCellStyle.NullValue = ""
            .Width = 150
        End With
        grdViewKetQua.Columns.Add(Bo_mon)


        Dim Hoc_ham As New DataGridViewTextBoxColumn
        With Hoc_ham
            .DataPropertyName = "Hoc_ham"
            .HeaderText = "Học hàm"
            .DefaultCellStyle.NullValue = ""
            .Width = 100
        End With
        grdViewKetQua.Columns.Add(Hoc_ham)


        Dim Hoc_vi As New DataGridViewTextBoxColumn
        With Hoc_vi
            .DataPropertyName = "Hoc_vi"
            .HeaderText = "Học vị"
            .DefaultCellStyle.NullValue = ""
            .Width = 100
        End With
        grdViewKetQua.Columns.Add(Hoc_vi)

        Dim Chuc_vu As New DataGridViewTextBoxColumn
        With Chuc_vu
            .DataPropertyName = "Chuc_vu"
            .HeaderText = "Chức vụ"
            .DefaultCellStyle.NullValue = ""
            .Width = 100
        End With
        grdViewKetQua.Columns.Add(Chuc_vu)
    End Sub

    ''' <summary>
    ''' Column layout for the busy-teacher result from TimKiemGiaoVienDangDay. It lists one row per
    ''' scheduled slot: subject, class, room, session, weekday, period, week and number of periods.
    ''' </summary>
    Private Sub Format_giaovien_ban()
        grdViewKetQua.Columns.Clear()
        grdViewKetQua.AllowUserToOrderColumns = False
        Dim Ma_cb As New DataGridViewTextBoxColumn
        With Ma_cb
            .DataPropertyName = "Ma_cb"
            .HeaderText = "Mã CB"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 100
        End With
        grdViewKetQua.Columns.Add(Ma_cb)


        Dim Ho_ten As New DataGridViewTextBoxColumn
        With Ho_ten
            .DataPropertyName = "Ho_ten"
            .HeaderText = "Họ tên"
            .Width = 150
        End With
        grdViewKetQua.Columns.Add(Ho_ten)

        ' The local variable is Mon_hoc, but the bound data column is Ten_mon. A change to the
        ' query must keep Ten_mon.
        Dim Mon_hoc As New DataGridViewTextBoxColumn
        With Mon_hoc
            .DataPropertyName = "Ten_mon"
            .HeaderText = "Môn học"
            .DefaultCellStyle.NullValue = ""
            .Width = 300
        End With
        grdViewKetQua.Columns.Add(Mon_hoc)

        Dim Ten_lop As New DataGridViewTextBoxColumn
        With Ten_lop
            .DataPropertyName = "Ten_lop"
            .HeaderText = "Tên lớp"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 100
        End With
        grdViewKetQua.Columns.Add(Ten_lop)


        Dim So_phong As New DataGridViewTextBoxColumn
        With So_phong
            .DataPropertyName = "So_phong"
            .HeaderText = "Tên phòng"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 70
        End With
        grdViewKetQua.Columns.Add(So_phong)

        Dim Ca_hoc As New DataGridViewTextBoxColumn
        With Ca_hoc
            .DataPropertyName = "Ca_hoc"
            .HeaderText = "Ca học"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 60
        End With
        grdViewKetQua.Columns.Add(Ca_hoc)


        Dim Thu As New DataGridViewTextBoxColumn
        With Thu
            .DataPropertyName = "Thu"
            .HeaderText = "Thứ"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 30
        End With
        grdViewKetQua.Columns.Add(Thu)

        Dim Tiet As New DataGridViewTextBoxColumn
        With Tiet
            .DataPropertyName = "Tiet"
            .HeaderText = "Cặp tiết"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 50
        End With
        grdViewKetQua.Columns.Add(Tiet)

        Dim Tuan_thu As New DataGridViewTextBoxColumn
        With Tuan_thu
            .DataPropertyName = "Tuan_thu"
            .HeaderText = "Tuần thứ"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 70
        End With
        grdViewKetQua.Columns.Add(Tuan_thu)

        Dim So_tiet As New DataGridViewTextBoxColumn
        With So_tiet
            .DataPropertyName = "So_tiet"
            .HeaderText = "Số tiết"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 50
        End With
        grdViewKetQua.Columns.Add(So_tiet)

    End Sub

    ''' <summary>
    ''' Column layout for the free-room result from TimKiemPhongRoi. So_sv is shown under the
    ''' capacity header, and ID_tang is displayed as the raw floor value without any lookup.
    ''' </summary>
    Private Sub Format_phong_roi()
        grdViewKetQua.Columns.Clear()
        grdViewKetQua.AllowUserToOrderColumns = False
        Dim So_phong As New DataGridViewTextBoxColumn
        With So_phong
            .DataPropertyName = "So_phong"
            .HeaderText = "Số phòng"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 100
        End With
        grdViewKetQua.Columns.Add(So_phong)

        Dim So_sv As New DataGridViewTextBoxColumn
        With So_sv
            .DataPropertyName = "So_sv"
            .HeaderText = "Sức chứa"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 70
        End With
        grdViewKetQua.Columns.Add(So_sv)


        Dim ID_tang As New DataGridViewTextBoxColumn
        With ID_tang
            .DataPropertyName = "ID_tang"
            .HeaderText = "Tầng"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 70
        End With
        grdViewKetQua.Columns.Add(ID_tang)

        Dim Ten_nha As New DataGridViewTextBoxColumn
        With Ten_nha
            .DataPropertyName = "Ten_nha"
            .HeaderText = "Toà nhà"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 100
        End With
        grdViewKetQua.Columns.Add(Ten_nha)

        Dim Ten_loai_phong As New DataGridViewTextBoxColumn
        With Ten_loai_phong
            .DataPropertyName = "Ten_loai_phong"
            .HeaderText = "Loại phòng"
            .DefaultCellStyle.NullValue = ""
            .Width = 200
        End With
        grdViewKetQua.Columns.Add(Ten_loai_phong)

        Dim Thiet_bi As New DataGridViewTextBoxColumn
        With Thiet_bi
            .DataPropertyName = "Thiet_bi"
            .HeaderText = "Thiết bị"
            .DefaultCellStyle.NullValue = ""
            .Width = 300
        End With
        grdViewKetQua.Columns.Add(Thiet_bi)
    End Sub
    ''' <summary>
    ''' Column layout for the busy-room result from TimKiemPhongDangHoc. Ho_ten appears here under
    ''' the teacher header instead of a name header.
    ''' </summary>
    Private Sub Format_phong_ban()
        grdViewKetQua.Columns.Clear()
        grdViewKetQua.AllowUserToOrderColumns = False
        Dim So_phong As New DataGridViewTextBoxColumn
        With So_phong
            .DataPropertyName = "So_phong"
            .HeaderText = "Số phòng"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 120
        End With
        grdViewKetQua.Columns.Add(So_phong)

        Dim ID_tang As New DataGridViewTextBoxColumn
        With ID_tang
            .DataPropertyName = "ID_tang"
            .HeaderText = "Tầng"
            .DefaultCellStyle.NullValue = ""
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 70
        End With
        grdViewKetQua.Columns.Add(ID_tang)


        Dim Ten_nha As New DataGridViewTextBoxColumn
        With Ten_nha
            .DataPropertyName = "Ten_nha"
            .HeaderText = "Toà nhà"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 100
        End With
        grdViewKetQua.Columns.Add(Ten_nha)
        Dim Ten_lop As New DataGridViewTextBoxColumn
        With Ten_lop
            .DataPropertyName = "Ten_lop"
            .HeaderText = "Tên lớp"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 100
        End With
        grdViewKetQua.Columns.Add(Ten_lop)

        Dim Ho_ten As New DataGridViewTextBoxColumn
        With Ho_ten
            .DataPropertyName = "Ho_ten"
            .HeaderText = "Giáo viên"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 120
        End With
        grdViewKetQua.Columns.Add(Ho_ten)

        Dim Ca_hoc As New DataGridViewTextBoxColumn
        With Ca_hoc
            .DataPropertyName = "Ca_hoc"
            .HeaderText = "Ca học"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 60
        End With
        grdViewKetQua.Columns.Add(Ca_hoc)

        Dim Thu As New DataGridViewTextBoxColumn
        With Thu
            .DataPropertyName = "Thu"
            .HeaderText = "Thứ"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 60
        End With

        ' Thu and Tiet are both created before either is added. The grid order follows the Add
        ' calls below, so it runs session, weekday, then period.
        Dim Tiet As New DataGridViewTextBoxColumn
        With Tiet
            .DataPropertyName = "Tiet"
            .HeaderText = "Cặp tiết"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 60
        End With
        grdViewKetQua.Columns.Add(Thu)
        grdViewKetQua.Columns.Add(Tiet)
       
        Dim So_tiet As New DataGridViewTextBoxColumn
        With So_tiet
            .DataPropertyName = "So_tiet"
            .HeaderText = "Số tiết"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 60
        End With
        grdViewKetQua.Columns.Add(So_tiet)
    End Sub
    ''' <summary>
    ''' Column layout for the free-class result from TimKiemLopRoi. It shows only class attributes
    ''' (name, training system, faculty, intake), with no schedule fields.
    ''' </summary>
    Private Sub Format_lop_roi()
        grdViewKetQua.Columns.Clear()
        grdViewKetQua.AllowUserToOrderColumns = False
        Dim Ten_lop As New DataGridViewTextBoxColumn
        With Ten_lop
            .DataPropertyName = "Ten_lop"
            .HeaderText = "Tên lớp"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 150
        End With
        grdViewKetQua.Columns.Add(Ten_lop)


        Dim Ten_he As New DataGridViewTextBoxColumn
        With Ten_he
            .DataPropertyName = "Ten_he"
            .HeaderText = "Hệ đào tạo"
            .Width = 200
        End With
        grdViewKetQua.Columns.Add(Ten_he)

        Dim Ten_khoa As New DataGridViewTextBoxColumn
        With Ten_khoa
            .DataPropertyName = "Ten_khoa"
            .HeaderText = "Tên khoa"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 150
        End With
        grdViewKetQua.Columns.Add(Ten_khoa)

        Dim Khoa_hoc As New DataGridViewTextBoxColumn
        With Khoa_hoc
            .DataPropertyName = "Khoa_hoc"
            .HeaderText = "Khóa học"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 70
        End With
        grdViewKetQua.Columns.Add(Khoa_hoc)

    End Sub
    ''' <summary>
    ''' Column layout for the busy-class result from TimKiemLopDangHoc. Ten_lop is the only column
    ''' here given a Name, so it is the only one reachable as Columns("Ten_lop"). The others have
    ''' empty names and can only be reached by index.
    ''' </summary>
    Private Sub Format_lop_ban()
        grdViewKetQua.Columns.Clear()
        grdViewKetQua.AllowUserToOrderColumns = False
        Dim Ten_lop As New DataGridViewTextBoxColumn
        With Ten_lop
            .Name = "Ten_lop"
            .DataPropertyName = "Ten_lop"
            .HeaderText = "Tên lớp"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 120
        End With
        grdViewKetQua.Columns.Add(Ten_lop)
        Dim Ten_mon As New DataGridViewTextBoxColumn
        With Ten_mon
            .DataPropertyName = "Ten_mon"
            .HeaderText = "Tên môn"
            .Width = 300
        End With
        grdViewKetQua.Columns.Add(Ten_mon)

        Dim Ho_ten As New DataGridViewTextBoxColumn
        With Ho_ten
            .DataPropertyName = "Ho_ten"
            .HeaderText = "Giáo viên"
            .DefaultCellStyle.NullValue = ""
            .Width = 120
        End With
        grdViewKetQua.Columns.Add(Ho_ten)

        Dim So_phong As New DataGridViewTextBoxColumn
        With So_phong
            .DataPropertyName = "So_phong"
            .HeaderText = "Phòng học"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 100
        End With
        grdViewKetQua.Columns.Add(So_phong)

        Dim Ca_hoc As New DataGridViewTextBoxColumn
        With Ca_hoc
            .DataPropertyName = "Ca_hoc"
            .HeaderText = "Ca học"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 60
        End With
        grdViewKetQua.Columns.Add(Ca_hoc)
        Dim Tuan_thu As New DataGridViewTextBoxColumn
        With Tuan_thu
            .DataPropertyName = "Tuan_thu"
            .HeaderText = "Tuần thứ"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 60
        End With
        grdViewKetQua.Columns.Add(Tuan_thu)

        Dim Thu As New DataGridViewTextBoxColumn
        With Thu
            .DataPropertyName = "Thu"
            .HeaderText = "Thứ"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 50
        End With
        grdViewKetQua.Columns.Add(Thu)

        Dim Tiet As New DataGridViewTextBoxColumn
        With Tiet
            .DataPropertyName = "Tiet"
            .HeaderText = "Cặp tiết"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 60
        End With
        grdViewKetQua.Columns.Add(Tiet)

        Dim So_tiet As New DataGridViewTextBoxColumn
        With So_tiet
            .DataPropertyName = "So_tiet"
            .HeaderText = "Số tiết"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.NullValue = ""
            .Width = 50
        End With
        grdViewKetQua.Columns.Add(So_tiet)

    End Sub

    ''' <summary>
    ''' Fills every filter combo once when the form loads. Each lookup result goes straight into one
    ''' combo, and dt is reassigned each time. An exception from any lookup skips the fills after
    ''' it, and its message is passed to Thongbao, so later combos can stay empty.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Dim clsDanhMuc As New DanhMuc_Bussines
            Dim objLop As New Lop_BLL
            Dim objKeHoach As New KeHoachLop_BLL
            Dim dt As New DataTable
            ' Year items carry ID_kh as the value and Nam_hoc as the text. btnSearch_Click appends
            ' that value to the ID_kh condition, and the term/year handler converts it with CInt.
            dt = objKeHoach.Load_KeHoachNam_List
            FillCombo(cmbNam_hoc, dt, "ID_kh", "Nam_hoc")
            dt = objLop.He_dao_tao
            FillCombo(cmbID_he, dt)
            dt = objLop.Khoa
            FillCombo(cmbID_khoa, dt)
            ' Khoa_hocs is a local helper. The other lists come from Lop_BLL and from DanhMuc_Load
            ' with a table name, key column and text column.
            dt = Khoa_hocs()
            FillCombo(cmbKhoa_hoc, dt)
            ' These two combos use DanhMuc_Load keyed by ID_bm and ID_nha. Their values become the
            ' m.ID_bm and p.ID_nha conditions in the search.
            dt = clsDanhMuc.DanhMuc_Load("dmBoMon", "ID_bm", "Bo_mon")
            FillCombo(cmbID_bm, dt)
            dt = clsDanhMuc.DanhMuc_Load("dmToaNha", "ID_nha", "Ten_nha")
            FillCombo(cmbID_nha, dt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when Trangthai is 0 and a school year is selected. For any other
    ''' Trangthai, btnFlg keeps its default False, so the result is False without a message.
    ''' </summary>
    Function Check_Valid(ByVal Trangthai As Integer) As Boolean
        Dim btnFlg As Boolean
        Dim ctrl As System.Windows.Forms.Control = Nothing
        If Trangthai = 0 Then
            btnFlg = True
            If cmbNam_hoc.SelectedIndex = -1 Then
                Thongbao("Bạn phải nhập năm học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                btnFlg = False
            End If
        End If
        Return btnFlg
    End Function

    ''' <summary>
    ''' Gate for the term/year selection handler. It is set to True before LoadComboBox runs, so any
    ''' selection changes raised while the combos are being filled already pass this gate.
    ''' </summary>
    Dim Loader As Boolean = False
    Private Sub frmTimKiem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Loader = True
        LoadComboBox()
        SetUpDataGridView(grdViewKetQua)
    End Sub
    ''' <summary>
    ''' Paints the form background as a vertical gradient. The 90-degree angle runs from gBgColor1
    ''' at the top to gBgColor2 at the bottom. The brush is created and disposed on every paint, so
    ''' nothing is held between repaints.
    ''' </summary>
    Private Sub frmTimKiem_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Dim br As Brush = New LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub

    Private Sub frmTimKiem_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Only the Delete key is handled. The whole form is passed to HandleCombo_Delkey, not a
        ' single control.
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
    ''' <summary>
    ''' Week range shared by the two calls in the term/year handler. When the term or year text is
    ''' empty, the first call is skipped, so the second call receives whatever values remain from an
    ''' earlier run (zero at start).
    ''' </summary>
    Dim Tu_tuan As Integer
    Dim Den_tuan As Integer
    ''' <summary>
    ''' Despite its name, this handles cmbHoc_ky and cmbNam_hoc. It reloads the week combo for the
    ''' chosen year and term, then copies both selections into the global getGlobalHocKy and
    ''' getGlobalNamHoc.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            If Loader = True Then
                ' The plan lookup runs only when both texts are non-empty. CInt on term text that
                ' is not numeric throws, and the Catch below reports it.
                If cmbHoc_ky.Text <> "" And cmbNam_hoc.Text <> "" Then
                    Dim objKeHoachMonChuyenNganh As New KehoachMonChiTiet_BLL
                    ' The year is passed here as its display text. The week-list call below passes
                    ' it as the ID_kh value, so the two calls take different identifiers for the
                    ' same year.
                    objKeHoachMonChuyenNganh.Load_PLAN_KeHoachKy(CInt(cmbHoc_ky.Text), cmbNam_hoc.Text, Tu_tuan, Den_tuan)
                End If
                Dim obj As New KeHoachTuan_BLL
                Dim dt As New DataTable
                ' The term number here is the item position plus one. Picking the second term item
                ' gives SelectedIndex 1 and term 2. With no term selected, SelectedIndex -1 gives
                ' 0. This call runs even when the lookup above was skipped.
                dt = obj.Load_KeHoachTuanChiTiet_List(CInt(cmbNam_hoc.SelectedValue), cmbHoc_ky.SelectedIndex + 1, Tu_tuan, Den_tuan)
                ' Week items carry ID_kh_tuan as the value. btnSearch_Click filters on
                ' sk.ID_kh_tuan with that value.
                FillCombo(cmbTuan_thu, dt, "ID_kh_tuan", "Ten_tuan")
                getGlobalHocKy = CInt(cmbHoc_ky.SelectedValue)
                getGlobalNamHoc = CStr(cmbNam_hoc.SelectedValue)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Compares the dates only when both pickers are checked, so a single bound is always accepted.
    ''' The test is strict, so equal start and end values pass.
    ''' </summary>
    Private Function CheckValiDate() As Boolean
        If dtpTu_ngay.Checked And dtpDen_ngay.Checked Then
            If dtpTu_ngay.Value > dtpDen_ngay.Value Then
                Thongbao("Bạn phải nhập từ ngày nhỏ hơn đến ngày!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                dtpTu_ngay.Focus()
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Each filter only adds to a condition string when set. The strings start as "1=1", so every
    ''' added clause can begin with " AND " and an empty group stays a valid condition. The
    ''' fragments use the aliases ID_kh, sk, t, m, gv, p and l, so the queries in
    ''' TimKiemThongKeTKB_BLL that embed them must use the same aliases.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTimKiem.Click
        If CheckValiDate() = False Then Exit Sub
        Dim sql As String
        Dim dk_lop As String
        Dim dk_gv As String
        Dim dk_pho As String
      
        Dim obj As New TimKiemThongKeTKB_BLL
        Dim dk_tkb As String = "1=1"
        dk_lop = "1=1"
        dk_gv = "1=1"
        dk_pho = "1=1"
        ' Only a positive selected year value adds the condition. The comparison is done on the
        ' Object SelectedValue.
        If cmbNam_hoc.SelectedValue > 0 Then
            dk_tkb = dk_tkb + " AND ID_kh=" + cmbNam_hoc.SelectedValue.ToString
        End If
        If cmbCa.SelectedIndex >= 0 Then
            ' Session, weekday and period filters use the item position, not a stored value. The
            ' database codes must therefore equal the list order: the third session item produces
            ' "sk.Ca_hoc=2".
            dk_tkb = dk_tkb + " AND sk.Ca_hoc=" + cmbCa.SelectedIndex.ToString
        End If
        If dtpTu_ngay.Checked = True Then
            ' The date is written in an invariant ISO-style format (yyyy-MM-ddTHH:mm:ss) inside
            ' quotes, so the literal does not depend on the user's regional settings. The start
            ' bound is applied to t.Tu_ngay and the end bound to t.Den_ngay.
            dk_tkb = dk_tkb + " AND t.Tu_ngay>='" + dtpTu_ngay.Value.ToString("yyyy-MM-dd'T'HH:mm:ss", CultureInfo.InvariantCulture) + "'"
        End If
        If dtpDen_ngay.Checked = True Then
            dk_tkb = dk_tkb + " AND t.Den_ngay<='" + dtpDen_ngay.Value.ToString("yyyy-MM-dd'T'HH:mm:ss", CultureInfo.InvariantCulture) + "'"
        End If
        ' This uses the ID_kh_tuan value loaded into the week combo by the term/year handler. If
        ' no term or year has been chosen, the week list may be empty and this condition is left
        ' out.
        If cmbTuan_thu.SelectedValue > 0 Then
            dk_tkb = dk_tkb + " AND sk.ID_kh_tuan=" + cmbTuan_thu.SelectedValue.ToString
        End If
        If cmbThu.SelectedIndex >= 0 Then
            dk_tkb = dk_tkb + " AND Thu=" + cmbThu.SelectedIndex.ToString
        End If
        If cmbTu_tiet.SelectedIndex >= 0 Then
            ' The period range is inclusive at both ends. Picking items 2 and 4 gives "Tiet>=2 AND
            ' Tiet<=4". If the start is after the end, the condition matches nothing, because
            ' there is no check for that order.
            dk_tkb = dk_tkb + " AND Tiet>=" + cmbTu_tiet.SelectedIndex.ToString
        End If
        If cmbDen_tiet.SelectedIndex >= 0 Then
            dk_tkb = dk_tkb + " AND Tiet<=" + cmbDen_tiet.SelectedIndex.ToString
        End If

        '-----------------điều kiện giáo viên-------------------'
        If cmbID_bm.SelectedValue > 0 Then
            dk_gv = dk_gv + " AND m.ID_bm=" + cmbID_bm.SelectedValue.ToString
        End If
        If txtHo_ten.Text <> "" Then
            ' The name match is a substring LIKE. Each single quote is doubled so the typed text
            ' stays inside the literal: "a'b" becomes N'%a''b%'. The N prefix keeps Vietnamese
            ' characters as Unicode.
            dk_gv = dk_gv + " AND gv.Ho_ten LIKE N'%" + txtHo_ten.Text.Replace("'", "''") + "%'"
        End If
        '-------------------Điều kiện Phòng-------------'
        If cmbID_nha.SelectedValue > 0 Then
            dk_pho = dk_pho + " AND p.ID_nha=" + cmbID_nha.SelectedValue.ToString
        End If
        If txtSo_phong.Text <> "" Then
            ' The room number must match exactly, unlike the teacher name. It gets the same quote
            ' doubling and N prefix.
            dk_pho = dk_pho + " AND p.So_phong = N'" + txtSo_phong.Text.Replace("'", "''") + "'"
        End If
        '----------------điều kiện lớp-----------------------'
        If cmbID_he.SelectedValue > 0 Then
            dk_lop = dk_lop + " AND l.ID_he=" + cmbID_he.SelectedValue.ToString
        End If
        If cmbID_khoa.SelectedValue > 0 Then
            dk_lop = dk_lop + " AND l.ID_khoa=" + cmbID_khoa.SelectedValue.ToString
        End If
        If cmbKhoa_hoc.SelectedValue > 0 Then
            ' Faculty and intake use SelectedValue, unlike the index-based schedule filters, so
            ' these codes come from the loaded lookup data.
            dk_lop = dk_lop + " AND l.Khoa_hoc=" + cmbKhoa_hoc.SelectedValue.ToString

        End If


        ' Each option button is tested on its own. The last matching block decides what the grid
        ' shows, and with none checked the grid is left unchanged.
        Dim dv As DataView
        If optLop_ban.Checked Then
            ' Busy modes join all four groups into one condition. With only year 5 chosen, this
            ' gives "1=1 AND ID_kh=5 AND 1=1 AND 1=1 AND 1=1".
            sql = dk_tkb + " AND " + dk_lop + " AND " + dk_gv + " AND " + dk_pho
            dv = obj.TimKiemLopDangHoc(sql).DefaultView
            grdViewKetQua.DataSource = dv
            ' The integer count is converted implicitly to text for the label. It counts the rows
            ' in the DataView, so it matches the rows bound to the grid.
            lblSo_banghi.Text = dv.Count
            Format_lop_ban()
        End If
        If optLop_roi.Checked Then
            ' Free modes pass the schedule condition and only their own group as separate
            ' arguments. Teacher and room filters therefore have no effect on the free-class
            ' search, and the same pattern holds for the other free modes.
            dv = obj.TimKiemLopRoi(dk_tkb, dk_lop).DefaultView
            grdViewKetQua.DataSource = dv
            lblSo_banghi.Text = dv.Count
            Format_lop_roi()
        End If
        If optGiao_vien_ban.Checked Then
            sql = dk_tkb + " AND " + dk_lop + " AND " + dk_gv + " AND " + dk_pho
            dv = obj.TimKiemGiaoVienDangDay(sql).DefaultView
            grdViewKetQua.DataSource = dv
            lblSo_banghi.Text = dv.Count
            Format_giaovien_ban()
        End If
        If optGiao_vien_roi.Checked Then
            dv = obj.TimKiemGiaoVienRoi(dk_tkb, dk_gv).DefaultView
            grdViewKetQua.DataSource = dv
            lblSo_banghi.Text = dv.Count
            Format_giaovien_roi()
        End If

        If optPhong_hoc_ban.Checked Then
            sql = dk_tkb + " AND " + dk_lop + " AND " + dk_gv + " AND " + dk_pho
            dv = obj.TimKiemPhongDangHoc(sql).DefaultView
            grdViewKetQua.DataSource = dv
            lblSo_banghi.Text = dv.Count
            Format_phong_ban()
        End If
        If optPhong_hoc_roi.Checked Then
            dv = obj.TimKiemPhongRoi(dk_tkb, dk_pho).DefaultView
            grdViewKetQua.DataSource = dv
            lblSo_banghi.Text = dv.Count
            Format_phong_roi()
        End If

    End Sub

    ''' <summary>
    ''' Resets the filters and unbinds the grid. The option buttons and the current grid columns are
    ''' kept, so the last layout stays visible with no rows.
    ''' </summary>
    Private Sub btnNew_search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTimMoi.Click
        txtHo_ten.Text = ""
        txtSo_phong.Text = ""
        dtpDen_ngay.Checked = False
        dtpTu_ngay.Checked = False
        cmbTuan_thu.SelectedIndex = -1
        cmbTu_tiet.SelectedIndex = -1
        cmbDen_tiet.SelectedIndex = -1
        cmbCa.SelectedIndex = -1
        cmbThu.SelectedIndex = -1
        cmbID_bm.SelectedIndex = -1
        cmbKhoa_hoc.SelectedIndex = -1
        cmbID_nha.SelectedIndex = -1
        cmbID_khoa.SelectedIndex = -1
        cmbID_he.SelectedIndex = -1
        ' When they held a selection, clearing term and year raises the term/year handler. Loader
        ' is already True, so the week list is reloaded after cmbTuan_thu was cleared above.
        cmbHoc_ky.SelectedIndex = -1
        cmbNam_hoc.SelectedIndex = -1
        cmbID_khoa.SelectedIndex = -1
        grdViewKetQua.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' The wait cursor is restored after the Try block, so it is reset even when the export raises
    ''' an exception, because the Catch only reports the message.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Cursor = Cursors.WaitCursor
        Try
            Dim objExportCommon As New ExportCommon
            Dim strNode As String
            If optGiao_vien_roi.Checked Then
                strNode = "DANH SÁCH GIÁO VIÊN KHÔNG THAM GIA GIẢNG DẠY"
            End If
            If optGiao_vien_ban.Checked Then
                strNode = "DANH SÁCH GIÁO VIÊN THAM GIA GIẢNG DẠY"
            End If
            If optPhong_hoc_ban.Checked Then
                strNode = "DANH SÁCH PHÒNG HỌC ĐANG BẬN"
            End If
            If optPhong_hoc_roi.Checked Then
                strNode = "DANH SÁCH PHÒNG HỌC ĐANG RỖI"
            End If
            If optLop_ban.Checked Then
                strNode = "DANH SÁCH LỚP ĐANG HỌC TRÊN GIẢNG ĐƯỜNG"
            End If
            If optLop_roi.Checked Then
                strNode = "DANH SÁCH LỚP KHÔNG HỌC TRÊN GIẢNG ĐƯỜNG"
            End If
            If optGiao_vien_ban.Checked Then
                strNode = "DANH SÁCH GIÁO VIÊN THAM GIA GIẢNG DẠY"
            End If
            ' The export reads from grdViewKetQua itself, so the workbook follows the columns and
            ' headers built by the last Format_ call and the rows currently bound.
            objExportCommon.ExportFromDataGridViewToExcel(grdViewKetQua, Nothing, 1, 1, "Arial", 10)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Cursor = Cursors.Default
    End Sub


End Class
