Namespace Products.GNP
Partial Class FrmGNP
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    Private WithEvents txtBU_PercentAdd As System.Windows.Forms.TextBox
    Private WithEvents txtBU_PerMilleDuration As System.Windows.Forms.TextBox
    Private WithEvents txtBU_PerMilleAddition As System.Windows.Forms.TextBox
    Private WithEvents LblBU As System.Windows.Forms.Label
    Private WithEvents lblResult_BU As System.Windows.Forms.Label

    Private WithEvents GrpDecreasedBenefit As System.Windows.Forms.GroupBox
    Private WithEvents lblMaturityDecBen As System.Windows.Forms.Label
    Private WithEvents lblPremiumDecBen As System.Windows.Forms.Label
    Private WithEvents fmeResultZusatzoptionenDecr As System.Windows.Forms.GroupBox
    Private WithEvents LblBUDecBen As System.Windows.Forms.Label
    Private WithEvents lblResult_BUDecBen As System.Windows.Forms.Label
    Private WithEvents lblResultCIDecBen As System.Windows.Forms.Label
    Private WithEvents LblCI_SumAssuredDecBen As System.Windows.Forms.Label
    Private WithEvents lblResult_LCDecBen As System.Windows.Forms.Label
    Private WithEvents lblResultWOPDecBen As System.Windows.Forms.Label
    Private WithEvents lblResult_DBDecBen As System.Windows.Forms.Label
    Private WithEvents lblResultLCollateralDecBen As System.Windows.Forms.Label
    Private WithEvents lblResult_WOPDecBen As System.Windows.Forms.Label
    Private WithEvents lblResult_DB_TermDecBen As System.Windows.Forms.Label
    Private WithEvents lblResult_DB_SumAssuredDecBen As System.Windows.Forms.Label
    Private WithEvents lblResult_LC_SumAssuredDecBen As System.Windows.Forms.Label
    Private WithEvents lblMonthlyAnnDecBen As System.Windows.Forms.Label
    Private WithEvents lblSngPremDecBen As System.Windows.Forms.Label
    Private WithEvents lblGuarMaturityDecBen As System.Windows.Forms.Label
    Private WithEvents lblDynamicGesamtrenteDecBen As System.Windows.Forms.Label
    Private WithEvents lblResult_GuarAnnuityIndexedDecBen As System.Windows.Forms.Label
    Private WithEvents LblResult_GuarFENTATIAFundDecBen As System.Windows.Forms.Label
    Private WithEvents lblMatValDecBen As System.Windows.Forms.Label
    Private WithEvents lblMonthlyAnnValDecBen As System.Windows.Forms.Label
    Private WithEvents lblPremValDecBen As System.Windows.Forms.Label
    Private WithEvents lblSinglePremAmtDecBen As System.Windows.Forms.Label

    Public WithEvents optSinglePremium As System.Windows.Forms.RadioButton
    Public WithEvents optBothPremiumTypes As System.Windows.Forms.RadioButton
    Public WithEvents optRegularPremium As System.Windows.Forms.RadioButton
    Private WithEvents lblBU_Offer2 As System.Windows.Forms.Label
    Private WithEvents lblResult_BU_SA_Offer2 As System.Windows.Forms.Label
    Private WithEvents lblCI_Offer2 As System.Windows.Forms.Label
    Private WithEvents lblResult_CI_SA_Offer2 As System.Windows.Forms.Label
    Private WithEvents lblBU_Offer1 As System.Windows.Forms.Label
    Private WithEvents lblResult_BU_SA_Offer1 As System.Windows.Forms.Label
    Private WithEvents lblCI_Offer1 As System.Windows.Forms.Label
    Private WithEvents lblResult_CI_SA_Offer1 As System.Windows.Forms.Label
    Private WithEvents lblOverwriteCI As System.Windows.Forms.Label
    Private WithEvents txtOverwriteCI As System.Windows.Forms.TextBox
End Class
End Namespace
