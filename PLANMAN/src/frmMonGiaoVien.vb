' Shows a dialog that lists every course for a given semester and school year, with an editable
' teacher count for each, and writes those counts back through the course-plan business object.
' The form must be opened through the ShowDialog overload, because that overload creates mclsMon,
' which Load and the save handler both use. Load merges the course list with the stored counts
' into an in-memory table bound to grdLop. The save handler walks that view and updates or inserts
' one record per course. It then raises the Save flag for the caller.
Imports System.Data.SqlClient

Public Class frmMonGiaoVien

#Region "Declare variables"
    Private Loader As Boolean = False
    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    Private mSave As Boolean = False
    Private dndMouseDownRow, dndMouseDownCol As Integer
    Private Drop As Boolean = False
    Private mclsGiaoVien As ESS.Bussines.GiangVien_BLL = New ESS.Bussines.GiangVien_BLL(True)
    ''' <summary>
    ''' Assigned only in the ShowDialog overload, so opening the form through the inherited
    ''' ShowDialog leaves it Nothing when Load runs.
    ''' </summary>
    Private mclsMon As ESS.Bussines.KeHoachMon_BLL
#End Region

#Region "Custom methods"
    ''' <summary>
    ''' Stores the semester and year before showing the dialog, so they are set when Load fires.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)
        mclsMon = New ESS.Bussines.KeHoachMon_BLL(Hoc_ky, Nam_hoc, CStr(0))
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        MyBase.ShowDialog()
    End Sub
#End Region

#Region "Form Events"

    Private Sub frmPhanGiaoVien_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub frmMonGiaoVien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdLop)

        Dim dtbMon As DataView = mclsMon.DanhSachHocPhan().DefaultView
        Dim dtbMonGV As DataView = mclsMon.Load_MonGiaoVien(mHoc_ky, mNam_hoc).DefaultView

        ' Sorting puts repeated rows for the same course next to each other, so the oldID check
        ' below keeps only the first of each run; for example, IDs 3, 3, 5 yield rows for 3 and 5.
        dtbMon.Sort = "ID_mon"

        Dim oldID As Integer = 0

        Dim dtbMonGiaoVien As DataTable = New DataTable
        dtbMonGiaoVien.Columns.Add("ID_mon")        'Giu nguyen khong bo vi con su dung o cac ham duoi
        dtbMonGiaoVien.Columns.Add("Ky_hieu")
        dtbMonGiaoVien.Columns.Add("Ten_mon")
        dtbMonGiaoVien.Columns.Add("So_hoc_trinh")
        dtbMonGiaoVien.Columns.Add("So_giao_vien")

        Dim R As DataRow

        For i As Integer = 0 To dtbMon.Count - 1
            If oldID <> dtbMon(i)("ID_mon") Then
                R = dtbMonGiaoVien.NewRow()
                R("ID_mon") = dtbMon(i)("ID_mon")
                R("Ky_hieu") = dtbMon(i)("Ky_hieu")
                R("Ten_mon") = dtbMon(i)("Ten_mon")
                R("So_hoc_trinh") = dtbMon(i)("So_hoc_trinh")


                ' Scans every stored count for this course; if several match, the last wins, and
                ' if none match, So_giao_vien stays empty in the grid.
                For j As Integer = 0 To dtbMonGV.Count - 1
                    If dtbMon(i)("ID_mon") = dtbMonGV(j)("ID_mon") Then
                        R("So_giao_vien") = dtbMonGV(j)("So_luong")
                    End If
                Next

                dtbMonGiaoVien.Rows.Add(R)
                oldID = CInt(dtbMon(i)("ID_mon"))
            End If
        Next

        grdLop.DataSource = dtbMonGiaoVien.DefaultView
        Loader = True

        SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)

    End Sub

    Private Sub frmPhanGiaoVien_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Uses a 90-degree angle, so the fill shades vertically from gBgColor1 to gBgColor2 across
        ' the whole form.
        Dim brush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)

        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub

#End Region

#Region "Toolbar"
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim Data_MonHoc As System.Data.DataView

            ' This is the view bound in Load, so it reflects the user's grid edits.
            Data_MonHoc = CType(grdLop.DataSource, DataView)

            For i As Integer = 0 To Data_MonHoc.Count - 1
                If mclsMon.CheckExist_MonGiaoVien(CInt(Data_MonHoc.Item(i)("ID_mon"))) Then
                    ' An empty cell is saved as 0, so a blank becomes 0 and "4" becomes 4.
                    mclsMon.Update_MonGiaoVien(CInt(Data_MonHoc.Item(i)("ID_mon")), CInt(IIf(Data_MonHoc.Item(i)("So_giao_vien").ToString = "", 0, Data_MonHoc.Item(i)("So_giao_vien"))))
                Else
                    mclsMon.Insert_MonGiaoVien(CInt(Data_MonHoc.Item(i)("ID_mon")), CInt(IIf(Data_MonHoc.Item(i)("So_giao_vien").ToString = "", 0, Data_MonHoc.Item(i)("So_giao_vien"))))
                End If
            Next
            Thongbao("Bạn đã cập nhật số lượng giáo viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

            ' Reached only when every row is saved; on an exception the flag is unchanged, though
            ' rows already written stay written.
            mSave = True

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Lets the caller check after the dialog closes whether a save completed.
    ''' </summary>
    Public Property Save() As Boolean
        Get
            Return mSave
        End Get
        Set(ByVal Value As Boolean)
            mSave = Value
        End Set
    End Property

#End Region

End Class
