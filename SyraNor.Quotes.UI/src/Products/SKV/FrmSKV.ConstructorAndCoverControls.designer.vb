Namespace Products.SKV
Partial Class FrmSKV
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        _lastValidatedDOB1 = String.Empty
        _lastValidatedDOB2 = String.Empty
        _hasDOB1Changed = False
        _hasDOB2Changed = False

        'Stop events from firing off while initialising controls
        SuppressEvents = True
        InitializeComponent()
        SuppressEvents = False
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private WithEvents lblClickOnSKVforBenefits As System.Windows.Forms.Label
    Private WithEvents lblPolicyStartDate As System.Windows.Forms.Label
    Private WithEvents dtPolicyStartDate As System.Windows.Forms.MaskedTextBox
    Private WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Private WithEvents lblPolicyRidersSelectedNote As System.Windows.Forms.Label
    Private WithEvents lblPolicyRidersNotSelectedNote As System.Windows.Forms.Label
    Private WithEvents lblSumAssuredSeriousIllness As System.Windows.Forms.Label

    Private WithEvents txtLife1LifeCoverRatio As System.Windows.Forms.TextBox
    Private WithEvents txtLife2TotalBenefitsRatio As System.Windows.Forms.TextBox
    Private WithEvents txtLife1TotalBenefitsRatio As System.Windows.Forms.TextBox
    Private WithEvents txtLife1SumAssuredLifeCover As System.Windows.Forms.TextBox
    Private WithEvents cmbLife1CoverOption As System.Windows.Forms.ComboBox
    Private WithEvents cmbLife2CoverOption As System.Windows.Forms.ComboBox
    Private WithEvents txtLife2SumAssuredLifeCover As System.Windows.Forms.TextBox
    Private WithEvents txtLife1SumAssuredSeriousIllness As System.Windows.Forms.TextBox
    Private WithEvents lblLifeCoverOption As System.Windows.Forms.Label
    Private WithEvents lblSeriousIllnessRatio As System.Windows.Forms.Label
    Private WithEvents lblLifeCoverRatio As System.Windows.Forms.Label
    Private WithEvents lblTotalBenefitsRatio As System.Windows.Forms.Label

    Private WithEvents txtLife2SeriousIllnessRatio As System.Windows.Forms.TextBox
    Private WithEvents txtLife2LifeCoverRatio As System.Windows.Forms.TextBox
    Private WithEvents txtLife1SeriousIllnessRatio As System.Windows.Forms.TextBox
    Private WithEvents txtLife2SumAssuredSeriousIllness As System.Windows.Forms.TextBox
    Private WithEvents lblSumAssuredLifeCover As System.Windows.Forms.Label
    Private WithEvents lblLifeAssured1Cover As System.Windows.Forms.Label
    Private WithEvents lblLifeAssured2Cover As System.Windows.Forms.Label
    Private WithEvents FmeSumsAssured As System.Windows.Forms.GroupBox
    Private WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Private WithEvents lblRiderBenefitAdvice As System.Windows.Forms.Label
    Private WithEvents lblSumAssuredCDB As System.Windows.Forms.Label
    Private WithEvents lblWaiverOfPremium As System.Windows.Forms.Label
    Private WithEvents lblLifeLongDisabilityBenefit As System.Windows.Forms.Label
    Private WithEvents lblLifeAssured2Benefits As System.Windows.Forms.Label
    Private WithEvents lblLifeAssured1Benefits As System.Windows.Forms.Label
    Private WithEvents lblWopMessage As System.Windows.Forms.Label
    Private WithEvents ctlCDB2EuroSymbol As System.Windows.Forms.Label
    Private WithEvents ctlCDB1EuroSymbol As System.Windows.Forms.Label

    Private WithEvents txtLife1SumAssuredCDB As System.Windows.Forms.TextBox
    Private WithEvents cmbLife1CDB As System.Windows.Forms.ComboBox
End Class
End Namespace
