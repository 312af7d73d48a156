Namespace Products.GNR
Partial Class FrmGNR
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    Private WithEvents _ctlLoadingLabel_3 As System.Windows.Forms.Label
    Private WithEvents lblResultBUOffer1 As System.Windows.Forms.Label
    Private WithEvents lblGuarMaturityOffer1 As System.Windows.Forms.Label
    Private WithEvents lblDynamicGesamtrenteOffer1 As System.Windows.Forms.Label
    Private WithEvents lblDynamicGesamtrenteValOffer1 As System.Windows.Forms.Label
    Private WithEvents lblGaurMatValOffer1 As System.Windows.Forms.Label
    Private WithEvents lblValueBUOffer1 As System.Windows.Forms.Label
    Private WithEvents _lblLoadingResult_3 As System.Windows.Forms.Label
    Private WithEvents _lblLoadingResult_2 As System.Windows.Forms.Label
    Private WithEvents _lblLoadingResult_1 As System.Windows.Forms.Label
    Private WithEvents _lblLoadingResult_0 As System.Windows.Forms.Label
    Public WithEvents _fmeLoading_ResultFundGrowth_0 As System.Windows.Forms.GroupBox
    Private WithEvents _SSTab1_TabPage4 As System.Windows.Forms.TabPage

End Class
End Namespace
