''' <summary>
''' Boolean flags that a calculation can set and its caller can read afterwards. Each property is a
''' plain get/set over its own private field, with no checks or side effects. All flags start False,
''' and nothing here resets them between runs.
''' </summary>
Public Class Tests
    ''' <summary>
    ''' A field rather than a property, so only code in the same assembly can read or set it.
    ''' </summary>
    Friend IsNegativeFund As Boolean = False
    Private _IsBUExceedsMax As Boolean
    Private _IsRecalculationInvoked As Boolean = False
    Private _IsMinimumInvoked As Boolean
    Private _IsMaximumInvoked As Boolean
    Private _IsBenefitExceedsMax As Boolean
    Public Property IsBUExceedsMax() As Boolean
        Get
            Return _IsBUExceedsMax
        End Get
        Set(ByVal value As Boolean)
            _IsBUExceedsMax = value
        End Set
    End Property
    Public Property IsRecalculationInvoked() As Boolean
        Get
            Return _IsRecalculationInvoked
        End Get
        Set(ByVal value As Boolean)
            _IsRecalculationInvoked = value
        End Set
    End Property
    Public Property IsMinimumInvoked() As Boolean
        Get
            Return _IsMinimumInvoked
        End Get
        Set(ByVal value As Boolean)
            _IsMinimumInvoked = value
        End Set
    End Property
    Public Property IsMaximumInvoked() As Boolean
        Get
            Return _IsMaximumInvoked
        End Get
        Set(ByVal value As Boolean)
            _IsMaximumInvoked = value
        End Set
    End Property
    Public Property IsBenefitExceedsMax() As Boolean
        Get
            Return _IsBenefitExceedsMax
        End Get
        Set(ByVal value As Boolean)
            _IsBenefitExceedsMax = value
        End Set
    End Property
End Class
