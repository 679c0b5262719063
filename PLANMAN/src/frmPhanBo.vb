''' <summary>
''' Shows a read-only grid that counts, for each weekday and each block of three periods, how many
''' events fall in each week of a given range. The constructor stores the event list and the week
''' bounds. On load, GetSource builds a table from them, and SetView creates matching grid columns
''' and binds the table. Both methods depend on the same "Tuan_" column names.
''' </summary>
Public Class frmPhanBo
    Public mListSuKien As List(Of ESS.Bussines.Su_kienModel)
    Public mTu_tuan As Integer
    Public mDen_tuan As Integer
    Sub New(_sukiens As List(Of ESS.Bussines.Su_kienModel), _tuan_tuan As Integer, _den_tuan As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mListSuKien = _sukiens
        mTu_tuan = _tuan_tuan
        mDen_tuan = _den_tuan
    End Sub
    Private Sub frmPhanBo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetView(GetSource)
    End Sub
    Private Function GetSource() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Thu")
        dt.Columns.Add("Tiet")
        ' Week bounds are inclusive. If mTu_tuan is greater than mDen_tuan, no week columns are
        ' added.
        For i As Integer = mTu_tuan To mDen_tuan
            dt.Columns.Add("Tuan_" & i.ToString)
        Next
        For Thu As Integer = EnumNConst.Thu_bat_dau To EnumNConst.Thu_ket_thuc
            ' Each block covers three periods, labelled 1-3, 4-6, 7-9 and 10-12, and is matched
            ' against zero-based period numbers. For example, Tiet=1 gives the label "4-6" and the
            ' range nTiet=3 to nDen_Tiet=5.
            For Tiet As Integer = 0 To 3
                Dim dr As DataRow = dt.NewRow
                dr("Thu") = Thu
                If EnumNConst.Thu_ket_thuc = EnumNConst.eTHU.CHU_NHAT AndAlso Thu = EnumNConst.Thu_ket_thuc Then dr("Thu") = "CN"
                dr("Tiet") = (Tiet * 3 + 1).ToString & "-" & ((Tiet + 1) * 3).ToString
                Dim nTiet As Integer = Tiet * 3
                Dim nDen_Tiet As Integer = ((Tiet + 1) * 3) - 1
                ' Keeps events that overlap the week range and occupy periods x.Tiet through
                ' x.Tiet+So_tiet-1. For example, Tiet=2 with So_tiet=3 covers 2-4, so it hits both
                ' block 0-2 and block 3-5.
                Dim listSuKien = mListSuKien.Where(Function(x) x.Tu_tuan <= mDen_tuan And x.Den_tuan >= mTu_tuan And x.Thu = Thu And x.Tiet <= nDen_Tiet And x.Tiet + x.So_tiet - 1 >= nTiet).ToList
                For nTuan As Integer = mTu_tuan To mDen_tuan
                    Dim kqNum = listSuKien.Where(Function(x) x.Tu_tuan <= nTuan And x.Den_tuan >= nTuan).Count
                    ' A zero count is left unset, so the cell shows empty.
                    If kqNum > 0 Then dr("Tuan_" & nTuan) = kqNum
                Next
                dt.Rows.Add(dr)
            Next
        Next
        Return dt
    End Function
    Private Sub SetView(ByVal dt As DataTable)
        grvDanhSach.Columns.Clear()
        Dim colThu As New DevExpress.XtraGrid.Columns.GridColumn
        colThu.Caption = "Thứ"
        colThu.FieldName = "Thu"
        grvDanhSach.Columns.Add(colThu)
        Dim colTiet As New DevExpress.XtraGrid.Columns.GridColumn
        colTiet.Caption = "Cặp tiết"
        colTiet.FieldName = "Tiet"
        grvDanhSach.Columns.Add(colTiet)
        For i As Integer = mTu_tuan To mDen_tuan
            Dim col As New DevExpress.XtraGrid.Columns.GridColumn
            ' The caption shows the week number minus 9, while the field name keeps the raw
            ' number. For example, column Tuan_12 is captioned "Tuần 3".
            col.Caption = "Tuần " & (i - 9).ToString
            col.FieldName = "Tuan_" & i.ToString
            grvDanhSach.Columns.Add(col)
        Next
        grcDanhSach.DataSource = dt
        grvDanhSach.OptionsBehavior.Editable = False
    End Sub

End Class
