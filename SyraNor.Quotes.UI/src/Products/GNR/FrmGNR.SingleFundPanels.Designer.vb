Namespace Products.GNR
Partial Class FrmGNR
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    Friend WithEvents plXTNUS As System.Windows.Forms.Panel
    Friend WithEvents cbXTNUS As System.Windows.Forms.ComboBox
    Friend WithEvents lblXTNUS As System.Windows.Forms.Label
    Friend WithEvents plXSSIT As System.Windows.Forms.Panel
    Friend WithEvents cbXSSIT As System.Windows.Forms.ComboBox
    Friend WithEvents lblXSSIT As System.Windows.Forms.Label
    Friend WithEvents plXFDEE As System.Windows.Forms.Panel
    Friend WithEvents cbXFDEE As System.Windows.Forms.ComboBox
    Friend WithEvents lblXFDEE As System.Windows.Forms.Label
    Friend WithEvents plXSEDE As System.Windows.Forms.Panel
    Friend WithEvents cbXSEDE As System.Windows.Forms.ComboBox
    Friend WithEvents lblXSEDE As System.Windows.Forms.Label
    Friend WithEvents plXSDIT As System.Windows.Forms.Panel
    Friend WithEvents cbXSDIT As System.Windows.Forms.ComboBox
    Friend WithEvents lblXSDIT As System.Windows.Forms.Label
    Friend WithEvents plXSEIT As System.Windows.Forms.Panel
    Friend WithEvents cbXSEIT As System.Windows.Forms.ComboBox
    Friend WithEvents lblXSEIT As System.Windows.Forms.Label
    Friend WithEvents plXSKN5 As System.Windows.Forms.Panel
    Friend WithEvents cbXSKN5 As System.Windows.Forms.ComboBox
    Friend WithEvents lblXSKN5 As System.Windows.Forms.Label
    Friend WithEvents plXUPPB As System.Windows.Forms.Panel
    Friend WithEvents cbXUPPB As System.Windows.Forms.ComboBox
    Friend WithEvents lblXUPPB As System.Windows.Forms.Label
    Friend WithEvents plXFTPI As System.Windows.Forms.Panel
    Friend WithEvents cbXFTPI As System.Windows.Forms.ComboBox
    Friend WithEvents lblXFTPI As System.Windows.Forms.Label
    Friend WithEvents plXSEAM As System.Windows.Forms.Panel
    Friend WithEvents cbXSEAM As System.Windows.Forms.ComboBox
    Friend WithEvents lblXSEAM As System.Windows.Forms.Label
    Friend WithEvents plXSEBM As System.Windows.Forms.Panel
    Friend WithEvents cbXSEBM As System.Windows.Forms.ComboBox
    Friend WithEvents lblXSEBM As System.Windows.Forms.Label
    Friend WithEvents plXSECM As System.Windows.Forms.Panel
    Friend WithEvents cbXSECM As System.Windows.Forms.ComboBox
    Friend WithEvents lblXSECM As System.Windows.Forms.Label
    Friend WithEvents plXJPRD As System.Windows.Forms.Panel
    Friend WithEvents cbXJPRD As System.Windows.Forms.ComboBox
    Friend WithEvents lblXJPRD As System.Windows.Forms.Label
    Friend WithEvents plXAERA As System.Windows.Forms.Panel
    Friend WithEvents cbXAERA As System.Windows.Forms.ComboBox
    Friend WithEvents lblXAERA As System.Windows.Forms.Label
    Friend WithEvents plXSEDB As System.Windows.Forms.Panel
    Friend WithEvents cbXSEDB As System.Windows.Forms.ComboBox
    Friend WithEvents lblXSEDB As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents plXSEIP As System.Windows.Forms.Panel
    Friend WithEvents cbXSEIP As System.Windows.Forms.ComboBox
    Friend WithEvents lblXSEIP As System.Windows.Forms.Label
    Friend WithEvents lblFundsLeft As System.Windows.Forms.Label
    Friend WithEvents lblFundPercentleft As System.Windows.Forms.Label
    Friend WithEvents cmdResetSingleFunds As System.Windows.Forms.Button
End Class
End Namespace
