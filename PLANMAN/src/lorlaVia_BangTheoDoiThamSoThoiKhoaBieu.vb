''' <summary>
''' Hosts a set of tab pages and fills each one, on demand, with its own embedded child form. On a
''' click on the tab pane, the handler picks a form type by the selected page's Name. If that page
''' has no controls yet, it creates the form, turns it into a borderless, non-top-level control
''' docked to fill the page, adds it and shows it. A page that already holds a control is left
''' alone, so each child form is created at most once and keeps its state across later clicks.
''' </summary>
Public Class lorlaVia_BangTheoDoiThamSoThoiKhoaBieu
    ''' <summary>
    ''' Does nothing; no child form exists until its page is clicked.
    ''' </summary>
    Private Sub lorlaVia_BangTheoDoiThamSoThoiKhoaBieu_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub TabPaneThamSos_Click(sender As Object, e As EventArgs) Handles TabPaneThamSos.Click
        ' Pages are matched by exact Name strings, so renaming a page in the designer stops its
        ' form from appearing, with no error.
        If TabPaneThamSos.SelectedPage.Name = "tabGiaoVien" Then
            ' SelectedPageIndex addresses the same page as SelectedPage, and a count of zero means
            ' this page has not been filled yet.
            If (TabPaneThamSos.Pages(TabPaneThamSos.SelectedPageIndex).Controls.Count = 0) Then
                Dim frmChild As New lorlaVia_ThamSoGiaoViens
                frmChild.AutoScaleMode = Windows.Forms.AutoScaleMode.Inherit
                ' A Form must stop being top-level before another control's Controls collection
                ' will accept it; adding a top-level form throws.
                frmChild.TopLevel = False
                frmChild.TopMost = True
                frmChild.FormBorderStyle = FormBorderStyle.None
                ' Fill docking makes the embedded form resize with the tab page.
                frmChild.Dock = DockStyle.Fill

                TabPaneThamSos.Pages(TabPaneThamSos.SelectedPageIndex).Controls.Clear()
                TabPaneThamSos.Pages(TabPaneThamSos.SelectedPageIndex).Controls.Add(frmChild)
                ' An added form stays hidden until Show is called.
                frmChild.Show()
            End If
        ElseIf TabPaneThamSos.SelectedPage.Name = "tabPhongHoc" Then
            ' This branch and the ones below repeat the same steps, changing only the form type
            ' built for each page name.
            If (TabPaneThamSos.Pages(TabPaneThamSos.SelectedPageIndex).Controls.Count = 0) Then
                Dim frmChild As New lorlaVia_ThamSoPhongs
                frmChild.AutoScaleMode = Windows.Forms.AutoScaleMode.Inherit
                frmChild.TopLevel = False
                frmChild.TopMost = True
                frmChild.FormBorderStyle = FormBorderStyle.None
                frmChild.Dock = DockStyle.Fill

                TabPaneThamSos.Pages(TabPaneThamSos.SelectedPageIndex).Controls.Clear()
                TabPaneThamSos.Pages(TabPaneThamSos.SelectedPageIndex).Controls.Add(frmChild)
                frmChild.Show()
            End If
        ElseIf TabPaneThamSos.SelectedPage.Name = "tabMonHoc" Then
            If (TabPaneThamSos.Pages(TabPaneThamSos.SelectedPageIndex).Controls.Count = 0) Then
                Dim frmChild As New lorlaVia_ThamSoMons
                frmChild.AutoScaleMode = Windows.Forms.AutoScaleMode.Inherit
                frmChild.TopLevel = False
                frmChild.TopMost = True
                frmChild.FormBorderStyle = FormBorderStyle.None
                frmChild.Dock = DockStyle.Fill

                TabPaneThamSos.Pages(TabPaneThamSos.SelectedPageIndex).Controls.Clear()
                TabPaneThamSos.Pages(TabPaneThamSos.SelectedPageIndex).Controls.Add(frmChild)
                frmChild.Show()
            End If
        ElseIf TabPaneThamSos.SelectedPage.Name = "tabThamSoKhac" Then
            If (TabPaneThamSos.Pages(TabPaneThamSos.SelectedPageIndex).Controls.Count = 0) Then
                Dim frmChild As New lorlaVia_ThamSoKhacs
                frmChild.AutoScaleMode = Windows.Forms.AutoScaleMode.Inherit
                frmChild.TopLevel = False
                frmChild.TopMost = True
                frmChild.FormBorderStyle = FormBorderStyle.None
                frmChild.Dock = DockStyle.Fill

                TabPaneThamSos.Pages(TabPaneThamSos.SelectedPageIndex).Controls.Clear()
                TabPaneThamSos.Pages(TabPaneThamSos.SelectedPageIndex).Controls.Add(frmChild)
                frmChild.Show()
            End If
        ElseIf TabPaneThamSos.SelectedPage.Name = "tabTaoDotXep" Then
            If (TabPaneThamSos.Pages(TabPaneThamSos.SelectedPageIndex).Controls.Count = 0) Then
                Dim frmChild As New lorlaVia_DotXepTheoKy
                frmChild.AutoScaleMode = Windows.Forms.AutoScaleMode.Inherit
                frmChild.TopLevel = False
                frmChild.TopMost = True
                frmChild.FormBorderStyle = FormBorderStyle.None
                frmChild.Dock = DockStyle.Fill

                TabPaneThamSos.Pages(TabPaneThamSos.SelectedPageIndex).Controls.Clear()
                TabPaneThamSos.Pages(TabPaneThamSos.SelectedPageIndex).Controls.Add(frmChild)
                frmChild.Show()
            End If
        ElseIf TabPaneThamSos.SelectedPage.Name = "tabXepLich" Then
            ' This is the last branch and there is no Else, so a click on a page with any other
            ' name leaves that page as it is.
            If (TabPaneThamSos.Pages(TabPaneThamSos.SelectedPageIndex).Controls.Count = 0) Then
                Dim frmChild As New lorlaVia_XepTkbTheoDotXep
                frmChild.AutoScaleMode = Windows.Forms.AutoScaleMode.Inherit
                frmChild.TopLevel = False
                frmChild.TopMost = True
                frmChild.FormBorderStyle = FormBorderStyle.None
                frmChild.Dock = DockStyle.Fill

                TabPaneThamSos.Pages(TabPaneThamSos.SelectedPageIndex).Controls.Clear()
                TabPaneThamSos.Pages(TabPaneThamSos.SelectedPageIndex).Controls.Add(frmChild)
                frmChild.Show()
            End If
        End If
    End Sub
End Class
