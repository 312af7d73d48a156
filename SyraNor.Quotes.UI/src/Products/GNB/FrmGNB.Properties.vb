' Holds part of the GNB quote form: the controls for a third offer, the extra-option and
' decreased-benefit result panels, and the growth-rate selectors. It keeps two input snapshots,
' one from when the form loaded and one from the last calculation, along with the occupation,
' education and desk-work lookup lists. It also tells printing which offers may be printed, based
' on which result frames are currently shown. Declaring the controls WithEvents lets handlers in
' this partial class subscribe to their events through Handles clauses.
Namespace Products.GNB
    Partial Friend Class FrmGNB
        Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

        ''' <summary>
        ''' Each offer-3 caption label pairs with a label ending in Value, which shows the
        ''' calculated figure for that caption.
        ''' </summary>
        Private WithEvents labelDynamicAnnuityOffer3 As System.Windows.Forms.Label
        Private WithEvents labelDynamicAnnuityOffer3Value As System.Windows.Forms.Label
        Private WithEvents labelGuarMaturityOffer3Value As System.Windows.Forms.Label
        Private WithEvents labelMonthlyAnnuityOffer3Value As System.Windows.Forms.Label
        Private WithEvents labelMaturityValueatPercentageXOffer3Value As System.Windows.Forms.Label
        Private WithEvents labelPremiumOffer3 As System.Windows.Forms.Label
        Private WithEvents labelPremiumOffer3Value As System.Windows.Forms.Label
        ''' <summary>
        ''' This group box and its four labels show the BU and WOP results, each as a caption label
        ''' plus a result label.
        ''' </summary>
        Public WithEvents fmeResultZusatzoptionen As System.Windows.Forms.GroupBox
        Public WithEvents LblBU As System.Windows.Forms.Label
        Public WithEvents lbl_WOP As System.Windows.Forms.Label
        Public WithEvents lblResult_BU As System.Windows.Forms.Label
        Public WithEvents lblResult_WOP As System.Windows.Forms.Label
        ''' <summary>
        ''' This group box mirrors the BU/WOP result frame above, but its labels carry the DecBen
        ''' suffix and stay separate from the standard result labels.
        ''' </summary>
        Public WithEvents fmeResultZusatzoptionenDecr As System.Windows.Forms.GroupBox
        Public WithEvents LblBUDecBen As System.Windows.Forms.Label
        Public WithEvents lbl_WOPDecBen As System.Windows.Forms.Label
        Public WithEvents lblResult_BUDecBen As System.Windows.Forms.Label
        Public WithEvents lblResult_WOPDecBen As System.Windows.Forms.Label
        ''' <summary>
        ''' This group box holds the decreased-benefit results, where each caption label has a
        ''' matching value label ending in Val or Amt.
        ''' </summary>
        Public WithEvents GrpDecreasedBenefit As System.Windows.Forms.GroupBox
        Public WithEvents lblMaturityDecBen As System.Windows.Forms.Label
        Public WithEvents lblPremiumDecBen As System.Windows.Forms.Label
        Public WithEvents lblGuarMaturityDecBen As System.Windows.Forms.Label
        Public WithEvents lblMonthlyAnnDecBen As System.Windows.Forms.Label
        Public WithEvents lblSngPremDecBen As System.Windows.Forms.Label
        Public WithEvents lblGuaranteedMonthlyAnnDecBen As System.Windows.Forms.Label
        Public WithEvents ctlAnnuityNoteDecBen As System.Windows.Forms.Label
        Public WithEvents lblDynamicGesamtrenteDecBen As System.Windows.Forms.Label
        Public WithEvents lblDynamicGesamtrenteValDecBen As System.Windows.Forms.Label
        Public WithEvents lblGuaranteedMonthlyAnnValDecBen As System.Windows.Forms.Label
        Public WithEvents lblMatValDecBen As System.Windows.Forms.Label
        Public WithEvents lblGuarMatValDecBen As System.Windows.Forms.Label
        Public WithEvents lblMonthlyAnnValDecBen As System.Windows.Forms.Label
        Public WithEvents lblPremValDecBen As System.Windows.Forms.Label
        Public WithEvents lblSinglePremAmtDecBen As System.Windows.Forms.Label
        ''' <summary>
        ''' This combo is Public, so code outside the form can read or set the fund growth rate,
        ''' while the growth-rate groups combo below stays private.
        ''' </summary>
        Public WithEvents cmbFundGrowthRate As System.Windows.Forms.ComboBox
        Private WithEvents cmbGrowthRateGroups As System.Windows.Forms.ComboBox

#Region "Properties"
        ''' <summary>
        ''' The input values entered by the user when the form was loaded
        ''' </summary>
        Public Property StartInputData As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Input

        ''' <summary>
        ''' These values are used to compare user input data and changes  
        ''' </summary>
        Public Property LastCalculationInputData As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Input

        ''' <summary>
        ''' These values contain the list of occupations
        ''' </summary>
        Private Property Occupations As List(Of SyraNor.Quotes.UI.Lookups.Occupation)

        ''' <summary>
        ''' These values contain the list of education
        ''' </summary>
        Private Property Education As List(Of SyraNor.Quotes.UI.Lookups.LevelOfEducation)

        ''' <summary>
        ''' These values contain the list of deskwork allocation
        ''' </summary>
        Private Property DeskWorkAllocation As List(Of SyraNor.Quotes.UI.Lookups.DeskWorkAllocation)
#End Region

        ''' <summary>
        ''' Returns the print settings; an offer may be printed when its result frame is visible.
        ''' </summary>
        Public Overrides Function GetPrintOfferSettings() As SyraNor.Quotes.UI.Printing.PrintOfferSettings
            ' A fresh settings object is built on every call, so each result reflects the frames
            ' as they are shown right now.
            Dim setting = New SyraNor.Quotes.UI.Printing.PrintOfferSettings
            ' WinForms Visible reads false when any parent container is hidden, so an offer can
            ' print only while its frame is actually on screen.
            setting.IsPrintingAllowedOffer1 = _fmeLoading_ResultFundGrowth_0.Visible
            setting.IsPrintingAllowedOffer2 = _fmeLoading_ResultFundGrowth_1.Visible
            ' Each flag is set on its own; for example, if only frame 3 is hidden, offers 1 and 2
            ' stay printable and offer 3 does not.
            setting.IsPrintingAllowedOffer3 = frameRatedResultsOption3.Visible
            Return setting
        End Function

    End Class
End Namespace
