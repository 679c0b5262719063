' Saves a new class through frmLop with a level, faculty, major, specialisation, site, intake and
' name that the test has just inserted. It then checks, through Lop_BLL's class list, that the
' class is stored with the chosen specialisation and intake. Finally deletes the class by its
' name, then the catalogue rows it used.
Imports Xunit
Imports ESSConnect
Imports ESS.Bussines
Imports PLANMAN

' The class catalogue: frmLop saves a new class through Lop_BLL, and the class list reads it back.
<Collection("Program")>
Public Class CatalogueTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    <Fact>
    Public Sub Lop_SavesANewClass_ThatTheListShows()
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ thử')")
        Dim idKhoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa thử')")
        Dim idNganh = NewId("INSERT INTO dmNganh (Ten_nganh) VALUES (N'Ngành thử')")
        ' The specialisation is tied to the new major, so the class dialog can offer it once that
        ' major is chosen.
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh, ID_nganh) VALUES (N'Chuyên ngành thử', " & idNganh & ")")
        Dim idCs = NewId("INSERT INTO dmCoSoDaoTao (Ma_co_so, Ten_co_so) VALUES (N'CT-CS', N'Cơ sở thử')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmLop(), answer As New Dialogs()
                frm.Show()
                frm.cmbID_he.SelectedValue = idHe
                frm.cmbID_khoa.SelectedValue = idKhoa
                frm.cmbID_nganh.SelectedValue = idNganh
                frm.cmbID_chuyen_nganh.SelectedValue = idCn
                frm.cmbID_co_so.SelectedValue = idCs
                frm.txtKhoa_hoc.Text = "47"
                frm.txtTen_lop.Text = "CT-LOP-47"
                frm.cmdSave.PerformClick()
                Assert.Contains(answer.Seen, Function(s) s.Contains("thêm thành công"))
                ' mID_lop holds the saved class's ID as text and stays "0" until the save
                ' succeeds.
                Assert.NotEqual("0", frm.mID_lop)
            End Using
            ' Danh_sach_lop returns a DataTable, and its Select filter must find exactly one class
            ' with the test's name.
            Dim row = New Lop_BLL().Danh_sach_lop.Select("Ten_lop = 'CT-LOP-47'")
            Assert.Single(row)
            Assert.Equal(idCn, CInt(row(0)("ID_chuyen_nganh")))
            Assert.Equal(47, CInt(row(0)("Khoa_hoc")))
        Finally
            ' The class is deleted by name because its ID is never read. Children are deleted
            ' before their parents, so the specialisation goes before its major.
            Connect.Execute("DELETE FROM STU_Lop WHERE Ten_lop = N'CT-LOP-47'")
            Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE ID_co_so = " & idCs)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmNganh WHERE ID_nganh = " & idNganh)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & idKhoa)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub
End Class
