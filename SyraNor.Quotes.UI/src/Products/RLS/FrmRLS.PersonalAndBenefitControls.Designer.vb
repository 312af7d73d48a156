Namespace Products.RLS
Partial Class FrmRLS
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    Friend WithEvents fmePersonalInformation As System.Windows.Forms.GroupBox
    Friend WithEvents chkLife1IsMotorcyclist As System.Windows.Forms.CheckBox
    Friend WithEvents lblLife1IsMotorcyclist As System.Windows.Forms.Label
    Friend WithEvents chkLife2IsMotorcyclist As System.Windows.Forms.CheckBox
    Friend WithEvents lblLife2IsMotorcyclist As System.Windows.Forms.Label
    Friend WithEvents cmdMotorcyclist1 As System.Windows.Forms.Button
    Friend WithEvents cmdMotorcyclist2 As System.Windows.Forms.Button
    Friend WithEvents fmeBenefitsAssured As System.Windows.Forms.GroupBox
    Private WithEvents txtCalculationBasisAmount As System.Windows.Forms.TextBox
    Private WithEvents lblCalculationBasis As System.Windows.Forms.Label
    Private WithEvents lblCalculationBasisAmount As System.Windows.Forms.Label
    Private WithEvents cmbCalculationBasis As System.Windows.Forms.ComboBox
    Private WithEvents cmbPremiumFrequency As System.Windows.Forms.ComboBox
    Private WithEvents lblPremiumFrequency As System.Windows.Forms.Label
    Private WithEvents lblIndexationRate As System.Windows.Forms.Label
    Private WithEvents tbpRiskLoadingsResults As System.Windows.Forms.TabPage
    Private WithEvents tbpRiskLoadings As System.Windows.Forms.TabPage
    Private WithEvents lblLifeAssured2Ratings As System.Windows.Forms.Label
    Private WithEvents lblLifeAssured1Ratings As System.Windows.Forms.Label
    Private WithEvents lblUserHelpLineTabRL As System.Windows.Forms.Label
    Private WithEvents tbpPersonalInformation As System.Windows.Forms.TabPage
    Private WithEvents fmeLifeAssured2 As System.Windows.Forms.GroupBox
    Private WithEvents lblLife2DateOfBirth As System.Windows.Forms.Label
    Private WithEvents lblAgeAtCommencement2 As System.Windows.Forms.Label
    Private WithEvents lblLife2IsNonSmoker As System.Windows.Forms.Label
    Private WithEvents dtLife2DateOfBirth As System.Windows.Forms.MaskedTextBox
    Private WithEvents lblLifeAssured2AgeAtCommencement As System.Windows.Forms.Label
    Private WithEvents chkLife2IsNonSmoker As System.Windows.Forms.CheckBox
    Private WithEvents chkIsSecondLife As System.Windows.Forms.CheckBox
    Private WithEvents fmeLifeAssured1 As System.Windows.Forms.GroupBox
    Private WithEvents lblLife1DateOfBirth As System.Windows.Forms.Label
    Private WithEvents lblAgeAtCommencement1 As System.Windows.Forms.Label
    Private WithEvents lblLife1IsNonSmoker As System.Windows.Forms.Label
    Private WithEvents dtLife1DateOfBirth As System.Windows.Forms.MaskedTextBox
    Private WithEvents lblLifeAssured1AgeAtCommencement As System.Windows.Forms.Label
    Private WithEvents chkLife1IsNonSmoker As System.Windows.Forms.CheckBox
    Private WithEvents lblUserHelpLineTabPI As System.Windows.Forms.Label
    Private WithEvents tabRLS As System.Windows.Forms.TabControl
    Private WithEvents txtPercentAddLife2 As System.Windows.Forms.TextBox
    Private WithEvents txtPercentAddLife1 As System.Windows.Forms.TextBox
    Private WithEvents lblPercentAddition As System.Windows.Forms.Label
    Private WithEvents fmeGeneralInformation As System.Windows.Forms.GroupBox
    Private WithEvents dtPolicyStartDate As System.Windows.Forms.MaskedTextBox
    Private WithEvents lblPolicyStartDate As System.Windows.Forms.Label

End Class
End Namespace
