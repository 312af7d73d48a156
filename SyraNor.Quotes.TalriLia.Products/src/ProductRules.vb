''' <summary>
''' Holds age, term, premium and guaranteed-period limits as plain auto-implemented properties with
''' no logic of their own; nothing here checks that a minimum stays below its maximum.
''' </summary>
Public Class ProductRules

#Region "Properties"
    Public Property Min_Age() As Integer

    Public Property Max_Age_SP() As Integer

    Public Property Max_Age_RP() As Integer

    Public Property Min_Retire_Age() As Integer

    Public Property Max_Retire_Age() As Integer

    Public Property Min_Term() As Integer

    Public Property Max_Term() As Integer

    ''' <summary>
    ''' Starts at -1 rather than the Integer default of 0, so an unset value differs from zero; no
    ''' code here reads that marker.
    ''' </summary>
    Public Property Default_Retirement_Age() As Integer = -1

    Public Property Default_Retirement_Term() As Integer = -1
    '   **************** PREMIUMS
    Public Property Min_Single_Premium() As Double

    Public Property Max_Single_Premium() As Double

    Public Property Min_Single_Topup_Premium1() As Double

    Public Property Min_Single_Topup_Premium2() As Double

    Public Property Max_Yearly_Regular_Premium() As Double

    Public Property Min_WOP_Premium() As Double
    'Guaranteed Period Rules.

    Public Property UpperRange_Term_Start() As Integer

    Public Property Min_Term_GuaranteedPeriod() As Integer

    Public Property Max_Term_GuaranteedPeriod() As Integer

    Public Property Max_Age_GuaranteedPeriod() As Integer

    Public Property Min_Age_GuaranteedPeriod() As Integer

    ''' <summary>
    ''' Starts at 0, the Integer default, unlike the two retirement defaults above.
    ''' </summary>
    Public Property DefaultGuaranteedPeriod() As Integer = 0

#End Region
End Class
