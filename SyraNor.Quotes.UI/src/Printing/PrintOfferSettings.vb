' Printing permissions for three offers and for sections; every flag starts False, so printing
' stays denied until set.
Namespace Printing
Public Class PrintOfferSettings
    Public Property IsPrintingAllowedOffer1 As Boolean = False
    Public Property IsPrintingAllowedOffer2 As Boolean = False
    Public Property IsPrintingAllowedOffer3 As Boolean = False
    Public Property IsPrintingSectionsAllowed As Boolean = False

End Class
End Namespace
