' Builds and shows the credit-class session grid for the timetable form, and keeps the text of the
' multi-select room picker in step with its checked rows. LoadLopTinChi filters mListLopTinChi by
' scope and department, pairs each class with its sessions from mListSuKien, works out a per-class
' period balance, and writes one row per session into a new DataTable. FillGrcSuKien then binds
' that table and restores the scroll position and focused row. The two room handlers read the
' shared GridCheckMarksSelection and write the chosen room IDs into mID_phongs, which other code
' reads as a comma-separated list.
Imports System.Drawing.Color
Imports DevExpress.XtraEditors.Repository
Imports System.Data.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoLopPhamVi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows here need Tu_tuan, Den_tuan and a comma-separated Thus column; when the table is
    ''' Nothing, LoadLopTinChi subtracts nothing from a class's period total.
    ''' </summary>
    Dim mdtLichBanNgayNghi As DataTable
#Region "Datasource control"

#End Region
    ''' <summary>
    ''' Gets the checked rows from the GridCheckMarksSelection stored in Tag, either on the editor's
    ''' Properties or on the repository item itself, depending on which one raised the event.
    ''' </summary>
    Private Sub luPhong_CustomColumnDisplayText(sender As Object, e As CustomDisplayTextEventArgs)
        Try
            Dim builder As New Text.StringBuilder()
            Dim builder2 As New Text.StringBuilder()
            Dim repositoryItemGridLookUpEdit As GridCheckMarksSelection
            If TypeOf sender Is DevExpress.XtraEditors.GridLookUpEdit Then
                Dim lookUpEdit As DevExpress.XtraEditors.GridLookUpEdit
                lookUpEdit = TryCast(sender, DevExpress.XtraEditors.GridLookUpEdit)
                repositoryItemGridLookUpEdit = TryCast(lookUpEdit.Properties.Tag, GridCheckMarksSelection)
            Else
                Dim repositoryItem As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
                repositoryItem = TryCast(sender, DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit)
                repositoryItemGridLookUpEdit = TryCast(repositoryItem.Tag, GridCheckMarksSelection)
            End If
            If repositoryItemGridLookUpEdit Is Nothing Then
                Return
            End If
            ' Display text joins So_phong with ", " while mID_phongs joins ID_phong with "," only,
            ' e.g. rooms A1 and B2 with IDs 5 and 9 give "A1, B2" and "5,9"; an empty selection
            ' gives empty strings for both.
            For Each item As DataRowView In repositoryItemGridLookUpEdit.Selection
                If builder.ToString().Length > 0 Then
                    builder.Append(", ")
                    builder2.Append(",")
                End If
                Dim row As DataRow
                row = item.Row
                builder.Append(row("So_phong"))
                builder2.Append(row("ID_phong"))
            Next
            e.DisplayText = builder.ToString()
            mID_phongs = builder2.ToString()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs only when the focused control is a GridLookUpEdit, because it writes the joined room
    ''' numbers straight into that control's Text.
    ''' </summary>
    Private Sub luPhong_SelectionChanged(sender As Object, e As EventArgs)
        Try
            If TypeOf Me.ActiveControl Is DevExpress.XtraEditors.GridLookUpEdit Then
                Dim builder As New Text.StringBuilder()
                Dim builder2 As New Text.StringBuilder()
                For Each item As DataRowView In TryCast(sender, GridCheckMarksSelection).Selection
                    If builder.ToString().Length > 0 Then
                        builder.Append(", ")
                        builder2.Append(",")
                    End If
                    Dim row As DataRow
                    row = item.Row
                    builder.Append(row("So_phong"))
                    builder2.Append(row("ID_phong"))
                Next
                CType(Me.ActiveControl, DevExpress.XtraEditors.GridLookUpEdit).Text = builder.ToString()
                mID_phongs = builder2.ToString()

            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' AddPhamvi runs before the null check, so it runs even when there are no classes to show.
    ''' </summary>
    Private Sub LoadLopTinChi()

        AddPhamvi()
        If IsNothing(mListLopTinChi) Then Exit Sub

        Dim dtSK As New DataTable
        ' The top visible row is read before the table is rebuilt so that FillGrcSuKien can scroll
        ' back to the same place.
        Dim ts As Integer = grvSuKien.TopRowIndex

        dtSK.TableName = "dtSuKien"
        dtSK.Columns.Add("Chon", GetType(Boolean))
        dtSK.Columns.Add("Locked", GetType(Boolean))

        dtSK.Columns.Add("ID_lop_tc", GetType(Integer))
        dtSK.Columns.Add("Loai_lop", GetType(String))
        dtSK.Columns.Add("Ky_hieu_lop_tc", GetType(String))
        dtSK.Columns.Add("Ten_lop_tc", GetType(String))
        dtSK.Columns.Add("Si_so", GetType(Integer))


        dtSK.Columns.Add("ID", GetType(Integer))
        dtSK.Columns.Add("Tu_tuan", GetType(Integer))
        dtSK.Columns.Add("Den_tuan", GetType(Integer))
        dtSK.Columns.Add("Tu_nam", GetType(Integer))
        dtSK.Columns.Add("Den_nam", GetType(Integer))
        dtSK.Columns.Add("Tu_ngay", GetType(Date))
        dtSK.Columns.Add("Den_ngay", GetType(Date))
        dtSK.Columns.Add("ID_cb", GetType(String))
        dtSK.Columns.Add("ID_phong", GetType(Integer))
        dtSK.Columns.Add("So_tiet", GetType(Integer))

        dtSK.Columns.Add("Buoi_hoc", GetType(String))
        dtSK.Columns.Add("So_phong", GetType(String))
        dtSK.Columns.Add("Ma_cb", GetType(String))
        dtSK.Columns.Add("Ho_ten", GetType(String))
        dtSK.Columns.Add("Ten_mon", GetType(String))
        dtSK.Columns.Add("ID_mon", GetType(Integer))
        dtSK.Columns.Add("Thu", GetType(String))
        dtSK.Columns.Add("Tiet", GetType(String))
        dtSK.Columns.Add("Nhom_tu_chon", GetType(Integer))
        dtSK.Columns.Add("Ca_hoc", GetType(String))
        dtSK.Columns.Add("So_tiet_da_xep", GetType(Integer))
        dtSK.Columns.Add("Ghi_chu", GetType(String))
        dtSK.Columns.Add("Loai_tiet", GetType(Integer))
        dtSK.Columns.Add("ID_loai_doi_tuong", GetType(Integer))
        dtSK.Columns.Add("Ly_thuyet", GetType(Integer))
        dtSK.Columns.Add("Thuc_hanh", GetType(Integer))
        dtSK.Columns.Add("Bai_tap", GetType(Integer))
        dtSK.Columns.Add("Bai_tap_lon", GetType(Integer))
        dtSK.Columns.Add("Thuc_tap", GetType(Integer))
        dtSK.Columns.Add("Tu_chon", GetType(Integer))
        dtSK.Columns.Add("Tu_hoc", GetType(Integer))
        dtSK.Columns.Add("Thao_luan", GetType(Integer))
        dtSK.Columns.Add("Thi_nghiem", GetType(Integer))
        dtSK.Columns.Add("Tich_hop", GetType(Integer))
        dtSK.Columns.Add("Kiem_tra", GetType(Integer))
        dtSK.Columns.Add("Tong_tiet", GetType(Integer))

        For Each litc In mListLopTinChi

            Dim isContain As Boolean = False
            If litc.ID_lop_tc = 39229 Then litc.ID_lop_tc = 39229
            ' A class is kept only when IsContainPhamVi accepts its ID_lops and IsKhoaBoMon
            ' accepts its ID_mon; either returning False drops every session of that class.
            If IsContainPhamVi(litc.ID_lops) Then
                isContain = True
            End If
            If Not IsKhoaBoMon(litc.ID_mon) And isContain Then
                isContain = False
            End If
            If Not IsNothing(litc) And isContain Then


                ' Sessions are ordered by Buoi_so, so grid rows for one class appear in session
                ' order.
                Dim lsSK As List(Of ESS.Bussines.Su_kienModel) = (From x In mListSuKien Where x.ID_lop_tc = litc.ID_lop_tc Order By x.Buoi_so).ToList
                ' Both totals add up over all sessions of the current class, and the same
                ' difference is written to every row of that class.
                Dim tong_tiet_phan_nay = 0
                Dim tong_tiet_da_xep = 0
                For Each sk In lsSK
                    ' Sessions with no weekday, no start period or no week range add nothing to
                    ' the totals, but the second loop still adds them as grid rows.
                    If sk.Thu < 0 Then Continue For
                    If sk.Tiet < 0 Then Continue For
                    If sk.Tu_tuan <= 0 Then Continue For
                    If sk.Den_tuan <= 0 Then Continue For
                    ' When the session has two different non-zero years, counting weeks by number
                    ' is not used. Instead, each distinct week start date in mdtKeHoachTuan with
                    ' Tu_ngay <= date < Den_ngay counts once. For example, 4 such dates with
                    ' So_tiet 3 add 12.
                    If Not sk.Tu_nam = 0 And Not sk.Den_nam = 0 And Not sk.Tu_nam = sk.Den_nam Then
                        Dim lstNgay As New List(Of Date)
                        For Each row As DataRow In mdtKeHoachTuan.Rows
                            If CType(row("Tu_ngay").ToString, Date) >= sk.Tu_ngay And
                                         CType(row("Tu_ngay").ToString, Date) < sk.Den_ngay Then
                                If Not lstNgay.Contains(CType(row("Tu_ngay").ToString, Date)) Then
                                    lstNgay.Add(CType(row("Tu_ngay").ToString, Date))
                                End If
                            End If
                        Next
                        tong_tiet_phan_nay += sk.So_tiet * lstNgay.Count
                    Else
                        ' Within one year the week span is inclusive, e.g. weeks 2 to 5 with
                        ' So_tiet 3 add 3 * 4 = 12.
                        tong_tiet_phan_nay += sk.So_tiet * (sk.Den_tuan - sk.Tu_tuan + 1)
                    End If

                    If Not IsNothing(mdtLichBanNgayNghi) Then
                        For Each row As DataRow In mdtLichBanNgayNghi.Rows
                            If Not IsNumeric(row("Tu_tuan").ToString) Then Continue For
                            If Not IsNumeric(row("Den_tuan").ToString) Then Continue For
                            ' A row matches when its Thus list contains the session's weekday and
                            ' its week range overlaps the session's. For example, a row for weeks
                            ' 4 to 6 overlaps a session for weeks 2 to 5. Each matching row
                            ' subtracts one session's So_tiet, not one per overlapping week.
                            If row("Thus").ToString.Split(",").Contains(sk.Thu) And
                                 row("Tu_tuan") <= sk.Den_tuan And row("Den_tuan") >= sk.Tu_tuan Then
                                tong_tiet_da_xep += sk.So_tiet
                            End If
                        Next
                    End If
                Next
                For Each sk As ESS.Bussines.Su_kienModel In lsSK

                    Dim row As DataRow

                    row = dtSK.NewRow
                    row("Chon") = False
                    ' A session is labelled practical ("TH") when it points to a parent lecture
                    ' class (ID_lop_lt > 0) or the class is flagged as practical; otherwise it is
                    ' labelled "LT".
                    If sk.ID_lop_lt > 0 Or litc.isThuc_hanh Then
                        row("Loai_lop") = "TH"
                    Else
                        row("Loai_lop") = "LT"
                    End If

                    row("ID_lop_tc") = sk.ID_lop_tc
                    row("Ky_hieu_lop_tc") = litc.Ky_hieu_lop_tc
                    row("Ten_lop_tc") = litc.Ten_lop_tc

                    row("Si_so") = litc.Si_so

                    row("ID_cb") = sk.ID_cb
                    row("ID_phong") = sk.ID_phong
                    row("Ho_ten") = sk.Ho_ten
                    row("Ma_cb") = sk.Ma_cb

                    row("Ly_thuyet") = litc.Ly_thuyet
                    row("Thuc_hanh") = litc.Thuc_hanh
                    row("Bai_tap") = litc.Bai_tap
                    row("Bai_tap_lon") = litc.Bai_tap_lon
                    row("Thuc_tap") = litc.Thuc_tap
                    row("Tu_chon") = litc.Tu_chon
                    row("Tu_hoc") = litc.Tu_hoc
                    row("Thao_luan") = litc.Thao_luan
                    row("Thi_nghiem") = litc.Thi_nghiem
                    row("Tich_hop") = litc.Tich_hop
                    row("Kiem_tra") = litc.Kiem_tra
                    ' Tong_tiet is computed from the component columns filled just above, so those
                    ' assignments must stay before this call, and Ten_mon below embeds the result.
                    row("Tong_tiet") = GetTongTietTheoThanhPhan(row, mdtThietLapTongTiet)

                    row("Ten_mon") = litc.Ten_mon & " ( TC: " & litc.So_tin_chi & "/ Tổng tiết: " & row("Tong_tiet") & " )"
                    row("ID_mon") = litc.ID_mon
                    ' A Nhom_tu_chon of zero or less leaves the column as DBNull instead of
                    ' showing 0.
                    If litc.Nhom_tu_chon > 0 Then
                        row("Nhom_tu_chon") = litc.Nhom_tu_chon
                    End If

                    row("ID") = sk.ID
                    row("Buoi_hoc") = "#" & sk.Buoi_so
                    row("Tu_tuan") = sk.Tu_tuan
                    row("Den_tuan") = sk.Den_tuan
                    row("Tu_nam") = sk.Tu_nam
                    row("Den_nam") = sk.Den_nam
                    row("Tu_ngay") = sk.Tu_ngay
                    row("Den_ngay") = sk.Den_ngay
                    row("So_tiet") = sk.So_tiet
                    row("So_phong") = sk.So_phong
                    ' Tiet is zero-based, so Tiet 0 with So_tiet 3 is shown as the period range
                    ' "1-3".
                    If sk.Tiet > -1 Then
                        row("Tiet") = sk.Tiet + 1 & "-" & sk.Tiet + sk.So_tiet
                    End If
                    ' Thu is zero-based from Monday, and adding 2 gives the local weekday number.
                    ' For example, Thu 0 gives 2 and Thu 6 gives 8, which the next line replaces
                    ' with "CN".
                    If sk.Thu > -1 Then
                        row("Thu") = sk.Thu + 2
                    End If
                    If sk.Thu + 2 = 8 Then row("Thu") = "CN"
                    row("Ca_hoc") = litc.Ca_hoc
                    ' Shows the class's counted periods minus those that overlap rows in
                    ' mdtLichBanNgayNghi, e.g. 12 - 3 = 9.
                    row("So_tiet_da_xep") = tong_tiet_phan_nay - tong_tiet_da_xep
                    row("Locked") = sk.Locked
                    row("Ghi_chu") = sk.Ghi_chu
                    row("Loai_tiet") = sk.Loai_tiet
                    row("ID_loai_doi_tuong") = sk.ID_loai_doi_tuong
                    dtSK.Rows.Add(row)
                Next
            End If
        Next

        FillGrcSuKien(dtSK, ts)
    End Sub
    ''' <summary>
    ''' The FocusedRowChanged handler is detached while the data source is swapped and the focus is
    ''' moved, so rebinding does not fire it. It is attached again at the end.
    ''' </summary>
    Private Sub FillGrcSuKien(ByVal dt As DataTable, TopRowIndex As Integer)
        RemoveHandler grvSuKien.FocusedRowChanged, AddressOf crdSuKien_FocusedRowChanged
        grcSuKien.DataSource = dt
        grvSuKien.TopRowIndex = TopRowIndex
        ' The focus goes back to the row whose unique ID matches selectedRowID, and this lookup
        ' runs against the newly bound table.
        Dim i As Integer = FindRowByUniqueID(selectedRowID)
        grvSuKien.FocusedRowHandle = i
        AddHandler grvSuKien.FocusedRowChanged, AddressOf crdSuKien_FocusedRowChanged
    End Sub
End Class
