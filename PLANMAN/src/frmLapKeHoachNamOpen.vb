' A modal dialog where the user picks a school year and then narrows classes by ID_he, Khoa_hoc,
' ID_khoa and ID_chuyen_nganh. Callers open it through the shadowing ShowDialog, which passes in
' the KeHoachLop_BLL whose plan list fills the year combo on load. Picking a year rebuilds clsLop
' and fills cmbID_he. Each later combo change refills the combos below it from STU_LOP queries,
' and the Loader flag keeps those refills from starting further cascades. Open turns the filters
' into a class-ID query in dsID_lops, resolves ID_kh, Nam_hoc, ID_he and Khoa_hoc, and sets OK to
' True; Exit clears Nam_hoc and sets OK to False.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base

Public Class frmLapKeHoachNamOpen
#Region "Variables"
    ''' <summary>
    ''' The Load handler reads this, so it must be assigned before the form loads; the ShowDialog
    ''' overload does that.
    ''' </summary>
    Private mkhLop As ESS.Bussines.KeHoachLop_BLL
    ''' <summary>
    ''' Stays False until Load has filled the year combo. The cascade handlers set it False while
    ''' refilling combos and back to True afterwards, so the SelectedIndexChanged events raised by
    ''' FillCombo return early.
    ''' </summary>
    Private Loader As Boolean = False
#End Region
#Region "Prop"
    Private mID_kh As Integer = 0
    Public Property ID_kh() As Integer
        Set(ByVal Value As Integer)
            mID_kh = Value
        End Set
        Get
            Return mID_kh
        End Get
    End Property

    Private mNam_hoc As String = ""
    Public Property Nam_hoc() As String
        Set(ByVal Value As String)
            mNam_hoc = Value
        End Set
        Get
            Return mNam_hoc
        End Get
    End Property

    Private mID_he As Integer = 0
    Public Property ID_he() As Integer
        Set(ByVal Value As Integer)
            mID_he = Value
        End Set
        Get
            Return mID_he
        End Get
    End Property

    Private mKhoa_hoc As Integer = 0
    Public Property Khoa_hoc() As Integer
        Set(ByVal Value As Integer)
            mKhoa_hoc = Value
        End Set
        Get
            Return mKhoa_hoc
        End Get
    End Property

    ''' <summary>
    ''' Starts as "0". After Open it holds SELECT statement text that returns the matching class
    ''' IDs, not a list of IDs.
    ''' </summary>
    Private mdsID_lops As String = "0"
    Public Property dsID_lops() As String
        Set(ByVal Value As String)
            mdsID_lops = Value
        End Set
        Get
            Return mdsID_lops
        End Get
    End Property

    ''' <summary>
    ''' Callers read this after the dialog closes: it is True only when Open passed validation and
    ''' finished.
    ''' </summary>
    Dim mOK As Boolean = False
    Public Property OK() As Boolean
        Set(ByVal Value As Boolean)
            mOK = Value
        End Set
        Get
            Return mOK
        End Get
    End Property
#End Region

#Region "Properties"
    ''' <summary>
    ''' Replaced on every year change by an instance built from the year text. The default instance
    ''' is used only until then.
    ''' </summary>
    Dim clsLop As New ESS.Bussines.Lop_BLL
#End Region

#Region "Procedure"
    ''' <summary>
    ''' Returns nothing, so callers read OK and the other properties after it returns.
    ''' </summary>
    Public Shadows Sub ShowDialog(ByVal khLop As ESS.Bussines.KeHoachLop_BLL)
        mkhLop = khLop
        MyBase.ShowDialog()
    End Sub

    Private Sub frmLapKeHoachNamCreate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tbtemp As DataTable = mkhLop.Load_KeHoachNam_List
        ' Rows supply ID_kh as value and Nam_hoc as text. During this fill the year-change handler
        ' can fire, but LoadComboBox returns because Loader is still False.
        FillCombo(cmbNam_hoc, tbtemp, "ID_kh", "Nam_hoc")
        Loader = True
    End Sub

    Private Sub frmLapKeHoachNamCreate_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' The 90-degree angle gives a top-to-bottom gradient from gBgColor1 to gBgColor2 over the
        ' whole form size. Using disposes the brush after each paint.
        Using oBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(oBrush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    Private Sub cmdCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        ' Only the year is checked, so the other combos may be empty. A value of 0 or less drops
        ' that condition in MoKeHoachNam.
        If Not ValidDate() Then
            Thongbao("Bạn hãy kiểm tra các lỗi nhập liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Else
            MoKeHoachNam(CInt(cmbID_he.SelectedValue), CInt(cmbID_khoa.SelectedValue), CInt(cmbKhoa_hoc.SelectedValue), CInt(cmbID_chuyen_nganh.SelectedValue))
            OK = True
            Me.Close()
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Nam_hoc = ""
        OK = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts the filter with "1=1" so each present condition can be added with " AND ". For
    ''' example, he 2 and Khoa_hoc 2020 with the rest 0 gives "1=1 AND ID_he=2 AND Khoa_hoc=2020",
    ''' which also becomes the WHERE clause of dsID_lops.
    ''' </summary>
    Private Sub MoKeHoachNam(ByVal ID_he1 As Integer, ByVal ID_khoa As Integer, Khoa_hoc1 As Integer, ID_chuyen_nganh As Integer)
        Try
            Dim Tb As DataView
            Tb = clsLop.Danh_sach_lop_dang_hoc("0").DefaultView
            Dim ThamSo As String = "1=1"
            If ID_he1 > 0 Then
                ThamSo += " AND ID_he=" & ID_he1.ToString()
            End If
            If ID_khoa > 0 Then
                ThamSo += " AND ID_khoa=" & ID_khoa.ToString()
            End If
            If Khoa_hoc1 > 0 Then
                ThamSo += " AND Khoa_hoc=" & Khoa_hoc1.ToString()
            End If
            If ID_chuyen_nganh > 0 Then
                ThamSo += " AND ID_chuyen_nganh=" & ID_chuyen_nganh.ToString()
            End If
            Tb.RowFilter = ThamSo
            dsID_lops = "SELECT ID_LOP FROM STU_LOP WHERE " & ThamSo
            ' Takes the combo value first, then replaces it with the first PLAN_KeHoachNam row
            ' whose Nam_hoc matches the displayed text, if one exists. Apostrophes are doubled to
            ' keep the literal valid.
            ID_kh = CInt(cmbNam_hoc.SelectedValue)
            Dim mSql As String = "Select ID_kh FROM PLAN_KeHoachNam WHERE Nam_hoc = '" & cmbNam_hoc.Text.Replace("'", "''") & "'"
            Dim v As DataTable = ESSConnect.Connect.SelectTable(mSql, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            If v.Rows.Count > 0 Then
                ID_kh = CInt(v.Rows(0)(0))
            End If
            Nam_hoc = cmbNam_hoc.Text
            ' Empty combos leave the previous values in place, 0 by default. Khoa_hoc is parsed
            ' from the display text, which is the year number itself in the Khoa_hoc query.
            If cmbID_he.Text <> "" Then ID_he = CInt(cmbID_he.SelectedValue)
            If cmbKhoa_hoc.Text <> "" Then Khoa_hoc = CInt(cmbKhoa_hoc.Text)
        Catch ex As Exception
            ' Propagates to cmdCreate_Click, which has no handler, so OK stays unset and the form
            ' stays open.
            Throw ex
        End Try
    End Sub

    Private Sub LoadComboBox()
        Try
            ' Returns before Load has finished or when no year is chosen. Errors are shown as a
            ' message here instead of being thrown.
            If Not Loader Or cmbNam_hoc.Text.Trim = "" Then Return
            Dim v As New DataTable
            v = clsLop.He_dao_tao
            FillCombo(cmbID_he, v)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Public Function ValidDate() As Boolean
        Dim bOk As Boolean = True
        ' The only rule enforced: a year must be selected. On failure it shows a message and moves
        ' focus back to the year combo.
        If cmbNam_hoc.SelectedIndex < 0 Then
            Thongbao("Bạn phải nhập năm học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbNam_hoc.Focus()
            bOk = False
        End If
        Return bOk
    End Function

#End Region

    Private Sub cmbNam_hoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNam_hoc.SelectedIndexChanged
        If cmbNam_hoc.Text = "" Then Exit Sub
        ' Every year change rebuilds the class helper for that year with a query over all class
        ' IDs, then reloads the ID_he list from it.
        clsLop = New ESS.Bussines.Lop_BLL(cmbNam_hoc.Text, "SELECT ID_lop FROM STU_LOP")
        LoadComboBox()
    End Sub

    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged
        ' Needs a finished load, a year and an ID_he. It refills all three lower combos, each
        ' limited to classes of that ID_he.
        If Not Loader Or cmbNam_hoc.Text.Trim = "" Or cmbID_he.Text.Trim = "" Then Return
        Loader = False
        Dim clsDanhMuc As New ESS.Bussines.DanhMuc_Bussines
        ' Khoa_hoc is selected twice, once under the alias Khoa, so the combo gets a two-column
        ' table from one field.
        Dim tb As DataTable = clsDanhMuc.LoadDanhMuc("SELECT DISTINCT Khoa_hoc AS Khoa,Khoa_hoc FROM STU_LOP WHERE ID_he=" & cmbID_he.SelectedValue & " ORDER BY Khoa_hoc")
        FillCombo(cmbKhoa_hoc, tb)
        Dim tb1 As DataTable = clsDanhMuc.LoadDanhMuc("SELECT DISTINCT a.ID_khoa,Ten_khoa  FROM " & _
                                                                             "STU_LOP a" & _
                                                                             " INNER JOIN dmKhoa b ON a.ID_khoa=b.ID_khoa" & _
                                                                             " WHERE ID_he=" & cmbID_he.SelectedValue & _
                                                                             " ORDER BY Ten_khoa")
        FillCombo(cmbID_khoa, tb1)
        Dim tb2 As DataTable = clsDanhMuc.LoadDanhMuc("SELECT DISTINCT a.ID_chuyen_nganh,Chuyen_nganh  FROM " &
                                                                             "STU_LOP a" &
                                                                             " INNER JOIN dmChuyenNganh b ON a.ID_chuyen_nganh=b.ID_chuyen_nganh" &
                                                                             " WHERE ID_he=" & cmbID_he.SelectedValue &
                                                                             " ORDER BY Chuyen_nganh")
        FillCombo(cmbID_chuyen_nganh, tb2)
        Loader = True
    End Sub

    Private Sub cmbKhoa_hoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKhoa_hoc.SelectedIndexChanged
        ' Runs after a Khoa_hoc is chosen and refills only ID_khoa and ID_chuyen_nganh, now also
        ' limited by that Khoa_hoc. CInt throws if the combo text is not numeric.
        If Not Loader Or cmbNam_hoc.Text.Trim = "" Or cmbID_he.Text.Trim = "" Or cmbKhoa_hoc.Text.Trim = "" Then Return
        Loader = False
        Dim clsDanhMuc As New ESS.Bussines.DanhMuc_Bussines
        Dim tb As DataTable = clsDanhMuc.LoadDanhMuc("SELECT DISTINCT a.ID_khoa,Ten_khoa  FROM " & _
                                                                             "STU_LOP a" & _
                                                                             " INNER JOIN dmKhoa b ON a.ID_khoa=b.ID_khoa" & _
                                                                             " WHERE ID_he=" & cmbID_he.SelectedValue & _
                                                                             " AND Khoa_hoc=" & CInt(cmbKhoa_hoc.Text.Trim) & _
                                                                             " ORDER BY Ten_khoa")
        FillCombo(cmbID_khoa, tb)
        Dim tb2 As DataTable = clsDanhMuc.LoadDanhMuc("SELECT DISTINCT a.ID_chuyen_nganh,Chuyen_nganh  FROM " &
                                                                             "STU_LOP a" &
                                                                             " INNER JOIN dmChuyenNganh b ON a.ID_chuyen_nganh=b.ID_chuyen_nganh" &
                                                                             " WHERE ID_he=" & cmbID_he.SelectedValue &
                                                                             " AND Khoa_hoc=" & CInt(cmbKhoa_hoc.Text.Trim) &
                                                                             " ORDER BY Chuyen_nganh")
        FillCombo(cmbID_chuyen_nganh, tb2)
        Loader = True
    End Sub

    Private Sub cmbID_khoa_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbID_khoa.SelectedIndexChanged
        ' The last step of the cascade: once ID_khoa is chosen, only the ID_chuyen_nganh list is
        ' refilled, limited by ID_he, Khoa_hoc and ID_khoa together.
        If Not Loader Or cmbNam_hoc.Text.Trim = "" Or cmbID_he.Text.Trim = "" Or cmbKhoa_hoc.Text.Trim = "" Or cmbID_khoa.Text.Trim = "" Then Return
        Loader = False
        Dim clsDanhMuc As New ESS.Bussines.DanhMuc_Bussines
        Dim tb2 As DataTable = clsDanhMuc.LoadDanhMuc("SELECT DISTINCT a.ID_chuyen_nganh,Chuyen_nganh  FROM " &
                                                                             "STU_LOP a" &
                                                                             " INNER JOIN dmChuyenNganh b ON a.ID_chuyen_nganh=b.ID_chuyen_nganh" &
                                                                             " WHERE ID_he=" & cmbID_he.SelectedValue &
                                                                             " AND Khoa_hoc=" & CInt(cmbKhoa_hoc.Text.Trim) &
                                                                             " AND ID_khoa=" & cmbID_khoa.SelectedValue &
                                                                             " ORDER BY Chuyen_nganh")
        FillCombo(cmbID_chuyen_nganh, tb2)
        Loader = True
    End Sub
End Class
