' A dialog for choosing the credit class that students will be moved into from a source class of
' the same subject. The caller passes in a view of classes, the subject and source class IDs and
' the source class's registration count. On load, the view is filtered to the other classes of
' that subject and shown in a grid with a tick column. The Add button takes the first ticked row,
' checks that class's timetable and capacity with the user, and then closes. After closing, the
' caller reads Save and ID_lop_tc_den to learn whether a class was picked and which one.
Imports DevExpress.XtraEditors.Controls
Imports ESS.Bussines
Imports ESSConnect
Public Class lorlaVia_ThongKeDangKyTinChiChonLop
    ''' <summary>
    ''' This is the caller's own DataView. Load overwrites its RowFilter, so the caller's view stays
    ''' filtered after the dialog closes.
    ''' </summary>
    Private mdvLopTC As DataView
    Private mID_mon_tc As Integer = 0
    Private mID_lop_tc_tu As Integer = 0
    ''' <summary>
    ''' Destination class ID; 0 means none was chosen. Only cmdAdd sets it to a real ID, and
    ''' cmdClose resets it.
    ''' </summary>
    Private mID_lop_tc_den As Integer = 0
    ''' <summary>
    ''' Registration count of the source class as given by the caller. It is added to the
    ''' destination's count in the capacity check.
    ''' </summary>
    Private mSo_sv_dang_ky As Integer = 0
    Private mKy_dang_ky As Integer
    Private mThu As Integer = -1
    Private mTiet As Integer = -1
    ''' <summary>
    ''' Becomes True only when the user confirms a destination in cmdAdd. It is exposed as Save.
    ''' </summary>
    Private mOK As Boolean = False
    Public Sub New(ByVal Ky_dang_ky As Integer, ByVal dvLopTC As DataView, ByVal ID_mon_tc As Integer, ByVal ID_lop_tc_tu As Integer, ByVal So_sv_dang_ky As Integer, ByVal thu As Integer, ByVal tiet As Integer)
        ' This call is required by the designer.
        InitializeComponent()
        mdvLopTC = dvLopTC
        mID_mon_tc = ID_mon_tc
        mID_lop_tc_tu = ID_lop_tc_tu
        mSo_sv_dang_ky = So_sv_dang_ky
        mKy_dang_ky = Ky_dang_ky
        mThu = thu
        mTiet = tiet

    End Sub

    Private Sub lorlaVia_ThongKeDangKyTinChiChonLop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With subject 12 and source class 40, the filter is "ID_mon_tc=12 AND ID_lop_tc<>40".
        ' This lists every other class of the same subject and never the source class itself.
        mdvLopTC.RowFilter = "ID_mon_tc=" + mID_mon_tc.ToString + " AND ID_lop_tc<>" + mID_lop_tc_tu.ToString
        grdLopTinChi.DataSource = mdvLopTC
        Call SetUpDataGridView(grdLopTinChi)
        ' This must follow the DataSource assignment: it clears the columns generated by binding
        ' and replaces them with the fixed set below.
        Call FormatDataGridView()
    End Sub
    Private Sub lorlaVia_ThongKeDangKyTinChiChonLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim Brush As Brush
        ' Fills the whole form with a vertical gradient, 90 degrees, from gBgColor1 to gBgColor2.
        ' The brush is disposed straight after use.
        Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(Brush, 0, 0, Me.Width, Me.Height)
        Brush.Dispose()
    End Sub


    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Dim sSQL As String
            Dim i As Integer
            Dim ObjLopTinChi As LopTinChi_Bussines = New LopTinChi_Bussines
            Dim dvLopTC As DataView
            Dim So_sv_toi_da As Integer
            Dim So_sv_dang_ky As Integer


            ' This is the same filtered view bound in Load, so its Chon values carry the user's
            ' ticks from the grid.
            dvLopTC = grdLopTinChi.DataSource
            ' Both results are reset first so that a cancelled or failed attempt leaves no stale
            ' choice for the caller.
            mID_lop_tc_den = 0
            mOK = False
            ' Only the first ticked row in view order is used; any other ticked rows are ignored.
            For i = 0 To dvLopTC.Count - 1
                If dvLopTC(i)("Chon") Then
                    mID_lop_tc_den = dvLopTC(i)("ID_lop_tc")
                    So_sv_toi_da = dvLopTC(i)("So_sv_max")
                    So_sv_dang_ky = dvLopTC(i)("So_sv_dang_ky")
                    Exit For
                End If
            Next
            ' A positive ID means a row was ticked; otherwise the user is asked to pick one.
            If mID_lop_tc_den > 0 Then
                'KIEM TRA THOI KHOA BIEU
                'Thời khoa biểu
                Dim sqlTKB As String = "Select * FROM PLAN_SuKiensTinChi_TC WHERE ID_lop_tc=" & mID_lop_tc_den
                ' Loads every timetable event of the destination class, one row each.
                Dim dtTKB As DataTable = Connect.SelectTable(sqlTKB)
                For Each row As DataRow In dtTKB.Rows
                    ' Day, period and period count that are not numeric are passed on as -1.
                    Dim Thu As Integer = IIf(IsNumeric(row("thu")), row("thu"), -1)
                    Dim Tiet As Integer = IIf(IsNumeric(row("tiet")), row("tiet"), -1)
                    Dim so_tiet As Integer = IIf(IsNumeric(row("so_tiet")), row("so_tiet"), -1)
                    Dim tu_tuan As Date = Convert.ToDateTime(row("Tu_ngay"))
                    Dim den_tuan As Date = Convert.ToDateTime(row("Den_ngay"))
                    ' Each destination event is checked against the source class over its date
                    ' range. A False result is treated as a clash. At the first clash the user
                    ' decides: No aborts, Yes skips checking the remaining events and goes on.
                    If Not (ObjLopTinChi.KiemTra_TKB_Lop(tu_tuan, den_tuan, mID_mon_tc, mID_lop_tc_tu, Thu, Tiet, so_tiet)) Then
                        If Thongbao("Có một số sinh viên bị trùng TKB khi chuyển đến lớp mới. Bạn có chuyển những sinh viên không bị trùng TKB không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo") = MsgBoxResult.No Then
                            Exit Sub
                        Else
                            Exit For
                        End If
                    End If
                Next

                If Thongbao("Chắc chắn bạn chọn lớp này để chuyển sinh viên sang không ?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Thông báo") = MsgBoxResult.Yes Then
                    ' Example: the destination has 30 registered with a maximum of 40, and the
                    ' source brings 15. Since 45 > 40, the user must explicitly allow the
                    ' overflow, or the method exits with mOK still False.
                    If So_sv_dang_ky + mSo_sv_dang_ky > So_sv_toi_da Then
                        If Thongbao("Tổng số sinh viên của cả hai lớp khi chuyển vượt quá số sinh viên tối đa của lớp chuyển đến.Bạn có cho phép chuyển không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo") = MsgBoxResult.Yes Then

                        Else
                            Exit Sub
                        End If

                    End If
                    ' This is the only place that sets mOK to True, after every confirmation has
                    ' been given.
                    mOK = True
                    Me.Close()
                End If
            Else
                Thongbao("Bạn hãy chọn một lớp tín chỉ để chuyển sinh viên", MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            ' Any exception is only shown as a message. mOK stays False, so the caller sees no
            ' choice.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Closing without choosing clears the result so the caller does not act on it.
        mID_lop_tc_den = 0
        mOK = False
        Me.Close()
    End Sub
    Public ReadOnly Property ID_lop_tc_den() As Integer
        Get
            Return mID_lop_tc_den

        End Get
    End Property
    ''' <summary>
    ''' Returns the count passed to the constructor, not the destination class's count.
    ''' </summary>
    Public ReadOnly Property So_sv_dang_ky() As Integer
        Get
            Return mSo_sv_dang_ky
        End Get
    End Property
    Public ReadOnly Property Save() As Boolean
        Get
            Return mOK
        End Get
    End Property
    Private Sub FormatDataGridView()
        Try
            With grdLopTinChi
                ' Removes the columns generated by data binding, so only the seven columns below
                ' are shown.
                .Columns.Clear()
                .AllowUserToOrderColumns = False
                'Chon
                Dim ColChon As New DataGridViewCheckBoxColumn
                With ColChon
                    .Name = "Chon"
                    .DataPropertyName = "Chon"
                    .HeaderText = "Chọn"
                    .Width = 50
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ' An empty NullValue lets rows whose Chon is null display without a value.
                    .DefaultCellStyle.NullValue = ""

                    .ReadOnly = False
                End With
                .Columns.Add(ColChon)
   
                'Ten_lop
                Dim colLop_tc As New DataGridViewTextBoxColumn
                With colLop_tc
                    .Name = "Ten_lop"
                    .DataPropertyName = "Ten_lop"
                    .HeaderText = "Lớp/ nhóm"
                    .Width = 140
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .ReadOnly = True
                End With
                .Columns.Add(colLop_tc)
                'Ten_mon
                Dim colTen_mon As New DataGridViewTextBoxColumn
                With colTen_mon
                    .Name = "Ten_mon"
                    .DataPropertyName = "Ten_mon"
                    .HeaderText = "Tên học phần"
                    .Width = 250
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                .Columns.Add(colTen_mon)
                'So_hoc_trinh
                Dim colSo_ht As New DataGridViewTextBoxColumn
                With colSo_ht
                    .Name = "So_hoc_trinh"
                    .DataPropertyName = "So_hoc_trinh"
                    .HeaderText = "Số tc"
                    .Width = 40
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                .Columns.Add(colSo_ht)
                'So_sv_dang_ky
                Dim colSo_sv_dang_ky As New DataGridViewTextBoxColumn
                With colSo_sv_dang_ky
                    .Name = "So_sv_dang_ky"
                    .DataPropertyName = "So_sv_dang_ky"
                    .HeaderText = "Số sv đăng ký"
                    .Width = 80
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                .Columns.Add(colSo_sv_dang_ky)
                'So_sv_min
                Dim colSo_sv_min As New DataGridViewTextBoxColumn
                With colSo_sv_min
                    .Name = "So_sv_min"
                    .DataPropertyName = "So_sv_min"
                    .HeaderText = "Số sv tối thiểu"
                    .Width = 80
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                .Columns.Add(colSo_sv_min)
                'So_sv_max
                Dim colSo_sv_max As New DataGridViewTextBoxColumn
                With colSo_sv_max
                    ' So_sv_max is the limit that cmdAdd compares the combined student count
                    ' against.
                    .Name = "So_sv_max"
                    .DataPropertyName = "So_sv_max"
                    .HeaderText = "Số sv tối đa"
                    .Width = 80
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                .Columns.Add(colSo_sv_max)
            End With
        Catch ex As Exception
            ' A failure here is reported to the user without stopping the form from loading.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
End Class
