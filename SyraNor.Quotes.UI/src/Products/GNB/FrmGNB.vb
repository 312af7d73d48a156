Option Explicit On

Imports SyraNor.Quotes.UI.Lookups
Imports SyraNor.Quotes.QuariNia.Products.GNB
Imports SyraNor.Quotes.TalriLia.MathsFunctions
Imports SyraNor.Quotes.UI.BaseClasses


Namespace Products.GNB
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class FrmGNB
    Inherits QuoteForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so any part of this partial class can attach handlers
    ''' to its events with Handles clauses, and Friend access exposes it to other code in the same
    ''' assembly.
    ''' </summary>
    Friend WithEvents LbldecreasedBenefit As System.Windows.Forms.Label
    Friend WithEvents LblIncreasedPremium As System.Windows.Forms.Label
    Friend WithEvents OptIncreasedPremium As System.Windows.Forms.RadioButton
    Friend WithEvents OptDecreasedBenefit As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Assigning a new control to a WithEvents field moves Handles-bound handlers from the old
    ''' instance to the new one, so replacing a control keeps its event wiring.
    ''' </summary>
    Friend WithEvents cmdWOPBenefitInfo As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optBrutto As System.Windows.Forms.RadioButton
    Friend WithEvents optNetto As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label

End Class
End Namespace
