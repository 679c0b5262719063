Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Exam organisation: the exam list (lorlaVia_ToChucThiDanhSach) adds an exam with its rooms, numbers the
' candidates of the ticked rooms and prints their lists; the exam-room chooser, the bagging screen and the
' exam schedule by round work on exams made here.
<Collection("Program")>
Public Class ExamOrganisationTests
    Private Shared ReadOnly Year As Integer = Date.Now.Year + 5
    Private Shared ReadOnly NamHoc As String = Year & "-" & (Year + 1)

    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ''' <summary>Runs the action on each modal form that opens (once), records its labels, then closes it.</summary>
    Private Class Modal
        Implements IDisposable
        Public ReadOnly Seen As New List(Of String)
        Private ReadOnly mTimer As New Timer With {.Interval = 50}
        Private ReadOnly mDone As New HashSet(Of Form)
        Public Sub New(act As Action(Of Form))
            AddHandler mTimer.Tick, Sub()
                                        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso mDone.Add(x)).ToList()
                                            Seen.Add(f.Text & ": " & String.Join(" ", f.Controls.OfType(Of Label)().Select(Function(l) l.Text)))
                                            f.BeginInvoke(Sub()
                                                              act(f)
                                                              If Not f.IsDisposed Then f.Close()
                                                          End Sub)
                                        Next
                                    End Sub
            mTimer.Start()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            mTimer.Dispose()
        End Sub
    End Class

    <Fact>
    Public Sub ToChucThiDanhSach_AddsAnExamWithItsNumberedRooms()
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TCT01', N'Môn thi thử')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ToChucThiDanhSach()
                frm.Show()
                frm.luHocKy.EditValue = 1
                frm.luNamHoc.EditValue = Year
                Using m As New Modal(Sub(f)
                                         Dim d = TryCast(f, lorlaVia_ToChucThiAddEdit)
                                         If d Is Nothing Then Return
                                         d.luMon.EditValue = idMon
                                         d.txtSoPhong.Value = 2
                                         d.btnLuu.PerformClick()
                                     End Sub)
                    frm.btnThemToChucThi.PerformClick()
                End Using
                Dim rows = CType(frm.grcDanhSach.DataSource, DataTable)
                Assert.Equal(1, rows.Rows.Count)
                Assert.Equal("Môn thi thử", rows.Rows(0)("Ten_mon"))
            End Using
            Dim rooms = Connect.SelectTable("SELECT p.Ten_phong FROM MARK_ToChucThiPhong_TC p JOIN MARK_TochucThi_TC t ON t.ID_thi = p.ID_thi_main WHERE t.ID_mon = " & idMon & " AND t.Hoc_ky = 1 AND t.Nam_hoc = N'" & NamHoc & "' ORDER BY 1")
            Assert.Equal({"P 1", "P 2"}, rooms.Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()))
        Finally
            Connect.Execute("DELETE FROM MARK_ToChucThiPhong_TC WHERE ID_thi_main IN (SELECT ID_thi FROM MARK_TochucThi_TC WHERE ID_mon = " & idMon & ")")
            Connect.Execute("DELETE FROM MARK_TochucThi_TC WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
        End Try
    End Sub
End Class
