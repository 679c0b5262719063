Imports Xunit
Imports ESSConnect
Imports ESS.Bussines
Imports PLANMAN

' The curriculum frame: a curriculum's subjects linked to a narrow speciality (and printed), and the shared
' elective groups with how many of them a student registers.
<Collection("Program")>
Public Class CurriculumFrameTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ''' <summary>A subject of a curriculum with every number filled, as the curriculum screens save it.</summary>
    Private Shared Function Subject(idDt As Integer, kyHieu As String, kyThu As Integer, nhomChung As Integer) As Integer
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'" & kyHieu & "', N'Môn " & kyHieu & "')")
        NewId("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, STT_mon, Ky_thu, So_hoc_trinh, Ly_thuyet, Thuc_hanh, Bai_tap, Bai_tap_lon, Tu_hoc, Tu_chon, " &
              "Kien_thuc, Nhom_tu_chon, Nhom_tu_chon_chung, So_hoc_trinh_tien_quyet, So_hoc_trinh_ly_thuyet, So_hoc_trinh_thuc_hanh, He_so) VALUES (" & idDt & ", " & idMon & ", 1, " &
              kyThu & ", 3, 30, 15, 0, 0, 0, 1, 1, 0, " & nhomChung & ", 0, 2, 1, 1)")
        Return idMon
    End Function

    Private Shared Sub RemoveCurriculum(idDt As Integer)
        Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon IN (SELECT ID_mon FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & idDt & ")")
        Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & idDt)
        Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & idDt)
    End Sub

    <Fact>
    Public Sub GanHocPhan_LinksTheTickedSubjects_AndPrintsTheFrame()
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN khung')")
        Dim idHep = NewId("INSERT INTO dmChuyenNganhHep (Chuyen_nganh_hep, ID_chuyen_nganh) VALUES (N'Hẹp thử', " & idCn & ")")
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he) VALUES (0)")
        Subject(idDt, "KF-M1", 1, 0)
        Subject(idDt, "KF-M2", 3, 0)
        Dim byYear As New List(Of String)
        Try
            Assert.True(Program.SignIn("admin"))
            Using m As New ModalForms(
                Sub(f)
                    If TypeOf f Is lorlaVia_InChuongTrinhNamHoc Then
                        For Each r As DataGridViewRow In f.Controls.OfType(Of DataGridView)().First().Rows
                            byYear.Add(r.Cells("Nam_thu").Value & ":" & r.Cells("Ky_hieu").Value)
                        Next
                    End If
                    Dim frm = TryCast(f, lorlaVia_KhungChuongTrinhDaoTao_GanHocPhan_ChoChuyenNganh)
                    If frm Is Nothing Then Return
                    frm.cmbID_chuyen_nganh_hep.SelectedValue = idHep
                    Dim view = frm.grvCTDTChiTiet
                    For h As Integer = 0 To view.RowCount - 1
                        If CStr(view.GetRowCellValue(h, "Ky_hieu")) = "KF-M2" Then view.SetRowCellValue(h, "Mon_chuyen_nganh", True)
                    Next
                    frm.cmdCapNhat.PerformClick()
                    frm.print_Ky.PerformClick()
                    frm.print_Nam.PerformClick()
                End Sub)
                Using frm As New lorlaVia_KhungChuongTrinhDaoTao_GanHocPhan_ChoChuyenNganh()
                    frm.ShowDialog(New ChuongTrinhDaoTao_Bussines(idDt), idCn, idDt, "Hệ thử", "CN khung", 47)
                End Using
                Assert.Contains(m.Seen, Function(s) s.Contains("Cập nhật thành công"))
                Assert.Contains("KF-M1", m.Texts)
                Assert.Contains("KF-M2", m.Texts)
            End Using
            Assert.Equal({"1:KF-M1", "2:KF-M2"}, byYear.ToArray())
            Dim linked = Connect.SelectTable("SELECT dm.Ky_hieu FROM PLAN_ChuyenNganhHep_Mon h JOIN PLAN_ChuongTrinhDaoTaoChiTiet ct ON ct.ID_dt_mon = h.ID_mon_dt " &
                                             "JOIN dmMonHoc dm ON dm.ID_mon = ct.ID_mon WHERE h.ID_chuyen_nganh_hep = " & idHep)
            Assert.Equal({"KF-M2"}, linked.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray())
        Finally
            Connect.Execute("DELETE FROM PLAN_ChuyenNganhHep_Mon WHERE ID_chuyen_nganh_hep = " & idHep)
            RemoveCurriculum(idDt)
            Connect.Execute("DELETE FROM dmChuyenNganhHep WHERE ID_chuyen_nganh_hep = " & idHep)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
        End Try
    End Sub

    <Fact>
    Public Sub NhomTuChonChung_SavesHowManyGroupsAreChosen_AndRemovesTheGroup()
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he) VALUES (0)")
        Subject(idDt, "KF-C1", 5, 4)
        Subject(idDt, "KF-C2", 5, 4)
        Subject(idDt, "KF-C3", 5, 0)
        Dim grouped As New List(Of String), saved As Integer = -1
        Try
            Assert.True(Program.SignIn("admin"))
            Using m As New ModalForms(
                Sub(f)
                    Dim frm = TryCast(f, lorlaVia_KhungChuongTrinhDaoTao_NhomTuChonChung)
                    If frm Is Nothing Then Return
                    frm.cmbNhom_tu_chon_chung.SelectedValue = 4
                    Assert.Equal("2", frm.txtSo_nhom_tu_chon_chung.Text)
                    frm.txtSo_nhom_tu_chon_dang_ky.Text = "1"
                    frm.cmdAdd.PerformClick()
                    Dim view = frm.grvHocPhanChon
                    grouped.AddRange(Enumerable.Range(0, view.RowCount).Select(Function(h) CStr(view.GetRowCellValue(h, "Ky_hieu"))))
                    saved = CInt(Connect.ExecuteScalar("SELECT So_nhom_tu_chon_dang_ky FROM PLAN_ChuongTrinhDaoTaoNhomTuChonChung WHERE ID_dt = " & idDt & " AND Nhom_tu_chon_chung = 4 AND So_nhom_tu_chon = 2"))
                    frm.cmdRemove.PerformClick()
                End Sub)
                Using frm As New lorlaVia_KhungChuongTrinhDaoTao_NhomTuChonChung()
                    frm.ShowDialog(idDt)
                End Using
            End Using
            Assert.Equal(1, saved)
            Assert.Equal({"KF-C1", "KF-C2"}, grouped.OrderBy(Function(x) x).ToArray())
            Assert.Equal(0, Connect.SelectTable("SELECT ID_dt FROM PLAN_ChuongTrinhDaoTaoNhomTuChonChung WHERE ID_dt = " & idDt).Rows.Count)
        Finally
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoNhomTuChonChung WHERE ID_dt = " & idDt)
            RemoveCurriculum(idDt)
        End Try
    End Sub
End Class
