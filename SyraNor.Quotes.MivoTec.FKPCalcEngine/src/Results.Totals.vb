' Reads one year's total for a given IRate, passing the stored value and 0 to
' SharedFunctionality.MaxDouble. The arguments are year first, while the groups are indexed rate
' first: Total_FundValue(5, 2) reads SP_FundValue(2)(5). An unset year reads as 0, but an unset
' rate index adds empty sets to the group. Total_FinalAnnuityGuaranteed returns its stored value
' unchanged.
Partial Friend Class Results
    Default Public ReadOnly Property Total_SurrenderValue(ByVal index As Integer, ByVal IRate As Integer) As Double
        Get
            Return SharedFunctionality.MaxDouble(SP_SurrenderValue(IRate)(index), 0)
        End Get
    End Property

    Public ReadOnly Property Total_SurrenderValueExtra(ByVal index As Integer, ByVal IRate As Integer) As Double
        Get
            Return SharedFunctionality.MaxDouble(SP_SurrenderValueExtra(IRate)(index), 0)
        End Get
    End Property

    Public ReadOnly Property Total_FundValue(ByVal index As Integer, ByVal IRate As Integer) As Double
        Get
            Return SharedFunctionality.MaxDouble(SP_FundValue(IRate)(index), 0)
        End Get
    End Property

    Public ReadOnly Property Total_FundValueExtra(ByVal index As Integer, ByVal IRate As Integer) As Double
        Get
            Return SharedFunctionality.MaxDouble(SP_FundValueExtra(IRate)(index), 0)
        End Get
    End Property

    Public ReadOnly Property Total_FinalAnnuityGuaranteed(ByVal index As Integer) As Double
        Get
            Return SP_FinalAnnuityGuaranteed(index)
        End Get

    End Property

End Class
