' Pairs a print file name with the SKV quote it belongs to.
Namespace Products.SKV
Public Class SKV_PrintOutput

    Public Property PrintFileName() As String
    Public Property Quote() As SKV_Quote

End Class

End Namespace
