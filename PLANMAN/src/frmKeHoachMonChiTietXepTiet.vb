' A modal dialog for editing each course's periods per week in a grid. The caller passes a
' DataTable through a ShowDialog overload, and Load builds the columns and binds that table. Every
' cell edit re-sums the per-week columns into two labels. Save commits the open editor, replaces
' dtKH with a copy of the grid's rows and sets OK to True, so the caller reads OK and then dtKH
' once ShowDialog returns.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils

Public Class frmKeHoachMonChiTietXepTiet
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Backing field for OK. It stays False unless Save is clicked, so closing the window any other
    ''' way reports no change.
    ''' </summary>
    Dim mOK As Boolean = False
    ''' <summary>
    ''' Set only by the second ShowDialog overload, before the form loads. FormatDataGridView reads
    ''' it during Load to choose the column layout.
    ''' </summary>
    Dim misXepTongTiet As Boolean = False


    Private mdtKH As DataTable

    Public Overloads Sub ShowDialog(ByVal dtKH As DataTable)
        Me.mdtKH = dtKH
        MyBase.ShowDialog()
    End Sub
    ''' <summary>
    ''' Blocks until the form closes and returns nothing. The result is read from OK and dtKH
    ''' instead.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal dtKH As DataTable, isXepTongTiet As Boolean)
        Me.mdtKH = dtKH
        Me.misXepTongTiet = isXepTongTiet
        MyBase.ShowDialog()
    End Sub

    ''' <summary>
    ''' Column FieldNames must match the column names of the table passed in, or those cells stay
    ''' empty.
    ''' </summary>
    Private Sub FormatDataGridView()
        Me.grcDanhSach.DataSource = Nothing
        Me.grvDanhSach.Columns.Clear()
        With Me
            CreateGridColumn("STT", "STT_mon", grvDanhSach, HorzAlignment.Center, True)
            CreateGridColumn("Tên học phần", "Ten_mon", grvDanhSach, HorzAlignment.Near, True)
            CreateGridColumn("Tín chỉ", "So_hoc_trinh", grvDanhSach, HorzAlignment.Center, True)
            Dim colTong_ly_thuyet As GridColumn
            Dim colTong_thuc_hanh As GridColumn
            Dim colTong_so As GridColumn
            Dim colSo_ly_thuyet As GridColumn
            Dim colSo_thuc_hanh As GridColumn
            colTong_ly_thuyet = CreateGridColumn("Lý thuyết", "Tong_so_ly_thuyet", grvDanhSach, HorzAlignment.Center, True)
            colTong_thuc_hanh = CreateGridColumn("Thực hành", "Tong_so_thuc_hanh", grvDanhSach, HorzAlignment.Center, True)
            colTong_so = CreateGridColumn("Tổng tiết", "Tong_so", grvDanhSach, HorzAlignment.Center, True)
            colSo_ly_thuyet = CreateGridColumn("Số tiết LT / tuần", "So_tiet_ly_thuyet", grvDanhSach, HorzAlignment.Center, True)
            colSo_thuc_hanh = CreateGridColumn("Số tiết TH / tuần", "So_tiet_thuc_hanh", grvDanhSach, HorzAlignment.Center, True)
            ' In total mode, So_tiet_ly_thuyet becomes the single per-week column and Tong_so is
            ' shown. Otherwise the separate theory and practice columns are kept and Tong_so is
            ' hidden.
            If misXepTongTiet = True Then
                colTong_ly_thuyet.Visible = False
                colTong_thuc_hanh.Visible = False
                colSo_thuc_hanh.Visible = False
                colSo_ly_thuyet.Caption = "Số tiết / tuần"
            Else
                colTong_so.Visible = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Header text is always centred whatever hAligment is. Columns are appended, so call order
    ''' sets display order.
    ''' </summary>
    Private Function CreateGridColumn(ByVal Caption As String, ByVal FieldName As String, _
                                  ByVal gridView As GridView, _
                                  Optional ByVal hAligment As HorzAlignment = HorzAlignment.Center, _
                                  Optional ByVal Visible As Boolean = True) As GridColumn
        Dim col As New GridColumn
        col.Caption = Caption
        col.FieldName = FieldName
        col.AppearanceCell.Options.UseTextOptions = True
        col.AppearanceCell.TextOptions.HAlignment = hAligment
        col.AppearanceHeader.Options.UseTextOptions = True
        col.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
        col.Visible = Visible
        gridView.Columns.Add(col)
        Return col
    End Function

    Private Sub frmLapKeHoachNamCreate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormatDataGridView()
        grcDanhSach.DataSource = mdtKH
        ' Runs after binding so column widths fit the loaded data.
        grvDanhSach.BestFitColumns()
        grvDanhSach.ViewCaption = "XÁC ĐỊNH SỐ TIẾT LÝ THUYẾT, THỰC HÀNH CỦA TỪNG MÔN TRONG 1 TUẦN"

    End Sub

    Private Sub frmLapKeHoachNamCreate_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' The 90-degree angle makes the gradient run from gBgColor1 at the top to gBgColor2 at the
        ' bottom.
        Using fillBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Width, Height), gBgColor1, gBgColor2, 90)
            e.Graphics.FillRectangle(fillBrush, 0, 0, Width, Height)
        End Using
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Pushes any cell still being edited into the data before the rows are copied.
        Me.grvDanhSach.CloseEditor()
        ' dtKH now refers to a new table built from the view's rows, not the table passed to
        ' ShowDialog.
        dtKH = CType(Me.grvDanhSach.DataSource, DataView).ToTable
        Me.OK = True
        Me.Close()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.OK = False
        Me.Close()
    End Sub


    Property OK() As Boolean
        Get
            Return mOK
        End Get
        Set(ByVal Value As Boolean)
            mOK = Value
        End Set
    End Property
    Property dtKH() As DataTable
        Get
            Return mdtKH
        End Get
        Set(ByVal Value As DataTable)
            mdtKH = Value
        End Set
    End Property

    ''' <summary>
    ''' Recounts from scratch on every edit by copying all the view's rows.
    ''' </summary>
    Private Sub grvDanhSach_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvDanhSach.CellValueChanged
        Try
            Dim dtDanhSach As DataTable = CType(Me.grvDanhSach.DataSource, DataView).ToTable
            Dim tong_ly_thuyet As Integer
            Dim tong_thuc_hanh As Integer
            For i As Integer = 0 To dtDanhSach.Rows.Count - 1
                ' Prefixing "0" turns an empty or null cell into 0, and "3" becomes "03", which is
                ' 3. Text CInt cannot parse throws, and the Catch then shows the message, so the
                ' labels keep their previous totals.
                tong_ly_thuyet = tong_ly_thuyet + CInt("0" & dtDanhSach.Rows(i)("So_tiet_ly_thuyet").ToString)
                tong_thuc_hanh = tong_thuc_hanh + CInt("0" & dtDanhSach.Rows(i)("So_tiet_thuc_hanh").ToString)
            Next
            Me.lblTong_ly_thuyet.Text = CStr(tong_ly_thuyet)
            Me.lblTong_thuc_hanh.Text = CStr(tong_thuc_hanh)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
