' Dialog where the user picks a scope of he, khoa and khoa hoc from three linked lookup combos and
' hands the choice back to its caller. Load fills all three lists once. Picking a he refills the
' khoa list, and picking a khoa refills the khoa hoc list using both current ids. Save closes with
' Thoat False and Close closes with Thoat True, so the caller checks Thoat before reading
' getValueFromUI.
Imports System.Windows.Forms
Imports ESS.Objects
Public Class lorlaVia_ThietLapThamSo_DangKyTinChi_PhamVi
    ''' <summary>
    ''' Starts True, so a form closed without pressing Save reads as cancelled.
    ''' </summary>
    Dim mThoat As Boolean = True
    Public Property Thoat() As Boolean
        Get
            Thoat = mThoat
        End Get
        Set(ByVal value As Boolean)
            mThoat = value
        End Set
    End Property
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Thoat = True
        Me.Close()
    End Sub
    Sub New()
        InitializeComponent()
    End Sub
    Private Sub lorlaVia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadCombox()
    End Sub
    Dim LoaderCombobox As Boolean = False
    Public Sub LoadCombox()
        ' This flag means the three lists are filled only on the first call, whether it comes from
        ' Load or earlier from the caller.
        If LoaderCombobox = True Then Exit Sub

        mdlCommon.FillLuHe(cmbID_he)
        ' The filters are passed as 0 here; the EditValueChanged handlers below refill these lists
        ' with the chosen ids.
        mdlCommon.FillLuKhoa(cmbID_khoa, 0, 0)
        mdlCommon.FillLuKhoahoc(cmbKhoa_hoc, 0, 0)
        LoaderCombobox = True
    End Sub
    Public Function getValueFromUI() As QuyDinhSoTinChi
        Dim tmp As New QuyDinhSoTinChi
        ' If any assignment throws, the message is shown and the partly filled object is still
        ' returned.
        Try
            tmp.ID_he = cmbID_he.EditValue
            tmp.ID_khoa = cmbID_khoa.EditValue
            tmp.Khoa_hoc = CStr(cmbKhoa_hoc.EditValue)
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Return tmp
    End Function

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Thoat = False
        Me.Close()
    End Sub

    Private Sub cmbID_he_EditValueChanged(sender As Object, e As EventArgs) Handles cmbID_he.EditValueChanged
        Try
            Dim mIDhe As Integer = 0
            If IsNumeric(cmbID_he.EditValue) = True Then mIDhe = cmbID_he.EditValue
            Call mdlCommon.FillLuKhoa(cmbID_khoa, cmbID_he.EditValue, 0)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbID_khoa_EditValueChanged(sender As Object, e As EventArgs) Handles cmbID_khoa.EditValueChanged
        Try
            Dim mIDhe As Integer = 0
            Dim mIDkhoa As Integer = 0

            ' Empty or non-numeric values become 0, e.g. a cleared khoa leads to
            ' FillLuKhoahoc(cmbKhoa_hoc, he, 0).
            If IsNumeric(cmbID_he.EditValue) = True Then mIDhe = cmbID_he.EditValue
            If IsNumeric(cmbID_khoa.EditValue) = True Then mIDkhoa = cmbID_khoa.EditValue

            Call mdlCommon.FillLuKhoahoc(cmbKhoa_hoc, mIDhe, mIDkhoa)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbID_he_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbID_he.KeyDown
        Try
            ' Key code 46 is Keys.Delete, so pressing Delete clears this combo's selection.
            If e.KeyCode = 46 Then cmbID_he.EditValue = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbID_khoa_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbID_khoa.KeyDown
        Try
            If e.KeyCode = 46 Then cmbID_khoa.EditValue = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbKhoa_hoc_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbKhoa_hoc.KeyDown
        Try
            If e.KeyCode = 46 Then cmbKhoa_hoc.EditValue = Nothing
        Catch ex As Exception

        End Try
    End Sub
End Class
