' Groups one GIR calculation's input and output with a validation result for each, and exposes
' them through the IQuote interface. All four references are plain settable fields with no checks.
' They start as Nothing, so callers may fill them in any order.
Imports SyraNor.Quotes.QuariNia.Interfaces
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.QuariNia.Enums

Namespace Products.GIR
''' <summary>
''' Current GIR quote including Input, Output, and (not now but one day maybe Clients)
''' </summary>
Public Class GIR_Quote
    Implements IQuote
#Region "Instance Variables"

    Private _Input As GIR_Input
    Private _Output As GIR_Output
    Private _InputValidationResult As ValidationResult
    Private _OutputValidationResult As ValidationResult

#End Region

#Region "Properties"

    ''' <summary>
    ''' Falls back to Calculator_Types.GIR while no input is attached, so the interface can report a
    ''' product id before Input is set. Once Input is set, the input's own ProductId is returned
    ''' instead, even when it is not GIR.
    ''' </summary>
    Public ReadOnly Property ProductId() As Calculator_Types Implements IQuote.ProductId
        Get
            If Not Me.Input Is Nothing Then
                Return Me.Input.ProductId
            Else
                Return Calculator_Types.GIR
            End If
        End Get
    End Property

    Public Property Input() As GIR_Input
        Get
            Return _Input
        End Get
        Set(ByVal value As GIR_Input)
            _Input = value
        End Set
    End Property
    Public Property Output() As GIR_Output
        Get
            Return _Output
        End Get
        Set(ByVal value As GIR_Output)
            _Output = value
        End Set
    End Property

    Public Property InputValidationResult() As ValidationResult Implements IQuote.InputValidationResult
        Get
            Return _InputValidationResult
        End Get
        Set(ByVal value As ValidationResult)
            _InputValidationResult = value
        End Set
    End Property

    Public Property OutputValidationResult() As ValidationResult Implements IQuote.OutputValidationResult
        Get
            Return _OutputValidationResult
        End Get
        Set(ByVal value As ValidationResult)
            _OutputValidationResult = value
        End Set
    End Property

#End Region

End Class
End Namespace
