Namespace Products.RLS
Partial Class FrmRLS
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm


#Region " Windows Form Designer generated code "


    'Components
    Private WithEvents cmbIndexationRate As System.Windows.Forms.ComboBox
    Private WithEvents cmbPolicyTerm As System.Windows.Forms.ComboBox
    Private WithEvents lblPolicyTerm As System.Windows.Forms.Label
    Private WithEvents cmbBenefitBasis As System.Windows.Forms.ComboBox
    Private WithEvents lblBenefitBasis As System.Windows.Forms.Label
    Private WithEvents lblLifeAssured2 As System.Windows.Forms.Label
    Private WithEvents lblLifeAssured1 As System.Windows.Forms.Label
    Private WithEvents Line As System.Windows.Forms.Label
    Private WithEvents txtLife2LifeCoverRatio As System.Windows.Forms.TextBox
    Private WithEvents txtLife1LifeCoverRatio As System.Windows.Forms.TextBox
    Private WithEvents lblPercent2 As System.Windows.Forms.Label
    Private WithEvents lblPercent1 As System.Windows.Forms.Label
    Private WithEvents txtLife2SumAssuredLifeCover As System.Windows.Forms.TextBox
    Private WithEvents txtLife1SumAssuredLifeCover As System.Windows.Forms.TextBox
    Private WithEvents lblSumAssuredLifeCover As System.Windows.Forms.Label
    Private WithEvents lblLifeCoverRatio As System.Windows.Forms.Label
    Private WithEvents fmeRLKResults As System.Windows.Forms.GroupBox
    Private WithEvents lblRLKRP As System.Windows.Forms.Label
    Private WithEvents lblRLKSumAssured As System.Windows.Forms.Label
    Private WithEvents lblRLKLife1SumAssured As System.Windows.Forms.Label
    Private WithEvents lblRLKRegularPremium As System.Windows.Forms.Label
    Private WithEvents lblRLKLife2SumAssured As System.Windows.Forms.Label
    Private WithEvents lblRLKLifeAssured2 As System.Windows.Forms.Label
    Private WithEvents lblRLKLifeAssured1 As System.Windows.Forms.Label
    Friend WithEvents optRLK As System.Windows.Forms.RadioButton
    Private WithEvents fmeRLOResults As System.Windows.Forms.GroupBox
    Friend WithEvents optRLO As System.Windows.Forms.RadioButton
    Private WithEvents lblRLOLifeAssured2 As System.Windows.Forms.Label
    Private WithEvents lblRLOLifeAssured1 As System.Windows.Forms.Label
    Private WithEvents lblRLORP As System.Windows.Forms.Label
    Private WithEvents lblRLOSumAssured As System.Windows.Forms.Label
    Private WithEvents lblRLOLife1SumAssured As System.Windows.Forms.Label
    Private WithEvents lblRLORegularPremium As System.Windows.Forms.Label
    Private WithEvents lblRLOLife2SumAssured As System.Windows.Forms.Label
    Friend WithEvents cmdInfoResults As System.Windows.Forms.Button
    Private WithEvents fmeReducedSumAssured As System.Windows.Forms.GroupBox
    Private WithEvents lblRBLifeAssured2 As System.Windows.Forms.Label
    Private WithEvents lblRBLifeAssured1 As System.Windows.Forms.Label
    Private WithEvents lblRBRP As System.Windows.Forms.Label
    Private WithEvents lblRBSumAssured As System.Windows.Forms.Label
    Private WithEvents lblRBLife1SumAssured As System.Windows.Forms.Label
    Private WithEvents lblRBRegularPremium As System.Windows.Forms.Label
    Private WithEvents lblRBLife2SumAssured As System.Windows.Forms.Label
    Private WithEvents fmeIncreasedPremium As System.Windows.Forms.GroupBox
    Private WithEvents lblIPLifeAssured2 As System.Windows.Forms.Label
    Private WithEvents lblIPLifeAssured1 As System.Windows.Forms.Label
    Private WithEvents lblIPRP As System.Windows.Forms.Label
    Private WithEvents lblIPSumAssured As System.Windows.Forms.Label
    Private WithEvents lblIPLife1SumAssured As System.Windows.Forms.Label
    Private WithEvents lblIPRegularPremium As System.Windows.Forms.Label
    Private WithEvents lblIPLife2SumAssured As System.Windows.Forms.Label
    Private WithEvents fmeStandardResults As System.Windows.Forms.GroupBox
    Private WithEvents lblSRLifeAssured2 As System.Windows.Forms.Label
    Private WithEvents lblSRLifeAssured1 As System.Windows.Forms.Label
    Private WithEvents lblSRRP As System.Windows.Forms.Label
    Private WithEvents lblSRSumAssured As System.Windows.Forms.Label
    Private WithEvents lblSRLife1SumAssured As System.Windows.Forms.Label
    Private WithEvents lblSRRegularPremium As System.Windows.Forms.Label
    Private WithEvents lblSRLife2SumAssured As System.Windows.Forms.Label
#End Region

End Class
End Namespace
