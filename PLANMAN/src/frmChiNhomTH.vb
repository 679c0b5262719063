''' <summary>
''' Dialog that shows a subject and class name and lets the user pick a group count and copy/order
''' options. On save it stores the chosen count in mSo_nhom and sets Tag to True only if the count
''' changed. Callers read mSo_nhom, Tag and the option properties afterwards.
''' </summary>
Public Class frmChiNhomTH
    Public mSo_nhom As Integer
    Public ReadOnly Property ChoPhepSaoChepSuKien() As Boolean
        Get
            Return chkChoPhepSaoChepSuKien.EditValue
        End Get
    End Property
    Public ReadOnly Property ChoPhepSaoChepDangKy() As Boolean
        Get
            Return chkChoPhepSaoChepDangKy.EditValue
        End Get
    End Property
    Public ReadOnly Property RuleOrderBy() As Boolean
        Get
            Return rdOrderBy.EditValue
        End Get
    End Property
    Public Sub New(ByVal Ten_mon As String, ByVal Ten_lop As String, ByVal So_nhom As Integer)

        ' This call is required by the designer.
        InitializeComponent()
        lbTenMon.Text = Ten_mon
        lbTenLop.Text = Ten_lop
        Me.mSo_nhom = So_nhom
        ' A count below 2 is shown as 2.
        Me.nuSoNhom.Value = IIf(So_nhom < 2, 2, So_nhom)

    End Sub

    Private Sub frmChiNhomTH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Tag starts False, so closing through btnThoat reports no change.
        Me.Tag = False
    End Sub

    Private Sub btnThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, e As EventArgs) Handles btnSave.Click
        ' The compare uses the count as passed in. If 1 was passed, 2 is shown, and saving without
        ' edits still sets Tag True.
        If (mSo_nhom <> Me.nuSoNhom.Value) Then
            mSo_nhom = Me.nuSoNhom.Value
            Me.Tag = True
        End If
        Me.Close()
    End Sub

End Class
