' Handles edits to scheduling sessions, which are held in mListSuKien and shown as cards in
' crdSuKien: dropping a room or teacher row onto a card, changing a card's week range or period
' count, adding or deleting a session, and booking a day and period. Each edit changes the session
' object first and, when HienTai_bllThoiKhoaBieu exists, copies the change to its session with the
' same ID. The edit is then saved through bllSuKienTinChi Update, Insert or Delete, and the class
' list and timetable views are reloaded. The week combo is filled from the year and term plans,
' and its selected ID_kh_tuan becomes a week number by lookup in mdtKeHoachTuan, which FillTuanThu
' fills. The training grid takes cell colours and tooltips from hidden twin columns whose names
' end in _hide.
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraGrid

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Card.ViewInfo
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Columns

Imports DevExpress.XtraGrid.Views.BandedGrid

Partial Public Class frmXepLichThuCong_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Accepts only a dropped DataRow. The drop point is converted to grid client coordinates to
    ''' find the card under the cursor. The kind of drop comes from the source table's columns: a
    ''' table with ID_phong is a room, otherwise a table with ID_cb is a teacher, and a row with
    ''' neither changes nothing.
    ''' </summary>
    Private Sub grcSuKien_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grcSuKien.DragDrop
        If e.Data.GetDataPresent(GetType(DataRow)) = True Then
            Dim grcTarget As DevExpress.XtraGrid.GridControl = TryCast(sender, DevExpress.XtraGrid.GridControl)
            Dim dtTarget As DataTable = TryCast(grcTarget.DataSource, DataTable)
            Dim r As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
            Select Case grcTarget.Name.ToLower
                Case "grcsukien"
                    If Not (r Is Nothing OrElse dtTarget Is Nothing) Then
                        ' A row from the grid's own DataSource table is ignored, so dragging a
                        ' card within this grid does nothing.
                        If Not (r.Table Is dtTarget) Then
                            Dim hitInfo As CardHitInfo = crdSuKien.CalcHitInfo(grcTarget.PointToClient(New Point(e.X, e.Y)))

                            If r.Table.Columns.Contains("ID_phong") Then 'KÉO PHÒNG
                                Dim rowIdx As Int32 = hitInfo.RowHandle
                                ' The card's ID links the drop target to a session object. If the
                                ' card has no ID value, it converts to 0 and the drop is skipped
                                ' by the check below.
                                Dim ID As Integer = crdSuKien.GetRowCellValue(rowIdx, "ID")
                                If ID > 0 Then
                                    Dim objSuKienIdx = mListSuKien.Where(Function(x) x.ID = ID).FirstOrDefault
                                    If Not IsNothing(objSuKienIdx) Then
                                        Call Set_phong_hoc(objSuKienIdx, r("ID_phong"), r("So_phong").ToString, rowIdx)
                                    End If
                                End If
                            ElseIf r.Table.Columns.Contains("ID_cb") Then 'KÉO GIÁO VIÊN
                                Dim rowIdx As Int32 = hitInfo.RowHandle
                                Dim ID As Integer = crdSuKien.GetRowCellValue(rowIdx, "ID")
                                If ID > 0 Then
                                    Dim objSuKienIdx = mListSuKien.Where(Function(x) x.ID = ID).FirstOrDefault
                                    If Not IsNothing(objSuKienIdx) Then
                                        Dim objLopTinChiIdx = mListLopTinChi.Where(Function(x) x.ID = objSuKienIdx.ID_lop).FirstOrDefault
                                        Call Set_giao_vien(objSuKienIdx, r("ID_cb"), r("Ho_ten").ToString, rowIdx)
                                    End If
                                End If
                            End If
                        End If
                    End If
            End Select
        End If
    End Sub


    ''' <summary>
    ''' When the form closes, hands the edited session and credit-class lists back to
    ''' mbllThoiKhoaBieu, so it holds the lists as changed here.
    ''' </summary>
    Private Sub frmXepLichThuCong_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        mbllThoiKhoaBieu.listSuKien = mListSuKien
        mbllThoiKhoaBieu.bllLopTinChi.GetSetListLopTinChi = mListLopTinChi
    End Sub

    ''' <summary>
    ''' Reacts only to edits of Tu_tuan, Den_tuan or So_tiet, and re-reads all three so the new
    ''' range is checked as a whole. Example: changing Den_tuan from 10 to 12 on a card with Tu_tuan
    ''' 3 and So_tiet 2 sends (3, 12, 2) to DoiTuan.
    ''' </summary>
    Private Sub crdSuKien_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles crdSuKien.CellValueChanged
        Try
            If e.Column.FieldName = "Tu_tuan" Or e.Column.FieldName = "Den_tuan" Or e.Column.FieldName = "So_tiet" Then
                Dim Tu_tuan As Integer = crdSuKien.GetRowCellValue(e.RowHandle, "Tu_tuan")
                Dim Den_tuan As Integer = crdSuKien.GetRowCellValue(e.RowHandle, "Den_tuan")
                Dim So_tiet As Integer = crdSuKien.GetRowCellValue(e.RowHandle, "So_tiet")
                ' Both conversions return their input unchanged, so the card's week numbers go to
                ' DoiTuan as they are.
                Tu_tuan = ConvertTuanThu_OISP_ToNamViet(Tu_tuan)
                Den_tuan = ConvertTuanThu_OISP_ToNamViet(Den_tuan)
                Dim ID As Integer = crdSuKien.GetRowCellValue(e.RowHandle, "ID")
                Dim FocusRow As Integer = crdSuKien.FocusedRowHandle
                Dim mMessage As String = DoiTuan(ID, Tu_tuan, Den_tuan, So_tiet)
                ' Shows the message when DoiTuan rejected the change, and also when the card has
                ' no positive ID.
                If ID <= 0 Or mMessage <> String.Empty Then
                    MessageBox.Show(mMessage)
                End If
                ' mID records the edited session, which the add and delete buttons later look up.
                ' The focus handler is then called directly with Nothing arguments to refresh the
                ' focused card.
                mID = ID
                LoadLopTinChi()
                crdSuKien_FocusedRowChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Applies the new week range and period count to the session first, because both clash checks
    ''' read the ranges from the session itself. On a teacher or room clash Tu_tuan, Den_tuan and
    ''' So_tiet are rolled back and a message is returned. An empty string means the change was
    ''' accepted.
    ''' </summary>
    Private Function DoiTuan(ID As Integer, Tu_tuan As Integer, Den_tuan As Integer, So_tiet As Integer) As String
        ' An ID with no session skips all checks and returns an empty string, which the caller
        ' treats as accepted.
        Dim objSuKienIdx = mListSuKien.Where(Function(x) x.ID = ID).FirstOrDefault
        If Not IsNothing(objSuKienIdx) Then
            Dim Tu_tuan_pre As Integer = objSuKienIdx.Tu_tuan
            Dim Den_tuan_pre As Integer = objSuKienIdx.Den_tuan
            Dim So_tiet_pre = objSuKienIdx.So_tiet
            objSuKienIdx.Tu_tuan = Tu_tuan
            objSuKienIdx.Den_tuan = Den_tuan
            objSuKienIdx.So_tiet = So_tiet
            ' The teacher check runs before the room check, so when both clash only the teacher
            ' message is returned. In either case all three fields are restored before returning.
            If isTrungLichGiaoVien(objSuKienIdx, objSuKienIdx.Thu, objSuKienIdx.Tiet) Then
                objSuKienIdx.Tu_tuan = Tu_tuan_pre
                objSuKienIdx.Den_tuan = Den_tuan_pre
                objSuKienIdx.So_tiet = So_tiet_pre
                ' The message quotes the rejected new weeks, not the restored ones.
                Return "Giáo viên " & objSuKienIdx.Ho_ten & " trùng lịch lớp khác từ tuần " & Tu_tuan & " đến tuần " & Den_tuan
            End If
            If isTrungLichPhongHoc(objSuKienIdx, objSuKienIdx.Thu, objSuKienIdx.Tiet) Then
                objSuKienIdx.Tu_tuan = Tu_tuan_pre
                objSuKienIdx.Den_tuan = Den_tuan_pre
                objSuKienIdx.So_tiet = So_tiet_pre
                Return "Phòng học " & objSuKienIdx.So_phong & " trùng lịch lớp khác từ tuần " & Tu_tuan & " đến tuần " & Den_tuan
            End If
            ' Reached only when neither check found a clash. The accepted values are saved for
            ' mNam_hoc.
            mbllThoiKhoaBieu.bllSuKienTinChi.Update(objSuKienIdx, mNam_hoc)
            ' If the range now starts after the week being scheduled (for example Tu_tuan 8 while
            ' Tuan_thu is 6), both schedule objects are rebuilt for the term and week. The user is
            ' then told to reopen the function on a later week.
            If Tu_tuan > Tuan_thu Then
                mbllThoiKhoaBieu = New ESS.Bussines.ThoiKhoaBieu_OISP(Ky_dang_ky, mTu_tuan, mDen_tuan, Tuan_thu, True)
                HienTai_bllThoiKhoaBieu = New ESS.Bussines.ThoiKhoaBieu_OISP(Ky_dang_ky, Tuan_thu, True)
                MessageBox.Show("Bạn vừa đổi lớp này sang học các tuần sau, để đổi lịch lớp này, hãy thoát chức năng này và chọn tới tuần sau để xếp.")
            End If
        End If
        Return String.Empty
    End Function

    Private Sub FillTuanThu()
        Dim query As String
        ' Looks up the year plan ID for mNam_hoc, with quotes doubled because the value is joined
        ' into the SQL text. If no plan matches, mID_kh keeps its previous value.
        query = "Select ID_kh,Nam_hoc FROM PLAN_keHoachnam where Nam_hoc='" & Replace(mNam_hoc, "'", "''") & "'"
        Dim dt_kh As DataTable = ESSConnect.Connect.SelectTable(query, False, ESSConnect.CacheConnect.CacheExpiryTime._05_minutes)
        If dt_kh.Rows.Count > 0 Then
            mID_kh = dt_kh.Rows(0).Item("ID_kh")
        End If
        ' These locals shadow the form's own mTu_tuan and mDen_tuan. The term range read here only
        ' selects the weeks for the combo and leaves those members unchanged.
        Dim mTu_tuan As Integer = 0
        Dim mDen_tuan As Integer = 0
        Dim dtKHKy As DataTable = ESSConnect.Connect.SelectTable("Select * FROM PLAN_KeHoachKy WHERE Hoc_ky='" & mHoc_ky & "' AND Nam_hoc ='" & Replace(mNam_hoc, "'", "''") & "'", False, ESSConnect.CacheConnect.CacheExpiryTime._05_minutes)
        ' With no term plan row, the range stays 0 to 0 when the weekly detail list is loaded.
        If dtKHKy.Rows.Count > 0 Then
            mTu_tuan = dtKHKy.Rows(0).Item("Tu_tuan")
            mDen_tuan = dtKHKy.Rows(0).Item("Den_tuan")
        End If


        Dim bll As New ESS.Bussines.KeHoachTuan_BLL
        Dim dt As DataTable = bll.Load_KeHoachTuanChiTiet_List(mID_kh, mHoc_ky.ToString, mTu_tuan, mDen_tuan)
        ' mdtKeHoachTuan caches every week of the year plan for GetTuanThuByID_kh, while the combo
        ' lists only the term's weeks, with ID_kh_tuan as the value and Ten_tuan as the text.
        mdtKeHoachTuan = ESSConnect.Connect.SelectTable("Select * FROM PLAN_KeHoachTuan WHERE ID_kh=" & mID_kh, False, ESSConnect.CacheConnect.CacheExpiryTime._05_minutes)
        mdlCommon.FillCombo(cmbTuanHienTai, dt, "ID_kh_tuan", "Ten_tuan")
        ' Restores the chosen week. If the index changes, SelectedIndexChanged fires, and it loads
        ' calendars only while loader is True.
        cmbTuanHienTai.SelectedValue = mID_kh_tuan
    End Sub
    ''' <summary>
    ''' Uses the current culture's week rule and first day of week, so the same date can give a
    ''' different number under other regional settings.
    ''' </summary>
    Public Function GetWeekOrderInYear(ByVal time As DateTime) As Integer
        Dim cul As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentCulture

        Dim weekOrderInYear As Integer = cul.Calendar.GetWeekOfYear(time, cul.DateTimeFormat.CalendarWeekRule,
                                                                    cul.DateTimeFormat.FirstDayOfWeek)
        Return weekOrderInYear
    End Function
    Public Function GetTuanThuByID_kh(ID_kh_tuan As Integer) As Integer
        ' Finds the plan week by ID_kh_tuan and returns its Tuan_thu. An unknown ID returns 0, and
        ' callers pass that on as week 0.
        Dim dts() As DataRow = mdtKeHoachTuan.Select("ID_kh_tuan='" & ID_kh_tuan & "'")
        If dts.Length > 0 Then
            Return dts(0).Item("Tuan_thu")
        End If

        Return 0
    End Function
    Public Function ConvertTuanThu_OISP_ToNamViet(Tuan_thu As Integer) As Integer
        Return Tuan_thu
    End Function
    Public Function ConvertTuanThu_NamViet_ToOISP(Tuan_thu As Integer) As Integer
        Return Tuan_thu
    End Function
    ''' <summary>
    ''' While loader is True, reloads the teacher and room calendars for the newly chosen week,
    ''' passing 0 as the teacher and room. Errors, such as having no selection, are swallowed.
    ''' </summary>
    Private Sub cmbTuanHienTai_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTuanHienTai.SelectedIndexChanged
        Try
            If loader = True Then
                LoadLichGiaoVien(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), 0)
                LoadLichPhongHoc(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), 0)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each visible column X except Ten_mon has a hidden twin X_hide holding a clash kind as its
    ''' enum name. That text sets the cell colour: red, yellow or violet for the three kinds whose
    ''' explanations MouseMove shows. The _hide columns themselves are skipped.
    ''' </summary>
    Private Sub grvLichDaoTao_RowCellStyle_1(sender As Object, e As RowCellStyleEventArgs) Handles grvLichDaoTao.RowCellStyle
        Try
            Dim views As GridView = CType(sender, GridView)
            If e.Column.FieldName <> "Ten_mon" And e.Column.Visible = True And Not e.Column.FieldName.Contains("hide") Then
                Dim Text As String = views.GetRowCellDisplayText(e.RowHandle, views.Columns(e.Column.FieldName.ToString() & "_hide"))
                If (Text = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_MON.ToString) Then
                    e.Appearance.BackColor = Color.Red
                    e.Appearance.BackColor2 = Color.Red
                End If
                If (Text = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_NHOM_LOP.ToString) Then
                    e.Appearance.BackColor = Color.Yellow
                    e.Appearance.BackColor2 = Color.Yellow
                End If
                If (Text = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CHUNG_CUNG_NHOM_LOP.ToString) Then
                    e.Appearance.BackColor = Color.Violet
                    e.Appearance.BackColor2 = Color.Violet
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Owner drawing of the tooltip just paints the default background and text.
    ''' </summary>
    Private Sub ttTKB_Draw(sender As Object, e As DrawToolTipEventArgs) Handles ttTKB.Draw
        Try
            e.DrawBackground()
            e.DrawText()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' For the cell under the mouse, reads the same _hide twin that the cell styling uses and shows
    ''' the matching explanation. Anywhere off a column the text is empty, which clears the tooltip.
    ''' Comparing with GetToolTip first avoids setting the same text again on every move.
    ''' </summary>
    Private Sub grvLichDaoTao_MouseMove(sender As Object, e As MouseEventArgs) Handles grvLichDaoTao.MouseMove
        Try
            Dim ScreenView As GridView = TryCast(sender, GridView)
            Dim hitInfo As GridHitInfo
            hitInfo = ScreenView.CalcHitInfo(New Point(e.X, e.Y))
            If Not IsNothing(hitInfo) Then
                Dim Text As String = ""
                If Not IsNothing(hitInfo.Column) Then
                    Text = Convert.ToString(grvLichDaoTao.GetRowCellValue(hitInfo.RowHandle, hitInfo.Column.FieldName.ToString() & "_hide"))
                End If
                If (Text = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_MON.ToString) Then
                    Dim tooltip = "Lớp tín chỉ khác học của cùng môn."
                    If tooltip <> ttTKB.GetToolTip(grcLichDaoTao) Then
                        ttTKB.SetToolTip(grcLichDaoTao, tooltip)
                    End If
                ElseIf (Text.ToString = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_NHOM_LOP.ToString) Then
                    Dim tooltip = "Lớp tín chỉ khác của môn chung trong phạm vi của lớp này."
                    If tooltip <> ttTKB.GetToolTip(grcLichDaoTao) Then
                        ttTKB.SetToolTip(grcLichDaoTao, tooltip)
                    End If
                ElseIf (Text.ToString = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CHUNG_CUNG_NHOM_LOP.ToString) Then
                    Dim tooltip = "Lớp tín chỉ khác của môn chuyên ngành trong phạm vi của lớp này."
                    If tooltip <> ttTKB.GetToolTip(grcLichDaoTao) Then
                        ttTKB.SetToolTip(grcLichDaoTao, tooltip)
                    End If
                Else
                    Dim tooltip = ""
                    If tooltip <> ttTKB.GetToolTip(grcLichDaoTao) Then
                        ttTKB.SetToolTip(grcLichDaoTao, tooltip)
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A card whose caption contains "Hiện tại" is drawn as current, with a horizontal
    ''' green-to-blue gradient and white text. Other cards get a flat WhiteSmoke fill and black
    ''' text. Setting Handled stops the default caption painting.
    ''' </summary>
    Private Sub crdSuKien_CustomDrawCardCaption(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Card.CardCaptionCustomDrawEventArgs) Handles crdSuKien.CustomDrawCardCaption
        Try
            Dim views As DevExpress.XtraGrid.Views.Card.CardView = CType(sender, DevExpress.XtraGrid.Views.Card.CardView)
            Dim isCurrent As Boolean = False
            If e.CardCaption.ToString.Contains("Hiện tại") Then isCurrent = True
            Dim br As Brush
            If isCurrent Then
                br = e.Cache.GetGradientBrush(e.Bounds, Color.Green, Color.CornflowerBlue, Drawing2D.LinearGradientMode.Horizontal)
            Else
                br = e.Cache.GetGradientBrush(e.Bounds, Color.WhiteSmoke, Color.WhiteSmoke, Drawing2D.LinearGradientMode.Vertical)
            End If
            Dim capColor = IIf(isCurrent, Brushes.White, Brushes.Black)
            Dim captionRect = e.Bounds
            ControlPaint.DrawBorder3D(e.Graphics, captionRect, Border3DStyle.RaisedInner)
            ' The fill shrinks by 1 pixel on each side so the 3D border stays visible, and the
            ' text by 2 more pixels on each side horizontally. For example, 200x20 bounds give a
            ' 198x18 fill and 194x18 text.
            captionRect.Inflate(-1, -1)
            e.Graphics.FillRectangle(br, captionRect)
            captionRect.Inflate(-2, 0)
            e.Appearance.DrawString(e.Cache, views.GetCardCaption(e.RowHandle), captionRect, capColor)
            e.Handled = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds another session like the one in mID by copying it and clearing its slot: day and period
    ''' -1, not placed, weeks 0. The ID returned by Insert replaces the copy's ID before the copy
    ''' joins mbllThoiKhoaBieu.listSuKien and the views reload.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        If DialogResult.Yes = MessageBox.Show("Bạn có muốn tạo thêm buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
            Dim objSuKien = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault
            Dim objSuKien_instance = objSuKien.Copy
            objSuKien_instance.Thu = -1
            objSuKien_instance.Tiet = -1
            objSuKien_instance.isXep = False
            objSuKien_instance.Tu_tuan = 0
            objSuKien_instance.Den_tuan = 0
            'Insert into db
            objSuKien_instance.ID = mbllThoiKhoaBieu.bllSuKienTinChi.Insert(objSuKien_instance)
            'list session
            mbllThoiKhoaBieu.listSuKien.Add(objSuKien_instance)

            'load lại
            Call LoadLopTinChi()
            Call LoadLich()

        End If
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the session found by mID from the database and from
    ''' mbllThoiKhoaBieu.listSuKien, then reloads the class list and timetable.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        If DialogResult.Yes = MessageBox.Show("Bạn có muốn xóa buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
            Dim objSuKien = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault
            'Delete from db
            mbllThoiKhoaBieu.bllSuKienTinChi.Delete(objSuKien)
            'list session
            mbllThoiKhoaBieu.listSuKien.Remove(objSuKien)
            'load lại
            Call LoadLopTinChi()
            Call LoadLich()
        End If
    End Sub

    ''' <summary>
    ''' Books the session into day Thu and period Tiet in its current room. The booking is made in
    ''' mbllThoiKhoaBieu and, when loaded, for the session with the same ID in
    ''' HienTai_bllThoiKhoaBieu, so both schedules agree. It is then saved, and every view is
    ''' reloaded, including the teacher and room calendars for the week chosen in the combo.
    ''' </summary>
    Private Sub Set_Buoi_hoc(sk As ESS.Bussines.Su_kienModel, Thu As Integer, Tiet As Integer)
        Dim objSuKien = sk
        Dim boh As New ESS.Bussines.Buoi_hoc(Thu, Tiet, objSuKien.ID_phong, 0)
        mbllThoiKhoaBieu.Book(objSuKien, boh)
        If Not IsNothing(HienTai_bllThoiKhoaBieu) Then
            Dim ss = HienTai_bllThoiKhoaBieu.listSuKien.Where(Function(x) x.ID = objSuKien.ID).FirstOrDefault
            If Not IsNothing(ss) Then
                HienTai_bllThoiKhoaBieu.Book(ss, boh)
            End If
        End If
        'Đổi giá trị dưới db
        mbllThoiKhoaBieu.bllSuKienTinChi.Update(objSuKien, mNam_hoc)
        ' The focused card handle is saved before the reloads and put back after them.
        Dim rowFocus = crdSuKien.FocusedRowHandle
        LoadLopTinChi()
        LoadLich()
        LoadLichGiaoVien(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), objSuKien.ID_cb)
        LoadLichPhongHoc(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), objSuKien.ID_phong) 'Load lịch
        mID = objSuKien.ID
        crdSuKien.FocusedRowHandle = rowFocus
    End Sub
    ''' <summary>
    ''' Sets the room on the dropped-on session and calls SetLichHoc, doing the same on the matching
    ''' session in HienTai_bllThoiKhoaBieu. It then writes the room into the card, saves, and
    ''' reloads the views and only the room calendar.
    ''' </summary>
    Private Sub Set_phong_hoc(objSuKienIdx As ESS.Bussines.Su_kienModel, ID_phong As Integer, So_phong As String, rowIdx As Int32)
        Dim objSuKien = objSuKienIdx
        objSuKien.ID_phong = ID_phong
        objSuKien.So_phong = So_phong
        objSuKien.SetLichHoc()
        If Not IsNothing(HienTai_bllThoiKhoaBieu) Then
            Dim ss = HienTai_bllThoiKhoaBieu.listSuKien.Where(Function(x) x.ID = objSuKien.ID).FirstOrDefault
            If Not IsNothing(ss) Then
                ss.ID_phong = ID_phong
                ss.So_phong = So_phong
                ss.SetLichHoc()
            End If
        End If
        crdSuKien.SetRowCellValue(rowIdx, "So_phong", So_phong)
        crdSuKien.SetRowCellValue(rowIdx, "ID_phong", ID_phong)
        mID = objSuKien.ID
        'Đổi giá trị dưới db
        mbllThoiKhoaBieu.bllSuKienTinChi.Update(objSuKien, mNam_hoc)
        LoadLopTinChi()
        LoadLich()
        LoadLichPhongHoc(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), objSuKien.ID_phong) 'Load lịch
    End Sub
    ''' <summary>
    ''' Sets the teacher on the dropped-on session and calls SetLichHoc, doing the same on the
    ''' matching session in HienTai_bllThoiKhoaBieu. It then writes the teacher into the card,
    ''' saves, and reloads the views and only that teacher's calendar for the chosen week.
    ''' </summary>
    Private Sub Set_giao_vien(objSuKienIdx As ESS.Bussines.Su_kienModel, ID_cb As String, Ho_ten As String, rowIdx As Int32)

        Dim objSuKien = objSuKienIdx
        Dim objLopTinChi = mListLopTinChi.Where(Function(x) x.ID = objSuKien.ID_lop).FirstOrDefault
        objSuKien.ID_cb = ID_cb
        objSuKien.Ho_ten = Ho_ten
        objSuKien.SetLichHoc()
        If Not IsNothing(HienTai_bllThoiKhoaBieu) Then
            Dim ss = HienTai_bllThoiKhoaBieu.listSuKien.Where(Function(x) x.ID = objSuKien.ID).FirstOrDefault
            If Not IsNothing(ss) Then
                ss.ID_cb = ID_cb
                ss.Ho_ten = Ho_ten
                ss.SetLichHoc()
            End If
        End If
        crdSuKien.SetRowCellValue(rowIdx, "Ho_ten", Ho_ten)
        crdSuKien.SetRowCellValue(rowIdx, "ID_cb", ID_cb)
        mID = objSuKien.ID
        'Đổi giá trị dưới db
        mbllThoiKhoaBieu.bllSuKienTinChi.Update(objSuKien, mNam_hoc)
        LoadLopTinChi()
        LoadLich()
        LoadLichGiaoVien(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), objSuKien.ID_cb)
    End Sub
End Class
