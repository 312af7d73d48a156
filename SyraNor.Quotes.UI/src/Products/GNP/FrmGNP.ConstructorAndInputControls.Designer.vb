Namespace Products.GNP
Partial Class FrmGNP
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        _dobChanged = False
        _UI_Is_Updating = False
        SuppressEvents = True

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        SuppressEvents = False
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

#Region "Control Declarations"

    Private WithEvents cmdInfo As System.Windows.Forms.Button

    Private WithEvents chkSinglePremiumTopUp As System.Windows.Forms.CheckBox
    Private WithEvents txtCalculationBasisAmount As System.Windows.Forms.TextBox
    Private WithEvents fmeQuoteOptions As System.Windows.Forms.GroupBox
    Private WithEvents chkShortenedPremiumPaymentTerm As System.Windows.Forms.CheckBox
    Private WithEvents lblYears As System.Windows.Forms.Label
    Private WithEvents lblCalculationBasis As System.Windows.Forms.Label
    Private WithEvents lblDurationCode As System.Windows.Forms.Label
    Private WithEvents lblCalculationBasisAmount As System.Windows.Forms.Label
    Private WithEvents cmbCalculationBasis As System.Windows.Forms.ComboBox
    Private WithEvents lblIndexationRate As System.Windows.Forms.Label
    Private WithEvents cmbIndexationRate As System.Windows.Forms.ComboBox
    Private WithEvents lblSinglePremium As System.Windows.Forms.Label
    Private WithEvents cmbPremiumFrequency As System.Windows.Forms.ComboBox
    Private WithEvents lblPremiumFrequency As System.Windows.Forms.Label
    Private WithEvents cmbDurationCode As System.Windows.Forms.ComboBox
    Private WithEvents txtSinglePremium As System.Windows.Forms.TextBox
    Private WithEvents lblShortenedPremiumPaymentTerm As System.Windows.Forms.Label
    Private WithEvents ctlTopUp As System.Windows.Forms.Label
    Private WithEvents cmbGuaranteedPeriod As System.Windows.Forms.ComboBox
    Private WithEvents lblGuaranteePeriod As System.Windows.Forms.Label
    Private WithEvents lblGPYears As System.Windows.Forms.Label
    Private WithEvents cmbRetirementAgeOrTerm As System.Windows.Forms.ComboBox

    Private WithEvents lblSPPTYears As System.Windows.Forms.Label

    Private WithEvents lblPolicyRidersNotSelectedNote As System.Windows.Forms.Label
    Private WithEvents lblPolicyRidersSelectedNote As System.Windows.Forms.Label

    Private WithEvents fmeProductDetails As System.Windows.Forms.GroupBox

    Private WithEvents chkIsNonSmoker As System.Windows.Forms.CheckBox
    Private WithEvents cmbGender As System.Windows.Forms.ComboBox
    Private WithEvents dtDateofBirth As System.Windows.Forms.MaskedTextBox
    Private WithEvents lblGender As System.Windows.Forms.Label
    Private WithEvents lblIsNonSmoker As System.Windows.Forms.Label
    Private WithEvents lblAgeLast As System.Windows.Forms.Label
    Private WithEvents lblDisplayAgeAtCommencement As System.Windows.Forms.Label
    Private WithEvents lblDateofBirth As System.Windows.Forms.Label
    Private WithEvents fmePersonalDetails As System.Windows.Forms.GroupBox
    Private WithEvents dtPolicyStartDate As System.Windows.Forms.MaskedTextBox
    Private WithEvents lblPolicyStartDate As System.Windows.Forms.Label

    Private WithEvents fmeCommonData As System.Windows.Forms.GroupBox


#End Region

#Region "SSTab - GNP Specific"

    Private WithEvents _SSTab1_TabPage0 As TabPage

    Private WithEvents txtDisabilityTerm As TextBox
    Private WithEvents txtDisabilityBenefit As TextBox

#End Region

End Class
End Namespace
