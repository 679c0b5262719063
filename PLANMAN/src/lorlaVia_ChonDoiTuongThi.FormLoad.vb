' Prepares a form for choosing subjects for one exam period, identified by the period ID, term and
' school year passed to the constructor. On load it sets up two grids and fills empty cohort
' values on that period's subject rows in the database. It then fills paired lookups for period,
' campus, faculty and department, and makes the second faculty lookup a multi-select checklist.
' Selected faculty IDs are kept as a comma-separated string in mID_khoa_chon. That string is
' rebuilt whenever the checklist changes or its text is redrawn.
Imports PLANMAN.mdlCommon
Imports ESS.DBManager
Imports ESSConnect
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports PLANMAN.clsDataTableView
Partial Public Class lorlaVia_ChonDoiTuongThi
    Inherits System.Windows.Forms.Form

#Region "Construction"
    ''' <summary>
    ''' Only stores the period, term and year; all data work waits for the Load event.
    ''' </summary>
    Public Sub New(ID_dot_thi As Integer, Hoc_ky As Integer, Nam_hoc As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mID_dot_thi = ID_dot_thi
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc

    End Sub
#End Region 'Construction

#Region "Common"
    Private mLoad As Boolean = False, mHoc_ky As Integer, mNam_hoc As String, mID_khoa_chon As String = "", mID_dot_thi As Integer
    ''' <summary>
    ''' Each grid has its own list of non-editable columns and its own table name, both passed to
    ''' SetColInGridView.
    ''' </summary>
    Private mliColNotEdit_MonChon As New List(Of String), mTableFileName_MonChon As String = "TCT_ChonDoiTuongThi_MonDaChon_FieldName"
    Private mliColNotEdit_MonChuaChon As New List(Of String), mTableFileName_MonChuaChon As String = "TCT_ChonDoiTuongThi_MonChuaChon_FieldName"
    Private Sub lorlaVia_ChonMon_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' An exception anywhere in this block skips every later step and is shown to the user. In that case mLoad
        ' stays False and the SizeChanged handler is never attached.
        Try
            SetColInGridView(grvDanhSach, mTableFileName_MonChon, mliColNotEdit_MonChon)
            SetColInGridView(grvDanhSachChon, mTableFileName_MonChuaChon, mliColNotEdit_MonChuaChon)
            ChuanHoaMonThi()
            btnDown_Click(Nothing, Nothing)
            Dim dtDot = GetDot(mHoc_ky, mNam_hoc)
            ' ToTable returns a new DataTable, so each lookup of a pair gets its own copy rather
            ' than one shared instance.
            luDot.Properties.DataSource = dtDot.DefaultView.ToTable
            luDot_chon.Properties.DataSource = dtDot.DefaultView.ToTable
            Dim dtCoSo = GetCoSo()
            luID_co_so.Properties.DataSource = dtCoSo.DefaultView.ToTable
            luID_co_so_chon.Properties.DataSource = dtCoSo.DefaultView.ToTable
            Dim dtKhoa = GetKhoa()
            luID_khoa.Properties.DataSource = dtKhoa.DefaultView.ToTable
            luID_khoa_chon.Properties.DataSource = dtKhoa.DefaultView.ToTable

            AddHandler luID_khoa_chon.CustomDisplayText, AddressOf luID_khoa_chon_CustomColumnDisplayText
            CType(luID_khoa_chon.Properties, RepositoryItemGridLookUpEdit).PopulateViewColumns()
            ' The checklist object is stored in Properties.Tag so the display-text handler can
            ' find it from the editor alone.
            gridID_khoa_chon = New GridCheckMarksSelection(luID_khoa_chon.Properties)
            AddHandler gridID_khoa_chon.SelectionChanged, AddressOf luID_khoa_chon_SelectionChanged
            luID_khoa_chon.Properties.Tag = gridID_khoa_chon

            luID_khoa_chon.Properties.NullText = "Chọn khoa"
            luID_khoa_chon.Text = "Chọn khoa"

            Dim dtBoMon = GetBoMon()
            luID_bm.Properties.DataSource = dtBoMon.DefaultView.ToTable
            luID_bm_chon.Properties.DataSource = dtBoMon.DefaultView.ToTable
            ' Clears the starting values so no faculty or department filter is applied at first.
            luID_khoa.EditValue = Nothing
            luID_bm.EditValue = Nothing
            luID_khoa_chon.EditValue = Nothing
            luID_bm_chon.EditValue = Nothing
            ' Set only after every lookup is filled and cleared, just before the two lists load.
            mLoad = True
            LoadChon()
            LoadDaChon()
            AddHandler Me.SizeChanged, AddressOf lorlaVia_SizeChanged
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub ChuanHoaMonThi()
        Try
            ' Fills Khoa_hocs from the registration scope of the class's subject, only where the
            ' value is empty or '0'.
            Connect.Execute($"UPDATE a SET a.Khoa_hocs = d.Khoa_hoc 
FROM 
TCT_DotThi_Mon a JOIN 
PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN 
PLAN_MonTinChi_TC c ON b.ID_mon_tc = c.ID_mon_tc JOIN 
PLAN_PhamViDangKy_TC d ON c.ID_mon_tc = d.ID_mon_tc 
WHERE a.ID_dot_thi = {mID_dot_thi} AND (a.Khoa_hocs = '' or a.Khoa_hocs = '0')")

            ' Runs second, so it only reaches rows the join above left empty or '0', and only
            ' those with a positive class ID.
            Connect.Execute($"UPDATE TCT_DotThi_Mon SET Khoa_hocs = dbo.getKhoaHocByLopTinChi(ID_lop_tc) WHERE ID_lop_tc > 0 AND ID_dot_thi = {mID_dot_thi} AND (Khoa_hocs = '' or Khoa_hocs = '0')")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub luID_khoa_chon_CustomColumnDisplayText(sender As Object, e As CustomDisplayTextEventArgs)
        Try
            Dim sp As New Text.StringBuilder
            Dim sIDs As New Text.StringBuilder
            ' The sender may be the editor or its repository item; either way the checklist is
            ' read from the Tag.
            Dim gridCheck As GridCheckMarksSelection = If(TypeOf (sender) Is GridLookUpEdit, TryCast(TryCast(TryCast(sender, GridLookUpEdit).Properties, RepositoryItemGridLookUpEdit).Tag, GridCheckMarksSelection), TryCast(TryCast(sender, RepositoryItemGridLookUpEdit).Tag, GridCheckMarksSelection))
            If gridCheck Is Nothing Then Exit Sub
            For Each row As DataRowView In gridCheck.Selection
                ' A separator goes in only after the first entry, so faculties A (ID 3) and B (ID
                ' 7) give "A, B" and "3,7".
                If sp.ToString.Length > 0 Then
                    sp.Append(", ")
                    sIDs.Append(",")
                End If
                sp.Append(row.Row.Item("Ten_khoa"))
                sIDs.Append(row.Row.Item("ID_khoa"))
            Next
            ' With nothing checked, the placeholder text is shown instead of an empty box.
            If String.IsNullOrEmpty(sp.ToString()) Then
                e.DisplayText = "Chọn khoa"
            Else
                e.DisplayText = sp.ToString()
            End If
            ' Redrawing the text also refreshes the stored ID string.
            mID_khoa_chon = sIDs.ToString
        Catch ex As Exception
        End Try
    End Sub

    Private Sub luID_khoa_chon_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Runs only while a grid lookup has focus, and writes the names into whichever lookup
            ' that is.
            If TypeOf Me.ActiveControl Is GridLookUpEdit Then
                Dim sp As New Text.StringBuilder
                Dim sIDs As New Text.StringBuilder
                For Each row As DataRowView In TryCast(sender, GridCheckMarksSelection).Selection
                    If sp.ToString.Length > 0 Then
                        sp.Append(", ")
                        sIDs.Append(",")
                    End If
                    sp.Append(row.Row.Item("Ten_khoa"))
                    sIDs.Append(row.Row.Item("ID_khoa"))
                Next
                CType(Me.ActiveControl, GridLookUpEdit).Text = sp.ToString()
                mID_khoa_chon = sIDs.ToString
                ' Reloads the list right away, using the new faculty ID string.
                LoadChon()
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region 'Common

End Class
