' Handles edits to the Tu_tuan, Den_tuan and So_tiet cells of grvSuKien, room and teacher
' assignment, the week combo, and the painting, tooltips and cell merging of the timetable grids.
' A week or So_tiet edit goes from crdSuKien_CellValueChanged to DoiTuan, which changes the shared
' Su_kienModel in mListSuKien, checks teacher and then room clashes, and either rolls the model
' back or saves it through mbllThoiKhoaBieu.bllSuKienTinChi and logs a pre-edit copy in
' mListSuKienThayDoi. The form field loader is set False whenever code writes cells itself, so
' that handlers ignore those writes. mID carries the event to focus after reloads. FillTuanThu
' must fill mdtKeHoachTuan before GetTuanThuByID_kh can map a combo value to a week number.
Imports System.Globalization

Partial Public Class frmXepLichThuCong_New_List
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads all three edited columns from the row, so changing one column passes the row's current
    ''' values of the other two to DoiTuan. On a locked row or a rejected change, the cells are
    ''' written back from the model and the handler refreshes through crdSuKien_FocusedRowChanged.
    ''' </summary>
    Private Sub crdSuKien_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvSuKien.CellValueChanged
        Try
            ' Writes made while loader is False, such as the roll-backs below, fall outside this
            ' check and are ignored.
            If loader And (e.Column.FieldName = "Tu_tuan" Or e.Column.FieldName = "Den_tuan" Or e.Column.FieldName = "So_tiet") Then
                Dim idSuKien As Integer
                ' This is the row's own Locked column, not the form-level Locked that DoiTuan
                ' tests.
                Dim isLocked As Boolean = grvSuKien.GetRowCellValue(e.RowHandle, "Locked")
                Dim Tu_tuan As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "Tu_tuan")
                Dim Den_tuan As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "Den_tuan")
                Dim So_tiet As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "So_tiet")
                idSuKien = grvSuKien.GetRowCellValue(e.RowHandle, "ID")
                Dim idx As Integer = grvSuKien.FocusedRowHandle


                ' If no model has this ID, FirstOrDefault returns Nothing, the member access below
                ' throws, and the Catch shows the exception message.
                Dim objSuKien As ESS.Bussines.Su_kienModel = mListSuKien.Where(Function(x) x.ID = idSuKien).FirstOrDefault()
                Dim objSuKien_truoc As ESS.Bussines.Su_kienModel
                objSuKien_truoc = objSuKien.Copy()
                Dim Tu_tuan_temp As Integer = objSuKien.Tu_tuan
                Dim Den_tuan_temp As Integer = objSuKien.Den_tuan
                ' Captured before DoiTuan runs, so a rejected edit restores the grid to the values
                ' from before the edit.
                Dim Tu_tuan_trong_dot As Integer = objSuKien.Tu_tuan_trong_dot
                Dim Den_tuan_trong_dot As Integer = objSuKien.Den_tuan_trong_dot
                Dim So_tiet_temp As Integer = objSuKien.So_tiet

                If isLocked Then
                    MessageBox.Show("Sự kiện này đã khóa, bạn không thể thay đổi được", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Clearing loader keeps these three writes from re-entering this handler; it
                    ' is set back to True right after.
                    loader = False
                    grvSuKien.SetRowCellValue(e.RowHandle, "Tu_tuan", Tu_tuan_trong_dot)
                    grvSuKien.SetRowCellValue(e.RowHandle, "Den_tuan", Den_tuan_trong_dot)
                    grvSuKien.SetRowCellValue(e.RowHandle, "So_tiet", So_tiet_temp)
                    loader = True
                    Exit Sub
                Else
                    ' DoiTuan returns String.Empty when the change was saved, and a message when
                    ' it was refused.
                    Dim msg As String = DoiTuan(idSuKien, Tu_tuan, Den_tuan, So_tiet)
                    ' A non-positive ID is rolled back as well, even when msg is empty, in which
                    ' case the message box shows no text.
                    If idSuKien <= 0 Or msg <> String.Empty Then
                        MessageBox.Show(msg)
                        loader = False
                        grvSuKien.SetRowCellValue(e.RowHandle, "Tu_tuan", Tu_tuan_trong_dot)
                        grvSuKien.SetRowCellValue(e.RowHandle, "Den_tuan", Den_tuan_trong_dot)
                        grvSuKien.SetRowCellValue(e.RowHandle, "So_tiet", So_tiet_temp)
                        loader = True
                        ' UpdateTietDaXep runs on both paths, after either a roll-back or a save.
                        UpdateTietDaXep(objSuKien)
                    Else
                        UpdateTietDaXep(objSuKien)
                    End If
                End If
                ' mID is set before the focus-change handler is called with Nothing arguments, so
                ' it works on this event.
                mID = idSuKien
                crdSuKien_FocusedRowChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            ' Restores loader in case the exception was thrown while it was False; otherwise later
            ' edits would be ignored.
            loader = True
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Applies the requested weeks and So_tiet to the model, then checks for a teacher clash and a
    ''' room clash. On a clash it restores all five fields and returns a message; otherwise it
    ''' saves. Example: model at weeks 3 to 8, edit to 5 to 10 with a teacher clash gives a model
    ''' back at 3 to 8 and a message naming weeks 5 and 10.
    ''' </summary>
    Private Function DoiTuan(ID As Integer,
                             Tu_tuan As Integer,
                             Den_tuan As Integer,
                             So_tiet As Integer) As String
        Dim idSuKien As Integer = ID
        ' The form-level lock refuses the change before the model is touched.
        If Locked Then
            Return "Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học."
        End If
        Dim objSuKien As ESS.Bussines.Su_kienModel = mListSuKien.Where(Function(x) x.ID = idSuKien).FirstOrDefault()
        ' The copy is taken before any field is assigned, so the logged entry holds the pre-edit
        ' values.
        Dim objSuKien_truoc As ESS.Bussines.Su_kienModel = objSuKien.Copy()
        If Not IsNothing(objSuKien) Then
            Dim Tu_tuan_temp As Integer = objSuKien.Tu_tuan
            Dim Den_tuan_temp As Integer = objSuKien.Den_tuan
            Dim Tu_tuan_trong_dot_temp As Integer = objSuKien.Tu_tuan_trong_dot
            Dim Den_tuan_trong_dot_temp As Integer = objSuKien.Den_tuan_trong_dot
            Dim So_tiet_temp As Integer = objSuKien.So_tiet

            'Thay đổi trong database Su_kien
            objSuKien.Tu_tuan = Tu_tuan
            objSuKien.Den_tuan = Den_tuan
            ' Both week pairs get the grid values before ConvertToTuanInDB runs on the model.
            objSuKien.Tu_tuan_trong_dot = Tu_tuan 'Bo sung truong so tuan trong dot
            objSuKien.Den_tuan_trong_dot = Den_tuan
            mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(objSuKien)

            ' So_tiet is set before the clash checks, so both checks see the new So_tiet together
            ' with the converted weeks. The teacher check comes first, so when both clash only the
            ' teacher message is returned.
            objSuKien.So_tiet = So_tiet
            'Check trung giao vien ban chat
            If isTrungLichGiaoVien(objSuKien, objSuKien.Thu, objSuKien.Tiet, objSuKien.Tu_tuan, objSuKien.Den_tuan) Then
                ''Thông báo lỗi
                objSuKien.Tu_tuan = Tu_tuan_temp
                objSuKien.Den_tuan = Den_tuan_temp
                objSuKien.Tu_tuan_trong_dot = Tu_tuan_trong_dot_temp
                objSuKien.Den_tuan_trong_dot = Den_tuan_trong_dot_temp
                objSuKien.So_tiet = So_tiet_temp
                ' Converting again after the restore keeps the model in the same converted state
                ' it had before the edit.
                mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(objSuKien)
                ' The message uses the parameters rather than the model, because the model has
                ' already been rolled back.
                Return "Giáo viên " & objSuKien.Ho_ten & " trùng lịch lớp khác từ tuần " & Tu_tuan & " đến tuần " & Den_tuan
            ElseIf isTrungLichPhongHoc(objSuKien, objSuKien.Thu, objSuKien.Tiet, objSuKien.Tu_tuan, objSuKien.Den_tuan) Then
                ''Thông báo lỗi
                objSuKien.Tu_tuan = Tu_tuan_temp
                objSuKien.Den_tuan = Den_tuan_temp
                objSuKien.Tu_tuan_trong_dot = Tu_tuan_trong_dot_temp
                objSuKien.Den_tuan_trong_dot = Den_tuan_trong_dot_temp
                objSuKien.So_tiet = So_tiet_temp
                mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(objSuKien)
                Return "Phòng học " & objSuKien.So_phong & " trùng lịch lớp khác từ tuần " & Tu_tuan & " đến tuần " & Den_tuan
            Else
                ' Reached only when neither check finds a clash; only this path writes to the
                ' database.
                mbllThoiKhoaBieu.bllSuKienTinChi.Update(objSuKien, mNam_hoc)

                objSuKien_truoc.Mo_ta_thay_doi = "Thay đổi từ tuần, đến tuần"
                ' Each accepted change adds one pre-edit snapshot tagged with Mo_ta_thay_doi, and
                ' ReloadCmbChange then refreshes the list of changes.
                mListSuKienThayDoi.Add(objSuKien_truoc)
                ReloadCmbChange()

            End If

        End If
        ' Success and a missing model both return String.Empty.
        Return String.Empty
    End Function
    ''' <summary>
    ''' Looks up ID_kh for mNam_hoc and the Tu_tuan and Den_tuan bounds of mHoc_ky, fills
    ''' cmbTuanHienTai with the week list in that range, and caches every PLAN_KeHoachTuan row of
    ''' the plan in mdtKeHoachTuan. All three queries are cached for five minutes.
    ''' </summary>
    Private Sub FillTuanThu()
        ' Single quotes in mNam_hoc are doubled so the value stays one SQL string literal.
        Dim strSql As String = "Select ID_kh,Nam_hoc FROM PLAN_keHoachnam where Nam_hoc='" + Replace(mNam_hoc, "'", "''") + "'"
        Dim dtTemp As DataTable = ESSConnect.Connect.SelectTable(strSql, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        If dtTemp.Rows.Count > 0 Then
            ' With no plan row, mID_kh keeps whatever value it already had.
            mID_kh = dtTemp.Rows(0)("ID_kh")
        End If


        ' If no term row is found, both bounds stay 0 and are passed as 0 to
        ' Load_KeHoachTuanChiTiet_List.
        Dim Tu_tuan As Integer = 0
        Dim Den_tuan As Integer = 0

        Dim dtTemp2 As DataTable = ESSConnect.Connect.SelectTable("Select * FROM PLAN_KeHoachKy WHERE Hoc_ky='" & mHoc_ky & "' AND Nam_hoc ='" & Replace(mNam_hoc, "'", "''") & "'", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        If dtTemp2.Rows.Count > 0 Then
            Tu_tuan = dtTemp2.Rows(0)("Tu_tuan")
            Den_tuan = dtTemp2.Rows(0)("Den_tuan")
        End If

        '-----LOAD DS Tuần xếp 
        Dim bllKeHoachTuan As New ESS.Bussines.KeHoachTuan_BLL
        Dim dtTuan As DataTable = bllKeHoachTuan.Load_KeHoachTuanChiTiet_List(mID_kh, mHoc_ky.ToString, Tu_tuan, Den_tuan)
        ' GetTuanThuByID_kh reads this table, so it returns 0 for every week until this line has
        ' run.
        mdtKeHoachTuan = ESSConnect.Connect.SelectTable("Select * FROM PLAN_KeHoachTuan WHERE ID_kh=" & mID_kh, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        FillCombo(cmbTuanHienTai, dtTuan, "ID_kh_tuan", "Ten_tuan")
        ' Setting SelectedValue can raise SelectedIndexChanged; that handler does nothing unless
        ' loader is True.
        cmbTuanHienTai.SelectedValue = mID_kh_tuan


    End Sub
    ''''''''''''''''''''''''''''''''''''''''
    Function GetWeekOrderInYear(ByVal time As DateTime) As Int32
        ' Get the CultureInfo that corresponds to the current culture
        Dim cultureInfo As CultureInfo = CultureInfo.CurrentCulture
        ' Get the current culture's calendar (which may not be a System.Globalization.GregorianCalendar)
        Dim calendar As Calendar = cultureInfo.Calendar
        ' Get the week rule of the current culture
        Dim calendarWeekRule As CalendarWeekRule = cultureInfo.DateTimeFormat.CalendarWeekRule
        ' Get the first day of the week for the current culture
        Dim firstDayOfWeek As DayOfWeek = cultureInfo.DateTimeFormat.FirstDayOfWeek
        ' Return the week of our target date
        Return calendar.GetWeekOfYear(time, calendarWeekRule, firstDayOfWeek)
    End Function
    ''' <summary>
    ''' Filters mdtKeHoachTuan by ID_kh_tuan and returns the first row's Tuan_thu, or 0 when nothing
    ''' matches. For example, 12 gives the filter ID_kh_tuan='12'.
    ''' </summary>
    Public Function GetTuanThuByID_kh(ByVal ID_kh_tuan As Integer) As Integer
        Dim mtemp As DataRow() = mdtKeHoachTuan.Select("ID_kh_tuan='" & ID_kh_tuan & "'")
        If mtemp.Length > 0 Then
            Return mtemp(0)("Tuan_thu")
        Else
            Return 0
        End If

    End Function
    ''' <summary>
    ''' Returns Tuan_thu unchanged.
    ''' </summary>
    Public Function ConvertTuanThu_SYVEREL_ToNamViet(ByVal Tuan_thu As Integer) As Integer
        Return Tuan_thu ''Đã convert theo kế hoạch năm
    End Function
    ''' <summary>
    ''' Also returns its input unchanged, so the two conversions are inverses of each other.
    ''' </summary>
    Public Function ConvertTuanThu_NamViet_ToSYVEREL(ByVal Tuan_thu As Integer) As Integer
        Return Tuan_thu
    End Function
    ''' <summary>
    ''' Reloads the teacher and room timetables for the chosen week with ID "0" and 0; any exception
    ''' is ignored.
    ''' </summary>
    Private Sub cmbTuanHienTai_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTuanHienTai.SelectedIndexChanged
        Try
            If Not loader Then Exit Sub
            LoadLichGiaoVien(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), "0")
            LoadLichPhongHoc(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), 0)

        Catch ex As Exception
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Each visible cell, other than Ten_mon and the helper columns, is coloured by the enum name
    ''' stored in its companion column, named by the field name plus "_hide". The cell named in the
    ''' row's isFocused column is then painted LightSeaGreen. For example, a cell whose companion
    ''' holds SU_KIEN_TRUOC gets a WhiteSmoke to LightGray gradient.
    ''' </summary>
    Private Sub grvLichDaoTao_RowCellStyle_1(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grvLichDaoTao.RowCellStyle
        Try
            Dim View As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            ' Skipping fields that contain "hide" prevents looking up a companion of a companion
            ' column.
            If e.Column.FieldName <> "Ten_mon" And e.Column.Visible = True And Not e.Column.FieldName.Contains("hide") Then
                Dim TrungNhau As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns(e.Column.FieldName.ToString + "_hide"))
                ' Comparison is by enum member name, so the _hide columns must hold exactly those
                ' names as text.
                If TrungNhau = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_MON.ToString Then
                    e.Appearance.BackColor = Color.Red
                    e.Appearance.BackColor2 = Color.Red
                End If
                If TrungNhau = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_NHOM_LOP.ToString Then
                    e.Appearance.BackColor = Color.Yellow
                    e.Appearance.BackColor2 = Color.Yellow
                End If
                If TrungNhau = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CHUNG_CUNG_NHOM_LOP.ToString Then
                    e.Appearance.BackColor = Color.LightPink
                    e.Appearance.BackColor2 = Color.Violet
                End If
                If TrungNhau = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_TRUOC.ToString Then
                    e.Appearance.BackColor = Color.WhiteSmoke
                    e.Appearance.BackColor2 = Color.LightGray
                End If
                If TrungNhau = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_SAU.ToString Then
                    e.Appearance.BackColor = Color.LightCyan
                    e.Appearance.BackColor2 = Color.LightGreen
                End If
            End If

            ' isFocused holds a column field name; an empty value marks no cell.
            Dim kq As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns("isFocused"))
            If kq <> "" And kq = e.Column.FieldName.ToString Then
                e.Appearance.BackColor2 = Color.LightSeaGreen
                e.Appearance.BackColor = Color.LightSeaGreen
                ' Focusing the row from inside the style event moves the grid focus onto the row
                ' that holds the marked cell.
                grvLichDaoTao.FocusedRowHandle = e.RowHandle
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Draws the default background and text of the tooltip.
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
    ''' Chooses tooltip text for grcLichDaoTao from the hovered cell's _hide value. SetToolTip is
    ''' called only when the text differs, so moving within one cell does not reset the tooltip each
    ''' time.
    ''' </summary>
    Private Sub grvLichDaoTao_MouseMove(sender As Object, e As MouseEventArgs) Handles grvLichDaoTao.MouseMove
        Try
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            ' Outside a cell, info.Column is Nothing and the lookup throws. The Catch then
            ' clears the tooltip.
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
            If Not IsNothing(info) Then
                ' A Nothing cell value also throws on ToString, and the Catch then clears the
                ' tooltip.
                Dim TrungNhau As String = grvLichDaoTao.GetRowCellValue(info.RowHandle, info.Column.FieldName.ToString + "_hide").ToString

                If TrungNhau = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_TRUOC.ToString Then
                    Dim strToolTip As String = "Buổi học ở trước tuần này."
                    If strToolTip <> ttTKB.GetToolTip(grcLichDaoTao) Then ttTKB.SetToolTip(grcLichDaoTao, strToolTip)
                    ' Returning here skips the remaining checks once a match is found.
                    Exit Sub
                End If

                If TrungNhau = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_SAU.ToString Then
                    Dim strToolTip As String = "Buổi học ở sau tuần này."
                    If strToolTip <> ttTKB.GetToolTip(grcLichDaoTao) Then ttTKB.SetToolTip(grcLichDaoTao, strToolTip)
                    Exit Sub
                End If
                If TrungNhau = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_MON.ToString Then

                    Dim strToolTip As String = "Lớp tín chỉ khác học của cùng môn."
                    If strToolTip <> ttTKB.GetToolTip(grcLichDaoTao) Then ttTKB.SetToolTip(grcLichDaoTao, strToolTip)
                Else
                    TrungNhau = grvLichDaoTao.GetRowCellValue(info.RowHandle, info.Column.FieldName.ToString + "_hide").ToString
                    If TrungNhau.ToString = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_NHOM_LOP.ToString Then
                        Dim strToolTip As String = "Lớp tín chỉ khác của môn chung trong phạm vi của lớp này."
                        If strToolTip <> ttTKB.GetToolTip(grcLichDaoTao) Then ttTKB.SetToolTip(grcLichDaoTao, strToolTip)
                    Else
                        TrungNhau = grvLichDaoTao.GetRowCellValue(info.RowHandle, info.Column.FieldName.ToString + "_hide").ToString
                        If TrungNhau.ToString = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CHUNG_CUNG_NHOM_LOP.ToString Then
                            Dim strToolTip As String = "Lớp tín chỉ khác của môn chuyên ngành trong phạm vi của lớp này."
                            If strToolTip <> ttTKB.GetToolTip(grcLichDaoTao) Then ttTKB.SetToolTip(grcLichDaoTao, strToolTip)
                        Else
                            ' Any other value, including an empty one, clears the tooltip.
                            Dim strToolTip As String = String.Empty
                            If strToolTip <> ttTKB.GetToolTip(grcLichDaoTao) Then ttTKB.SetToolTip(grcLichDaoTao, strToolTip)
                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            ' Only calls SetToolTip when a tooltip is currently shown.
            If String.Empty <> ttTKB.GetToolTip(grcLichDaoTao) Then ttTKB.SetToolTip(grcLichDaoTao, String.Empty)
        End Try
    End Sub
    ''' <summary>
    ''' After confirmation, copies the event selected by mID and inserts the copy as a new event.
    ''' The copy keeps the source's other fields but has Thu and Tiet set to -1, isXep False and
    ''' both weeks 0. Both lists and the timetable are then reloaded.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs)
        If DialogResult.Yes = MessageBox.Show("Bạn có muốn tạo thêm buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
            Dim objSuKien As ESS.Bussines.Su_kienModel
            objSuKien = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault()

            'Clone object
            Dim objSK As ESS.Bussines.Su_kienModel
            objSK = objSuKien.Copy()
            objSK.Thu = -1
            objSK.Tiet = -1
            objSK.isXep = False
            objSK.Tu_tuan = 0
            objSK.Den_tuan = 0
            'Insert database
            objSK.ID = mbllThoiKhoaBieu.bllSuKienTinChi.Insert(objSK)
            ' The ID returned by Insert is assigned before the copy is added, so the in-memory
            ' entry matches the new database row.
            mbllThoiKhoaBieu.listSuKien.Add(objSK)
            'Reload lý thuyết - thực hành
            LoadLopTinChi()

            LoadLich()
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the event selected by mID from the database, then removes it
    ''' from mbllThoiKhoaBieu.listSuKien before reloading.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs)
        If DialogResult.Yes = MessageBox.Show("Bạn có muốn xóa buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
            Dim objSuKien As ESS.Bussines.Su_kienModel
            objSuKien = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault()
            ''Delete database
            mbllThoiKhoaBieu.bllSuKienTinChi.Delete(objSuKien)
            mbllThoiKhoaBieu.listSuKien.Remove(objSuKien)

            LoadLopTinChi()

            LoadLich()

        End If
    End Sub
    ''' <summary>
    ''' Books a Buoi_hoc built from Thu, Tiet and the event's room, saves the event, and writes the
    ''' resulting day and period range into the focused grid row.
    ''' </summary>
    Private Sub Set_Buoi_hoc(ByVal sk As ESS.Bussines.Su_kienModel, ByVal Thu As Integer, ByVal Tiet As Integer)
        'Tạo ra đối tượng buổi học.
        Dim mobjBuoihoc As New ESS.Bussines.Buoi_hoc(Thu, Tiet, sk.ID_phong, 0)
        'Gán đối tượng buổi học vào sự kiện ( Thêm vào danh sách buổi học của sự kiện. )
        mbllThoiKhoaBieu.Book(sk, mobjBuoihoc)
        ''Update vào database. Gọi hàm Update 
        mbllThoiKhoaBieu.bllSuKienTinChi.Update(sk, mNam_hoc)

        'Lưu lại vị trí focused
        Dim idx As Integer = grvSuKien.FocusedRowHandle
        ' The displayed values come from sk after Book, not from the Thu and Tiet arguments; Thu
        ' is shown as sk.Thu + 2.
        grvSuKien.SetFocusedRowCellValue("Thu", sk.Thu + 2)
        ' + binds tighter than &, so Tiet 2 with So_tiet 3 gives "3-5".
        grvSuKien.SetFocusedRowCellValue("Tiet", sk.Tiet + 1 & "-" & sk.Tiet + sk.So_tiet)

        'Load lịch
        LoadLich()

        'Focused row theo mID
        mID = sk.ID
        ' Puts back the row handle saved before LoadLich.
        grvSuKien.FocusedRowHandle = idx
    End Sub
    ''' <summary>
    ''' When the form-level Locked is set, nothing changes. Otherwise it sets the room on the model
    ''' and the grid row, saves only the room, reloads the timetable, and shows the room timetable
    ''' for the selected week.
    ''' </summary>
    Private Sub Set_phong_hoc(ByVal objSuKienIdx As ESS.Bussines.Su_kienModel, ByVal ID_phong As Integer, ByVal So_phong As String, ByVal rowIdx As Integer)
        If Locked Then
            mdlMsg.Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

            Exit Sub
        End If


        objSuKienIdx.ID_phong = ID_phong
        objSuKienIdx.So_phong = So_phong
        objSuKienIdx.SetLichHoc()
        grvSuKien.SetRowCellValue(rowIdx, "So_phong", So_phong)
        grvSuKien.SetRowCellValue(rowIdx, "ID_phong", ID_phong)
        ''''Focused row theo mID
        mID = objSuKienIdx.ID
        mbllThoiKhoaBieu.bllSuKienTinChi.Update_PhongHoc(objSuKienIdx)
        LoadLich()

        'Load lịch phòng học
        LoadLichPhongHoc(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), objSuKienIdx.ID_phong)
    End Sub

    ''' <summary>
    ''' Unlike Set_phong_hoc, there is no Locked check here. It sets the teacher on the model and
    ''' the grid row, saves only the teacher, reloads the timetable, and shows that teacher's
    ''' timetable for the selected week.
    ''' </summary>
    Private Sub Set_giao_vien(ByVal objSuKienIdx As ESS.Bussines.Su_kienModel, ByVal ID_cb As String, ByVal Ho_ten As String, ByVal Ma_cb As String, ByVal rowIdx As Integer)
        Dim objLopTinChi As ESS.Bussines.LopTinChiModel = mListLopTinChi.Where(Function(x) x.ID = objSuKienIdx.ID_lop_tin_chi).FirstOrDefault
        objSuKienIdx.ID_cb = ID_cb
        objSuKienIdx.Ho_ten = Ho_ten
        objSuKienIdx.Ma_cb = Ma_cb
        objSuKienIdx.SetLichHoc()
        grvSuKien.SetRowCellValue(rowIdx, "Ho_ten", Ho_ten)
        grvSuKien.SetRowCellValue(rowIdx, "Ma_cb", Ma_cb)
        grvSuKien.SetRowCellValue(rowIdx, "ID_cb", ID_cb)
        ''''Focused row theo mID
        mID = objSuKienIdx.ID
        mbllThoiKhoaBieu.bllSuKienTinChi.Update_GiaoVien(objSuKienIdx)
        LoadLich()

        'Load lịch giáo viên
        LoadLichGiaoVien(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), objSuKienIdx.ID_cb)
    End Sub
    Private Sub btnChonLop_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub grvSuKien_DataSourceChanged(sender As Object, e As EventArgs) Handles grvSuKien.DataSourceChanged
        Try
            ' Column resizing errors are ignored.
            grvSuKien.BestFitColumns()
            colTenLop.BestFit()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Two cells merge only when both their own values and the values of the column named in the
    ''' column's Tag are equal. For example, two rows with the same value in this column but
    ''' Tag-column values 5 and 6 stay separate.
    ''' </summary>
    Private Sub grvSuKien_CellMerge(sender As Object, e As DevExpress.XtraGrid.Views.Grid.CellMergeEventArgs) Handles grvSuKien.CellMerge
        Dim View As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        If View Is Nothing Then
            Return
        End If
        ' Columns with merging disabled, or hidden columns, are left to the grid's default
        ' handling because Handled is not set.
        If e.Column.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False] Or e.Column.Visible = False Then
            Return
        End If
        Dim val1 As String = Convert.ToString(View.GetRowCellValue(e.RowHandle1, e.Column))
        Dim val_before1 As String = Convert.ToString(View.GetRowCellValue(e.RowHandle1, e.Column.Tag.ToString))

        Dim val2 As String = Convert.ToString(View.GetRowCellValue(e.RowHandle2, e.Column))
        Dim val_before2 As String = Convert.ToString(View.GetRowCellValue(e.RowHandle2, e.Column.Tag.ToString))
        ' Handled is always set to True here, so the grid's default merge rule never applies to
        ' these columns.
        If val_before1 = val_before2 And val1 = val2 Then
            e.Merge = True
            e.Handled = True
        Else
            e.Merge = False
            e.Handled = True
        End If
    End Sub
    Private Sub grvTKB_DataSourceChanged(sender As Object, e As EventArgs) Handles grvTKB.DataSourceChanged
        Try
            ' Resizes the timetable columns whenever its data source changes; errors are ignored.
            grvTKB.BestFitColumns()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Only unchecking reloads anything: the teacher timetable for the focused row's ID_cb and the
    ''' selected week. Any error, such as having no focused data row, is ignored.
    ''' </summary>
    Private Sub ckGiaoVienBoMon_CheckedChanged(sender As Object, e As EventArgs) Handles ckGiaoVienBoMon.CheckedChanged
        Try
            If Not ckGiaoVienBoMon.Checked = True Then
                Dim ID_cb As String = grvSuKien.GetFocusedDataRow()("ID_cb")
                LoadLichGiaoVien(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), ID_cb)
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
