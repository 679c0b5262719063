' Tests the form that attaches practice credit classes to a theory class, running it against the
' real PLAN_LopTinChi_TC table. Each test inserts its own rows through NewClass and builds the
' form from rows read back by Chosen. It then clicks btnDuyet and checks the form's messages or
' grid caption, as well as the stored ID_lop_lt links. The Finally blocks delete the inserted rows
' even when an assertion fails, and the Collection attribute keeps these tests from running in
' parallel with others in "Program".
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Credit classes: lorlaVia_KiemTraLopLyThuyetThucHanh attaches the chosen practice classes to the one theory class.
<Collection("Program")>
Public Class CreditClassTests
    ''' <summary>
    ''' Every new row starts with ID_lop_lt 0, meaning not yet attached, and the identity is read in
    ''' the same batch as the INSERT.
    ''' </summary>
    Private Shared Function NewClass(name As String, thucHanh As Integer) As Integer
        Return CInt(Connect.ExecuteScalar("INSERT INTO PLAN_LopTinChi_TC (Ten_lop_hp, isThuc_hanh, ID_lop_lt, Huy_lop) VALUES (N'" & name & "', " & thucHanh & ", 0, 0) SELECT @@IDENTITY"))
    End Function

    ''' <summary>
    ''' Rows come back in ID_lop_tc order, which is insertion order rather than argument order, so
    ''' Rows(0) of a one-id call is that class.
    ''' </summary>
    Private Shared Function Chosen(ParamArray ids As Integer()) As DataTable
        Return Connect.SelectTable("SELECT ID_lop_tc, ID_lop_lt, isThuc_hanh, Ten_lop_hp FROM PLAN_LopTinChi_TC WHERE ID_lop_tc IN (" & String.Join(",", ids) & ") ORDER BY ID_lop_tc")
    End Function

    <Fact>
    Public Sub PracticeClasses_AreAttachedToTheOneTheoryClass_AndTwoTheoryClassesAreRefused()
        Dim lt = NewClass("KT-LT", 0), th1 = NewClass("KT-TH1", 1), th2 = NewClass("KT-TH2", 1), lt2 = NewClass("KT-LT2", 0)
        Try
            ' This selection holds two theory classes, lt and lt2, so approval must be refused.
            Using frm As New lorlaVia_KiemTraLopLyThuyetThucHanh(Chosen(lt, th1, lt2)), answer As New Dialogs("Yes")
                frm.Show()
                frm.btnDuyet.PerformClick()
                Assert.Contains(answer.Seen, Function(s) s.Contains("nhiều hơn 1 lớp lý thuyết"))
            End Using
            ' After the refusal, th1 keeps the 0 link that NewClass wrote.
            Assert.Equal(0, CInt(Chosen(th1).Rows(0)("ID_lop_lt")))
            Using frm As New lorlaVia_KiemTraLopLyThuyetThucHanh(Chosen(lt, th1, th2)), answer As New Dialogs("Yes")
                frm.Show()
                frm.btnDuyet.PerformClick()
                Assert.Contains(answer.Seen, Function(s) s.Contains("Hoàn thành"))
            End Using
            ' Both practice rows now point at lt.
            Assert.All(Chosen(th1, th2).Rows.Cast(Of DataRow)(), Sub(r) Assert.Equal(lt, CInt(r("ID_lop_lt"))))
        Finally
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc IN (" & String.Join(",", New Integer() {lt, th1, th2, lt2}) & ")")
        End Try
    End Sub

    ' A practice class not yet attached to any theory class (no link stored) is listed as not attached, and the approval
    ' attaches it and says so.
    <Fact>
    Public Sub PracticeClassNotYetAttached_IsListed_AndTheApprovalAttachesIt()
        Dim lt = NewClass("KT-LT", 0), th = NewClass("KT-TH", 1)
        ' A NULL link differs from the 0 that NewClass writes, and the form must still treat it as
        ' not attached.
        Connect.Execute("UPDATE PLAN_LopTinChi_TC SET ID_lop_lt = NULL WHERE ID_lop_tc = " & th)
        Try
            Using frm As New lorlaVia_KiemTraLopLyThuyetThucHanh(Chosen(lt, th)), answer As New Dialogs("Yes")
                frm.Show()
                Assert.NotNull(frm.grcDanhSach.DataSource)
                Assert.Equal("Các lớp thực hành không thuộc lớp lý thuyết", frm.grvDanhSach.ViewCaption)
                frm.btnDuyet.PerformClick()
                ' After approval the grid switches from the not-attached list to the attached
                ' list.
                Assert.Equal("Các lớp thực hành thuộc lớp lý thuyết", frm.grvDanhSach.ViewCaption)
            End Using
            Assert.Equal(lt, CInt(Chosen(th).Rows(0)("ID_lop_lt")))
        Finally
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc IN (" & lt & "," & th & ")")
        End Try
    End Sub
End Class
