Partial Class MDIMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New

        _appMode = modSharedFunctionality.GetAppMode()

        'This call is required by the Windows Form Designer.
        InitializeComponent
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

#Region "Menu, ToolBar, StatusBar member variables "
    '           FILE Menu
    Private WithEvents mnuQuoteNew As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuQuoteOpen As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuQuoteClose As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuQuoteSave As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuQuoteSaveAs As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuQuotePrint As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuQuotePrintSettings As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFileDash1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuQuoteExit As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuQuote As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents mnuResultsQuickResult As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuResultsPreviewQuote As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuResultsCalculator As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuResults As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents _itmUnderwritingManualGRP_0 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmUnderwritingManualGENBasicPlus_0 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmUnderwritingManualSKV_0 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmAnnahmerichtlinienGFV_0 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents itmAnnahmerichtlinien As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmAllgemeinSub_1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmAllgemeinSub_2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmAllgemeinSub_4 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmAllgemeinSub_6 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmAllgemein_0 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmAntragSub_1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmAntragSub_12 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents itmAntrage As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmHighlightsSub_1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmHighlightsSub_2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmHighlightsSub_3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmHighlightsSub_4 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmHighlightsSub_5 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmHighlightsSub_6 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmHighlightsSub_7 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmHighlightsSub_8 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmHighlightsSub_11 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmHighlights_0 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmWeitereSub_0 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents itmWeitere As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmFragebogenArzlicheSub_0 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmFragebogenArzlicheSub_1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmFragebogenArzlicheSub_2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmFragebogenArzlicheSub_3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmFragebogenArzlicheSub_4 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmFragebogenArzlicheSub_5 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _itmFragebogenArzlicheSub_6 As System.Windows.Forms.ToolStripMenuItem

#End Region

End Class
