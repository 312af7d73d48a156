' Pairs a generated print file name with its BUS quote.
Namespace Products.BUS

    Public Class BUS_PrintOutput
        Public Property PrintFileName As String
        Public Property Quote As BUS_Quote
    End Class

End Namespace
