Imports DevExpress.XtraBars
Imports ESS.Bussines

Partial Module mdlCommon
    ''' <summary>
    ''' Reads the report titles and signers of the user's unit into the gTieu_de_* values that the
    ''' reports print.
    ''' </summary>
    Public Sub GetReportHeader()
        Dim bc As New BaoCaoTieuDe_Bussines(gobjUser.ID_dv, gobjUser.UserID)
        If bc.Count = 0 Then Exit Sub
        With bc.BaoCaoTieuDe(0)
            gTieu_de_ten_bo = .Tieu_de_ten_bo
            gTieu_de_ten_truong = .Tieu_de_Ten_truong
            gTieu_de_noi_ky = .Tieu_de_noi_ky
            gTieu_de_chuc_danh1 = .Tieu_de_chuc_danh1
            gTieu_de_chuc_danh2 = .Tieu_de_chuc_danh2
            gTieu_de_chuc_danh3 = .Tieu_de_chuc_danh3
            gTieu_de_chuc_danh4 = .Tieu_de_chuc_danh4
            gTieu_de_nguoi_ky1 = .Tieu_de_nguoi_ky1
            gTieu_de_nguoi_ky2 = .Tieu_de_nguoi_ky2
            gTieu_de_nguoi_ky3 = .Tieu_de_nguoi_ky3
            gTieu_de_nguoi_ky4 = .Tieu_de_nguoi_ky4
        End With
    End Sub

    ''' <summary>
    ''' As SetPermissToolStrip does for tool strips: a bar item whose Tag lists school codes is
    ''' hidden unless gMa_truong is among them.
    ''' </summary>
    Public Function SetPermissBarManager(BarManager As BarManager) As Task
        If BarManager Is Nothing Then Return Task.CompletedTask
        For Each item As BarItem In BarManager.Items
            If Not IsNothing(item.Tag) AndAlso Not item.Tag.ToString.ToUpper.Split(",").Contains(gMa_truong.ToUpper) Then
                item.Visibility = BarItemVisibility.Never
            End If
        Next
        Return Task.CompletedTask
    End Function
End Module
