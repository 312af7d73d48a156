Namespace Products.GNP
Partial Class FrmGNP
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    Private WithEvents txtShortenedPremiumPaymentTerm As System.Windows.Forms.TextBox
    Private WithEvents lblCobe As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents lblOccupationClass As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents cmbOccupation As System.Windows.Forms.ComboBox
    Private WithEvents lblOccupation As System.Windows.Forms.Label
    Private WithEvents fmeCalculationDetails As System.Windows.Forms.GroupBox
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents lblDeferredPeriodMonths As System.Windows.Forms.Label
    Private WithEvents lblPreClaimIndexation As System.Windows.Forms.Label
    Private WithEvents lblDeferredPeriod As System.Windows.Forms.Label
    Private WithEvents lblPostClaimEscalation As System.Windows.Forms.Label
    Private WithEvents lblRetirementAge As System.Windows.Forms.Label
    Private WithEvents lblTitle As System.Windows.Forms.Label
    Private WithEvents lblResultCI As System.Windows.Forms.Label
    Private WithEvents LblCI_SumAssured As System.Windows.Forms.Label
    Private WithEvents lblCI_Rating As System.Windows.Forms.Label
    Private WithEvents txtCI_PercentAdd As System.Windows.Forms.TextBox
    Private WithEvents txtCI_PerMilleDuration As System.Windows.Forms.TextBox
    Private WithEvents txtCI_PerMilleAddition As System.Windows.Forms.TextBox
    Private WithEvents lblBURating As System.Windows.Forms.Label
End Class
End Namespace
