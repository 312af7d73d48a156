Namespace Products.SKV
Partial Class FrmSKV
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    Private WithEvents txtLife2SumAssuredCDB As System.Windows.Forms.TextBox
    Private WithEvents cmbLife1LLDB As System.Windows.Forms.ComboBox
    Private WithEvents cmbLife2LLDB As System.Windows.Forms.ComboBox
    Private WithEvents cmbLife1WOP As System.Windows.Forms.ComboBox
    Private WithEvents cmbLife2CDB As System.Windows.Forms.ComboBox
    Private WithEvents _SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Private WithEvents lblLifeAssured2Ratings As System.Windows.Forms.Label
    Private WithEvents lblLifeAssured1Ratings As System.Windows.Forms.Label
    Private WithEvents lblRatingsInstructions As System.Windows.Forms.Label
    Private WithEvents lblLife1SeriousIllnessPercent As System.Windows.Forms.Label
    Private WithEvents lblLife2SeriousIllnessPercent As System.Windows.Forms.Label
    Private WithEvents txtLife2SeriousIllnessPercent As System.Windows.Forms.TextBox
    Private WithEvents ctlLblSeriousIllnessRatingLTC As System.Windows.Forms.Label
    Private WithEvents ctlLblSeriousIllnessRating As System.Windows.Forms.Label
    Private WithEvents lblLifePerMilleYears As System.Windows.Forms.Label
    Private WithEvents ctlLblSeriousIllnessRatingLTCGFV2nd As System.Windows.Forms.Label
    Private WithEvents ctlLblSeriousIllnessRatingLTC2nd As System.Windows.Forms.Label
    Private WithEvents ctlLblSeriousIllnessRatingGFV2nd As System.Windows.Forms.Label
    Private WithEvents ctlLblSeriousIllnessRatingLTCGFV As System.Windows.Forms.Label
    Private WithEvents txtLife2MillYears As System.Windows.Forms.TextBox
    Private WithEvents txtLife2PerMille As System.Windows.Forms.TextBox
    Private WithEvents txtLife2Percent As System.Windows.Forms.TextBox
    Private WithEvents txtLife1WOPPercent As System.Windows.Forms.TextBox
    Private WithEvents lblWOPPercent As System.Windows.Forms.Label
    Private WithEvents lblLife2CDBPercent As System.Windows.Forms.Label
    Private WithEvents txtLife2CDBPercent As System.Windows.Forms.TextBox
    Private WithEvents txtLife1CDBPercent As System.Windows.Forms.TextBox
    Private WithEvents lblLife1CDBPercent As System.Windows.Forms.Label
    Private WithEvents txtLife1SeriousIllnessPercent As System.Windows.Forms.TextBox
    Private WithEvents txtLife1MillYears As System.Windows.Forms.TextBox
    Private WithEvents txtLife1PerMille As System.Windows.Forms.TextBox
    Private WithEvents lblLifePerMille As System.Windows.Forms.Label
    Private WithEvents txtLife1Percent As System.Windows.Forms.TextBox
    Private WithEvents lblLifePercent As System.Windows.Forms.Label
    Private WithEvents _SSTab1_TabPage3 As System.Windows.Forms.TabPage
    Private WithEvents lblResultsPremium As System.Windows.Forms.Label
    Private WithEvents lblWOPResultsRider As System.Windows.Forms.Label
    Private WithEvents lblLTCResultsRider As System.Windows.Forms.Label
    Private WithEvents lblDDCoverResults As System.Windows.Forms.Label
    Private WithEvents lblLifeResults As System.Windows.Forms.Label
    Private WithEvents lblSecondLifeResults As System.Windows.Forms.Label
    Private WithEvents lblFirstLifeResults As System.Windows.Forms.Label
    Private WithEvents lblTCDResults As System.Windows.Forms.Label
    Private WithEvents ctlPremiumResults As System.Windows.Forms.Label
    Private WithEvents CtlNumResults As System.Windows.Forms.Label
    Private WithEvents txtSecondLTCResults As System.Windows.Forms.Label
    Private WithEvents ctlSecondDDResults As System.Windows.Forms.Label
    Private WithEvents ctlSecondLifeResults As System.Windows.Forms.Label
    Private WithEvents txtWOPResults As System.Windows.Forms.Label
    Private WithEvents txtFirstLTCResults As System.Windows.Forms.Label
    Private WithEvents ctlFirstDDResults As System.Windows.Forms.Label
    Private WithEvents ctlFirstLifeResults As System.Windows.Forms.Label
    Private WithEvents txtFirstGFVResults As System.Windows.Forms.Label
End Class
End Namespace
