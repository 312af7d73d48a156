Namespace Products.FKP
Partial Class FrmFKP
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    Friend WithEvents plXSEAM As System.Windows.Forms.Panel
    Friend WithEvents plXSEBM As System.Windows.Forms.Panel
    Friend WithEvents plXSECM As System.Windows.Forms.Panel
    Friend WithEvents plXJPRD As System.Windows.Forms.Panel
    Friend WithEvents plXAERA As System.Windows.Forms.Panel
    Friend WithEvents plXSEDB As System.Windows.Forms.Panel
    Friend WithEvents plXSEDD As System.Windows.Forms.Panel
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents grpSingleFundstatus As System.Windows.Forms.GroupBox
    Friend WithEvents grpGrowthRates As System.Windows.Forms.GroupBox
    Private WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Private WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Private WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdFENTATIA As System.Windows.Forms.Button
    Friend WithEvents rbSF As System.Windows.Forms.RadioButton
    Friend WithEvents rbAPM As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents plXSKN8 As System.Windows.Forms.Panel
    Friend WithEvents plXSKN7 As System.Windows.Forms.Panel
    Friend WithEvents plXSKN5 As System.Windows.Forms.Panel
    Friend WithEvents plXUPPB As System.Windows.Forms.Panel
    Friend WithEvents plXSKN4 As System.Windows.Forms.Panel
End Class
End Namespace
