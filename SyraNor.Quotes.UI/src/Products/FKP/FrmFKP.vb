Imports SyraNor.Quotes.UI.BaseClasses
Imports SyraNor.Quotes.QuariNia.Consts
Imports SyraNor.Quotes.TalriLia
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Products.FKP
Imports SyraNor.Quotes.QuariNia.Products.FKP.FKP_Input
Imports BLFKP = SyraNor.Quotes.TalriLia.Products.FKP
Imports SyraNor.Quotes.MelvaVel
Imports SyraNor.Quotes.VALBERELDataAccess
Namespace Products.FKP
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class FrmFKP
    Inherits QuoteForm

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Holds the components that belong to the form. Under the Windows Forms designer pattern,
    ''' non-control components are added to this container so they can be disposed together with the
    ''' form. It stays Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Every control field here is declared WithEvents, so any Handles clause follows whichever
    ''' instance is currently in the field. Assigning a new control detaches the handlers from the
    ''' old one and attaches them to the new one. The fields are Public, so code outside the form
    ''' can read or replace them.
    ''' </summary>
    Public WithEvents GrpCobe As System.Windows.Forms.GroupBox
    Public WithEvents lblCobeName As System.Windows.Forms.Label
    ''' <summary>
    ''' The combo boxes mostly come in pairs with a label named after the same code, such as cbXSEIP
    ''' and lblXSEIP. A rename or a new field should keep both names in step so the pairing stays
    ''' readable.
    ''' </summary>
    Public WithEvents cbXSEIP As System.Windows.Forms.ComboBox
    Public WithEvents lblXSEIP As System.Windows.Forms.Label
    Public WithEvents cbXSGRN As System.Windows.Forms.ComboBox
    Public WithEvents lblXSGRN As System.Windows.Forms.Label
    Public WithEvents cbXSETH As System.Windows.Forms.ComboBox
    Public WithEvents lblXSETH As System.Windows.Forms.Label
    Public WithEvents cbXSKN1 As System.Windows.Forms.ComboBox
    Public WithEvents lblXSKN1 As System.Windows.Forms.Label
    Public WithEvents cbXSDIV As System.Windows.Forms.ComboBox
    Public WithEvents lblXSDIV As System.Windows.Forms.Label
    Public WithEvents cbXMLEM As System.Windows.Forms.ComboBox
    Public WithEvents lblXMLEM As System.Windows.Forms.Label
    Public WithEvents cbXSEIE As System.Windows.Forms.ComboBox
    Public WithEvents lblXSEIE As System.Windows.Forms.Label
    Public WithEvents cbXINAE As System.Windows.Forms.ComboBox
    Public WithEvents lblXINAE As System.Windows.Forms.Label
    Public WithEvents cbXTNUS As System.Windows.Forms.ComboBox
    Public WithEvents lblXTNUS As System.Windows.Forms.Label
    Public WithEvents cbXSSIT As System.Windows.Forms.ComboBox
    Public WithEvents lblXSSIT As System.Windows.Forms.Label
    Public WithEvents cbXFDEE As System.Windows.Forms.ComboBox
    Public WithEvents lblXFDEE As System.Windows.Forms.Label
    Public WithEvents cbXSEDE As System.Windows.Forms.ComboBox
    Public WithEvents lblXSEDE As System.Windows.Forms.Label
    Public WithEvents cbXSDIT As System.Windows.Forms.ComboBox
    Public WithEvents lblXSDIT As System.Windows.Forms.Label
    Public WithEvents cbXSEIT As System.Windows.Forms.ComboBox
    Public WithEvents lblXSEIT As System.Windows.Forms.Label
    Public WithEvents cbXSKN3 As System.Windows.Forms.ComboBox
    Public WithEvents lblXSKN3 As System.Windows.Forms.Label
    Public WithEvents cbXSK10 As System.Windows.Forms.ComboBox
    Public WithEvents lblXSK10 As System.Windows.Forms.Label
    Public WithEvents cbXFTPI As System.Windows.Forms.ComboBox
    Public WithEvents lblXFTPI As System.Windows.Forms.Label
    Public WithEvents cbXSEAM As System.Windows.Forms.ComboBox
    Public WithEvents lblXSEAM As System.Windows.Forms.Label
    Public WithEvents cbXSEBM As System.Windows.Forms.ComboBox
    Public WithEvents lblXSEBM As System.Windows.Forms.Label
    Public WithEvents cbXSECM As System.Windows.Forms.ComboBox
    Public WithEvents lblXSECM As System.Windows.Forms.Label
    Public WithEvents cbXJPRD As System.Windows.Forms.ComboBox
    Public WithEvents lblXJPRD As System.Windows.Forms.Label
    Public WithEvents cbXAERA As System.Windows.Forms.ComboBox
    Public WithEvents lblXAERA As System.Windows.Forms.Label
    Public WithEvents cbXSEDB As System.Windows.Forms.ComboBox
    Public WithEvents lblXSEDB As System.Windows.Forms.Label
    Public WithEvents cbXSEDD As System.Windows.Forms.ComboBox
    Public WithEvents lblXSEDD As System.Windows.Forms.Label
    ''' <summary>
    ''' The reset button and the two labels that follow are declared without any companion combo
    ''' box.
    ''' </summary>
    Public WithEvents cmdResetSingleFunds As System.Windows.Forms.Button
    Public WithEvents lblFundsLeft As System.Windows.Forms.Label
    Public WithEvents lblFundPercentleft As System.Windows.Forms.Label
    Public WithEvents cbXSKN8 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Label2 through Label5 and lbXSKN4 are declared next to cbXSKN8, cbXSKN7, cbXSKN5, cbXUPPB
    ''' and cbXSKN4. None of them follows the lblX naming, so searching for a combo's code will not
    ''' find its label.
    ''' </summary>
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents cbXSKN7 As System.Windows.Forms.ComboBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents cbXSKN5 As System.Windows.Forms.ComboBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents cbXUPPB As System.Windows.Forms.ComboBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents cbXSKN4 As System.Windows.Forms.ComboBox
    Public WithEvents lbXSKN4 As System.Windows.Forms.Label
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Windows Forms makes radio buttons that share one container mutually exclusive. When both
    ''' buttons sit in the same container, checking one clears the other, so code only needs to read
    ''' one Checked property to learn the choice.
    ''' </summary>
    Public WithEvents optBrutto As System.Windows.Forms.RadioButton
    Public WithEvents optNetto As System.Windows.Forms.RadioButton
    Public WithEvents cmbFundGrowthGroup As System.Windows.Forms.ComboBox
    Public WithEvents cmbFundGrowthRate As System.Windows.Forms.ComboBox
#End Region

    ''' <summary>
    ''' This field starts at 0 until code assigns it. Any read before that assignment sees 0 and not
    ''' a real code.
    ''' </summary>
    Private _brokerCommissionCode As Integer

    ''' <summary>
    ''' This field starts as False. Being a private instance field of a partial class, it holds its
    ''' own value for each form and is shared by the methods in every part of this class.
    ''' </summary>
    Private _UpdatingUI_ As Boolean

End Class
End Namespace
