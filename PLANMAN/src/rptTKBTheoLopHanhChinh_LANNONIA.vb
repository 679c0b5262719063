' Lays out a printable report whose controls take their text from columns of a DataTable given to
' the constructor. The constructor builds the designer controls, stores the table as DataSource,
' then calls Binding. Binding ties each control's Text to the column with the same name. Order
' matters: the controls must exist and DataSource must be set before any binding is added.
Imports DevExpress.XtraGrid.Views.Grid
Imports ESS.Data.Objects
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports ESS.Data
Public Class rptTKBTheoLopHanhChinh_LANNONIA
    Sub New(dt As DataTable)

        ' This call is required by the designer.
        InitializeComponent()
        ' Binding reads DataSource when it creates each binding, so DataSource is assigned first.
        DataSource = dt
        Binding()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Each binding uses the column whose name matches the control's name, so renaming a control or
    ''' a column means changing the matching string here.
    ''' </summary>
    Sub Binding()
        Tieu_de_ten_bo.DataBindings.Add("Text", DataSource, "Tieu_de_ten_bo")
        Tieu_de_ten_truong.DataBindings.Add("Text", DataSource, "Tieu_de_ten_truong")
        Ngay_thang_nam.DataBindings.Add("Text", DataSource, "Ngay_thang_nam")
        Tieu_de_chuc_danh1.DataBindings.Add("Text", DataSource, "Tieu_de_chuc_danh1")
        Tieu_de_chuc_danh2.DataBindings.Add("Text", DataSource, "Tieu_de_chuc_danh2")
        Tieu_de_nguoi_ky1.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky1")
        Tieu_de_nguoi_ky2.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky2")

        Tieu_de1.DataBindings.Add("Text", DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", DataSource, "Tieu_de2")
        Tieu_de3.DataBindings.Add("Text", DataSource, "Tieu_de3")

        Ten_lop.DataBindings.Add("Text", DataSource, "Ten_lop")
        ' The T_S, T_C and T_T controls come in seven groups, numbered 0 to 6, and each group is
        ' bound the same way. Adding a group needs three new controls and three columns with
        ' matching names.
        T_S0.DataBindings.Add("Text", DataSource, "T_S0")
        T_C0.DataBindings.Add("Text", DataSource, "T_C0")
        T_T0.DataBindings.Add("Text", DataSource, "T_T0")

        T_S1.DataBindings.Add("Text", DataSource, "T_S1")
        T_C1.DataBindings.Add("Text", DataSource, "T_C1")
        T_T1.DataBindings.Add("Text", DataSource, "T_T1")

        T_S2.DataBindings.Add("Text", DataSource, "T_S2")
        T_C2.DataBindings.Add("Text", DataSource, "T_C2")
        T_T2.DataBindings.Add("Text", DataSource, "T_T2")

        T_S3.DataBindings.Add("Text", DataSource, "T_S3")
        T_C3.DataBindings.Add("Text", DataSource, "T_C3")
        T_T3.DataBindings.Add("Text", DataSource, "T_T3")

        T_S4.DataBindings.Add("Text", DataSource, "T_S4")
        T_C4.DataBindings.Add("Text", DataSource, "T_C4")
        T_T4.DataBindings.Add("Text", DataSource, "T_T4")

        T_S5.DataBindings.Add("Text", DataSource, "T_S5")
        T_C5.DataBindings.Add("Text", DataSource, "T_C5")
        T_T5.DataBindings.Add("Text", DataSource, "T_T5")

        T_S6.DataBindings.Add("Text", DataSource, "T_S6")
        T_C6.DataBindings.Add("Text", DataSource, "T_C6")
        T_T6.DataBindings.Add("Text", DataSource, "T_T6")


    End Sub


End Class
