Option Strict On

''' <summary>
''' One projection of the policy at one growth rate. The ByYear series are indexed by policy
''' year from 1 (Premium_ByYear and BU_SumAssured_ByYear from 0, the first year), the ByMonth
''' series by policy month from 1.
''' </summary>
Friend Class Result

    Friend PolicyTerm As Integer
    Friend PolicyTermInMonths As Integer
    ''' <summary>
    ''' Set when the charges took the fund below zero in some month.
    ''' </summary>
    Friend IsNegativeFund As Boolean

    Friend Premium_ByYear As New ResultSet
    Friend BU_SumAssured_ByYear As New ResultSet
    Friend PremiumPaid_ByYear As New ResultSet
    Friend FENTATIAFundValue_ByYear As New ResultSet
    Friend ULFundValue_ByYear As New ResultSet
    Friend SurrenderPenalty_ByYear As New ResultSet
    Friend InitialCosts_ByYear As New ResultSet
    Friend Year6Allocation_ByYear As New ResultSet
    Friend RenewalCosts_ByYear As New ResultSet
    Friend AdminFee_ByYear As New ResultSet
    Friend BidOffer_ByYear As New ResultSet
    Friend Bonus_ByYear As New ResultSet

    Friend SOP_ByMonth As New ResultSet
    Friend UWPSOP_ByMonth As New ResultSet
    Friend FENTATIAFundValue_ByMonth As New ResultSet
    Friend FENTATIAGuarantee_ByMonth As New ResultSet
    ''' <summary>
    ''' Premiums paid in the month less the rider and risk charges: the money invested.
    ''' </summary>
    Friend Contribution_ByMonth As New ResultSet

    Friend Projected_AnnuityLevel_PremiumIndex As Double
    Friend Projected_AnnuityIndex_PremiumIndex As Double
    Friend GuaranteedAnnuity_PremiumIndex As Double

    Friend ReadOnly Property FundValue(ByVal year As Integer) As Double
        Get
            Return FENTATIAFundValue_ByYear(year) + ULFundValue_ByYear(year)
        End Get
    End Property

    Friend ReadOnly Property SurrenderValue(ByVal year As Integer) As Double
        Get
            Return FundValue(year) - SurrenderPenalty_ByYear(year)
        End Get
    End Property

    Friend ReadOnly Property MaturityValue As Double
        Get
            Return FundValue(PolicyTerm)
        End Get
    End Property

    ''' <summary>
    ''' Total of a yearly series over the policy years fromYear to toYear.
    ''' </summary>
    Friend Shared Function SumOfYears(ByVal series As ResultSet, ByVal fromYear As Integer, ByVal toYear As Integer) As Double
        Dim total As Double = 0
        For year As Integer = fromYear To toYear
            total += series(year)
        Next
        Return total
    End Function

End Class
