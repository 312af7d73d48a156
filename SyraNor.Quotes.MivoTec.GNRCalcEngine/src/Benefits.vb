' Holds the benefit settings for one quote: the waiver-of-premium flag and indexation, and the BU
' benefit's sum assured, ages, deferred period, indexation, escalation and loadings. The
' sum-assured accessor and the benefit count both depend on HasBU, so the BU fields have no effect
' there unless that flag is set.
Option Strict On

Public Class Benefits


    Friend Property IsRated As Boolean

    Public Property HasWOP As Boolean

    Friend Property WOP_Indexation As Enumerators.WOPIndexation    'v-TaxPaidByGNR-v         ' Oct 09
    Friend WOPPercentAdd As Integer

    Friend Property HasBU As Boolean
    Friend Property BU_SumAssured As Double
    Friend Property BU_StartAge As Integer
    Friend Property BU_EndAge As Integer
    Friend Property BU_ClaimEndAge As Integer
    Friend Property BU_DeferredPeriod As Enumerators.DeferredPeriod
    Friend Property BU_PreClaimIndexation As Enumerators.PreClaimIndexation
    Friend Property BU_PostClaimEscalation As Enumerators.PostClaimEscalation
    Friend Property BU_PercentAdd As Integer
    Friend Property BU_PerMilleAdd As Integer
    Friend Property BU_PerMilleDur As Integer

    Sub New()
        HasBU = False
        HasWOP = False

    End Sub


    ''' <summary>
    ''' MemberwiseClone makes a shallow copy of every field of this instance.
    ''' </summary>
    Public Function Clone() As Benefits
        Clone = CType(MemberwiseClone(), Benefits)        ' This reproduces a copy of everything included in quote.
        ' Client, Benefits and Quotes must be individually cloned
        ' clone any Back referencing Properties or Methods . i.e. Parent, Parent.Parent....
    End Function


    ''' <summary>
    ''' The getter returns 0 while HasBU is False, and the setter drops the value, so set HasBU
    ''' before assigning.
    ''' </summary>
    Friend Property BenefitActive_SumAssured() As Double 'v-ETM-v '09.08.07
        Get
            BenefitActive_SumAssured = 0
            If HasBU Then BenefitActive_SumAssured = BU_SumAssured
        End Get
        Set(ByVal Value As Double)
            If HasBU Then BU_SumAssured = Value
        End Set
    End Property 'v-ETM-v '09.08.07

    ''' <summary>
    ''' Only BU is counted, so the result is 0 or 1 and HasWOP never adds to it.
    ''' </summary>
    Friend Function NoOfBenefitsActivated() As Integer

        NoOfBenefitsActivated = 0

        If HasBU Then NoOfBenefitsActivated += 1
    End Function


End Class
