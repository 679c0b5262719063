Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Buttons of the lorlaVia A-J screens opened from a caller (issue 18 audit): each job pressed once.
<Collection("Program")>
Public Class ScreenAuditTests
    Private Shared ReadOnly Year As Integer = Date.Today.Year + 4

    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    Private Shared Function RowOf(view As DevExpress.XtraGrid.Views.Grid.GridView, field As String, value As Object) As Integer
        Return Enumerable.Range(0, view.RowCount).First(Function(h) Equals(view.GetRowCellValue(h, field), value))
    End Function

    ' The term's scheduling rounds (tab "Tạo đợt xếp" of lorlaVia_BangTheoDoiThamSoThoiKhoaBieu).
    Private Shared Function OpenRounds(ky As Integer) As lorlaVia_DotXepTheoKy
        Dim frm As New lorlaVia_DotXepTheoKy()
        frm.Show()
        frm.cmbHoc_ky.SelectedValue = 2
        frm.cmbNam_hoc.SelectedValue = Year
        frm.luDot.EditValue = ky
        Return frm
    End Function

    <Fact>
    Public Sub DotXepTheoKy_AddsEditsAndDeletesASchedulingRound()
        Dim namHoc = Year & "-" & (Year + 1)
        Dim kh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (2, N'" & namHoc & "', 1)")
        Dim rounds = Function() String.Join(";", Connect.SelectTable("SELECT TT, Mo_ta FROM ML_XepTKB_Lan WHERE Ky_dang_ky = " & ky & " ORDER BY TT").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1)))
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm = OpenRounds(ky)
                Dim view = frm.grvDanhSach
                view.FocusedRowHandle = 0
                DirectoryScreenTests.Steps(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn4), "OK",
                    Sub(d As lorlaVia_DotXep)
                        d.txtMo_ta.Text = "Xếp đợt một"
                        d.btnLuu.PerformClick()
                    End Sub)
                Assert.Equal("1:Xếp đợt một", rounds())
                view.FocusedRowHandle = RowOf(view, "Mo_ta", "Xếp đợt một")
                DirectoryScreenTests.Steps(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn5), "OK",
                    Sub(d As lorlaVia_DotXep)
                        d.txtTen_dot.Text = "3"
                        d.btnLuu.PerformClick()
                    End Sub)
                Assert.Equal("3:Xếp đợt một", rounds())
                view.FocusedRowHandle = RowOf(view, "Mo_ta", "Xếp đợt một")
                DirectoryScreenTests.Steps(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn6), "Yes")
                Assert.Equal("", rounds())
                Assert.Equal(0, view.GetRowCellValue(0, "ID_xep_tkb"))
            End Using
        Finally
            Connect.Execute("DELETE FROM ML_XepTKB_Lan WHERE Ky_dang_ky = " & ky & vbCrLf & "DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky & vbCrLf &
                            "DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & kh)
        End Try
    End Sub
    <Fact>
    Public Sub DotXepTheoKy_AssignsCreditClassesToARound_WithTheirEvents_AndRemovesOne()
        Dim namHoc = Year & "-" & (Year + 1)
        Dim kh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (2, N'" & namHoc & "', 1)")
        Connect.Execute("INSERT INTO dmMonHoc (ID_mon, Ky_hieu, Ten_mon) VALUES (990201, N'XL-M', N'Môn xếp lịch')")
        Dim montc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, So_tin_chi) VALUES (990201, " & ky & ", 3)")
        Dim tc = {NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops) VALUES (" & montc & ", N'XL-01', N'5')"),
                  NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops) VALUES (" & montc & ", N'XL-02', N'6')")}
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_ngay, Den_ngay) VALUES (" & tc(0) & ", 2, 1, 3, '" & Year & "-09-01', '" & Year & "-12-18')")
        Dim linked = Function() String.Join(";", Connect.SelectTable("SELECT ID_lop_tc, ID_lops FROM ML_XepTKB_LopTinChi WHERE ID_lop_tc IN (" & tc(0) & ", " & tc(1) & ") ORDER BY ID_lop_tc").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1)))
        Dim events = Function() Connect.SelectTable("SELECT Thu, Tiet, So_tiet, isDa_xep_lich FROM ML_XepTKB_SuKien WHERE ID_lop_tc IN (" & tc(0) & ", " & tc(1) & ")")
        Assert.True(Program.SignIn("admin"))
        Dim dot = NewId("INSERT INTO ML_XepTKB_Lan (Ky_dang_ky, TT, Mo_ta, ID_cb_tao) VALUES (" & ky & ", 1, N'Đợt gán lớp', N'" & CStr(mdlCommon.gobjUser.UserID) & "')")
        Dim tick = Sub(view As DevExpress.XtraGrid.Views.Grid.GridView, name As String) view.SetRowCellValue(RowOf(view, "Ten_lop_hp", name), "Chon", True)
        Try
            Using frm = OpenRounds(ky)
                frm.grvDanhSach.FocusedRowHandle = RowOf(frm.grvDanhSach, "ID_xep_tkb", dot)
                DirectoryScreenTests.Steps(Sub() CatalogueScreenTests.PressCell(frm.grvDanhSach, frm.GridColumn7), "Yes",
                    Sub(d As lorlaVia_ChonLopTinChiXepLich)
                        tick(d.grvDanhSachChon, "XL-01")
                        tick(d.grvDanhSachChon, "XL-02")
                        d.btnThem.PerformClick()
                        Assert.Equal(tc(0) & ":5;" & tc(1) & ":6", linked())
                        Assert.Equal("XL-01 XL-02", String.Join(" ", Enumerable.Range(0, d.grvDanhSach.RowCount).Select(Function(h) d.grvDanhSach.GetRowCellValue(h, "Ten_lop_hp")).OfType(Of String)()))
                        Dim ev = events()
                        Assert.Equal(1, ev.Rows.Count)
                        Assert.Equal({2, 1, 3}, {CInt(ev.Rows(0)(0)), CInt(ev.Rows(0)(1)), CInt(ev.Rows(0)(2))})
                        Assert.True(CBool(ev.Rows(0)(3)))
                        tick(d.grvDanhSach, "XL-01")
                        d.btnXoa.PerformClick()
                        Assert.Equal(tc(1) & ":6", linked())
                        Assert.Equal(0, events().Rows.Count)
                        Assert.Equal("XL-01", d.grvDanhSachChon.GetRowCellValue(RowOf(d.grvDanhSachChon, "ID_lop_tc", tc(0)), "Ten_lop_hp"))
                    End Sub)
            End Using
        Finally
            Connect.Execute("DELETE FROM ML_XepTKB_SuKien WHERE ID_xep_tkb = " & dot & vbCrLf & "DELETE FROM ML_XepTKB_LopTinChi WHERE ID_xep_tkb = " & dot & vbCrLf &
                            "DELETE FROM ML_XepTKB_Lan WHERE ID_xep_tkb = " & dot & vbCrLf & "DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(0) & vbCrLf &
                            "DELETE FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = " & montc & vbCrLf & "DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & montc & vbCrLf &
                            "DELETE FROM dmMonHoc WHERE ID_mon = 990201" & vbCrLf & "DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky & vbCrLf &
                            "DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & kh)
        End Try
    End Sub

    <Fact>
    Public Sub DotXepTheoKy_GivesTheTickedLecturersAccessToARound()
        Dim namHoc = Year & "-" & (Year + 1)
        Dim kh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (2, N'" & namHoc & "', 1)")
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten) VALUES (N'00000000-0000-0000-0000-0000000000e1', N'PX-1', N'Phân xếp 1'), (N'00000000-0000-0000-0000-0000000000e2', N'PX-2', N'Phân xếp 2')")
        Assert.True(Program.SignIn("admin"))
        Dim dot = NewId("INSERT INTO ML_XepTKB_Lan (Ky_dang_ky, TT, Mo_ta, ID_cb_tao) VALUES (" & ky & ", 1, N'Đợt phân quyền', N'" & CStr(mdlCommon.gobjUser.UserID) & "')")
        Dim tick = Sub(view As DevExpress.XtraGrid.Views.Grid.GridView, ma As String) view.SetRowCellValue(RowOf(view, "Ma_cb", ma), "Chon", True)
        Try
            Using frm = OpenRounds(ky)
                frm.grvDanhSach.FocusedRowHandle = RowOf(frm.grvDanhSach, "ID_xep_tkb", dot)
                DirectoryScreenTests.Steps(Sub() CatalogueScreenTests.PressCell(frm.grvDanhSach, frm.GridColumn10), "OK",
                    Sub(d As frnESS_PhanQuyenDotXep)
                        tick(d.grvDanhMuc, "PX-1")
                        tick(d.grvDanhMuc, "PX-2")
                        d.btnThem.PerformClick()
                        d.btnCapNhat.PerformClick()
                    End Sub)
            End Using
            Dim scope = CStr(Connect.ExecuteScalar("SELECT ID_cb_pham_vi FROM ML_XepTKB_Lan WHERE ID_xep_tkb = " & dot)).Split(","c)
            Assert.Equal({"00000000-0000-0000-0000-0000000000e1", "00000000-0000-0000-0000-0000000000e2"}, scope.OrderBy(Function(x) x).ToArray())
        Finally
            Connect.Execute("DELETE FROM ML_XepTKB_Lan WHERE ID_xep_tkb = " & dot & vbCrLf & "DELETE FROM PLAN_GiaoVien WHERE Ma_cb LIKE N'PX-%'" & vbCrLf &
                            "DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky & vbCrLf & "DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & kh)
        End Try
    End Sub
End Class
