' Holds proxy connection settings as plain properties, with the port stored as text.
Namespace LANSettings
Public Class ProxySettings
    Public Property IsProxyServer As Boolean
    Public Property ProxyIP As String
    Public Property ProxyPort As String
    Public Property ProxyUser As String
    Public Property ProxyPassword As String

End Class
End Namespace
