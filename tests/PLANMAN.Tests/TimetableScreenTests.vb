Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Timetable screens of the credit system: the term's credit classes and their sessions as the screens list them.
<Collection("Program")>
Public Class TimetableScreenTests
    Private Shared Function Ins(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ' A registration period (term 1 of the plan's year, weeks 1-2) with one credit class of the plan's class placed on Tuesday,
    ' periods 1-3, in a room; returns period, subject, subject of the period, credit class, room.
    Friend Shared Function MakeCreditClass(ids As Integer()) As Integer()
        Dim y = ids(5)
        Dim ky = Ins("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_tuan, Den_tuan, Tu_nam, Den_nam, Tu_ngay, Den_ngay) VALUES (1, N'" & y & "-" & (y + 1) & "', 1, 1, 2, " & y & ", " & y & ", '" & y & "-09-03', '" & y & "-09-16')")
        Dim mon = Ins("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TKB-TC', N'Môn tín chỉ TKB')")
        Dim mtc = Ins("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon, Ky_hieu_lop_tc) VALUES (" & ky & ", " & mon & ", N'TKB-TC')")
        Dim ltc = Ins("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, STT_lop, Huy_lop, isThuc_hanh, ID_lop_lt) VALUES (" & mtc & ", N'TKB-TC.1', N'" & ids(4) & "', 1, 0, 0, 0)")
        Dim ph = Ins("INSERT INTO dmPhongHoc (So_phong) VALUES (N'P-TKB')")
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan, Tu_nam, Den_nam, ID_phong, Tu_ngay, Den_ngay) VALUES (" & ltc & ", 1, 0, 3, 1, 2, " & y & ", " & y & ", " & ph & ", '" & y & "-09-04', '" & y & "-09-11')")
        Return {ky, mon, mtc, ltc, ph}
    End Function

    Friend Shared Sub DropCreditClass(tc As Integer())
        Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3))
        Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & tc(3))
        Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & tc(2))
        Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & tc(1))
        Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & tc(4))
        Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & tc(0))
    End Sub

    <Fact>
    Public Sub XepThoiKhoaBieuTinChi_ListsTheCreditClassesWithTheirSessionsByDay()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmXepThoiKhoaBieuTinChiVALLALIN(), answer As New TimetableGridTests.Modals()
                frm.Show()
                frm.cmbNamHoc.SelectedValue = 2030
                frm.cmbHocKy.SelectedValue = 1
                frm.luDot.EditValue = tc(0)
                frm.cmbTuanThu.SelectedValue = ids(1)
                frm.btnReload.PerformClick()
                Dim v = frm.bgrvDanhSach
                Dim h = Enumerable.Range(0, v.RowCount).Single(Function(i) CInt(v.GetRowCellValue(i, "ID_lop_tc")) = tc(3))
                Assert.Equal("TKB-TC.1" & vbCrLf & "Tiết: 1-3(Tuần:1-2)" & vbCrLf & "P: P-TKB", v.GetRowCellValue(h, "Thu_1"))
                Assert.Equal(DBNull.Value, v.GetRowCellValue(h, "Thu_0"))
                Assert.Equal("TKB-L1", v.GetRowCellValue(h, "Ten_lop"))
                Assert.Equal("Đã xếp 1/1", frm.lbSoSukien.Text)
            End Using
        Finally
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub
End Class
