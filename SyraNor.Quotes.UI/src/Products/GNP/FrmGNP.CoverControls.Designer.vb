Namespace Products.GNP

Partial Friend Class FrmGNP
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    Private WithEvents txtLifeCoverBenefit As System.Windows.Forms.TextBox
    Private WithEvents lblDeathBenefit As System.Windows.Forms.Label
    Private WithEvents cmbWaiverOfPremium As System.Windows.Forms.ComboBox
    Private WithEvents lblDisabilityBenefit As System.Windows.Forms.Label
    Private WithEvents lblWaiverOfPremium As System.Windows.Forms.Label
    Private WithEvents lblDisabilityTerm As System.Windows.Forms.Label
    Private WithEvents fmeBenefits As System.Windows.Forms.GroupBox
    Private WithEvents ctlVersicherungMsgLabel As System.Windows.Forms.Label
    Private WithEvents lblMin101Amount As System.Windows.Forms.Label
    Private WithEvents lblDisplayMinAmount As System.Windows.Forms.Label
    Private WithEvents lblMaxAmount As System.Windows.Forms.Label
    Private WithEvents lblDisplayMaxAmount As System.Windows.Forms.Label
    Private WithEvents fmeAnnuityAmount As System.Windows.Forms.GroupBox
    Private WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Private WithEvents lblWOP_Rating As System.Windows.Forms.Label
    Private WithEvents txtWOP_PercentAdd As System.Windows.Forms.TextBox
    Private WithEvents txtWOP_PerMilleDuration As System.Windows.Forms.TextBox
    Private WithEvents txtWOP_PerMilleAddition As System.Windows.Forms.TextBox
    Private WithEvents txtDB_PercentAdd As System.Windows.Forms.TextBox
    Private WithEvents txtDB_PerMilleDur As System.Windows.Forms.TextBox
    Private WithEvents txtDB_PerMilleAdd As System.Windows.Forms.TextBox
    Private WithEvents txtLC_PercentAdd As System.Windows.Forms.TextBox
    Private WithEvents txtLC_PerMilleDur As System.Windows.Forms.TextBox
    Private WithEvents txtLC_PerMilleAdd As System.Windows.Forms.TextBox
    Private WithEvents lblPerMilleAddition As System.Windows.Forms.Label
    Private WithEvents lblPerMilleDuration As System.Windows.Forms.Label
    Private WithEvents lblPercentAddition As System.Windows.Forms.Label
    Private WithEvents lblLC_Rating As System.Windows.Forms.Label
    Private WithEvents lblDB_Rating As System.Windows.Forms.Label
    Private WithEvents lblLoadingsInstructions As System.Windows.Forms.Label
    Private WithEvents fmeRatings As System.Windows.Forms.GroupBox
    Private WithEvents _SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Private WithEvents lblMaturity As System.Windows.Forms.Label
    Private WithEvents lblPremium As System.Windows.Forms.Label
    Private WithEvents lblMonthlyAnn As System.Windows.Forms.Label
    Private WithEvents lblSngPrem As System.Windows.Forms.Label
    Private WithEvents lblGuarMaturity As System.Windows.Forms.Label
    Private WithEvents lblDynamicGesamtrente As System.Windows.Forms.Label
    Private WithEvents lblResult_GuarAnnuityIndexed As System.Windows.Forms.Label
    Private WithEvents LblResult_GuarFENTATIAFund As System.Windows.Forms.Label
    Private WithEvents lblMatVal As System.Windows.Forms.Label
    Private WithEvents lblMonthlyAnnVal As System.Windows.Forms.Label
    Private WithEvents lblPremVal As System.Windows.Forms.Label
    Private WithEvents lblSinglePremAmt As System.Windows.Forms.Label
    Private WithEvents fmeResultFundGrowth As System.Windows.Forms.GroupBox
    Private WithEvents lblResult_LC As System.Windows.Forms.Label

End Class
End Namespace
