Partial Class frmThoiKhoaBieuMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents cmdOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSchedulingManual As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabSuKien As System.Windows.Forms.TabPage
    Friend WithEvents TabLop As System.Windows.Forms.TabPage
    Friend WithEvents TabGiaoVien As System.Windows.Forms.TabPage
    Friend WithEvents TabPhong As System.Windows.Forms.TabPage
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents fgSuKien As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgLop As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgGiaoVien As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgPhong As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnCheck As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuThongKeGiaoVien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuThongKeLop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtWid As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents txtHei As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents picLock As System.Windows.Forms.PictureBox
    Friend WithEvents cmbTuan As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblNo As System.Windows.Forms.TextBox
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdXep_TuDong As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdChucNangKhac As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuSave_as As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelete_as As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSchedulingAuto_as As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNgayNghi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbID_bo_mon As System.Windows.Forms.ComboBox
    Friend WithEvents cmdPrintMain As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrint_PLAN__Truong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_LichThi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_LichThi_BM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_TungBoMon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdXepGiaoVien As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSoLuong_GiangVien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblTieuDe As System.Windows.Forms.Label
    Friend WithEvents cmdCopy_LopGhep As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InTheoMẫuTKBMớiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdTaoSuKien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_Ca3Ca As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Print_TKB_CaKy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbID_Khoa As System.Windows.Forms.ComboBox
    Friend WithEvents InTheoMẫuTKBTheoThứToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
