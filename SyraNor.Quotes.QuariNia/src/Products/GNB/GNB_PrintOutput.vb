' Pairs a finished GNB quote with the file name used for printing it.
Namespace Products.GNB


    Public Class GNB_PrintOutput
#Region "Properties: Public"
        Public Property PrintFileName As String
        Public Property Quote As GNB_Quote
#End Region

    End Class

End Namespace
