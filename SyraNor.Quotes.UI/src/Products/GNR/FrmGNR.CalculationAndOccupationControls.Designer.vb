Namespace Products.GNR
Partial Class FrmGNR
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    Friend WithEvents GrpCobe As System.Windows.Forms.GroupBox

    Friend WithEvents lblCobeName As System.Windows.Forms.Label
    Private WithEvents lblCobe As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbBU As System.Windows.Forms.ComboBox
    Friend WithEvents grpWOP As System.Windows.Forms.GroupBox
    Friend WithEvents CmbWopIndexationRate As System.Windows.Forms.ComboBox
    Friend WithEvents cmdWopIndexationInfo As System.Windows.Forms.Button

    Friend WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents lblBURating As System.Windows.Forms.Label
    Private WithEvents txtBU_PercentAdd As System.Windows.Forms.TextBox
    Private WithEvents txtBU_PerMilleDuration As System.Windows.Forms.TextBox
    Private WithEvents txtBU_PerMilleAddition As System.Windows.Forms.TextBox
    Private WithEvents fmeCalculationDetails As System.Windows.Forms.GroupBox

    Friend WithEvents cmdMaxAgeOfCoverInfo As System.Windows.Forms.Button
    Private WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents txtCoverageEndAge As System.Windows.Forms.TextBox
    Private WithEvents lblDeferredPeriodMonths As System.Windows.Forms.Label
    Friend WithEvents cmbPreClaimIndexation As System.Windows.Forms.ComboBox
    Private WithEvents lblPreClaimIndexation As System.Windows.Forms.Label
    Friend WithEvents cmbBUDeferredPeriod As System.Windows.Forms.ComboBox
    Private WithEvents lblDeferredPeriod As System.Windows.Forms.Label
    Friend WithEvents cmbPostClaimEscalation As System.Windows.Forms.ComboBox
    Private WithEvents lblPostClaimEscalation As System.Windows.Forms.Label
    Friend WithEvents cmbClaimEndAge As System.Windows.Forms.ComboBox
    Private WithEvents lblRetirementAge As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMonatsrente As System.Windows.Forms.TextBox
    Friend WithEvents fmeOccupation As System.Windows.Forms.GroupBox
    Private WithEvents lblOccupationClass As System.Windows.Forms.Label
    Friend WithEvents Berufsklasse As System.Windows.Forms.Label
    Friend WithEvents cmdEducationInfo As System.Windows.Forms.Button
    Friend WithEvents cmdOccupationInfo As System.Windows.Forms.Button
    Friend WithEvents cmbDeskWorkAllocation As System.Windows.Forms.ComboBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbEducation As System.Windows.Forms.ComboBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents cmbOccupation As System.Windows.Forms.ComboBox
    Private WithEvents lblOccupation As System.Windows.Forms.Label
    Private WithEvents lblBUValue As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents groupBoxOptionsDecBenefit As System.Windows.Forms.GroupBox
    Private WithEvents LabelBUValueDecBenefit As System.Windows.Forms.Label
    Friend WithEvents LabelBUDecBenefit As System.Windows.Forms.Label
    Private WithEvents LabelWOPDecBenefit As System.Windows.Forms.Label
    Private WithEvents LabelWOPValueDecBenefit As System.Windows.Forms.Label
    Private WithEvents groupBoxFundGrowthDecBenefit As System.Windows.Forms.GroupBox
    Private WithEvents LabelMatValDecBenefit As System.Windows.Forms.Label
    Private WithEvents LabelPremTextDecBenefit As System.Windows.Forms.Label
    Private WithEvents LabelMonthlyAnnValueDecBenefit As System.Windows.Forms.Label
    Private WithEvents LabelsinglePremiumTextDecBenefit As System.Windows.Forms.Label
End Class
End Namespace
