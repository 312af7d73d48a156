' Pairs a GFV_Quote with a print file name; both stay Nothing until assigned.
Imports SyraNor.Quotes.QuariNia.Interfaces

Namespace Products.GFV
    Public Class GFV_PrintOutput
        Public Sub New()

        End Sub
        Public Property PrintFileName As String
        Public Property Quote As GFV_Quote
    End Class
End Namespace
