Namespace Products.GNB
Partial Class FrmGNB
	Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm
#Region "Windows Form Designer generated code "
	Friend WithEvents TabMain1 As System.Windows.Forms.TabControl
	Friend WithEvents Tab1 As System.Windows.Forms.TabPage
	Public WithEvents fmePersonalDetails As System.Windows.Forms.GroupBox
	Public WithEvents lblDisplayAgeAtCommencement As System.Windows.Forms.Label
	Public WithEvents cmbGender As System.Windows.Forms.ComboBox
	Public WithEvents dtDateOfBirth As System.Windows.Forms.MaskedTextBox
	Public WithEvents lblGender As System.Windows.Forms.Label
	Public WithEvents lblAgeAtCommencement As System.Windows.Forms.Label
	Public WithEvents lblDateOfBirth As System.Windows.Forms.Label
	Public WithEvents fmeCommonData As System.Windows.Forms.GroupBox
	Public WithEvents dtPolicyStartDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents lblPolicyStartDate As System.Windows.Forms.Label
	Public WithEvents fmeProductDetails As System.Windows.Forms.GroupBox
	Private WithEvents txtShortenedPremiumPaymentTerm As System.Windows.Forms.TextBox
	Public WithEvents cmdInfo As System.Windows.Forms.Button
	Public WithEvents chkShortenedPremiumPaymentTerm As System.Windows.Forms.CheckBox
	Public WithEvents txtCalculationBasisAmount As System.Windows.Forms.TextBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents optBothPremiumTypes As System.Windows.Forms.RadioButton
	Public WithEvents optRegularPremium As System.Windows.Forms.RadioButton
	Public WithEvents optSinglePremium As System.Windows.Forms.RadioButton
	Public WithEvents lblCalculationBasis As System.Windows.Forms.Label
	Public WithEvents lblDurationCode As System.Windows.Forms.Label
	Public WithEvents lblCalculationBasisAmount As System.Windows.Forms.Label
	Public WithEvents cmbCalculationBasis As System.Windows.Forms.ComboBox
	Public WithEvents lblIndexationRate As System.Windows.Forms.Label
	Public WithEvents cmbIndexationRate As System.Windows.Forms.ComboBox
	Public WithEvents lblSinglePremium As System.Windows.Forms.Label
	Public WithEvents cmbPremiumFrequency As System.Windows.Forms.ComboBox
	Public WithEvents lblPremiumFrequency As System.Windows.Forms.Label
	Public WithEvents txtSinglePremium As System.Windows.Forms.TextBox
	Public WithEvents cmbDurationCode As System.Windows.Forms.ComboBox
	Public WithEvents lblRetirementAgeOrTermYears As System.Windows.Forms.Label
	Public WithEvents lblShortenedPremiumPayment As System.Windows.Forms.Label
	Public WithEvents cmbGuaranteedPeriod As System.Windows.Forms.ComboBox
	Public WithEvents cmbRetirementAgeOrTerm As System.Windows.Forms.ComboBox
	Public WithEvents lblShortenedPremiumPaymentTermYears As System.Windows.Forms.Label
	Public WithEvents lblGuaranteedPeriodYears As System.Windows.Forms.Label
	Public WithEvents lblGuaranteedPeriod As System.Windows.Forms.Label
	Friend WithEvents Tab4 As System.Windows.Forms.TabPage
	Public WithEvents fmeRetireResult As System.Windows.Forms.GroupBox
	Public WithEvents lblMaturity As System.Windows.Forms.Label
	Public WithEvents lblPremium As System.Windows.Forms.Label
#End Region 
End Class
End Namespace
