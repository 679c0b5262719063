' A modal dialog for placing one clinical-practice course and class into a week slot. The caller
' passes term, school year, business object, department id, start week, group and shift through
' the ShowDialog overload, which stores them in fields. Load then reads those fields to fill the
' grid. Save builds a KeHoachLamSang from the selected row plus the stored values, checks for a
' clash, and saves. Delete removes the selected row's plan after confirmation. OK turns True after
' either change so the caller can tell whether anything was written.
Imports ESS.Bussines
Imports ESS.Objects

Public Class frmLapKeHoachThucTapLamSangXepLop

  ''' <summary>
  ''' Clears the columns generated when the DataSource was set, then adds five columns bound by
  ''' DataPropertyName. The source table must therefore carry these column names. Only the two week
  ''' columns are left editable.
  ''' </summary>
  Private Sub FormatDataGridView(ByVal grdView As DataGridView)
    Try
      grdView.Columns.Clear()
      grdView.AllowUserToOrderColumns = False

      Dim colTen_mon As New DataGridViewTextBoxColumn
      With colTen_mon
        .Name = "Ten_mon"
        .DataPropertyName = "Ten_mon"
        .HeaderText = "Tên học phần"
        .Width = 280
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        .DefaultCellStyle.NullValue = ""
        .ReadOnly = True
      End With
      grdView.Columns.Add(colTen_mon)

      Dim colTen_lop As New DataGridViewTextBoxColumn
      With colTen_lop
        .Name = "Ten_lop"
        .DataPropertyName = "Ten_lop"
        .HeaderText = "Tên lớp"
        .Width = 100
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.NullValue = ""
        .ReadOnly = True
      End With
      grdView.Columns.Add(colTen_lop)

      Dim colThuc_tap As New DataGridViewTextBoxColumn
      With colThuc_tap
        .Name = "Thuc_tap"
        .DataPropertyName = "Thuc_tap"
        .HeaderText = "Số tuần LS"
        .Width = 50
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.NullValue = ""
        .ReadOnly = True
      End With
      grdView.Columns.Add(colThuc_tap)

      Dim colTu_tuan As New DataGridViewTextBoxColumn
      With colTu_tuan
        .Name = "Tu_tuan"
        .DataPropertyName = "Tu_tuan"
        .HeaderText = "Từ tuần"
        .Width = 90
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.NullValue = ""
        .ReadOnly = False
      End With
      grdView.Columns.Add(colTu_tuan)

      Dim colDen_tuan As New DataGridViewTextBoxColumn
      With colDen_tuan
        .Name = "Den_tuan"
        .DataPropertyName = "Den_tuan"
        .HeaderText = "Đến tuần"
        .Width = 90
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.NullValue = ""
        .ReadOnly = False
      End With
      grdView.Columns.Add(colDen_tuan)

    Catch ex As Exception
      Thongbao(ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' ShowDialog replaces this with the caller's instance, so saves and deletes go through the
  ''' caller's object.
  ''' </summary>
  Private mkhLS As New KeHoachLamSang_BLL
  Private mID_bm, mHoc_ky As Integer
  Private mNam_hoc As String
  Private mTu_tuan, mNhom, mCa_hoc As Integer


  ''' <summary>
  ''' The fields must be assigned before MyBase.ShowDialog, because the Load event fires inside that
  ''' call and reads them.
  ''' </summary>
  Public Overloads Sub ShowDialog(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal khLS As KeHoachLamSang_BLL, ByVal ID_bm As Integer, ByVal Tu_tuan As Integer, ByVal Nhom As Integer, ByVal Ca_hoc As Integer)
    mkhLS = khLS
    mID_bm = ID_bm
    mHoc_ky = Hoc_ky
    mNam_hoc = Nam_hoc
    mTu_tuan = Tu_tuan
    mNhom = Nhom
    mCa_hoc = Ca_hoc
    MyBase.ShowDialog()
  End Sub

  Private Sub frmLamKeHoachThucTapLamSangXepLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim dt As DataTable

    ' Uses the term, year and department stored by the ShowDialog overload.
    dt = mkhLS.Load_MonHocLamSang(mHoc_ky, mNam_hoc, mID_bm)
    grdViewMonLamSang.DataSource = dt.DefaultView

    'FormatGridView
    FormatDataGridView(grdViewMonLamSang)

  End Sub

  Private Sub frmLamKeHoachThucTapLamSangXepLop_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
    ' An angle of 90 degrees makes the gradient run vertically, from gBgColor1 at the top to
    ' gBgColor2 at the bottom. Using disposes the brush after each repaint.
    Using oBrush As Brush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
      e.Graphics.FillRectangle(oBrush, 0, 0, Me.Width, Me.Height)
    End Using
  End Sub

  Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
    Try
      ' The grid is bound to the DataView, so the current row index is used directly as an index
      ' into the view.
      Dim dv As DataView = DirectCast(grdViewMonLamSang.DataSource, DataView)
      Dim i_row As Integer = grdViewMonLamSang.CurrentRow.Index
      If i_row < 0 Then
        Exit Sub
      Else
        Dim khLS As New KeHoachLamSang
        khLS.ID_kh_mon = dv.Item(i_row)("ID_kh_mon")
        khLS.ID_bm = dv.Item(i_row)("ID_bm")
        khLS.Ten_lop = dv.Item(i_row)("Ten_lop")
        khLS.Tu_tuan = mTu_tuan
        ' The end week is inclusive. For example, start week 5 with Thuc_tap 3 gives 5 + 3 - 1 =
        ' 7, covering weeks 5, 6 and 7.
        khLS.Den_tuan = mTu_tuan + dv.Item(i_row)("Thuc_tap") - 1
        khLS.Nhom = mNhom
        khLS.Ca_hoc = mCa_hoc

        ' Passes the row's length in weeks rather than the computed end week. On a clash the
        ' dialog stays open so another row can be chosen.
        If mkhLS.Check_TrungKeHoach(mID_bm, mNhom, mTu_tuan, dv.Item(i_row)("Thuc_tap")) = True Then
          Thongbao("Trùng kế hoạch với lớp khác đã xếp vào thời gian này", MsgBoxStyle.Information)
        Else
          mkhLS.XepKeHoachLamSang(khLS)
          ' Set before Close so the caller can read it once ShowDialog returns.
          OK = True
          Me.Close()
        End If

      End If
    Catch ex As Exception
      Thongbao(ex.Message)
    End Try
  End Sub

  Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
    Try
      Dim dv As DataView = DirectCast(grdViewMonLamSang.DataSource, DataView)
      Dim i_row As Integer = grdViewMonLamSang.CurrentRow.Index
      If i_row < 0 Then
        Exit Sub
      Else
        If Thongbao("Chắc chắn bạn muốn xóa kế hoạch không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo") = MsgBoxResult.Yes Then
          mkhLS.XoaKeHoach(dv.Item(i_row)("ID_kh_ls"))
          ' Blanks the week cells locally so the grid shows the deletion without reloading. The
          ' dialog stays open afterwards.
          dv.Item(i_row)("Tu_tuan") = ""
          dv.Item(i_row)("Den_tuan") = ""
          OK = True
        End If
      End If
    Catch ex As Exception
      Thongbao(ex.Message)
    End Try
  End Sub

  Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
    Me.Close()
  End Sub

#Region "Khai bao thuoc tinh"
  ''' <summary>
  ''' Backing field for OK. It stays False until a save or delete succeeds.
  ''' </summary>
  Private mOK As Boolean = False
#End Region

#Region "Khai bao Property"
  Public Property OK() As Boolean
    Get
      Return mOK
    End Get
    Set(ByVal Value As Boolean)
      mOK = Value
    End Set
  End Property
#End Region

End Class
