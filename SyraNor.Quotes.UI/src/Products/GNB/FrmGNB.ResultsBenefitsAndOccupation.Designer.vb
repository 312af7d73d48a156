Namespace Products.GNB
Partial Class FrmGNB
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    Public WithEvents lblGuarMaturity As System.Windows.Forms.Label
    Public WithEvents lblMonthlyAnn As System.Windows.Forms.Label
    Public WithEvents lblSngPrem As System.Windows.Forms.Label
    Public WithEvents lblGuaranteedMonthlyAnn As System.Windows.Forms.Label
    Public WithEvents ctlAnnuityNote As System.Windows.Forms.Label
    Public WithEvents lblDynamicGesamtrente As System.Windows.Forms.Label
    Public WithEvents lblDynamicGesamtrenteVal As System.Windows.Forms.Label
    Public WithEvents lblGuaranteedMonthlyAnnVal As System.Windows.Forms.Label
    Public WithEvents lblMatVal As System.Windows.Forms.Label
    Public WithEvents lblGuarMatVal As System.Windows.Forms.Label
    Public WithEvents lblMonthlyAnnVal As System.Windows.Forms.Label
    Public WithEvents lblPremVal As System.Windows.Forms.Label
    Public WithEvents lblSinglePremAmt As System.Windows.Forms.Label
    Friend WithEvents Tab2 As System.Windows.Forms.TabPage
    Friend WithEvents Tab3 As System.Windows.Forms.TabPage
    Friend WithEvents Tab5 As System.Windows.Forms.TabPage
    Friend WithEvents GrpCobe As System.Windows.Forms.GroupBox
    Friend WithEvents lblCobeName As System.Windows.Forms.Label
    Private WithEvents lblCobe As System.Windows.Forms.Label

    Public WithEvents fmeWaiverOfPremium As System.Windows.Forms.GroupBox
    Public WithEvents cmdInfo2 As System.Windows.Forms.Button
    Public WithEvents txtPercentAddWOP As System.Windows.Forms.TextBox
    Public WithEvents lblPercentAddWOP As System.Windows.Forms.Label
    Public WithEvents lblBenefitMessage As System.Windows.Forms.Label
    Private WithEvents fmeRatings As System.Windows.Forms.GroupBox
    Private WithEvents lblWOP_Rating As System.Windows.Forms.Label
    Private WithEvents txtWOP_PercentAdd As System.Windows.Forms.TextBox
    Private WithEvents txtWOP_PerMilleDuration As System.Windows.Forms.TextBox
    Private WithEvents txtWOP_PerMilleAddition As System.Windows.Forms.TextBox
    Private WithEvents txtBU_PercentAdd As System.Windows.Forms.TextBox
    Private WithEvents txtBU_PerMilleDuration As System.Windows.Forms.TextBox
    Private WithEvents txtBU_PerMilleAddition As System.Windows.Forms.TextBox
    Private WithEvents lblBURating As System.Windows.Forms.Label
    Private WithEvents lblLoadingsInstructions As System.Windows.Forms.Label
    Private WithEvents fmeBenefits As System.Windows.Forms.GroupBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbBU As System.Windows.Forms.ComboBox
    Public WithEvents cmbWaiverOfPremium As System.Windows.Forms.ComboBox
    Public WithEvents lblWaiverOfPremium As System.Windows.Forms.Label
    Friend WithEvents grpWOP As System.Windows.Forms.GroupBox
    Friend WithEvents CmbWopIndexationRate As System.Windows.Forms.ComboBox
    Friend WithEvents cmdWopIndexationInfo As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents chkIsNonSmoker As System.Windows.Forms.CheckBox
    Private WithEvents lblIsNonSmoker As System.Windows.Forms.Label
    Friend WithEvents fmeOccupation As System.Windows.Forms.GroupBox
    Private WithEvents lblOccupationClass As System.Windows.Forms.Label
    Friend WithEvents Berufsklasse As System.Windows.Forms.Label
    Friend WithEvents cmdEducationInfo As System.Windows.Forms.Button
    Friend WithEvents cmdOccupationInfo As System.Windows.Forms.Button
    Friend WithEvents cmbDeskWorkAllocation As System.Windows.Forms.ComboBox
    Private WithEvents Label3 As System.Windows.Forms.Label
End Class
End Namespace
