' Pairs a GIR quote with a print file name. Both are plain settable references with no checks, so
' either may be Nothing.
Namespace Products.GIR
Public Class GIR_PrintOutput
#Region "Variables"
    Private _PrintFileName As String
    Private _Quote As GIR_Quote
#End Region

#Region "Properties"

    Public Property PrintFileName() As String
        Get
            Return _PrintFileName
        End Get
        Set(ByVal value As String)
            _PrintFileName = value
        End Set
    End Property

    Public Property Quote() As GIR_Quote
        Get
            Return _Quote
        End Get
        Set(ByVal value As GIR_Quote)
            _Quote = value
        End Set
    End Property

#End Region

End Class
End Namespace
