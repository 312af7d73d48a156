''' <summary>
''' Plain data holders with no behaviour: Rates builds CoverageCobe, Fund and WithDrawalRate objects
''' from rows of the GIR rate tables, and each Quote owns a Client whose age next birthday it fills
''' in.
''' </summary>
Class DeallocationRate
    Friend CommissionOption As Quotes.DataAccess.Enumerators.CommissionOptions
    Friend Rate As Double
End Class

Friend Class Client
    Friend property AgeNextBirthday As Integer
    Friend property Gender As Enumerators.EnumGender
    Friend property SmokerStatus As Enumerators.EnumSmokerStatus
    Friend property DateOfBirth As Date
End Class

Public Class CoverageCobe
    Friend IsGuaranteed as Boolean
    Friend CommissionOption As Quotes.DataAccess.Enumerators.CommissionOptions
    Friend HasTrailer As Boolean
    Friend VersionNo As Double
    Friend Cobe As String
End Class

Public Class Fund
    Friend id As Integer
    Friend Name As String
    ''' <summary>
    ''' Rates looks funds up by list position (Quote.FundIndex), not by this value.
    ''' </summary>
    Friend Index As Integer
    Friend ManagementFee As Double
    Friend Code As String
    Friend UnitCharge As Double
    Friend TrailerManagementFee As Double
    Friend TrailerUnitCharge As Double
    Friend IsUsedInAngebots As Boolean
End Class

Public Class WithDrawalRate
    Friend Rate As Double
    Friend Age As Integer
End Class
