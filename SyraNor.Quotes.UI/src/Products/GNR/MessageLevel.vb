Namespace Products.GNR

    ' The controller hands these to ShowResult as the number of information, warning and failure
    ' messages to show: a warning result shows one information and one warning message, an error
    ' result one failure message.

    Friend Enum MessageLevel
        [Error] = 0
        Warning = 1
    End Enum

    Friend Enum ValidationResultType
        Failure = 0
        Warning = 1
    End Enum

    Friend Enum ValidationSeverity
        Warning = 0
        [Error] = 1
    End Enum

End Namespace
