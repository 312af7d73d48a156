''' <summary>
''' Holds the optional cover choices of a quote: a waiver-of-premium flag with its percentage
''' loading, and a BU block of sum, ages, deferred period, indexation and loadings.
''' BenefitActive_SumAssured reads and writes BU_SumAssured only while HasBU is set; otherwise a
''' read gives Nothing, which is 0.0 for a Double, and a write is dropped, so HasBU must be set
''' before the sum. NoOfBenefitsActivated counts only BU. WopFactor is 1 − 1/(1 + 0.065 × (1 +
''' WOPPercentAdd/100)): a loading of 0 gives about 0.0610, 50 gives about 0.0888, and no WOP gives
''' 0. Clone is a shallow MemberwiseClone.
''' </summary>
Public Class Benefits

    Friend IncreaseMin As Boolean
    Friend DecreaseMax As Boolean

    ' WOP
    Public Property HasWOP As Boolean
    Friend Property WOP_Indexation As Enumerators.WOPIndexation
    Public Property WOPPercentAdd As Integer
    'Business unit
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

    Friend Property BenefitActive_SumAssured() As Double
        Get
            If HasBU Then Return BU_SumAssured
            Return Nothing

        End Get
        Set(value As Double)
            If HasBU Then BU_SumAssured = value

        End Set
    End Property


    Friend Function NoOfBenefitsActivated() As Integer

        Dim no As Integer = 0

        If HasBU Then
            no = 1
        End If

        Return no
    End Function

    Public Sub New()
        Me.DecreaseMax = False
        Me.IncreaseMin = False
    End Sub

    Public Function Clone() As Benefits
        Return CType(Me.MemberwiseClone, SyraNor.Quotes.MivoTec.GenCalcEngine.Benefits)
    End Function
    Friend ReadOnly Property WopFactor As Double
        Get
            If Me.HasWOP Then
                Return (1.0 - (1.0 / (1.0 + (0.065 * (1.0 + Me.WOPPercentAdd / 100)))))
            Else
                Return Nothing
            End If
        End Get
    End Property

End Class
