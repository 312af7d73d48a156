' Bundles the rate sets a quote needs with the single OleDb connection they are read through. The
' caller sets RatesDBPath, RatesDBName and RatesDBPassword, then calls SetUpDataAccess to replace
' the unopened connection made in New. Next it calls Load, and then Filter for each quote's age
' and smoker status. Load runs its four table loads once per process, and Filter forwards only to
' the rate sets whose cover flag is True.
Imports System.Data.OleDb
Imports SyraNor.Quotes.DataAccess

Public Class ClsRdRates

#Region "Member Variables"
    Private disabilityRates As DisBen
    Private lifeRates As QF
    Private CriticalIllnessRates As CISA
    Private wopRates As Waiver
    Private m_objGrowthRates As ClsGrowthRates

    Private m_sRatesDBName As String
    Private m_sRatesDBPath As String
    Private m_sRatesDBPassword As String
    Private m_objDataAccess As OleDbConnection

    ''' <summary>
    ''' Shared, so a second instance skips Load; its own QF, DisBen, CISA and ClsGrowthRates objects
    ''' still work because each keeps its loaded table in a shared field.
    ''' </summary>
    Public Shared IsRatesLoaded As Boolean = False
#End Region
#Region "Enumerations"
    Enum eSexType
        eMale = 0
        eFemale = 1
    End Enum
    Enum eSmokerStatus
        eNonSmoker = 0
        eSmoker = 1
        ' Other names the callers use for the values above.
        NonSmoker = eNonSmoker
        Smoker = eSmoker
    End Enum
#End Region
#Region "Properties"
    ReadOnly Property DataAccess() As OleDbConnection
        Get
            Return m_objDataAccess
        End Get
    End Property

    Property RatesDBName() As String
        Get
            Return m_sRatesDBName
        End Get
        Set(ByVal Value As String)
            m_sRatesDBName = Value
        End Set
    End Property

    Property RatesDBPath() As String
        Get
            Return m_sRatesDBPath
        End Get
        Set(ByVal Value As String)
            m_sRatesDBPath = Value
        End Set
    End Property

    Property RatesDBPassword() As String
        Get
            Return m_sRatesDBPassword
        End Get
        Set(ByVal Value As String)
            m_sRatesDBPassword = Value
        End Set
    End Property

    ReadOnly Property RatesDisBen() As DisBen
        Get
            Return disabilityRates
        End Get
    End Property

    ReadOnly Property RatesQF() As QF
        Get
            Return lifeRates
        End Get
    End Property

    ReadOnly Property RatesCISA() As CISA
        Get
            Return CriticalIllnessRates
        End Get
    End Property

    ReadOnly Property RatesWaiver() As Waiver
        Get
            Return wopRates
        End Get
    End Property

    Property GrowthRates() As ClsGrowthRates
        Get
            Return m_objGrowthRates
        End Get
        Set(ByVal Value As ClsGrowthRates)
            m_objGrowthRates = Value
        End Set
    End Property

    ''' <summary>
    ''' Passes straight through to the current GrowthRates object, reading and writing that object's
    ''' GrowthSelection.
    ''' </summary>
    Property PropGrowthSelection() As Integer
        Get
            Return m_objGrowthRates.GrowthSelection
        End Get
        Set(ByVal Value As Integer)
            m_objGrowthRates.GrowthSelection = Value
        End Set
    End Property

#End Region

#Region "Methods"
    Sub New()
        ' The connection made here has no connection string; SetUpDataAccess must replace it
        ' before Load.
        wopRates = New Waiver
        lifeRates = New QF
        disabilityRates = New DisBen
        CriticalIllnessRates = New CISA
        m_objGrowthRates = New ClsGrowthRates
        m_objDataAccess = New OleDbConnection
    End Sub

    Public Sub Load()
        If Not IsRatesLoaded Then
            lifeRates.Load(m_objDataAccess)
            disabilityRates.Load(m_objDataAccess)
            CriticalIllnessRates.Load(m_objDataAccess)
            GrowthRates.Load(m_objDataAccess)
            IsRatesLoaded = True
        End If
    End Sub

    Public Sub Filter(ByVal hasLifeCover As Boolean, ByVal hasDisabilityCover As Boolean, ByVal hasCIBenefit As Boolean, ByVal Age As Integer, ByVal SmokerStatus As eSmokerStatus)
        ' Each chosen set is filtered with the same age and smoker status; sets whose flag is
        ' False keep whatever their last Filter left.
        If hasLifeCover Then lifeRates.Filter(Age, SmokerStatus)
        If hasDisabilityCover Then disabilityRates.Filter(Age, SmokerStatus)
        If hasCIBenefit Then CriticalIllnessRates.Filter(Age, SmokerStatus)
    End Sub

    Public Sub SetUpDataAccess()
        ' Joins path and name with a backslash, so RatesDBPath is given without a trailing one;
        ' later Load calls read through this connection.
        m_objDataAccess = OleDbUtils.GetMdbConn(RatesDBPath & "\" & RatesDBName, RatesDBPassword, False)
    End Sub

#End Region


End Class
