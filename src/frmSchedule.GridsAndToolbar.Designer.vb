Partial Class frmSchedule
    Inherits System.Windows.Forms.Form

    Public WithEvents dgvFlight As System.Windows.Forms.DataGridView
    Public WithEvents dgvHotel As System.Windows.Forms.DataGridView
    Public WithEvents dgvAppointment As System.Windows.Forms.DataGridView
    Public WithEvents dgvVReport As System.Windows.Forms.DataGridView
    Public WithEvents txtTotal As System.Windows.Forms.TextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents ChkHide As System.Windows.Forms.CheckBox
    Public WithEvents ChkCash As System.Windows.Forms.CheckBox
    Public WithEvents TxtNarration As System.Windows.Forms.TextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents tsbPrevious As System.Windows.Forms.ToolStripButton
    Public WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Public WithEvents TsmNew As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TsmSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TsmSaveAs As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents TsmExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TsmClear As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents TsmCut As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TsmCopy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TsmPaste As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents TsmDeleteRow As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TsmInsertRow As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TsmPersonalInformation As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TsmParameterList As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TsmCurrencyList As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TsmAboutTripTotal As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsbPrint As System.Windows.Forms.ToolStripDropDownButton
    Public WithEvents tsbReport As System.Windows.Forms.ToolStripDropDownButton
End Class
