' Pairs an RLS quote with the file name used when printing it.
Namespace Products.RLS
Public Class RLS_PrintOutput
    Public Property PrintFileName As String
    Public Property Quote As RLS_Quote
End Class

End Namespace
