' Holds the growth rate choices for one product and growth group. Load reads the whole GrowthRates
' table once per process into a shared DataTable. Filter selects the rows for a product code, or
' for product 0 and the current GrowthRateType when the code is empty. It rebuilds the GrowthRate
' list and records which positions are flagged guaranteed, default, penalty and effective cost.
' The index and rate properties read that list, so GrowthSelection, and GrowthRateType for the
' empty-code case, must be set before Filter.
Imports System.Data
Imports System.Data.OleDb
Imports SyraNor.Quotes.DataAccess

Public Class ClsGrowthRates

#Region "Member Variables"
    Private Shared AllGrowthRates As DataTable
    Private m_liNoGrowthRates As Integer
    Private m_lDefaultGrowthRateIndex As Integer
    Private m_lGuaranteedGrowthRateIndex As Integer
    ''' <summary>
    ''' Index into m_GrowthRates of the penalty rate, read by both PenaltyGrowthRateIndex and
    ''' PenaltyGrowthRate.
    ''' </summary>
    Private m_lPenaltyGrowthRate As Integer
    Private m_sProductCode As String
    Private m_lGrowthSelection As Integer
    Private m_GrowthRates As List(Of GrowthRate)
    Public EffectiveCostGrowthRateIndex As Integer
    Public Shared AreLoaded As Boolean = False
#End Region

#Region "Properties"
    Public Property GrowthRateType() As GrowthRateType

    Public Property GrowthSelection() As Integer
        Get
            Return m_lGrowthSelection
        End Get
        Set(ByVal Value As Integer)
            m_lGrowthSelection = Value
        End Set
    End Property

    ''' <summary>
    ''' Filter sets this to the number of selected rows; setting it by hand does not change the
    ''' list.
    ''' </summary>
    Public Property Count() As Integer
        Get
            Return m_liNoGrowthRates
        End Get
        Set(ByVal Value As Integer)
            m_liNoGrowthRates = Value
        End Set
    End Property

    Public Property DefaultGrowthRateIndex() As Integer
        Get
            Return m_lDefaultGrowthRateIndex
        End Get
        Set(ByVal Value As Integer)
            m_lDefaultGrowthRateIndex = Value
        End Set
    End Property

    Public Property GuaranteedGrowthRateIndex() As Integer
        Get
            Return m_lGuaranteedGrowthRateIndex
        End Get
        Set(ByVal Value As Integer)
            m_lGuaranteedGrowthRateIndex = Value
        End Set
    End Property

    Public Property PenaltyGrowthRateIndex() As Integer
        Get
            Return m_lPenaltyGrowthRate
        End Get
        Set(ByVal Value As Integer)
            m_lPenaltyGrowthRate = Value
        End Set
    End Property

    ''' <summary>
    ''' These four properties index m_GrowthRates directly, so they throw
    ''' ArgumentOutOfRangeException when Filter selected no rows or the stored index is past the end
    ''' of the list.
    ''' </summary>
    Public ReadOnly Property PenaltyGrowthRate() As GrowthRate
        Get
            Return m_GrowthRates(m_lPenaltyGrowthRate)
        End Get
    End Property

    Public ReadOnly Property GuaranteedGrowthRate() As GrowthRate
        Get
            Return m_GrowthRates(m_lGuaranteedGrowthRateIndex)
        End Get
    End Property

    Public ReadOnly Property DefaultGrowthRate() As GrowthRate
        Get
            Return m_GrowthRates(m_lDefaultGrowthRateIndex)
        End Get
    End Property

    Public ReadOnly Property EffectiveCostGrowthRate() As GrowthRate
        Get
            Return m_GrowthRates(EffectiveCostGrowthRateIndex)
        End Get
    End Property
#End Region

#Region "Methods"
    Public Sub Load(ByVal objDataAccess As OleDbConnection)
        If Not AreLoaded Then
            AllGrowthRates = New DataTable
            Dim sSQL As String = "SELECT  *   FROM  GrowthRates"
            AllGrowthRates = OleDbUtils.ExecuteTable(objDataAccess, sSQL)
            AreLoaded = True
        End If
    End Sub

    Public Sub Filter(ByVal ProductCode As String)
        Dim drRates As DataRow()
        Dim iIndex As Integer
        Dim sFilterExp As String

        If String.IsNullOrEmpty(ProductCode) Then
            sFilterExp = " Product = 0 and GrowthGroup=" & m_lGrowthSelection & " and GrowthRateType= " & CInt(Me.GrowthRateType)
        Else
            ' Single quotes in the code are doubled so the value stays inside the quoted literal
            ' of the filter expression.
            sFilterExp = " ProductCode ='" & ProductCode.Replace("'", "''") & " ' and GrowthGroup=" & m_lGrowthSelection
        End If

        drRates = AllGrowthRates.Select(sFilterExp)
        m_liNoGrowthRates = drRates.Count
        iIndex = 0
        m_GrowthRates.Clear()

        ' When several rows carry the same flag the last one wins; when none does, that index
        ' keeps its value from an earlier call, or 0.
        For Each drRate As DataRow In drRates
            m_GrowthRates.Add(New GrowthRate(CDbl(drRate("GrowthRate")), CInt(drRate("RateType"))))
            If CBool(drRate("GuaranteedRate")) Then
                m_lGuaranteedGrowthRateIndex = iIndex
            End If
            If CBool(drRate("DefaultRate")) Then
                m_lDefaultGrowthRateIndex = iIndex
            End If
            If CBool(drRate("PenaltyRate")) Then
                m_lPenaltyGrowthRate = iIndex
            End If
            If CBool(drRate("EffectiveCostRate")) Then
                EffectiveCostGrowthRateIndex = iIndex
            End If
            iIndex = iIndex + 1
        Next
    End Sub

    ''' <summary>
    ''' Returns the position of the first rate exactly equal to dfundrate; setting iIndex to Count
    ''' ends the loop early. With no match the result is 0, the same as a match at position 0.
    ''' </summary>
    Public Function GetGrowthRateIndex(ByVal dfundrate As Double) As Integer
        Dim iIndex As Integer
        Dim iFound As Integer

        For iIndex = 0 To m_GrowthRates.Count - 1
            If dfundrate = m_GrowthRates(iIndex).Value Then
                iFound = iIndex
                iIndex = m_GrowthRates.Count
            End If
        Next
        GetGrowthRateIndex = iFound
    End Function

    ''' <summary>
    ''' Same search, but a rate only matches when its type is also Net; no match returns 0.
    ''' </summary>
    Public Function Get6PercNetGrowthRateIndex(ByVal dfundrate As Double) As Integer
        Dim iIndex As Integer
        Dim iFound As Integer

        For iIndex = 0 To m_GrowthRates.Count - 1
            If dfundrate = m_GrowthRates(iIndex).Value And m_GrowthRates(iIndex).Type = GrowthRateType.Net Then
                iFound = iIndex
                iIndex = m_GrowthRates.Count
            End If
        Next
        Get6PercNetGrowthRateIndex = iFound
    End Function

    Public Function GetGrowthRate(ByVal RateIndex As Integer) As GrowthRate
        Return m_GrowthRates(RateIndex)
    End Function

    Public Sub New()
        m_GrowthRates = New List(Of GrowthRate)
    End Sub
#End Region

End Class
