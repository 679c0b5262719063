' Form for editing the shared report layout settings in gOptionSettingReport. On load it fills
' both font lookups with the installed font family names, then copies the stored settings into the
' controls. Within this form, only btnDuyet_Click writes the controls back to
' gOptionSettingReport, so reset defaults take effect only after approval. Each Active toggle
' enables or disables its own section's height, font and size editors.
Imports System.Drawing.Text
Public Class frmOptionSettingReport

    Private Sub frmOptionSettingReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Font
        Dim dtFonts As New DataTable
        dtFonts.Columns.Add("FontName")
        For Each fontFamily As FontFamily In System.Drawing.FontFamily.Families
            dtFonts.Rows.Add(fontFamily.Name)
        Next

        ' ToTable gives each lookup its own copy of the font table, so the header and detail
        ' lookups do not share one data source.
        luFontHeader.Properties.DataSource = dtFonts.DefaultView.ToTable

        luFontDetail.Properties.DataSource = dtFonts.DefaultView.ToTable
        Binding()
    End Sub
    Private Sub Binding()
        tgActiveHeader.EditValue = gOptionSettingReport.ActiveHeader
        nrHighHeader.Value = gOptionSettingReport.HighHeader
        luFontHeader.EditValue = gOptionSettingReport.FontHeader
        nrFontSizeHeader.Value = gOptionSettingReport.FontSizeHeader

        tgActiveDetail.EditValue = gOptionSettingReport.ActiveDetail
        nrHighDetail.Value = gOptionSettingReport.HighDetail
        luFontDetail.EditValue = gOptionSettingReport.FontDetail
        nrFontSizeDetail.Value = gOptionSettingReport.FontSizeDetail
        tgLandscape.EditValue = gOptionSettingReport.Landscape

        ' The Toggled handlers are called directly so the editors' Enabled states match the loaded
        ' toggle values. The handlers ignore sender and e, so passing Nothing is fine.
        tgActiveHeader_Toggled(Nothing, Nothing)
        tgActiveDetail_Toggled(Nothing, Nothing)
    End Sub

    Private Sub btnDuyet_Click(sender As Object, e As EventArgs) Handles btnDuyet.Click
        gOptionSettingReport.ActiveHeader = tgActiveHeader.EditValue
        ' Convert.ToInt32 on the numeric value rounds to the nearest integer, with ties going to
        ' even, so 12.5 becomes 12.
        gOptionSettingReport.HighHeader = Convert.ToInt32(nrHighHeader.Value)
        ' Text stores the font name as displayed in the lookup, not its EditValue.
        gOptionSettingReport.FontHeader = luFontHeader.Text
        gOptionSettingReport.FontSizeHeader = Convert.ToInt32(nrFontSizeHeader.Value)

        gOptionSettingReport.ActiveDetail = tgActiveDetail.EditValue
        gOptionSettingReport.HighDetail = Convert.ToInt32(nrHighDetail.Value)
        gOptionSettingReport.FontDetail = luFontDetail.Text
        gOptionSettingReport.FontSizeDetail = Convert.ToInt32(nrFontSizeDetail.Value)
        gOptionSettingReport.Landscape = tgLandscape.EditValue
        Me.Close()
    End Sub

    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        ' The defaults are both sections off, header height 30 at 12 pt, detail height 25 at 10
        ' pt, and portrait. Nothing is saved here.
        tgActiveDetail.EditValue = False
        tgActiveHeader.EditValue = False
        nrHighHeader.Value = 30
        luFontHeader.EditValue = "Times New Roman"
        nrFontSizeHeader.Value = 12

        nrHighDetail.Value = 25
        luFontDetail.EditValue = "Times New Roman"
        nrFontSizeDetail.Value = 10

        tgLandscape.EditValue = False
    End Sub

    Private Sub tgActiveHeader_Toggled(sender As Object, e As EventArgs) Handles tgActiveHeader.Toggled
        ' EditValue is an Object that is converted implicitly to Boolean for Enabled.
        nrHighHeader.Enabled = tgActiveHeader.EditValue
        luFontHeader.Enabled = tgActiveHeader.EditValue
        nrFontSizeHeader.Enabled = tgActiveHeader.EditValue
    End Sub

    Private Sub tgActiveDetail_Toggled(sender As Object, e As EventArgs) Handles tgActiveDetail.Toggled
        nrHighDetail.Enabled = tgActiveDetail.EditValue
        luFontDetail.Enabled = tgActiveDetail.EditValue
        nrFontSizeDetail.Enabled = tgActiveDetail.EditValue
    End Sub
End Class
