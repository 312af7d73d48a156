Namespace Products.SKV
Partial Class FrmSKV
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

#Region "Windows Form Designer generated code "
    Private WithEvents txtSecondGFVResults As System.Windows.Forms.Label
    Private WithEvents lblGFVResults As System.Windows.Forms.Label
    Private WithEvents _SSTab1_TabPage4 As System.Windows.Forms.TabPage
    Private WithEvents lblTCDPremAdj As System.Windows.Forms.Label
    Private WithEvents lblFirstPremAdj As System.Windows.Forms.Label
    Private WithEvents lblSecondPremAdj As System.Windows.Forms.Label
    Private WithEvents lblLifePremAdj As System.Windows.Forms.Label
    Private WithEvents lblDDPremAdj As System.Windows.Forms.Label
    Private WithEvents lblLTCPremAdj As System.Windows.Forms.Label
    Private WithEvents lblWOPPremAdj As System.Windows.Forms.Label
    Private WithEvents lblpremiumResultsPremADj As System.Windows.Forms.Label
    Private WithEvents ctlPremiumPremAdj As System.Windows.Forms.Label
    Private WithEvents ctlNumTCDPremAdj As System.Windows.Forms.Label
    Private WithEvents txtSecondLTCPremAdj As System.Windows.Forms.Label
    Private WithEvents ctlSecondDDPremAdj As System.Windows.Forms.Label
    Private WithEvents ctlSecondLifePremAdj As System.Windows.Forms.Label
    Private WithEvents txtWOPPremAdj As System.Windows.Forms.Label
    Private WithEvents txtFirstLTCPremAdj As System.Windows.Forms.Label
    Private WithEvents ctlFirstDDPremAdj As System.Windows.Forms.Label
    Private WithEvents ctlFirstLifePremAdj As System.Windows.Forms.Label
    Private WithEvents txtFirstGFVPremAdj As System.Windows.Forms.Label
    Private WithEvents txtSecondGFVPremAdj As System.Windows.Forms.Label
    Private WithEvents lblGFVPremAdj As System.Windows.Forms.Label
    Private WithEvents lblReducedSumCover As System.Windows.Forms.Label
    Private WithEvents lblReducedSumPremium As System.Windows.Forms.Label
    Private WithEvents lblRedSumAssPrem As System.Windows.Forms.Label
    Private WithEvents lblRedSumAssCover As System.Windows.Forms.Label
    Private WithEvents frmeReducedSumFrame As System.Windows.Forms.GroupBox
    Private WithEvents _SSTab1_TabPage5 As System.Windows.Forms.TabPage
    Private WithEvents SSTab1 As System.Windows.Forms.TabControl
#End Region

    Private WithEvents lblDualNotJointWarning As System.Windows.Forms.Label
    Private WithEvents fmeDualNotJointWarning As System.Windows.Forms.Panel
End Class
End Namespace
