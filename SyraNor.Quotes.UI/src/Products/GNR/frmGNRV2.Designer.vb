Namespace Products.GNR
Partial Class FrmGNR
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    Private WithEvents chkShortPaymentTerm As System.Windows.Forms.CheckBox
    Private WithEvents lblYears As System.Windows.Forms.Label
    Private WithEvents lblCalculationBasis As System.Windows.Forms.Label
    Private WithEvents lblDurationCode As System.Windows.Forms.Label
    Private WithEvents lblCalculationBasisAmount As System.Windows.Forms.Label
    Private WithEvents cmbCalculationBasis As System.Windows.Forms.ComboBox
    Private WithEvents lblIndexationRate As System.Windows.Forms.Label
    Private WithEvents cmbIndexationRate As System.Windows.Forms.ComboBox
    Private WithEvents lblSinglePremium As System.Windows.Forms.Label
    Private WithEvents cmbPremiumFrequency As System.Windows.Forms.ComboBox
    Private WithEvents lblPremiumFrequency As System.Windows.Forms.Label
    Private WithEvents cmbDurationCode As System.Windows.Forms.ComboBox
    Private WithEvents txtSinglePremium As System.Windows.Forms.TextBox
    Private WithEvents lblShortenedPremiumPaymentTerm As System.Windows.Forms.Label
    Private WithEvents lblGuaranteedPeriod As System.Windows.Forms.Label
    Private WithEvents lblGPYears As System.Windows.Forms.Label
    Friend WithEvents txtNachname As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtVorname As System.Windows.Forms.TextBox
    Friend WithEvents lblVorname As System.Windows.Forms.Label
    Friend WithEvents cbApm As System.Windows.Forms.ComboBox
    Friend WithEvents cbFentatiaApm As System.Windows.Forms.ComboBox
    Friend WithEvents plXSEDD As System.Windows.Forms.Panel
    Friend WithEvents cbXSEDD As System.Windows.Forms.ComboBox
    Friend WithEvents lblXSEDD As System.Windows.Forms.Label
    Friend WithEvents plSF_FENTATIA As System.Windows.Forms.Panel
    Friend WithEvents cb_SF_FENTATIA As System.Windows.Forms.ComboBox
    Friend WithEvents lblSF_FENTATIA As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents plXSGRN As System.Windows.Forms.Panel
    Friend WithEvents cbXSGRN As System.Windows.Forms.ComboBox
    Friend WithEvents lblXSGRN As System.Windows.Forms.Label
    Friend WithEvents plXSETH As System.Windows.Forms.Panel
    Friend WithEvents cbXSETH As System.Windows.Forms.ComboBox
    Friend WithEvents lblXSETH As System.Windows.Forms.Label
    Friend WithEvents plXSKN4 As System.Windows.Forms.Panel
    Friend WithEvents cbXSKN4 As System.Windows.Forms.ComboBox
    Friend WithEvents lblXSKN4 As System.Windows.Forms.Label
    Friend WithEvents plXSDIV As System.Windows.Forms.Panel
    Friend WithEvents cbXSDIV As System.Windows.Forms.ComboBox
    Friend WithEvents lblXSDIV As System.Windows.Forms.Label
    Friend WithEvents plXMLEM As System.Windows.Forms.Panel
    Friend WithEvents cbXMLEM As System.Windows.Forms.ComboBox
    Friend WithEvents lblXMLEM As System.Windows.Forms.Label
    Friend WithEvents plXSEIE As System.Windows.Forms.Panel
    Friend WithEvents cbXSEIE As System.Windows.Forms.ComboBox
    Friend WithEvents lblXSEIE As System.Windows.Forms.Label
    Friend WithEvents plXINAE As System.Windows.Forms.Panel
    Friend WithEvents cbXINAE As System.Windows.Forms.ComboBox
    Friend WithEvents lblXINAE As System.Windows.Forms.Label
End Class
End Namespace
