Partial Class MDIMain
    Inherits System.Windows.Forms.Form

    Private WithEvents cmdOpenPolicy As System.Windows.Forms.ToolStripButton
    Private WithEvents cmdSavePolicy As System.Windows.Forms.ToolStripButton
    Private WithEvents cmdPrintQuote As System.Windows.Forms.ToolStripButton
    Private WithEvents cmdCalculateQuote As System.Windows.Forms.ToolStripButton
    Private WithEvents cmdClientDetails As System.Windows.Forms.ToolStripButton
    Private WithEvents cmdBrokerDetails As System.Windows.Forms.ToolStripButton
    Private WithEvents cmdExitApplication As System.Windows.Forms.ToolStripButton
    Private WithEvents Toolbar1 As System.Windows.Forms.ToolStrip
    Private WithEvents _StatusBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents _StatusBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents _StatusBar_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents StatusBar As System.Windows.Forms.StatusStrip
End Class
