''' <summary>
''' Holds one age's level and indexed rate for a product group, all as read-write Double properties
''' with no validation.
''' </summary>
Public Class ClsRateWaiver

    ''' <summary>
    ''' Stored as Double, so a whole-number product group such as 6 is held as 6.0.
    ''' </summary>
    Private m_dProductGroup As Double
    Private m_dAge As Double
    Private m_dLevelRate As Double
    Private m_dIndexedRate As Double

    Public Property ProductGroup() As Double
        Get
            Return m_dProductGroup
        End Get
        Set(ByVal Value As Double)
            m_dProductGroup = Value
        End Set
    End Property

    Public Property Age() As Double
        Get
            Return m_dAge
        End Get
        Set(ByVal Value As Double)
            m_dAge = Value
        End Set
    End Property

    Public Property LevelRate() As Double
        Get
            Return m_dLevelRate
        End Get
        Set(ByVal Value As Double)
            m_dLevelRate = Value
        End Set
    End Property

    Public Property IndexedRate() As Double
        Get
            Return m_dIndexedRate
        End Get
        Set(ByVal Value As Double)
            m_dIndexedRate = Value
        End Set
    End Property
End Class
