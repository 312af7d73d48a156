' Holds the per-life inputs (Client) and the chosen benefits with their sums assured and rating
' loadings (Benefits) that a quote carries into calculation. Benefits is mostly properties over
' private fields, and its logic sits in three members. The first derives a life-cover sum from
' either a fixed amount or a percentage of a value passed in. The second routes one "active" sum
' assured to a single benefit by a fixed priority, and the third checks for ratings. Both classes
' copy themselves with MemberwiseClone, which Quote.Clone uses so a cloned quote gets its own
' Client and Benefits.
Imports SyraNor.Quotes.MivoTec.GNPCalcEngine.Enumerators

''' <summary>
''' Input facts about the insured life. AgeNext is written by Quote.PrepareQuoteForCalculation from
''' the date of birth and start date, so it holds a meaningful value only after that call.
''' </summary>
Public Class Client
    Friend AgeNext As Integer
    Friend Gender As GenderType
    Friend SmokerStatus As SmokerStatusType
    Friend OccupationClass As Integer
    ''' <summary>
    ''' MemberwiseClone makes a shallow, field-by-field copy. Quote.Clone relies on it so that a
    ''' cloned quote can change AgeNext without touching the original quote's client.
    ''' </summary>
    Public Function Clone() As Client
        Return CType(Me.MemberwiseClone, Client)
    End Function
End Class

''' <summary>
''' Benefit selection for one quote. Each benefit kind (WOP, critical illness, life cover,
''' disability, BU) has a Has flag plus its own sum assured and loadings, and the flags decide which
''' amounts the derived members below read or write. No loading or amount is range-checked here, so
''' any value a caller sets is kept as given.
''' </summary>
Friend Class Benefits

#Region " Private Variable Declarations "
    Private _IsRated As Boolean
    Private _HasWOP As Boolean
    Private _WOP_Indexation As WOPIndexation
    Private _WOPPercentAdd As Integer
    Private _OverwriteSumAssured As Double

    Private _HasCriticalIllnessBenefit As Boolean
    Private _CriticalIllness_SumAssured As Double
    Private _CriticalIllness_Overwrite As Boolean
    Private _CriticalIllness_Overwrite_Amount As Double
    Private _CriticalIllness_PermilleAdd As Integer
    Private _CriticalIllness_PermilleDurn As Integer
    Private _CriticalIllness_PercentAdd As Integer

    Private _HasLifeCover As Boolean
    Private _LifeCover_SumAssured As Double
    Private _LifeCover_PermilleAdd As Integer
    Private _LifeCover_PermilleDurn As Integer
    Private _LifeCover_PercentAdd As Integer
    ''' <summary>
    ''' Read together with _LifeCover_SumAssured as alternatives. If both are non-zero, or both are
    ''' zero, Calculated_LifeCover_SumAssured returns 0.
    ''' </summary>
    Private _LifeCover_Percent As Double

    Private _HasDisability As Boolean
    Private _Disability_Percent As Double
    Private _Disability_PercentAdd As Integer
    Private _Disability_PermilleAdd As Integer
    Private _Disability_PermilleDurn As Integer
    Private _Disability_Term As Integer
    Private _Disability_SumAssured As Double
    Private _HasBU As Boolean

    Private _BU_SumAssured As Double
    Private _BU_StartAge As Integer
    ''' <summary>
    ''' BU_EndAge and BU_ClaimEndAge are read by Quote.WOPEndAge and Quote.WOPClaimEndAge to cap the
    ''' WOP ages, but only when HasBU is set.
    ''' </summary>
    Private _BU_EndAge As Integer
    Private _BU_ClaimEndAge As Integer
    Private _BU_DeferredPeriod As DeferredPeriod
    Private _BU_PreClaimIndexation As PreClaimIndexation
    Private _BU_PostClaimEscalation As PostClaimEscalation
    ''' <summary>
    ''' BU_PercentAdd is the only loading that hasRatings inspects.
    ''' </summary>
    Private _BU_PercentAdd As Integer
    Private _BU_PerMilleAdd As Integer
    Private _BU_PerMilleDur As Integer

    Private _IncreaseMin As Boolean
    Private _DecreaseMax As Boolean

#End Region

    Friend Property IsRated() As Boolean
        Get
            Return Me._IsRated
        End Get
        Set(ByVal Value As Boolean)
            Me._IsRated = Value
        End Set
    End Property
    Public Property HasWOP() As Boolean
        Get
            Return Me._HasWOP
        End Get
        Set(ByVal Value As Boolean)
            Me._HasWOP = Value
        End Set
    End Property
    Friend Property WOP_Indexation() As WOPIndexation
        Get
            Return Me._WOP_Indexation
        End Get
        Set(ByVal Value As WOPIndexation)
            Me._WOP_Indexation = Value
        End Set
    End Property
    Public Property WOPPercentAdd() As Integer
        Get
            Return Me._WOPPercentAdd
        End Get
        Set(ByVal Value As Integer)
            Me._WOPPercentAdd = Value
        End Set
    End Property
    Friend Property OverwriteSumAssured() As Double
        Get
            Return Me._OverwriteSumAssured
        End Get
        Set(ByVal Value As Double)
            Me._OverwriteSumAssured = Value
        End Set
    End Property
    Public Property HasCriticalIllnessBenefit() As Boolean
        Get
            Return Me._HasCriticalIllnessBenefit
        End Get
        Set(ByVal Value As Boolean)
            Me._HasCriticalIllnessBenefit = Value
        End Set
    End Property
    Public Property CriticalIllness_SumAssured() As Double
        Get
            Return Me._CriticalIllness_SumAssured
        End Get
        Set(ByVal Value As Double)
            Me._CriticalIllness_SumAssured = Value
        End Set
    End Property
    Public Property CriticalIllness_Overwrite() As Boolean
        Get
            Return Me._CriticalIllness_Overwrite
        End Get
        Set(ByVal Value As Boolean)
            Me._CriticalIllness_Overwrite = Value
        End Set
    End Property
    Public Property CriticalIllness_Overwrite_Amount() As Double
        Get
            Return Me._CriticalIllness_Overwrite_Amount
        End Get
        Set(ByVal Value As Double)
            Me._CriticalIllness_Overwrite_Amount = Value
        End Set
    End Property
    Public Property CriticalIllness_PermilleAdd() As Integer
        Get
            Return Me._CriticalIllness_PermilleAdd
        End Get
        Set(ByVal Value As Integer)
            Me._CriticalIllness_PermilleAdd = Value
        End Set
    End Property
    Public Property CriticalIllness_PermilleDurn() As Integer
        Get
            Return Me._CriticalIllness_PermilleDurn
        End Get
        Set(ByVal Value As Integer)
            Me._CriticalIllness_PermilleDurn = Value
        End Set
    End Property
    Public Property CriticalIllness_PercentAdd() As Integer
        Get
            Return Me._CriticalIllness_PercentAdd
        End Get
        Set(ByVal Value As Integer)
            Me._CriticalIllness_PercentAdd = Value
        End Set
    End Property
    Friend Property HasLifeCover() As Boolean
        Get
            Return Me._HasLifeCover
        End Get
        Set(ByVal Value As Boolean)
            Me._HasLifeCover = Value
        End Set
    End Property
    Friend Property LifeCover_SumAssured() As Double
        Get
            Return Me._LifeCover_SumAssured
        End Get
        Set(ByVal Value As Double)
            Me._LifeCover_SumAssured = Value
        End Set
    End Property
    Friend Property LifeCover_PermilleAdd() As Integer
        Get
            Return Me._LifeCover_PermilleAdd
        End Get
        Set(ByVal Value As Integer)
            Me._LifeCover_PermilleAdd = Value
        End Set
    End Property
    Friend Property LifeCover_PermilleDurn() As Integer
        Get
            Return Me._LifeCover_PermilleDurn
        End Get
        Set(ByVal Value As Integer)
            Me._LifeCover_PermilleDurn = Value
        End Set
    End Property
    Friend Property LifeCover_PercentAdd() As Integer
        Get
            Return Me._LifeCover_PercentAdd
        End Get
        Set(ByVal Value As Integer)
            Me._LifeCover_PercentAdd = Value
        End Set
    End Property
    Friend Property LifeCover_Percent() As Double
        Get
            Return Me._LifeCover_Percent
        End Get
        Set(ByVal Value As Double)
            Me._LifeCover_Percent = Value
        End Set
    End Property
    Friend Property HasDisability() As Boolean
        Get
            Return Me._HasDisability
        End Get
        Set(ByVal Value As Boolean)
            Me._HasDisability = Value
        End Set
    End Property
    Friend Property Disability_Percent() As Double
        Get
            Return Me._Disability_Percent
        End Get
        Set(ByVal Value As Double)
            Me._Disability_Percent = Value
        End Set
    End Property
    Friend Property Disability_PercentAdd() As Integer
        Get
            Return Me._Disability_PercentAdd
        End Get
        Set(ByVal Value As Integer)
            Me._Disability_PercentAdd = Value
        End Set
    End Property
    Friend Property Disability_PermilleAdd() As Integer
        Get
            Return Me._Disability_PermilleAdd
        End Get
        Set(ByVal Value As Integer)
            Me._Disability_PermilleAdd = Value
        End Set
    End Property
    Friend Property Disability_PermilleDurn() As Integer
        Get
            Return Me._Disability_PermilleDurn
        End Get
        Set(ByVal Value As Integer)
            Me._Disability_PermilleDurn = Value
        End Set
    End Property
    Friend Property Disability_Term() As Integer
        Get
            Return Me._Disability_Term
        End Get
        Set(ByVal Value As Integer)
            Me._Disability_Term = Value
        End Set
    End Property
    Friend Property Disability_SumAssured() As Double
        Get
            Return Me._Disability_SumAssured
        End Get
        Set(ByVal Value As Double)
            Me._Disability_SumAssured = Value
        End Set
    End Property
    Friend Property HasBU() As Boolean
        Get
            Return Me._HasBU
        End Get
        Set(ByVal Value As Boolean)
            Me._HasBU = Value
        End Set
    End Property
    Friend Property BU_SumAssured() As Double
        Get
            Return Me._BU_SumAssured
        End Get
        Set(ByVal Value As Double)
            Me._BU_SumAssured = Value
        End Set
    End Property
    Friend Property BU_StartAge() As Integer
        Get
            Return Me._BU_StartAge
        End Get
        Set(ByVal Value As Integer)
            Me._BU_StartAge = Value
        End Set
    End Property
    Friend Property BU_EndAge() As Integer
        Get
            Return Me._BU_EndAge
        End Get
        Set(ByVal Value As Integer)
            Me._BU_EndAge = Value
        End Set
    End Property
    Friend Property BU_ClaimEndAge() As Integer
        Get
            Return Me._BU_ClaimEndAge
        End Get
        Set(ByVal Value As Integer)
            Me._BU_ClaimEndAge = Value
        End Set
    End Property
    Friend Property BU_DeferredPeriod() As DeferredPeriod
        Get
            Return Me._BU_DeferredPeriod
        End Get
        Set(ByVal Value As DeferredPeriod)
            Me._BU_DeferredPeriod = Value
        End Set
    End Property
    Friend Property BU_PreClaimIndexation() As PreClaimIndexation
        Get
            Return Me._BU_PreClaimIndexation
        End Get
        Set(ByVal Value As PreClaimIndexation)
            Me._BU_PreClaimIndexation = Value
        End Set
    End Property
    Friend Property BU_PostClaimEscalation() As PostClaimEscalation
        Get
            Return Me._BU_PostClaimEscalation
        End Get
        Set(ByVal Value As PostClaimEscalation)
            Me._BU_PostClaimEscalation = Value
        End Set
    End Property
    Friend Property BU_PercentAdd() As Integer
        Get
            Return Me._BU_PercentAdd
        End Get
        Set(ByVal Value As Integer)
            Me._BU_PercentAdd = Value
        End Set
    End Property
    Friend Property BU_PerMilleAdd() As Integer
        Get
            Return Me._BU_PerMilleAdd
        End Get
        Set(ByVal Value As Integer)
            Me._BU_PerMilleAdd = Value
        End Set
    End Property
    Friend Property BU_PerMilleDur() As Integer
        Get
            Return Me._BU_PerMilleDur
        End Get
        Set(ByVal Value As Integer)
            Me._BU_PerMilleDur = Value
        End Set
    End Property
    Friend Property IncreaseMin() As Boolean
        Get
            Return Me._IncreaseMin
        End Get
        Set(ByVal Value As Boolean)
            Me._IncreaseMin = Value
        End Set
    End Property
    Friend Property DecreaseMax() As Boolean
        Get
            Return Me._DecreaseMax
        End Get
        Set(ByVal Value As Boolean)
            Me._DecreaseMax = Value
        End Set
    End Property
    ''' <summary>
    ''' A fixed LifeCover_SumAssured is used only when LifeCover_Percent is zero, and the percentage
    ''' is applied to sop only when the fixed sum is zero. The 0.0000001 is added before Int
    ''' truncates, so a product that lands just under a whole number through floating-point error is
    ''' not cut down by one; 74999.9999999 still becomes 75000. Fractions are dropped rather than
    ''' rounded, e.g. sop 12345 at 10% gives 1234.5, which becomes 1234.
    ''' </summary>
    Friend ReadOnly Property Calculated_LifeCover_SumAssured(ByVal sop As Double) As Double
        Get
            If Me.LifeCover_SumAssured = 0 And Me.LifeCover_Percent <> 0 Then
                Return Int(sop * Me.LifeCover_Percent / 100 + 0.0000001)
            ElseIf Me.LifeCover_SumAssured <> 0 And Me.LifeCover_Percent = 0 Then
                Return Me.LifeCover_SumAssured
            Else
                Return 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Priority is BU, then critical illness, then disability, then life cover. The getter and
    ''' setter test the flags in the same order, so a value written is the value read back. With no
    ''' flag set, the getter returns 0 and the setter discards the value. Example: with HasBU and
    ''' HasLifeCover both true, setting 50000 changes only BU_SumAssured and leaves
    ''' LifeCover_SumAssured as it was. WOP has no sum here.
    ''' </summary>
    Friend Property BenefitActive_SumAssured() As Double
        Get
            Dim result As Double
            If Me.HasBU Then
                result = Me.BU_SumAssured
            ElseIf Me.HasCriticalIllnessBenefit Then
                result = Me.CriticalIllness_SumAssured
            ElseIf Me.HasDisability Then
                result = Me.Disability_SumAssured
            ElseIf Me.HasLifeCover Then
                result = Me.LifeCover_SumAssured
            End If
            Return result
        End Get
        Set(ByVal Value As Double)
            If Me.HasBU Then
                Me.BU_SumAssured = Value
            ElseIf Me.HasCriticalIllnessBenefit Then
                Me.CriticalIllness_SumAssured = Value
            ElseIf Me.HasDisability Then
                Me.Disability_SumAssured = Value
            ElseIf Me.HasLifeCover Then
                Me.LifeCover_SumAssured = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns True only when BU is selected and BU_PercentAdd is non-zero. The other benefit
    ''' branches have empty bodies and leave the result unchanged, so loadings such as
    ''' CriticalIllness_PermilleAdd, LifeCover_PercentAdd or BU_PerMilleAdd do not change the
    ''' answer.
    ''' </summary>
    Friend Function hasRatings() As Boolean
        Dim BURatingsApplied As Boolean
        ' A Boolean local starts at False, so BURatingsApplied stays False when HasBU is False.
        If Me.HasBU Then BURatingsApplied = (Me.BU_PercentAdd <> 0)
        If Not BURatingsApplied AndAlso Me.HasDisability Then
            'Add any other disabilty rating checks (future functionality)
        End If
        If Not BURatingsApplied AndAlso Me.HasWOP Then
            'Add any other WOP rating checks (future functionality)
        End If
        If Not BURatingsApplied AndAlso Me.HasLifeCover Then
            'Add any other LifeCover rating checks (future functionality)
        End If
        If Not BURatingsApplied AndAlso Me.HasCriticalIllnessBenefit Then
            'Add any other CriticalIllness rating checks (future functionality)
        End If
        Return BURatingsApplied
    End Function

    ''' <summary>
    ''' Sets four of the benefit flags to False. HasDisability and every other field keep their .NET
    ''' defaults (False or zero), so a new Benefits selects nothing and BenefitActive_SumAssured
    ''' reads 0.
    ''' </summary>
    Public Sub New()
        Me.HasBU = False
        Me.HasWOP = False
        Me.HasLifeCover = False
        Me.HasCriticalIllnessBenefit = False
    End Sub

    ''' <summary>
    ''' Shallow copy via MemberwiseClone. Quote.Clone calls it so that edits to a cloned quote's
    ''' benefits stay out of the original.
    ''' </summary>
    Public Function Clone() As Benefits
        Return CType(Me.MemberwiseClone, Benefits)
    End Function

End Class
