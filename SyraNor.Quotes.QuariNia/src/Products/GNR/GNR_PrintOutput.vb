' Pairs a GNR quote with the file name used when printing it.
Namespace Products.GNR
Public Class GNR_PrintOutput

#Region " Public Properties "

    Public Property PrintFileName As String
    Public Property Quote As GNR_Quote

#End Region
End Class
End Namespace
