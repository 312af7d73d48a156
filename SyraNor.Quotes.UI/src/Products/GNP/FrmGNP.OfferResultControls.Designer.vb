Namespace Products.GNP
Partial Class FrmGNP
	Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm
	
	
	Private WithEvents lblResultWOP As System.Windows.Forms.Label
	Private WithEvents lblResult_DB As System.Windows.Forms.Label
	Private WithEvents lblResultLCollateral As System.Windows.Forms.Label
	Private WithEvents lblResult_WOP As System.Windows.Forms.Label
	Private WithEvents lblResult_DB_Term As System.Windows.Forms.Label
	Private WithEvents lblResult_DB_SumAssured As System.Windows.Forms.Label
	Private WithEvents lblResult_LC_SumAssured As System.Windows.Forms.Label
	Private WithEvents fmeResultZusatzoptionen As System.Windows.Forms.GroupBox
	Private WithEvents _SSTab1_TabPage3 As System.Windows.Forms.TabPage
	Private WithEvents _ctlLoadingLabel_4 As System.Windows.Forms.Label
	Private WithEvents _ctlLoadingLabel_6 As System.Windows.Forms.Label
	Private WithEvents _ctlLoadingLabel_5 As System.Windows.Forms.Label
	Private WithEvents _ctlLoadingLabel_7 As System.Windows.Forms.Label
	Private WithEvents lblResultPaymentOnDeathOffer2 As System.Windows.Forms.Label
	Private WithEvents lblResultBUOffer2 As System.Windows.Forms.Label
	Private WithEvents lblResultDisabilityOffer2 As System.Windows.Forms.Label
	Private WithEvents lblResultDisabilityTermOffer2 As System.Windows.Forms.Label
	Private WithEvents lblGuarMaturityOffer2 As System.Windows.Forms.Label
	Private WithEvents lblDynamicGesamtrenteOffer2 As System.Windows.Forms.Label
	Private WithEvents lblDynamicGesamtrenteValOffer2 As System.Windows.Forms.Label
	Private WithEvents lblGaurMatValOffer2 As System.Windows.Forms.Label
	Private WithEvents lbResult_DB_Term_Offer2 As System.Windows.Forms.Label
	Private WithEvents lbResult_DB_SA_Offer2 As System.Windows.Forms.Label
	Private WithEvents lblValue_WOP_Offer2 As System.Windows.Forms.Label
	Private WithEvents lbResult_LC_SA_Offer2 As System.Windows.Forms.Label
	Private WithEvents _lblLoadingResult_4 As System.Windows.Forms.Label
	Private WithEvents _lblLoadingResult_5 As System.Windows.Forms.Label
	Private WithEvents _lblLoadingResult_6 As System.Windows.Forms.Label
	Private WithEvents _lblLoadingResult_7 As System.Windows.Forms.Label
	Public WithEvents _fmeLoading_ResultFundGrowth_1 As System.Windows.Forms.GroupBox
	Private WithEvents _ctlLoadingLabel_0 As System.Windows.Forms.Label
	Private WithEvents _ctlLoadingLabel_2 As System.Windows.Forms.Label
	Private WithEvents _ctlLoadingLabel_1 As System.Windows.Forms.Label
	Private WithEvents _ctlLoadingLabel_3 As System.Windows.Forms.Label
	Private WithEvents lblResultPaymentOnDeathOffer1 As System.Windows.Forms.Label
	Private WithEvents lblResultBUOffer1 As System.Windows.Forms.Label
	Private WithEvents lblResultDisabilityOffer1 As System.Windows.Forms.Label
	Private WithEvents lblResultDisabilityTermOffer1 As System.Windows.Forms.Label
	Private WithEvents lblGuarMaturityOffer1 As System.Windows.Forms.Label
	Private WithEvents lblDynamicGesamtrenteOffer1 As System.Windows.Forms.Label
	Private WithEvents lblDynamicGesamtrenteValOffer1 As System.Windows.Forms.Label
	Private WithEvents lblGaurMatValOffer1 As System.Windows.Forms.Label
	Private WithEvents lbResult_DB_Term_Offer1 As System.Windows.Forms.Label
	Private WithEvents lbResult_DB_SA_Offer1 As System.Windows.Forms.Label
	Private WithEvents lblValue_WOP_Offer1 As System.Windows.Forms.Label
	Private WithEvents lbResult_LC_SA_Offer1 As System.Windows.Forms.Label
	Private WithEvents _lblLoadingResult_3 As System.Windows.Forms.Label
	Private WithEvents _lblLoadingResult_2 As System.Windows.Forms.Label
	Private WithEvents _lblLoadingResult_1 As System.Windows.Forms.Label
	Private WithEvents _lblLoadingResult_0 As System.Windows.Forms.Label
	Public WithEvents _fmeLoading_ResultFundGrowth_0 As System.Windows.Forms.GroupBox
	Private WithEvents _SSTab1_TabPage4 As System.Windows.Forms.TabPage
	Private WithEvents SSTab1 As System.Windows.Forms.TabControl
End Class
End Namespace
