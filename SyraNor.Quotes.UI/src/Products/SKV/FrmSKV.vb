' Holds the controls and state of a quote-entry form for the SKV product, as one part of a partial
' class built on the shared quote form base. Every control is declared WithEvents, so handlers
' elsewhere in the class can attach to its events with a Handles clause. The controls fall into
' two matching life-assured panels, a dual-life check box, a premium details group and an
' occupation picker for each life. The public properties carry the starting input, the occupation
' list and the current quote. Two read-only properties fetch the occupation defaults from the
' product's label resources each time they are read.
Option Strict On

Imports System.Windows.Forms
Imports SyraNor.Quotes.VALBERELDataAccess

Namespace Products.SKV
Partial Friend Class FrmSKV
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

#Region "Fields"

    ''' <summary>
    ''' The life 1 and life 2 panels mirror each other, each with gender, date of birth, age at
    ''' commencement and non-smoker controls, so a change to one panel usually needs the same change
    ''' in the other.
    ''' </summary>
    Private WithEvents fmeLifeAssured1 As System.Windows.Forms.GroupBox
    Private WithEvents lblLifeAssured1Gender As System.Windows.Forms.Label
    Private WithEvents cmbLifeAssured1Gender As System.Windows.Forms.ComboBox
    Private WithEvents lblLifeAssured1DateOfBirth As System.Windows.Forms.Label
    Private WithEvents lblLifeAssured1AgeAtCommencement As System.Windows.Forms.Label
    Private WithEvents lblLifeAssured1IsNonSmoker As System.Windows.Forms.Label
    ''' <summary>
    ''' The date of birth is a MaskedTextBox, so its text follows the control's mask and is not a
    ''' typed date value.
    ''' </summary>
    Private WithEvents dtLifeAssured1DateOfBirth As System.Windows.Forms.MaskedTextBox
    ''' <summary>
    ''' The age at commencement is a Label despite its prefix, so it only displays a value and the
    ''' user cannot edit it.
    ''' </summary>
    Private WithEvents txtLifeAssured1AgeAtCommencement As System.Windows.Forms.Label
    Private WithEvents chkLifeAssured1IsNonSmoker As System.Windows.Forms.CheckBox
    Private WithEvents fmeLifeAssured2 As System.Windows.Forms.GroupBox
    Private WithEvents cmbLifeAssured2Gender As System.Windows.Forms.ComboBox
    Private WithEvents lblLifeAssured2DateOfBirth As System.Windows.Forms.Label
    Private WithEvents lblLifeAssured2AgeAtCommencement As System.Windows.Forms.Label
    Private WithEvents lblLifeAssured2IsNonSmoker As System.Windows.Forms.Label
    Private WithEvents lblLifeAssured2Gender As System.Windows.Forms.Label
    Private WithEvents dtLifeAssured2DateOfBirth As System.Windows.Forms.MaskedTextBox
    Private WithEvents txtLifeAssured2AgeAtCommencement As System.Windows.Forms.Label
    Private WithEvents chkLifeAssured2IsNonSmoker As System.Windows.Forms.CheckBox
    Private WithEvents chkIsDualLife As System.Windows.Forms.CheckBox
    Private WithEvents fmePremimDetails As System.Windows.Forms.GroupBox
    Private WithEvents lblCalculationBasisAmount As System.Windows.Forms.Label
    Private WithEvents lblIndexationRate As System.Windows.Forms.Label
    Private WithEvents lblWholeOfLife As System.Windows.Forms.Label
    Private WithEvents txtCalculationBasisAmount As System.Windows.Forms.TextBox
    Private WithEvents lblPremiumFrequency As System.Windows.Forms.Label
    Private WithEvents cmbPremiumFrequency As System.Windows.Forms.ComboBox
    Private WithEvents cmbIndexationRate As System.Windows.Forms.ComboBox
    Private WithEvents lblPolicyTerm As System.Windows.Forms.Label
    Private WithEvents txtPolicyTerm As System.Windows.Forms.TextBox
    Private WithEvents cmbCalculationBasis As System.Windows.Forms.ComboBox
    Private WithEvents lblCalculationBasis As System.Windows.Forms.Label
    Private WithEvents chkWholeOfLife As System.Windows.Forms.CheckBox
    Private WithEvents lblWholeOfLifeExplain As System.Windows.Forms.Label
    Private WithEvents lblOccupationLife2 As System.Windows.Forms.Label
    Private WithEvents cmbLife2Occupation As System.Windows.Forms.ComboBox
    Private WithEvents lblOccupationLife1 As System.Windows.Forms.Label
    Private WithEvents cmbLife1Occupation As System.Windows.Forms.ComboBox
    Private WithEvents lblCobe As System.Windows.Forms.Label

#End Region

#Region "Properties"

    Public Property StartInputData As SyraNor.Quotes.QuariNia.Products.SKV.SKV_Input

    Public Property OccupationList As System.Collections.Generic.List(Of OccupationSKV)

    Private Property IsCalculationOutputDisplayed As Boolean

    Private ReadOnly Property DefaultOccupationIndex As Integer
        Get
            ' The value is looked up through ResourceManager for the current UI culture on every
            ' read and is never cached, and the text is turned into an index by the shared ToInt32
            ' extension.
            Return SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods.ToInt32(SyraNor.Quotes.UI.Products.SKV.SKV_Resources.SKV_Labels.ResourceManager.GetString("DefaultOccupationIndex"))
        End Get
    End Property

    Private ReadOnly Property DefaultOccupationText As String
        Get
            ' This is the raw resource string; ResourceManager.GetString returns Nothing when the
            ' key is missing from every resource set it searches.
            Return SyraNor.Quotes.UI.Products.SKV.SKV_Resources.SKV_Labels.ResourceManager.GetString("DefaultOccupationString")
        End Get
    End Property

    Public Property CurrentStandardQuote As SyraNor.Quotes.QuariNia.Products.SKV.SKV_Quote

#End Region

End Class
End Namespace
