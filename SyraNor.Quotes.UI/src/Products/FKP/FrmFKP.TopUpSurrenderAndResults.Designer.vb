Namespace Products.FKP
Partial Class FrmFKP
	Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

	Public WithEvents cmbPartialSurrMonth2 As System.Windows.Forms.ComboBox
	Public WithEvents cmbPartialSurrYear1 As System.Windows.Forms.ComboBox
	Public WithEvents cmbPartialSurrYear2 As System.Windows.Forms.ComboBox
	Public WithEvents fmeSinglePremiumPartialSurrender As System.Windows.Forms.GroupBox
	Public WithEvents lblSurrenderMessage As System.Windows.Forms.Label
	Public WithEvents fmeSurrender As System.Windows.Forms.GroupBox
	Public WithEvents cmbTopUpMonth1 As System.Windows.Forms.ComboBox
	Public WithEvents lblSinglePremiumTopUp1 As System.Windows.Forms.Label
	Public WithEvents txtSinglePremiumTopUp2 As System.Windows.Forms.TextBox
	Public WithEvents lblSinglePremiumTopUp2 As System.Windows.Forms.Label
	Public WithEvents lblTopUpMonth1 As System.Windows.Forms.Label
	Public WithEvents lblTopUpMonth2 As System.Windows.Forms.Label
	Public WithEvents cmbTopUpMonth2 As System.Windows.Forms.ComboBox
	Public WithEvents cmbTopUpYear1 As System.Windows.Forms.ComboBox
	Public WithEvents cmbTopUpYear2 As System.Windows.Forms.ComboBox
	Public WithEvents txtSinglePremiumTopUp1 As System.Windows.Forms.TextBox
	Public WithEvents fmeTopUp As System.Windows.Forms.GroupBox
	Public WithEvents cmdDeleteTabDetails As System.Windows.Forms.Button
	Public WithEvents _SSTab1_TabPage2 As System.Windows.Forms.TabPage
	Public WithEvents lblMaturityWithTopUP As System.Windows.Forms.Label
	Public WithEvents lblMonthlyAnnWithTopUP As System.Windows.Forms.Label
	Public WithEvents lblSngPremWithTopUP As System.Windows.Forms.Label
	Public WithEvents ctlLabel1 As System.Windows.Forms.Label
	Public WithEvents lblDynamicGesamtrenteValOffer2 As System.Windows.Forms.Label
	Public WithEvents lblSinglePremAmtWithTopUP As System.Windows.Forms.Label
	Public WithEvents lblMonthlyAnnValWithTopUP As System.Windows.Forms.Label
	Public WithEvents lblMatValWithTopUP As System.Windows.Forms.Label
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents lblMaturity As System.Windows.Forms.Label
	Public WithEvents lblMonthlyAnn As System.Windows.Forms.Label
	Public WithEvents lblSngPrem As System.Windows.Forms.Label
	Public WithEvents lblDynamicGesamtrenteOffer1 As System.Windows.Forms.Label
	Public WithEvents lblDynamicGesamtrenteValOffer1 As System.Windows.Forms.Label
	Public WithEvents lblMatVal As System.Windows.Forms.Label
	Public WithEvents lblMonthlyAnnVal As System.Windows.Forms.Label
	Public WithEvents lblSinglePremAmt As System.Windows.Forms.Label
	Public WithEvents fmeRetireResult As System.Windows.Forms.GroupBox
	Public WithEvents _SSTab1_TabPage3 As System.Windows.Forms.TabPage
	Public WithEvents SSTab1 As System.Windows.Forms.TabControl
End Class
End Namespace
