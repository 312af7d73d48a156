' Loads two rider rate tables once per process into shared DataTables, then builds a per-instance
' list of age-and-rate entries for one quote. Filter turns the indexation option and age range
' into a row filter. It picks one rate column from claim end age, deferred period and smoker
' status, multiplies each value by an occupational-group factor and appends the result through
' Add. Item and Count read that list until the next Filter replaces it. Load must run before
' Filter, because Filter selects from the shared tables.
Imports System.Data.OleDb
Imports System.Collections.Generic
Imports SyraNor.Quotes.DataAccess

Namespace BU

Public Class Rates

    ''' <summary>
    ''' Public and shared: once any instance has loaded, every later Load in the process does
    ''' nothing unless this is set back to False.
    ''' </summary>
    Public Shared AreLoaded As Boolean = False
    Private Shared RurupRates As DataTable
    Private Shared nonRurupRates As DataTable
    ''' <summary>
    ''' Appends a new Rate holding the given values to the Rates list and returns it.
    ''' </summary>
    Public Function Add(ByVal Rate As Decimal, ByVal Age As Integer) As Rate
        Dim objNewMember As Rate
        objNewMember = New Rate
        objNewMember.Rate = Rate
        objNewMember.Age = Age
        Rates.Add(objNewMember)
        Add = objNewMember
        objNewMember = Nothing
    End Function


    Public Function Load(ByVal objDataAccess As OleDbConnection) As Decimal
        If Not AreLoaded Then
            RurupRates = New DataTable
            nonRurupRates = New DataTable
            RurupRates.Clear()
            Dim sSQL As String = "SELECT * FROM  [GNR_BU_Rider]"
            RurupRates = OleDbUtils.ExecuteTable(objDataAccess, sSQL)

            nonRurupRates.Clear()
            sSQL = "SELECT * FROM  [BU_Rider]"
            nonRurupRates = OleDbUtils.ExecuteTable(objDataAccess, sSQL)
            AreLoaded = True
        End If

    End Function
    ''' <summary>
    ''' The table test is an exact string match: only "BU_Rider", the default, uses the BU_Rider
    ''' rows with GetAdjustmentFactor, and any other name uses the GNR_BU_Rider rows with
    ''' GetRurupAdjustmentFactor. Example: a column value of 1.2 for Group3 is stored as 1.2 × 1.3 =
    ''' 1.56.
    ''' </summary>
    Public Function Filter(ByVal OccupationalClass As BUOccupationalGroup, ByVal DeferredPeriod As DeferredPeriod, ByVal PostClaimEscalation As PostClaimEscalation, _
                           ByVal IsNonSmoker As Boolean, ByVal StartAge As Integer, ByVal EndAge As Integer, ByVal ClaimEndAge As Integer, Optional ByVal Tablename As String = "BU_Rider") As Decimal
        Dim sFilterExpression As String = FilterExpression(PostClaimEscalation, StartAge, EndAge)
        Dim ColumnName As String = getColumnName(DeferredPeriod, IsNonSmoker, ClaimEndAge)
       
        Dim dfactor As Decimal
        Dim drRates As DataRow()
        ' Cleared first so the list holds only this call's rows; with no matching rows it stays
        ' empty.
        Rates.Clear()
        If Tablename = "BU_Rider" Then
            dfactor = GetAdjustmentFactor(OccupationalClass)
            drRates = nonRurupRates.Select(sFilterExpression)
        Else
            dfactor = GetRurupAdjustmentFactor(OccupationalClass)
            drRates = RurupRates.Select(sFilterExpression)
        End If

        For Each drRate As DataRow In drRates
            Add(CDec(drRate.Item(ColumnName)) * dfactor, CInt(drRate.Item("Age")))
        Next



    End Function


    ''' <summary>
    ''' Joins claim end age, deferred period code and smoker code with underscores: 65, ThreeMonths
    ''' and a non-smoker give "65_DP3_NSM". A deferred period outside the three cases leaves the
    ''' middle part empty, as in "65__NSM".
    ''' </summary>
    Private Function getColumnName(ByVal DeferredPeriod As DeferredPeriod, ByVal IsNonSmoker As Boolean, ByVal ClaimEndAge As Integer) As String
        Dim DeferredPeriodString As String = String.Empty
        Dim SmokerStatus As String = String.Empty

        Select Case DeferredPeriod
            Case DeferredPeriod.None
                DeferredPeriodString = "DP0"
            Case DeferredPeriod.ThreeMonths
                DeferredPeriodString = "DP3"
            Case DeferredPeriod.SixMonths
                DeferredPeriodString = "DP6"
        End Select

        If IsNonSmoker Then
            SmokerStatus = "NSM"
        Else
            SmokerStatus = "SM"
        End If

        Return ClaimEndAge.ToString + "_" + DeferredPeriodString + "_" + SmokerStatus
    End Function

    ''' <summary>
    ''' The lower age bound is exclusive and the upper inclusive: ThreePercent, StartAge 30 and
    ''' EndAge 67 select rows with Indexation 'INC3' and ages 31 to 67.
    ''' </summary>
    Private Function FilterExpression(ByVal PostClaimEscalation As PostClaimEscalation, ByVal StartAge As Integer, ByVal EndAge As Integer) As String
        Dim PostClaimEscalationString As String = String.Empty
        Select Case PostClaimEscalation
            Case PostClaimEscalation.None
                PostClaimEscalationString = "Indexation = 'LEV'"

            Case PostClaimEscalation.ThreePercent
                PostClaimEscalationString = "Indexation = 'INC3'"

            Case PostClaimEscalation.OnePercent
                PostClaimEscalationString = "Indexation = 'INC1'"

        End Select
        Return PostClaimEscalationString + " AND Age  > " + StartAge.ToString + " AND age <=" + EndAge.ToString
    End Function

    ''' <summary>
    ''' Factors for the GNR_BU_Rider rows; they equal GetAdjustmentFactor's up to Group6 and are
    ''' lower from Group7 on. An unlisted group returns the Decimal default 0, which makes every
    ''' rate 0.
    ''' </summary>
    Private Function GetRurupAdjustmentFactor(ByVal OccupationalClass As BUOccupationalGroup) As Decimal
        Select Case OccupationalClass
            Case BUOccupationalGroup.Group1
                Return 1
            Case BUOccupationalGroup.Group2
                Return 1.15
            Case BUOccupationalGroup.Group3
                Return 1.3
            Case BUOccupationalGroup.Group4
                Return 1.5
            Case BUOccupationalGroup.Group5
                Return 1.75
            Case BUOccupationalGroup.Group6
                Return 2
            Case BUOccupationalGroup.Group7
                Return 2.25
            Case BUOccupationalGroup.Group8
                Return 2.55
            Case BUOccupationalGroup.Group9
                Return 3.4
            Case BUOccupationalGroup.Group10
                Return 5.35
        End Select
    End Function

    Private Function GetAdjustmentFactor(ByVal OccupationalClass As BUOccupationalGroup) As Decimal
        Select Case OccupationalClass
            Case BUOccupationalGroup.Group1
                Return 1
            Case BUOccupationalGroup.Group2
                Return 1.15
            Case BUOccupationalGroup.Group3
                Return 1.3
            Case BUOccupationalGroup.Group4
                Return 1.5
            Case BUOccupationalGroup.Group5
                Return 1.75
            Case BUOccupationalGroup.Group6
                Return 2
            Case BUOccupationalGroup.Group7
                Return 2.305
            Case BUOccupationalGroup.Group8
                Return 2.6
            Case BUOccupationalGroup.Group9
                Return 3.52
            Case BUOccupationalGroup.Group10
                Return 5.6
        End Select
    End Function

#Region " Class Level Vars "
    Public Rates As List(Of Rate)
#End Region

#Region " Class Overridable Functions "
    Public Sub New()
        Rates = New List(Of Rate)
    End Sub
#End Region

#Region " Properties "
    ''' <summary>
    ''' The index is a zero-based position in Rates, not an age; read Age on the returned entry to
    ''' know which age it is.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vntIndexKey As Integer) As Rate
        Get
            Return Rates(vntIndexKey)
        End Get
    End Property
#End Region

#Region "Properties"
    Public ReadOnly Property Count() As Integer
        Get
            Count = Rates.Count
        End Get
    End Property
#End Region

End Class
End Namespace
