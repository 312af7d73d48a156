Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Contacts

Namespace Interfaces
    ''' <summary>
    ''' IQuoteController Interface
    ''' </summary>
    ''' <remarks>
    ''' This interface has been created from the perspective of burning a product within a
    ''' turbo without any disruption. There are 2 flags that need to be reset for abbreviated
    ''' products so they can be combined.
    ''' </remarks>
    Interface IQuoteController
        ''' <summary>
        ''' Read only locals for external access
        ''' </summary>
        ReadOnly Property ProductId() As Calculator_Types
        ''' <summary>
        ''' Every member except DisplayMessages is read-only, so callers can read the product's
        ''' identity and parties, but only the implementing controller sets them.
        ''' </summary>
        ReadOnly Property ProductDisplayName() As String
        ReadOnly Property PolicyOwner() As QuariNia.Contacts.Client
        ReadOnly Property LifeAssured_1() As QuariNia.Contacts.Client
        ''' <summary>
        ''' The second life assured is a separate member from the first, so callers should not
        ''' assume it holds a client for every product.
        ''' </summary>
        ReadOnly Property LifeAssured_2() As QuariNia.Contacts.Client


        ''' <summary>
        ''' This is the only settable property in the contract. Together with SuppressEvents, it is
        ''' one of two on/off switches a caller can flip on a controller.
        ''' </summary>
        Property DisplayMessages() As Boolean


        ''' <summary>
        ''' Opens the abbreviated quote form in the associated quotesheet form
        ''' </summary>
        ''' <param name="parentForm">Reference to the quotesheet form</param>
        ''' <param name="quoteId">quoteId if exists</param>
        Sub ShowQuoteForm(ByVal parentForm As MDIMain, ByVal quoteId As Integer)

        ''' <summary>
        ''' Handles the selection of Broker Commission
        ''' </summary>
        ''' <param name="optionCode">commission code</param>
        Sub SetBrokerCommission(ByVal optionCode As CommissionOptions)

        ''' <summary>
        ''' This event suppression for combined quotes only
        ''' </summary>
        ''' <param name="suppress">True to suppress events otherwise False</param>
        Sub SuppressEvents(ByVal suppress As Boolean)

        ''' <summary>
        ''' Does the calculation by the active calculation control
        ''' </summary>
        ''' <returns>True if succeeded</returns>
        Function CalculateQuote() As Boolean

        ''' <summary>
        ''' Determines whether can print the quote for an abbreviated product
        ''' </summary>
        ''' <returns>True if printing allow otherwise False</returns>
        Function IsPrintingAllowed() As Boolean

        ''' <summary>
        ''' First calls SaveQuote Then prints the report for an abbreviated product
        ''' </summary>
        ''' <param name="broker">broker is normally logged in user</param>
        Sub PrintQuote(ByVal broker As Broker)

        ''' <summary>
        ''' Closes the quote form on a quote
        ''' This could be overriden as you may not be allowed to close a quote form
        ''' </summary>
        ''' <returns>True if succeeded</returns>
        Function CloseQuoteForm() As Boolean

        ''' <summary>
        ''' Saves a quote for an abbreviated product
        ''' </summary>
        ''' <param name="saveAsNew">True to save as new record else False</param>
        ''' <returns>True if succeeded otherwise False</returns>
        Function SaveQuote(ByVal saveAsNew As Boolean) As Boolean

        ''' <summary>
        ''' Determines whether can Transfer To Online
        ''' </summary>
        ''' <returns>True if Allowed otherwise False</returns>
        Function IsTransferToOnlineAllowed() As Boolean

        ''' <summary>
        ''' Saves a quote for on online maybe Partner or Proposition
        ''' </summary>
        ''' <param name="broker">broker is normally logged in user</param>
        Sub TransferToOnline(ByVal broker As Broker)

    End Interface

End Namespace
