' Loads and lays out the list of organised exam sittings for the chosen semester and school year.
' On load, the form shows only the left list panel and sets the sort option. It then fills the
' semester and year lookups and loads the list. LoadDanhSachMon builds a SQL query from the lookup
' values and the faculty checkbox, then binds the result to the grid. The button handlers switch
' which split panels are visible.
Imports System.Data
Imports API.mdlCommon

Partial Public Class lorlaVia_ToChucThiDongTui
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set False while the lookups are being filled and True once they hold data.
    ''' </summary>
    Private mLoad As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub lorlaVia_ToChucThiDongTui_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Any exception during form load is caught without a message.
        Try
            ' Calls the handler directly so the form opens with only Panel1 of SplitDanhSach
            ' visible.
            Call btnRight_Click(Nothing, Nothing)
            btnSapXepTheo.EditValue = "Mã sinh viên"

            Call FillCombobox()
            Call LoadDanhSachMon()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FillCombobox()
        Try
            mLoad = False
            mdlCommon.FillLuHocKy(luHocKy)
            mdlCommon.FillLuNamHoc(luNamHoc)
            mLoad = True
            ' Runs the semester change handler once, with mLoad already True.
            Call luHocKy_EditValueChanged(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub LoadDanhSachMon()
        Try
            ' Nothing is queried unless both lookups hold numbers, so the grid keeps its previous
            ' data source.
            If IsNumeric(luHocKy.EditValue) And IsNumeric(luNamHoc.EditValue) Then
                ' Chon starts every row unchecked, and STT numbers rows by exam date. Quotes in
                ' the year text are doubled before it goes into the query.
                Dim sSQL As String = "Select " &
                   "CONVERT(BIT, 0) As Chon, " &
                   "ROW_NUMBER() OVER (ORDER BY a.Ngay_thi) As STT, " &
                   "a.*, b.Ten_mon, b.Ky_hieu, " &
                   "c.Ten_hinh_thuc, " &
                   "d.Ten_thanh_phan " & vbCrLf &
                   "FROM MARK_TochucThi_TC a JOIN " & vbCrLf &
                   "dmMonHoc b On b.ID_mon = a.ID_mon LEFT JOIN " & vbCrLf &
                   "dmHinhThucThi c On a.Hinh_thuc_thi = c.ID_hinh_thuc LEFT JOIN " & vbCrLf &
                   "dmThanhPhanThi d ON d.ID_thanh_phan_thi = a.ID_thanh_phan_thi " & vbCrLf &
                   "WHERE a.Hoc_ky = " & CInt(luHocKy.EditValue) & " And a.Nam_hoc = '" & Replace(luNamHoc.Text, "'", "''") & "'"
                If IsNumeric(luDot.EditValue) Then
                    ' A batch value of zero or less adds no batch filter.
                    If luDot.EditValue > 0 Then
                        sSQL &= " AND a.ID_dot_thi = " & luDot.EditValue
                    End If
                End If

                If chkHienThiDungKhoa.Checked Then
                    ' Limits rows to the current user's faculty.
                    sSQL &= " AND a.ID_khoa = " & gobjUser.ID_khoa
                End If

                sSQL &= " ORDER BY a.Ngay_thi"

                ' Passes the five-minute cache expiry option, so repeated identical queries may
                ' return cached rows.
                Dim dt As DataTable = ESSConnect.Connect.SelectTable(sSQL, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)


                ' With no rows, a placeholder row is added. It has ID_thi 0, a hint in Ten_mon,
                ' and the current filter values. A non-numeric batch gives it ID_dot_thi 0.
                If dt.Rows.Count = 0 Then
                    Dim newRow As DataRow = dt.NewRow()
                    newRow("ID_thi") = 0
                    If IsNumeric(luDot.EditValue) Then
                        newRow("ID_dot_thi") = luDot.EditValue
                    Else
                        newRow("ID_dot_thi") = 0
                    End If

                    newRow("Ten_mon") = "Chưa có tổ chức môn nào, hãy sử dụng menu chuột phải để thêm tổ chức môn đầu tiên"
                    newRow("Hoc_ky") = luHocKy.EditValue
                    newRow("Nam_hoc") = luNamHoc.Text
                    dt.Rows.Add(newRow)
                End If
                grcDanhSach.DataSource = dt


                ' The component column is shown only if some row has a component name. The
                ' placeholder row never has one.
                Dim drs() As DataRow = dt.Select("Ten_thanh_phan IS NOT NULL")
                If drs.Length > 0 Then
                    colThanhPhanThi.Visible = True
                Else
                    colThanhPhanThi.Visible = False
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub btnDown_Click(sender As Object, e As EventArgs)
        splitDanhSachChiTiet.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1

    End Sub


    Private Sub btnUp_Click(sender As Object, e As EventArgs)
        splitDanhSachChiTiet.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
        ' Gives the top panel a share of the height, e.g. a height of 500 puts the splitter at
        ' 200.
        splitDanhSachChiTiet.SplitterPosition = splitDanhSachChiTiet.Height / 2.5
    End Sub

    Private Sub btnLeft_Click(sender As Object, e As EventArgs) Handles btnLeft.Click
        SplitDanhSach.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
        ' Splits the width evenly between the two panels.
        SplitDanhSach.SplitterPosition = SplitDanhSach.Width / 2
    End Sub

    Private Sub btnRight_Click(sender As Object, e As EventArgs) Handles btnRight.Click
        SplitDanhSach.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1
    End Sub
End Class
