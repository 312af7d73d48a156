Namespace Constants

    ''' <summary>
    ''' ShortPaymentTermCheck: 0 pays premiums for the whole policy term.
    ''' </summary>
    Public Enum ShortedTermPayment
        Disable = 0
    End Enum

End Namespace
