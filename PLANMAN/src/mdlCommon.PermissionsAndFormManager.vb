' Hides toolstrip entries whose Tag does not list the global gMa_truong value, refreshes an exam
' room row's class and credit-class summary columns from its candidates, describes lookup columns,
' tracks open forms and stores per-user form control settings. The three SetPermiss functions form
' one recursive walk: top-level items, then drop-down buttons, then menu items nested to any
' depth. SaveSettingForm and GetSettingForm share Plan_SettingForm, keyed by user, form name and
' control name, and the ValueType written on save decides how the value is converted back on read.
Imports System.Net.Http
Imports ESS
Imports ESS.Objects
Imports ESSConnect
Imports System.Data.SqlClient
Imports TorvoLor
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports Newtonsoft.Json
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.BandedGrid.ViewInfo
Imports C1.Win.C1FlexGrid

Partial Module mdlCommon

    ''' <summary>
    ''' No awaited call here ever does real asynchronous work, so the whole walk finishes
    ''' synchronously on the calling thread before the returned task is handed back.
    ''' </summary>
    Public Async Function SetPermissToolStrip(ToolStrip As ToolStrip) As Task
        'Set quyền ToolStrip
        If Not ToolStrip Is Nothing AndAlso Not ToolStrip.Items Is Nothing Then
            For Each item As ToolStripItem In ToolStrip.Items
                If Not IsNothing(item.Tag) Then
                    ' The Tag is uppercased and split on commas without trimming, so a Tag of
                    ' "a,B" matches gMa_truong "b" but "a, B" does not. Items without a Tag are
                    ' left alone, and items are only ever hidden, never shown again, so running
                    ' this after gMa_truong changes cannot restore them.
                    If Not (item.Tag.ToString.ToUpper.Split(",").Contains(gMa_truong.ToUpper)) Then
                        item.Visible = False
                    End If
                End If
                ' Only ToolStripDropDownButton children are descended into; drop-downs of other
                ' item types keep their sub-items unchecked.
                If TypeOf (item) Is ToolStripDropDownButton Then
                    Await SetPermissToolStripDropDownButton(item)
                End If
            Next
        End If
    End Function

    Public Async Function SetPermissToolStripDropDownButton(ToolStripDropDownButton As ToolStripDropDownButton) As Task
        If Not ToolStripDropDownButton Is Nothing AndAlso Not ToolStripDropDownButton.DropDownItems Is Nothing Then
            For Each subitem As ToolStripItem In ToolStripDropDownButton.DropDownItems
                If Not IsNothing(subitem.Tag) Then
                    If Not (subitem.Tag.ToString.ToUpper.Split(",").Contains(gMa_truong.ToUpper)) Then
                        subitem.Visible = False
                    End If
                End If
                ' Separators and other non-menu items still get their Tag checked but are not
                ' descended into.
                If TypeOf (subitem) Is ToolStripMenuItem Then
                    Await SetPermissToolStripMenuItem(subitem)
                End If
            Next
        End If
    End Function

    Public Async Function SetPermissToolStripMenuItem(ToolStripMenuItem As ToolStripMenuItem) As Task
        If Not ToolStripMenuItem Is Nothing AndAlso Not ToolStripMenuItem.DropDownItems Is Nothing Then
            For Each subitem As ToolStripItem In ToolStripMenuItem.DropDownItems
                If Not IsNothing(subitem.Tag) Then
                    If Not (subitem.Tag.ToString.ToUpper.Split(",").Contains(gMa_truong.ToUpper)) Then
                        subitem.Visible = False
                    End If
                End If
                If TypeOf (subitem) Is ToolStripMenuItem Then
                    ' Recursion depth equals the nesting depth of the menu.
                    Await SetPermissToolStripMenuItem(subitem)
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Rows with isEdit = 0 are the only ones written, so a room flagged as edited keeps its stored
    ''' lists. Any exception is swallowed, and the caller cannot tell an update from a failure.
    ''' </summary>
    Public Async Function UpdateThongTinPhongThi(ID_dot_thi As Integer, ID_mon As Integer, ID_dot_thi_phong As Integer) As Task
        Try
            ' The LEFT JOIN keeps classes with no matching campus, leaving ID_co_so and Ten_co_so
            ' null in those rows.
            Dim dtLop As DataTable = Await Connect.SelectTableAsync($"SELECT DISTINCT d.ID_lop, d.Ten_lop, e.ID_co_so, e.Ten_co_so, d.Khoa_hoc FROM TCT_DotThi_Phong a JOIN 
TCT_DotThi_ThiSinh b ON b.ID_dot_thi_phong = a.ID_dot_thi_phong JOIN 
STU_DanhSach c ON c.ID_sv = b.ID_sv JOIN 
STU_Lop d ON d.ID_lop = c.ID_lop LEFT JOIN 
dmCOSODAOTAO e ON d.ID_co_so_dt = e.ID_co_so 
WHERE a.ID_dot_thi_phong = {ID_dot_thi_phong}", False)

            ' Only credit classes that are not cancelled (Huy_lop = 0) and that belong to this
            ' exam period and subject count, and only if at least one of this room's candidates is
            ' enrolled in them.
            Dim dtLopTinChi As DataTable = Await Connect.SelectTableAsync($"SELECT DISTINCT b.ID_lop_tc, b.Ten_lop_hp FROM STU_DanhSachLopTinChi a JOIN 
PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc AND b.Huy_lop = 0 
WHERE b.ID_lop_tc IN 
( 
    SELECT ID_lop_tc FROM TCT_DotThi_Mon WHERE ID_dot_thi = {ID_dot_thi} AND ID_mon = {ID_mon}
) 
AND 
a.ID_sv IN 
( 
    SELECT a.ID_sv FROM TCT_DotThi_ThiSinh a JOIN 
    TCT_DotThi_Phong b ON b.ID_dot_thi_phong = a.ID_dot_thi_phong 
    WHERE b.ID_dot_thi_phong = {ID_dot_thi_phong}
)", False)

            ' An empty room writes nothing, so the row keeps its previous class values.
            If dtLop.Rows.Count > 0 Then
                Dim arrSqlParam(4) As System.Data.SqlClient.SqlParameter
                arrSqlParam(0) = New SqlParameter("@ID_lops", GetTableList(dtLop, "ID_lop"))
                arrSqlParam(1) = New SqlParameter("@Ten_lops", GetTableList(dtLop, "Ten_lop"))
                ' Campus comes from the first row only, so if the room's classes span several
                ' campuses just one is stored. A null campus gives an empty string, which fails
                ' IsNumeric and becomes 0.
                arrSqlParam(2) = New SqlParameter("@ID_co_so", IIf(IsNumeric(dtLop.Rows(0)("ID_co_so").ToString), dtLop.Rows(0)("ID_co_so"), 0))
                arrSqlParam(3) = New SqlParameter("@Ten_co_so", IIf(String.IsNullOrEmpty(dtLop.Rows(0)("Ten_co_so").ToString), "", dtLop.Rows(0)("Ten_co_so")))
                arrSqlParam(4) = New SqlParameter("@Khoa_hocs", GetTableList(dtLop, "Khoa_hoc"))

                Connect.Execute($"UPDATE TCT_DotThi_Phong SET ID_lops = @ID_lops, Ten_lops = @Ten_lops, ID_co_so = @ID_co_so, Ten_co_so = @Ten_co_so, Khoa_hocs = @Khoa_hocs WHERE isEdit = 0 AND ID_dot_thi_phong = {ID_dot_thi_phong}", arrSqlParam)
            End If

            ' This update does not depend on the first one, so credit-class lists can be written
            ' even when no administrative classes were found.
            If dtLopTinChi.Rows.Count > 0 Then
                Dim arrSqlParam(1) As System.Data.SqlClient.SqlParameter
                arrSqlParam(0) = New SqlParameter("@ID_lop_tcs", GetTableList(dtLopTinChi, "ID_lop_tc"))
                arrSqlParam(1) = New SqlParameter("@Ten_lop_hps", GetTableList(dtLopTinChi, "Ten_lop_hp"))

                Connect.Execute($"UPDATE TCT_DotThi_Phong SET ID_lop_tcs = @ID_lop_tcs, Ten_lop_hps = @Ten_lop_hps WHERE isEdit = 0 AND ID_dot_thi_phong = {ID_dot_thi_phong}", arrSqlParam)
            End If
        Catch ex As Exception

        End Try
    End Function

End Module

''' <summary>
''' Holds one lookup column's field name, caption and width. Width is stored as a String, so the
''' default Integer 100 is kept as "100" through implicit conversion.
''' </summary>
Public Class LookUpColumn_Info
    'Tạo 1 object mới với các thông tin cần thiết
    Public Sub New(ByVal fieldName As String, ByVal caption As String, Optional ByVal width As Integer = 100)
        Me.Fieldname = fieldName
        Me.Caption = caption
        Me.Width = width
    End Sub
    Private mFieldName As String
    Public Property Fieldname() As String
        Get
            Return mFieldName
        End Get
        Set(ByVal Value As String)
            mFieldName = Value
        End Set
    End Property
    Private mCaption As String
    Public Property Caption() As String
        Get
            Return mCaption
        End Get
        Set(ByVal Value As String)
            mCaption = Value
        End Set
    End Property
    Private mWidth As String
    Public Property Width() As String
        Get
            Return mWidth
        End Get
        Set(ByVal Value As String)
            mWidth = Value
        End Set
    End Property
End Class

Public Class FormManager
    ''' <summary>
    ''' Shared list, so every caller in the application sees the same set. AddForm does not check
    ''' for duplicates, and RemoveForm takes out only the first match. Contains compares Form
    ''' instances by reference, so a different instance of the same form class is not found.
    ''' </summary>
    Private Shared openForms As New List(Of Form)()

    ' Thêm phương thức để thêm Form vào danh sách
    Public Shared Sub AddForm(ByVal form As Form)
        openForms.Add(form)
    End Sub

    ' Thêm phương thức để xóa Form khỏi danh sách
    Public Shared Sub RemoveForm(ByVal form As Form)
        openForms.Remove(form)
    End Sub
    ' Thêm phương thức để kiểm tra xem Form đã mở hay chưa
    Public Shared Function CheckForm(ByVal form As Form) As Boolean
        If openForms.Contains(form) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True to mean "cancel closing", which fits assigning it to a FormClosing Cancel flag.
    ''' With dataChanged True and the user choosing No, it returns True. With dataChanged False, it
    ''' returns False without prompting.
    ''' </summary>
    Public Shared Function ConfirmCloseForm(ByVal form As Form, ByVal dataChanged As Boolean) As Boolean
        ' Kiểm tra xem dữ liệu có thay đổi và chưa được lưu
        If dataChanged Then
            ' Hiển thị thông báo xác nhận với người dùng
            Dim result As DialogResult = MessageBox.Show("Có vẻ bạn đã thay đổi dữ liệu nhưng chưa lưu. Bạn có chắc chắn vẫn muốn thoát chức năng này?", "Cảnh báo", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

            ' Nếu người dùng chọn Yes, đóng Form, nếu không, hủy sự kiện đóng
            If result = DialogResult.No Then
                ' Hủy sự kiện đóng Form
                Return True
            End If
        End If
        ' Nếu không có dữ liệu thay đổi hoặc người dùng chọn Yes, cho phép đóng Form
        Return False
    End Function

    Public Shared Sub SaveSettingForm(Form As Form, ControlName As String, ValueType As String, Value As String)
        Try
            Dim strSQL As String
            ' Upsert on the (UserID, FormName, ControlName) triple, so repeated saves overwrite
            ' the same row rather than adding new ones.
            strSQL = "IF EXISTS (SELECT * FROM Plan_SettingForm WHERE UserID = @UserID AND FormName = @FormName AND ControlName = @ControlName) " & vbCrLf &
                     "BEGIN " & vbCrLf &
                     "  UPDATE Plan_SettingForm Set ValueType = @ValueType, [Value] = @Value WHERE UserID = @UserID AND FormName = @FormName AND ControlName = @ControlName" & vbCrLf &
                     "END " & vbCrLf &
                     "ELSE " & vbCrLf &
                     "BEGIN " & vbCrLf &
                     "  INSERT INTO Plan_SettingForm(UserID,FormName,ControlName,ValueType,[Value]) VALUES (@UserID,@FormName,@ControlName,@ValueType,@Value) " & vbCrLf &
                     "END"
            Dim arrSqlParam(4) As System.Data.SqlClient.SqlParameter
            arrSqlParam(0) = New SqlParameter("@UserID", gobjUser.UserID)
            ' Settings are keyed by Form.Name, so two instances with the same Name share the same
            ' stored values.
            arrSqlParam(1) = New SqlParameter("@FormName", Form.Name)
            ' Null arguments are stored as empty strings, so a later read sees "" rather than
            ' NULL.
            arrSqlParam(2) = New SqlParameter("@ControlName", If(ControlName, ""))
            arrSqlParam(3) = New SqlParameter("@ValueType", If(ValueType, ""))
            arrSqlParam(4) = New SqlParameter("@Value", If(Value, ""))
            ' Failures are swallowed, and the setting is silently not saved.
            Connect.Execute(strSQL, arrSqlParam)
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Function GetSettingForm(Form As Form, ControlName As String) As Object
        Try
            Dim strSQL As String
            ' Values are quoted as literals with single quotes doubled. UserID is compared as
            ' quoted text, unlike the typed parameter used when saving.
            strSQL = String.Format("SELECT * FROM Plan_SettingForm WHERE UserID = '{0}' AND FormName = '{1}' AND ControlName = '{2}'", Replace(CStr(gobjUser.UserID), "'", "''"), Replace(Form.Name, "'", "''"), Replace(ControlName, "'", "''"))
            Dim dtData As DataTable = Connect.SelectTable(strSQL, False)
            ' Exactly one row is required; no row or duplicate rows both give Nothing.
            If dtData.Rows.Count = 1 Then
                Dim ValueType As Object = dtData.Rows(0)("ValueType")
                Dim Value As Object = dtData.Rows(0)("Value")
                ' The type names are whatever the caller passed to SaveSettingForm. For example,
                ' ValueType "Int32" with Value "42" returns Integer 42, while any name not listed
                ' falls through to a string.
                Select Case ValueType.ToString()
                    Case "String"
                        Return Value.ToString
                    Case "Int32", "Int64", "Integer"
                        ' Int64 also goes through CInt, so a value outside Integer range throws,
                        ' and the Catch turns that into Nothing.
                        Return CInt(Value)
                    Case "Date"
                        Return CDate(Value)
                    Case "Boolean"
                        Return CBool(Value)
                    Case Else
                        Return Value.ToString
                End Select
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' A read failure is indistinguishable from a missing setting, so callers should treat
            ' Nothing as "use the default".
            Return Nothing
        End Try
    End Function

End Class
