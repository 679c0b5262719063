''' <summary>
''' Shows a list of students passed in by the caller as a DataTable, and can export that list to
''' Excel under a heading. The constructor only stores the table and a title. The Load handler
''' builds seven fixed grid columns first and then binds the table, so only table columns named by a
''' column's DataPropertyName appear. The title is used nowhere on screen; it becomes the second
''' heading row of the export. The export reads from the grid, not from the table, so it reflects
''' what the grid currently holds.
''' </summary>
Public Class lorlaVia_KiemTraRangBuocSinhVien_DanhSach
    ''' <summary>
    ''' Must not be Nothing, because the Load handler reads its Rows without a check.
    ''' </summary>
    Dim dt As DataTable
    ''' <summary>
    ''' Used only by the export, where it is upper-cased into the second heading row.
    ''' </summary>
    Dim sTitle As String = ""
    Public Sub New(_dt As DataTable, _sTitle As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        dt = _dt
        sTitle = _sTitle
    End Sub

    Private Sub lorlaVia_KiemTraRangBuocSinhVien_DanhSach_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormatGridview()
        ' An empty table is never bound, so the grid shows just the seven headers with no rows.
        If dt.Rows.Count > 0 Then
            grdDanhSachRB.DataSource = dt
        End If
    End Sub

    Private Sub FormatGridview()
        grdDanhSachRB.ReadOnly = False
        grdDanhSachRB.AllowUserToAddRows = False
        grdDanhSachRB.AllowUserToDeleteRows = False
        ' Without this, binding would add a column for every DataTable column next to the ones
        ' built below.
        grdDanhSachRB.AutoGenerateColumns = False
        grdDanhSachRB.AutoResizeColumns()
        'Cột 0
        Dim colID_sv As New DataGridViewTextBoxColumn

        With colID_sv
            .HeaderText = "ID_sv"
            .DataPropertyName = ("ID_sv")
            ' Stays bound but hidden, so each grid row still carries the student id without
            ' showing it.
            .Visible = False
            .Width = 60
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        'Cột 1
        Dim colMa_sv As New DataGridViewTextBoxColumn

        With colMa_sv
            .HeaderText = "Mã SV"
            .DataPropertyName = ("Ma_sv")
            .Visible = True
            .Width = 90
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        'Cột 2
        Dim colHo_ten As New DataGridViewTextBoxColumn

        With colHo_ten
            .HeaderText = "Họ tên"
            .DataPropertyName = ("Ho_ten")
            .Visible = True
            .Width = 200
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        'Cột 3
        Dim colTen_lop As New DataGridViewTextBoxColumn

        With colTen_lop
            .HeaderText = "Lớp"
            .DataPropertyName = ("Ten_lop")
            .Visible = True
            .Width = 70
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        'Cột 4
        Dim colTen_khoa As New DataGridViewTextBoxColumn

        With colTen_khoa
            .HeaderText = "Tên khoa"
            .DataPropertyName = ("Ten_khoa")
            .Visible = True
            .Width = 150
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        'Cột 5
        Dim colKhoa_hoc As New DataGridViewTextBoxColumn

        With colKhoa_hoc
            .HeaderText = "Khóa"
            .DataPropertyName = ("Khoa_hoc")
            .Visible = True
            .Width = 60
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        'Cột 6
        Dim colGhi_chu As New DataGridViewTextBoxColumn

        With colGhi_chu
            .HeaderText = "Ghi chú"
            .DataPropertyName = ("Ghi_chu")
            .Visible = True
            .Width = 200
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
        End With

        ' Clearing first means repeated calls never duplicate columns; the Add order below is the
        ' display order.
        grdDanhSachRB.Columns.Clear()
        With grdDanhSachRB.Columns
            .Add(colID_sv)
            .Add(colMa_sv)
            .Add(colHo_ten)
            .Add(colTen_lop)
            .Add(colTen_khoa)
            .Add(colKhoa_hoc)
            .Add(colGhi_chu)
        End With
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdExportExcel_Click(sender As Object, e As EventArgs) Handles cmdExportExcel.Click
        ' The cursor is reset after End Try rather than inside Try, so it is restored both on
        ' success and after a caught exception.
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim obj As New ESSUtility.ExportCommon
            Dim Mylist As New ArrayList
            ' Each heading row gets a pair of cell references, its text, a font and a colour; this
            ' fixed text goes first with 14-point Arial, the caller's title second with 12-point
            ' Arial.
            Dim t1 As New ESSUtility.XlsCommon("B1", "F1", "DANH SÁCH SINH VIÊN ĐĂNG KÝ KHÔNG THỎA MÃN ĐIỀU KIỆN RÀNG BUỘC Học phần", New Font("Arial", 14, FontStyle.Regular), Color.Black)
            Mylist.Add(t1)
            Dim t2 As New ESSUtility.XlsCommon("B2", "F2", sTitle.ToUpper, New Font("Arial", 12, FontStyle.Regular), Color.Black)
            Mylist.Add(t2)
            ' The grid and the ordered heading list are handed over together, with Arial at size
            ' 10 as the last two arguments.
            obj.ExportFromDataGridViewToExcel(grdDanhSachRB, Mylist, 4, 1, "Arial", 10)
        Catch ex As Exception
            ' Any failure during export is shown to the user as a message instead of being raised
            ' further.
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
End Class
