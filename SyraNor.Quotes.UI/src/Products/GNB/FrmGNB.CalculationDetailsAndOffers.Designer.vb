Namespace Products.GNB
Partial Class FrmGNB
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    Friend WithEvents cmbEducation As System.Windows.Forms.ComboBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents cmbOccupation As System.Windows.Forms.ComboBox
    Private WithEvents lblOccupation As System.Windows.Forms.Label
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
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents _fmeLoading_ResultFundGrowth_1 As System.Windows.Forms.GroupBox
    Private WithEvents _ctlLoadingLabel_4 As System.Windows.Forms.Label
    Private WithEvents _ctlLoadingLabel_6 As System.Windows.Forms.Label
    Private WithEvents _ctlLoadingLabel_5 As System.Windows.Forms.Label
    Private WithEvents _ctlLoadingLabel_7 As System.Windows.Forms.Label
    Private WithEvents lblGuarMaturityOffer2 As System.Windows.Forms.Label
    Private WithEvents lblDynamicGesamtrenteOffer2 As System.Windows.Forms.Label
    Private WithEvents lblDynamicGesamtrenteValOffer2 As System.Windows.Forms.Label
    Private WithEvents lblGaurMatValOffer2 As System.Windows.Forms.Label
    Private WithEvents _lblLoadingResult_4 As System.Windows.Forms.Label
    Private WithEvents _lblLoadingResult_5 As System.Windows.Forms.Label
    Private WithEvents _lblLoadingResult_6 As System.Windows.Forms.Label
    Private WithEvents _lblLoadingResult_7 As System.Windows.Forms.Label
    Public WithEvents _fmeLoading_ResultFundGrowth_0 As System.Windows.Forms.GroupBox
    Private WithEvents _ctlLoadingLabel_0 As System.Windows.Forms.Label
    Private WithEvents _ctlLoadingLabel_2 As System.Windows.Forms.Label
    Private WithEvents _ctlLoadingLabel_1 As System.Windows.Forms.Label
    Private WithEvents _ctlLoadingLabel_3 As System.Windows.Forms.Label
    Private WithEvents lblResultWOPOffer1 As System.Windows.Forms.Label
    Private WithEvents lblGuarMaturityOffer1 As System.Windows.Forms.Label
    Private WithEvents lblDynamicGesamtrenteOffer1 As System.Windows.Forms.Label
    Private WithEvents lblDynamicGesamtrenteValOffer1 As System.Windows.Forms.Label
    Private WithEvents lblGaurMatValOffer1 As System.Windows.Forms.Label
    Private WithEvents lblValueWOPOfferValue1 As System.Windows.Forms.Label
    Private WithEvents _lblLoadingResult_3 As System.Windows.Forms.Label
    Private WithEvents _lblLoadingResult_2 As System.Windows.Forms.Label
    Private WithEvents _lblLoadingResult_1 As System.Windows.Forms.Label
    Private WithEvents _lblLoadingResult_0 As System.Windows.Forms.Label
    Friend WithEvents cmdPostClaimEscalationInfo As System.Windows.Forms.Button
    Friend WithEvents cmdPreClaimIndexationInfo As System.Windows.Forms.Button
    Private WithEvents lblBUMonatsrenteOffer1 As System.Windows.Forms.Label
    Private WithEvents lblBUMonatsrenteValueOffer1 As System.Windows.Forms.Label
    Private WithEvents lblBUOffer2 As System.Windows.Forms.Label
    Private WithEvents lblBUMonatsrentVAlueOffer2 As System.Windows.Forms.Label
    Private WithEvents lblWOPOFfer2 As System.Windows.Forms.Label
    Private WithEvents lblWOPVAlueOffer2 As System.Windows.Forms.Label
    Friend WithEvents frameRatedResultsOption3 As System.Windows.Forms.GroupBox
    Private WithEvents labelMaturityValueatPercentageXOffer3 As System.Windows.Forms.Label
    Private WithEvents labelMonthlyAnnuityOffer3 As System.Windows.Forms.Label
    Private WithEvents labelGuarMaturityOffer3 As System.Windows.Forms.Label
End Class
End Namespace
