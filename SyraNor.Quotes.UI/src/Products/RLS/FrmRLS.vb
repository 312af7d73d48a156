Option Strict On
Option Infer Off
Option Explicit On

Imports System.Windows.Forms
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Products.RLS
Imports SyraNor.Quotes.TalriLia
Imports SyraNor.Quotes.BrideRio
Imports SyraNor.Quotes.QuotationXpress
Imports SyraNor.Quotes.QuotesWebUtils
Imports SyraNor.Quotes.QuotesWebUtils.PostRequest

Imports CL = SyraNor.Quotes.MelvaVel.MelvaVelManager
Imports QuotationXpress = SyraNor.Quotes.QuotationXpress
Imports System.ComponentModel

Namespace Products.RLS
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Friend Class FrmRLS
        Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

#Region " Windows Form Designer generated code "

        ''' <summary>
        ''' WithEvents lets methods of this partial class attach to the button through Handles
        ''' clauses, and assigning a new Button to the field moves those handlers to the new
        ''' instance.
        ''' </summary>
        Friend WithEvents cmdInfoBenefitBasis As System.Windows.Forms.Button
        Friend WithEvents fmeRiskLoadings As System.Windows.Forms.GroupBox
        ''' <summary>
        ''' Each of these two buttons is its own field, so one method that serves both must name
        ''' both fields in its Handles list.
        ''' </summary>
        Friend WithEvents cmdNonSmoker1 As System.Windows.Forms.Button
        Friend WithEvents cmdNonSmoker2 As System.Windows.Forms.Button
        Friend WithEvents GrpCobe As System.Windows.Forms.GroupBox
        ''' <summary>
        ''' Stays Nothing until a Label instance is assigned.
        ''' </summary>
        Friend WithEvents lblCobeName As System.Windows.Forms.Label

#End Region


#Region "Fields"


#End Region

#Region "Properties"

#End Region

    End Class
End Namespace
