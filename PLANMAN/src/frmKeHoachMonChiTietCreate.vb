' Dialog that takes a semester, a school year and a week range, then has KeHoachMon_BLL generate
' detailed subject plans for the classes in gobjUser.dsID_lop. Loading fills the year and semester
' lookups, and choosing a year refills both week lookups and clears their picks. Create runs
' ValidDate before generating, and the OK property tells the caller whether generation ran (True)
' or the dialog was cancelled (False).
Imports ESS.Bussines
Imports ESS.Objects
Public Class frmKeHoachMonChiTietCreate
#Region "Variables"
    Private Loader As Boolean = False
    Private mOK As Boolean = False
#End Region
#Region "Form Event"
    Private Sub frmLapKeHoachNamCreate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tb As New DataTable
        Dim kehoachlop As New KeHoachLop_BLL
        tb = kehoachlop.Load_KeHoachNam_List()
        ' When no year plans exist, a single placeholder row with ID_kh 0 and a message as its
        ' year text is added, so the lookup shows why it is empty instead of a blank list.
        If tb.Rows.Count = 0 Then
            Dim r As DataRow = tb.NewRow()
            With r
                .Item("ID_kh") = 0
                .Item("Nam_hoc") = "Chưa có kế hoạch năm nào được tạo"
                .Item("Tu_ngay") = String.Empty
                .Item("Den_ngay") = String.Empty
            End With
            tb.Rows.Add(r)
        End If
        With Me.luNamHoc
            .Properties.DataSource = tb
            .Properties.NullText = "Chọn năm học"
        End With
        FillLuHocKy(Me.luHocKy)
        Loader = True
    End Sub
    Private Sub frmLapKeHoachNamCreate_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Fills the whole form with a top-to-bottom gradient from gBgColor1 to gBgColor2, and the
        ' brush is disposed right after because Paint runs on every redraw.
        Dim Br As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(Br, 0, 0, Me.Width, Me.Height)
        Br.Dispose()
    End Sub
    Private Sub cmdCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreate.Click
        If ValidDate() Then
            TaoKeHoachChiTietHocKy(Me.luHocKy.EditValue, Me.luNamHoc.EditValue, Me.luTuTuan.EditValue, Me.luDenTuan.EditValue)
            ' OK is set only after generation returns. If generation throws, this line is skipped,
            ' so OK stays False and the form stays open.
            Me.OK = True
            Me.Close()
        End If

    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.OK = False
        Me.Close()
    End Sub
#End Region
#Region "Unsub"
    Private Sub TaoKeHoachChiTietHocKy(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer)
        Try

            Me.Cursor = Cursors.WaitCursor

            Dim dbkehoach As New KeHoachMon_BLL(Hoc_ky, Nam_hoc, "0")
            ' The class list is the current user's dsID_lop, not anything picked on this form.
            dbkehoach.TaoKehoachChiTietMon(Hoc_ky, Nam_hoc, gobjUser.dsID_lop, Tu_tuan, Den_tuan)
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Throw ex
        Finally
            ' Finally restores the default cursor even when generation throws, and the exception
            ' then goes back up to cmdCreate_Click.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region
#Region "CheckValid"
    ''' <summary>
    ''' Checking valid before create the class
    ''' </summary>
    ''' <returns>True if valid, false if invalid</returns>
    Public Function ValidDate() As Boolean
        ' Checks run in this order: semester, from-week, to-week, then year. The first failure
        ' shows a message, focuses that control and returns False. An unpicked week gives Nothing,
        ' which IsNumeric rejects.
        If IsNothing(Me.luHocKy.EditValue) Then
            Thongbao("Bạn phải nhập học kỳ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Me.luHocKy.Focus()
            Return False
        End If
        If Not IsNumeric(Me.luTuTuan.EditValue) Then
            Thongbao("Bạn phải chọn từ tuần của kỳ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Me.luTuTuan.Focus()
            Return False
        End If
        If Not IsNumeric(Me.luDenTuan.EditValue) Then
            Thongbao("Bạn phải chọn đến tuần của học kỳ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Me.luDenTuan.Focus()
            Return False
        End If
        If IsNothing(Me.luNamHoc.EditValue) Then
            Thongbao("Bạn phải nhập năm học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Me.luNamHoc.Focus()
            Return False
        End If
        Return True
    End Function
#End Region
#Region "Variables"
    Public Property OK() As Boolean
        Get
            Return mOK
        End Get
        Set(ByVal Value As Boolean)
            mOK = Value
        End Set
    End Property
#End Region
    Private Sub luNamHoc_EditValueChanged(sender As Object, e As EventArgs) Handles luNamHoc.EditValueChanged
        ' When the year is cleared to Nothing, luTuTuan is left with no list, while luDenTuan
        ' keeps its old list and pick.
        Me.luTuTuan.Properties.DataSource = Nothing
        If Not IsNothing(Me.luNamHoc.EditValue) Then
            FillLuTuanThu(Me.luTuTuan, Me.luNamHoc.EditValue.ToString())
            FillLuTuanThu(Me.luDenTuan, Me.luNamHoc.EditValue.ToString())
            ' Earlier week picks are cleared because they came from the previous year's list.
            Me.luTuTuan.EditValue = Nothing
            Me.luDenTuan.EditValue = Nothing
        End If
    End Sub


End Class
