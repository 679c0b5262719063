' A Windows form whose constructor builds the designer controls and whose FillCombo loads the
' selection lists. FillCombo fills the semester, school-year and faculty lookups, then loads exam
' candidate types into a grid lookup editor with a blank first choice. It finally calls the
' semester change handler itself.
Imports ESSConnect
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Pdf
Imports DevExpress.Office.Utils
Imports DevExpress.Utils.Controls
Imports DevExpress.XtraEditors
Partial Public Class lorlaVia_ToChucThiDanhSach
    Inherits System.Windows.Forms.Form

    Private isUpdatingCellValue As Boolean = False

    ''' <summary>
    ''' False while FillCombo refills the lookups, and set True just before it calls the semester
    ''' change handler.
    ''' </summary>
    Private mLoad As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub FillCombo()
        Try
            mLoad = False
            FillLuHocKy(luHocKy)
            FillLuNamHoc(luNamHoc)
            FillLuKhoa(luKhoa, 0, 0)
            Dim sSQL As String
            sSQL = "SELECT ID_loai_doi_tuong_thi, Ten_loai_doi_tuong FROM TCT_PhanLoaiDoiTuongThi"
            Dim dt = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' A row with ID 0 and an empty name goes in at index 0, so the lookup offers a blank
            ' first choice.
            Dim row As DataRow = dt.NewRow()
            row("ID_loai_doi_tuong_thi") = 0
            row("Ten_loai_doi_tuong") = ""
            dt.Rows.InsertAt(row, 0)
            ' Gán DataSource cho RepositoryItemLookUpEdit
            luID_loai_doi_tuong_thi.DataSource = dt
            mLoad = True
            ' Called with Nothing sender and args after mLoad is True, so it runs once all lookups
            ' are filled.
            luHocKy_EditValueChanged(Nothing, Nothing)
        Catch ex As Exception
            ' The error is shown in a centred critical message and not rethrown, so lookups filled
            ' before the failure keep their data.
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
