Namespace Products.FKP
Partial Friend Class FrmFKP
	Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		SuppressEvents = True
		InitializeComponent()
		SuppressEvents = False
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Public WithEvents cmdInfo As System.Windows.Forms.Button
	Public WithEvents lblSinglePremium As System.Windows.Forms.Label
    Public WithEvents txtSinglePremium As System.Windows.Forms.TextBox
	Public WithEvents lblRetirementAgeOrTermYears As System.Windows.Forms.Label
	Public WithEvents lblDurationCode As System.Windows.Forms.Label
	Public WithEvents cmbDurationCode As System.Windows.Forms.ComboBox
	Public WithEvents cmbRetirementAgeOrTerm As System.Windows.Forms.ComboBox
	Public WithEvents cmbGuaranteedPeriod As System.Windows.Forms.ComboBox
	Public WithEvents lblGuaranteedPeriod As System.Windows.Forms.Label
	Public WithEvents lblGuaranteedPeriodYears As System.Windows.Forms.Label
	Public WithEvents lblPolicyDrawDown As System.Windows.Forms.Label
	Public WithEvents fmeProductDetails As System.Windows.Forms.GroupBox
    Public WithEvents dtPolicyStartDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents lblPolicyStartDate As System.Windows.Forms.Label
	Public WithEvents fmeCommonData As System.Windows.Forms.GroupBox
	Public WithEvents cmbGender As System.Windows.Forms.ComboBox
    Public WithEvents dtDateofBirth As System.Windows.Forms.MaskedTextBox
	Public WithEvents lblGender As System.Windows.Forms.Label
	Public WithEvents lblAgeAtCommencement As System.Windows.Forms.Label
	Public WithEvents lblDisplayAgeAtCommencement As System.Windows.Forms.Label
	Public WithEvents lblDateofBirth As System.Windows.Forms.Label
	Public WithEvents fmePersonalDetails As System.Windows.Forms.GroupBox
	Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents txtSinglePremiumRegularIncome As System.Windows.Forms.TextBox
	Public WithEvents lblSinglePremiumRegularIncome As System.Windows.Forms.Label
	Public WithEvents lblRegIncomeBeginMonth As System.Windows.Forms.Label
	Public WithEvents lblRegIncomeEndMonth As System.Windows.Forms.Label
	Public WithEvents lblSinglePremiumRegularIncomeFrequency As System.Windows.Forms.Label
	Public WithEvents cmbSinglePremiumRegularIncomeFrequency As System.Windows.Forms.ComboBox
	Public WithEvents cmbRegIncomeBeginMonth As System.Windows.Forms.ComboBox
	Public WithEvents cmbRegIncomeEndMonth As System.Windows.Forms.ComboBox
	Public WithEvents cmbRegIncomeBeginYear As System.Windows.Forms.ComboBox
	Public WithEvents cmbRegIncomeEndYear As System.Windows.Forms.ComboBox
	Public WithEvents lblDisablledRegIncome As System.Windows.Forms.Label
	Public WithEvents fmeRegularIncome As System.Windows.Forms.GroupBox
    Public WithEvents txtSinglePremiumPartSurrender1 As System.Windows.Forms.TextBox
	Public WithEvents lblSinglePremiumPartSurrender1 As System.Windows.Forms.Label
	Public WithEvents lblPartialSurrMonth1 As System.Windows.Forms.Label
	Public WithEvents cmbPartialSurrMonth1 As System.Windows.Forms.ComboBox
    Public WithEvents txtSinglePremiumPartSurrender2 As System.Windows.Forms.TextBox
	Public WithEvents lblSinglePremiumPartSurrender2 As System.Windows.Forms.Label
	Public WithEvents lblPartialSurrMonth2 As System.Windows.Forms.Label
End Class
End Namespace
