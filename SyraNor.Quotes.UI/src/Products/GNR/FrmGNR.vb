' Declares the controls of a quote form derived from QuoteForm, plus one private Boolean flag.
' Every control field is Friend WithEvents, so other code in the assembly can reach it, and
' methods of the class can attach to its events with Handles clauses. Option Strict Off allows
' late binding and implicit narrowing conversions in this file.
Option Strict Off
Option Explicit On

Imports SyraNor.Quotes.VALBERELDataAccess
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Products.GNR
Imports SyraNor.Quotes.MelvaVel
Imports SyraNor.Quotes.TalriLia
Imports SyraNor.Quotes.UI.Globals
Imports SyraNor.Quotes.UI.Lookups
Imports SyraNor.Quotes.UI.BaseClasses


Namespace Products.GNR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class FrmGNR
    Inherits QuoteForm

    ''' <summary>
    ''' Private, so unlike the Friend control fields it can be reached only from inside FrmGNR.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because of WithEvents, assigning a new Button to this field moves any Handles-bound handlers
    ''' from the old instance to the new one.
    ''' </summary>
    Friend WithEvents cmdPostClaimEscalationInfo As System.Windows.Forms.Button
    Friend WithEvents cmdPreClaimIndexationInfo As System.Windows.Forms.Button
    Friend WithEvents Label10 As Label
    ''' <summary>
    ''' In Windows Forms, only one RadioButton in a parent container can be checked at a time, and
    ''' checking one clears the others.
    ''' </summary>
    Friend WithEvents OptDecreasedBenefit As RadioButton
    Friend WithEvents Label9 As Label
    Friend WithEvents OptIncreasedPremium As RadioButton
    Friend WithEvents cmdWOPBenefitInfo As Button
    Friend WithEvents lblRecalcMessage As Label

    Friend WithEvents _SSTab1_TabPage5 As TabPage
    Friend WithEvents grpSingleFunds As GroupBox
    Friend WithEvents grpAPM As GroupBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents rbUWPwithSF As RadioButton
    Friend WithEvents rbUWPwithAPM As RadioButton
    Friend WithEvents Label11 As Label
    Friend WithEvents rbSF As RadioButton
    Friend WithEvents rbAPM As RadioButton
    Friend WithEvents rbFENTATIA As RadioButton
    Friend WithEvents Label6 As Label

    Friend WithEvents Label14 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents grpGrowthRates As GroupBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents cmdFENTATIA As Button
    Friend WithEvents grpSingleFundstatus As GroupBox
    Friend WithEvents Label17 As Label
    Friend WithEvents cmbAnnuityType As ComboBox
    Friend WithEvents lblrente As Label
    Friend WithEvents optBrutto As RadioButton
    Friend WithEvents optNetto As RadioButton

#Region "Fields"

    ''' <summary>
    ''' Starts as False, the .NET default for Boolean fields, until code in FrmGNR sets it.
    ''' </summary>
    Private _dobChanged As Boolean

#End Region


#Region "Collections"
#End Region

End Class
End Namespace
