' Turns the quote enums into numbers for the calculation: NoOfMonths gives the months between
' payments, and each ToRateValue overload, called as an extension, maps an indexation or
' escalation position to its percent.
Namespace Enumerators
Friend Module EnumFunctions

    ''' <summary>
    ''' 12 divided by the payments a year: MONTHLY (12) gives 1, QUARTERLY (4) gives 3 and
    ''' HALF_YEARLY (2) gives 6. For SINGLE_PREM (0), the division gives infinity and CInt throws an
    ''' OverflowException.
    ''' </summary>
    Public Function NoOfMonths(ByVal Frequency As FrequencyType) As Integer
        Return CInt(12 / Frequency)
    End Function

    <System.Runtime.CompilerServices.Extension>
    Friend Function ToRateValue(ByVal WOP_Indexation As WOPIndexation) As Integer
        Dim _indexation As Integer

        ' Maps a position to its percent, for example FivePercent (4) to 5. A value with no case,
        ' such as BBGPercent, returns the default 0.
        Select Case WOP_Indexation

            Case Enumerators.WOPIndexation.None
                _indexation = 0

            Case Enumerators.WOPIndexation.OnePercent
                _indexation = 1

            Case Enumerators.WOPIndexation.ThreePercent
                _indexation = 3

            Case Enumerators.WOPIndexation.FivePercent
                _indexation = 5

            Case Enumerators.WOPIndexation.SevenPercent
                _indexation = 7

            Case Enumerators.WOPIndexation.TenPercent
                _indexation = 10

        End Select

        Return _indexation
    End Function

    <System.Runtime.CompilerServices.Extension>
    Friend Function ToRateValue(ByVal Indexation As PostClaimEscalation) As Integer

        Dim _indexation As Integer

        ' ThreePercent is position 2 but gives 3.
        Select Case Indexation

            Case Enumerators.PostClaimEscalation.None
                _indexation = 0
            Case Enumerators.PostClaimEscalation.OnePercent
                _indexation = 1
            Case Enumerators.PostClaimEscalation.ThreePercent
                _indexation = 3
        End Select

        Return _indexation

    End Function

    '******************************************************************************
    'Procedure:      ToRateValue
    'Description:    Returns rates for pre-claim indexation for Waiver of Premium rider for GNR.
    'Arguments:      Indexation - indexation type
    'Returns:        Decimal - indexation value
    '******************************************************************************
    <System.Runtime.CompilerServices.Extension>
    Public Function ToRateValue(ByVal Indexation As PreClaimIndexation) As Decimal

        Dim _indexation As Decimal

        ' Returns a Decimal so the half percents stay exact: OneandHalfPercent (2) gives 1.5 and
        ' ThreeandHalfPercent (4) gives 3.5.
        Select Case Indexation

            Case PreClaimIndexation.None
                _indexation = 0D
            Case PreClaimIndexation.OnePercent
                _indexation = 1D
            Case PreClaimIndexation.OneandHalfPercent
                _indexation = 1.5D
            Case PreClaimIndexation.FivePercent
                _indexation = 5D
            Case PreClaimIndexation.ThreeandHalfPercent
                _indexation = 3.5D
            Case PreClaimIndexation.TwoandHalfPercent
                _indexation = 2.5D
        End Select

        Return _indexation

    End Function

End Module
End Namespace
