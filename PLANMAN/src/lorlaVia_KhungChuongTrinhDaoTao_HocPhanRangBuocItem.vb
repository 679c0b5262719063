' A dialog that lets the user pick a course, a second course from the same table, and a constraint
' type, and hands the picks back. The constructor fills the three lookups. Save checks each value,
' stores it in a field exposed by a property, sets Tag to True and closes. Callers read Tag to
' tell a save from a cancel, then read the properties.
Imports DevExpress.XtraEditors
Imports ESSConnect
Public Class lorlaVia_KhungChuongTrinhDaoTao_HocPhanRangBuocItem
	Public Sub New(ByVal dtMon As DataTable, Optional ByVal ID_mon As Integer = 0)
		' This call is required by the designer.
		Me.InitializeComponent()
		' ToTable builds a separate table from the view's current filter and sort, so the two
		' course lookups don't share one source.
		luID_mon.Properties.DataSource = dtMon.DefaultView.ToTable
		luID_mon_rb.Properties.DataSource = dtMon.DefaultView.ToTable
		luLoai_rang_buoc.Properties.DataSource = Connect.SelectTable("SELECT * FROM dmLoaiRangBuoc", False, CacheConnect.CacheExpiryTime.FiveMinutes)
		' Zero or less leaves the course unselected; for example, ID_mon 15 preselects course 15.
		If ID_mon > 0 Then
			luID_mon.EditValue = ID_mon
		Else
			luID_mon.EditValue = Nothing
		End If
		luID_mon_rb.EditValue = Nothing
		luLoai_rang_buoc.EditValue = Nothing
	End Sub
	Private Sub lorlaVia_KhungChuongTrinhDaoTao_HocPhanRangBuocItem_Load(sender As Object, e As EventArgs) Handles Me.Load
		' Tag stays False unless Save succeeds, so Exit or the window's close button reads as a
		' cancel.
		Me.Tag = False
	End Sub

	Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
		Me.Close()
	End Sub
	Dim mID_mon As Integer = 0
	Dim mID_mon_rb As Integer = 0
	Dim mLoai_rang_buoc As Integer = 0
	Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
		Try
			' Checks run in order and stop at the first non-numeric value. Fields stored before
			' that point keep their new values.
			If Not IsNumeric(luID_mon.EditValue) Then
				ErrorProvider1.SetError(luID_mon, "None")
				Exit Sub
			End If
			mID_mon = CInt(luID_mon.EditValue)

			If Not IsNumeric(luID_mon_rb.EditValue) Then
				ErrorProvider1.SetError(luID_mon_rb, "None")
				Exit Sub
			End If
			mID_mon_rb = CInt(luID_mon_rb.EditValue)

			If Not IsNumeric(luLoai_rang_buoc.EditValue) Then
				ErrorProvider1.SetError(luLoai_rang_buoc, "None")
				Exit Sub
			End If
			mLoai_rang_buoc = CInt(luLoai_rang_buoc.EditValue)

			Me.Tag = True
			Me.Close()
		Catch ex As Exception

		End Try
	End Sub

	Public Property Loai_rang_buoc() As Integer
		Get
			Return mLoai_rang_buoc
		End Get
		Set(ByVal Value As Integer)
			mLoai_rang_buoc = Value
		End Set
	End Property

	Public Property ID_mon_rb() As Integer
		Get
			Return mID_mon_rb
		End Get
		Set(ByVal Value As Integer)
			mID_mon_rb = Value
		End Set
	End Property

	Public Property ID_mon() As Integer
		Get
			Return mID_mon
		End Get
		Set(ByVal Value As Integer)
			mID_mon = Value
		End Set
	End Property
End Class
