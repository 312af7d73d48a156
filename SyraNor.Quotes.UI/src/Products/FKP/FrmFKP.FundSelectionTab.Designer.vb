Namespace Products.FKP
Partial Class FrmFKP
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    Private WithEvents lblCobe As System.Windows.Forms.Label
    Friend WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents grpSingleFunds As System.Windows.Forms.GroupBox
    Friend WithEvents plXSEIP As System.Windows.Forms.Panel
    Friend WithEvents plXSGRN As System.Windows.Forms.Panel
    Friend WithEvents plXSETH As System.Windows.Forms.Panel
    Friend WithEvents plXSKN1 As System.Windows.Forms.Panel
    Friend WithEvents plXSDIV As System.Windows.Forms.Panel
    Friend WithEvents plXMLEM As System.Windows.Forms.Panel
    Friend WithEvents plXSEIE As System.Windows.Forms.Panel
    Friend WithEvents plXINAE As System.Windows.Forms.Panel
    Friend WithEvents plXTNUS As System.Windows.Forms.Panel
    Friend WithEvents plXSSIT As System.Windows.Forms.Panel
    Friend WithEvents plXFDEE As System.Windows.Forms.Panel
    Friend WithEvents plXSEDE As System.Windows.Forms.Panel
    Friend WithEvents plXSDIT As System.Windows.Forms.Panel
    Friend WithEvents plXSEIT As System.Windows.Forms.Panel
    Friend WithEvents plXSKN3 As System.Windows.Forms.Panel
    Friend WithEvents plXSK10 As System.Windows.Forms.Panel
    Friend WithEvents plXFTPI As System.Windows.Forms.Panel
End Class
End Namespace
