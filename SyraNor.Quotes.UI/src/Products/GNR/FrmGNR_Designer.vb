' Declares the controls of a quote form derived from QuoteForm as fields of a partial class. Every
' field is declared WithEvents, so any method in the class with a matching Handles clause is
' attached to a control's events when its field is assigned, and detached when the field is set to
' another control or Nothing.
Imports System.Windows.Forms
Imports SyraNor.Quotes.UI.BaseClasses

Namespace Products.GNR
Partial Class FrmGNR
    Inherits QuoteForm

    Private WithEvents LabelGMVDecBenefit As Label
    Private WithEvents LabeldynmaicGesRenteDecBenefit As Label
    Private WithEvents LabeldynamicGesamteRentValDecBenefit As Label
    Private WithEvents LabelGuaranteedMatValDecBenefit As Label
    Private WithEvents LabelMatValueDecBenefit As Label
    Private WithEvents LabelmonthlyAnnValDecBenefit As Label
    Private WithEvents LabelPremValDecBenefit As Label
    Private WithEvents LabelsinglepremAmountDecBenefit As Label
    Private WithEvents lblPerMilleAddition As Label
    Private WithEvents lblPerMilleDuration As Label
    Private WithEvents lblPercentAddition As Label
    Private WithEvents lblValueBUPaymentOffer1 As Label
    Private WithEvents lblResultBUPaymentOffer1 As Label
    Private WithEvents lblResultBUPaymentOffer2 As Label
    Private WithEvents lblValueBUPaymentOffer2 As Label
    ''' <summary>
    ''' These fully qualified Label fields are the same type as the short Label fields above,
    ''' because System.Windows.Forms is imported.
    ''' </summary>
    Private WithEvents labelPremiumOffer3 As System.Windows.Forms.Label
    Private WithEvents labelMaturityValueatPercentageXOffer3 As System.Windows.Forms.Label
    Private WithEvents labelMonthlyAnnuityOffer3 As System.Windows.Forms.Label
    Private WithEvents labelGuarMaturityOffer3 As System.Windows.Forms.Label
    Private WithEvents labelDynamicAnnuityOffer3 As System.Windows.Forms.Label
    Private WithEvents labelMaturityValueatPercentageXOffer3Value As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the other fields, these two are Public, so code outside the class can reach them
    ''' directly.
    ''' </summary>
    Public WithEvents frameRatedResultsOption3 As GroupBox
    Public WithEvents SSTab1 As TabControl
    Private WithEvents fmeProductDetails As GroupBox
    Private WithEvents cmdInfo As Button
    Private WithEvents lblSPPTYears As Label
    Private WithEvents fmeQuoteOptions As GroupBox
    ''' <summary>
    ''' WinForms treats RadioButtons as one exclusive choice only when they share a parent
    ''' container.
    ''' </summary>
    Private WithEvents optBothPremiumTypes As RadioButton
    Private WithEvents optRegularPremium As RadioButton
    Private WithEvents optSinglePremium As RadioButton

End Class
End Namespace
