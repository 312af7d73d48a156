' Declares the fields of a Windows Forms form: the designer-created tooltip, print dialog, toolbar
' button, separator and menu items, followed by private fields for the current quote controller,
' product selection form, document base addresses, status messages, broker and commission choice.
' The controls marked WithEvents are the ones whose events methods can handle through Handles
' clauses. The private fields carry state shared between the form's methods. Option Strict Off
' lets the file use late binding and implicit narrowing conversions without compile errors.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports SyraNor.Quotes.TalriLia
Imports SyraNor.Quotes.QuariNia.Quotes
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.UI.Events
Imports SyraNor.Quotes.UI.Interfaces

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class MDIMain
    Inherits System.Windows.Forms.Form

    'Required by Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Declared without WithEvents, so no Handles clause can bind to this control's events;
    ''' handlers would have to be attached with AddHandler.
    ''' </summary>
    Private ToolTip1 As System.Windows.Forms.ToolTip
    Private CommonDialog1Print As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' Assigning a new control to a WithEvents field detaches Handles-bound handlers from the old
    ''' control and attaches them to the new one, and Friend access lets other code in the same
    ''' assembly reach these controls.
    ''' </summary>
    Friend WithEvents cmdUpdateFundDocs As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ServiceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ServiceMenu1 As ToolStripMenuItem
    Friend WithEvents ServiceMenu2 As ToolStripMenuItem
    Friend WithEvents ServiceMenu3 As ToolStripMenuItem
    Friend WithEvents itmGallenblasenGallenwegerkrankungen As ToolStripMenuItem
    Friend WithEvents ZielmarktToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GENERATIONBasicPlusGNRToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GENERATIONBusinessGNBToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GENERATIONPrivatePlusGNPToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FlexliberKapitalplanFKPToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GARANTIEINVESTMENTRENTEGIRToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SchwereKrankheitenVorsorgeSKVToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KeypersonAbsicherungSKVToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BerufsunfähigkeitsschutzBUToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PremiumGrundfähigkeitsschutzGFPToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GeeignetheitsprüfungToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GarantieschieberToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FondsinformationenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents FactsheetsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GENERATIONPrivatePlusGNPToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents GENERATIONBasicPlusGNRToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents FlexliberKapitalplanFKPToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents AktuelleFENTATIAFondsinformationenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GesprächsunterlageFENTATIAToolStripMenuItem As ToolStripMenuItem

#Region "LOGICAL DECLARATIONS"
    ''' <summary>
    ''' The application mode is read from the configuration when the form is made; every other field
    ''' in this region starts as Nothing. For the String fields, VB's = operator and
    ''' String.IsNullOrEmpty treat Nothing as empty, but calling a member such as Length or Trim on
    ''' an unassigned one throws NullReferenceException.
    ''' </summary>
    Private _appMode As String = GetAppMode()
    Private _productSelectionForm As FrmProductSelection
    ''' <summary>
    ''' Typed as the interface, so any controller implementing IQuoteController can be stored here
    ''' and called without the form depending on its concrete class.
    ''' </summary>
    Private _currentQuoteController As IQuoteController
    ''' <summary>
    ''' These four base address strings are independent fields; nothing in their declarations ties
    ''' one to another, so each has to be assigned on its own before it is used.
    ''' </summary>
    Private _documentBaseUrl As String
    Private _documentBaseUrl2 As String
    Private _documentBaseUrl3 As String
    Private _documentBaseUrl4 As String
    Private _busyStatusMessage As String
    Private _readyStatusMessage As String
    Private _currentBroker As Broker
    Private _currentCommission As CommissionOptions
#End Region

End Class
