Option Strict On

''' <summary>
''' AgeNext is overwritten by Quote.PrepareQuoteForCalculation from the date of birth and start
''' date, so a value set beforehand does not survive.
''' </summary>
Public Class Client

    Friend Property AgeNext As Integer
    Friend Property Gender As Enumerators.EnumGender
    Friend Property SmokerStatus As Enumerators.enumSmokerStatus
    Friend Property OccupationClass As Integer

    Public Function Clone() As Client
        ' The copy is shallow, and Quote.Clone does not call this method.
        Clone = CType(MemberwiseClone(), Client)        ' This reproduces a copy of everything included in quote.
        ' Client, Benefits and Quotes must be individually cloned
        ' clone any Back referencing Properties or Methods . i.e. Parent, Parent.Parent....
    End Function

End Class
