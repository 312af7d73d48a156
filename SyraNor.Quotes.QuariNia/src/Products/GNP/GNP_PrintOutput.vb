' Pairs a GNP quote with the name of its print file in a plain holder. Nothing here checks that
' either property has been set.
Imports SyraNor.Quotes.QuariNia.Interfaces

Namespace Products.GNP
Public Class GNP_PrintOutput

    Private _PrintFileName As String
    Public Property PrintFileName() As String
        Get
            Return _PrintFileName
        End Get
        Set(ByVal value As String)
            _PrintFileName = value
        End Set
    End Property


    Private _Quote As GNP_Quote
    Public Property Quote() As GNP_Quote
        Get
            Return _Quote
        End Get
        Set(ByVal value As GNP_Quote)
            _Quote = value
        End Set
    End Property

End Class
End Namespace
