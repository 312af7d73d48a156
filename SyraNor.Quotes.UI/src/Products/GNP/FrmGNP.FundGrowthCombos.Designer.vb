Namespace Products.GNP
Partial Class FrmGNP
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    Private WithEvents cmbFundGrowthGroup As System.Windows.Forms.ComboBox
    Private WithEvents cmbFundGrowthRate As System.Windows.Forms.ComboBox
End Class
End Namespace
