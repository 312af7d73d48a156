' Loads two rider rate tables through an OleDb connection into shared DataTables, then turns
' selected rows into a list of Rate objects adjusted for occupational group. Load runs its queries
' only once per process, guarded by the shared AreLoaded flag, so every Rates instance reads the
' same tables. Filter must come after Load: it builds a row filter from indexation code and age
' range, picks a rate column from claim end age and smoker status, scales each rate by a group
' factor and refills the per-instance Rates list.
Imports System.Data.OleDb
Imports SyraNor.Quotes.DataAccess

Namespace WOP

''' <summary>
''' Groups 1 to 6 match both factor tables; the trailing numbers for groups 8 to 10 match
''' GetRurupAdjustmentFactor, not GetAdjustmentFactor.
''' </summary>
Public Enum OccupationalGroup
    Group1 = 1  ' 1.00
    Group2 = 2  ' 1.15
    Group3 = 3  ' 1.30
    Group4 = 4	' 1.50
    Group5 = 5	' 1.75
    Group6 = 6	' 2.00
    Group7 = 7
    Group8 = 8	' 2.55 (RURUP)
    Group9 = 9	' 3.40 (RURUP)
    Group10 = 10 ' 5.35 (RURUP)
End Enum

''' <summary>
''' FilterExpression maps each value to a stored code, for example BBGPercent (2) to INCBBG and
''' FivePercent (4) to INC5, so the numeric value is not the percentage.
''' </summary>
Public Enum Indexation
    None = 0
    OnePercent = 1
    BBGPercent = 2
    ThreePercent = 3
    FivePercent = 4
    SevenPercent = 5
    TenPercent = 6
End Enum

Public Enum DeferredPeriod
    None = 0
    ThreeMonths = 1
    SixMonths = 2
End Enum
Public Class Rates

    ''' <summary>
    ''' Holds only the rows produced by the most recent Filter call on this instance.
    ''' </summary>
    Public Rates As New List(Of Rate)
    ''' <summary>
    ''' Shared by all instances and filled only by Load, so a second Load on any instance keeps the
    ''' first tables.
    ''' </summary>
    Private Shared RurupRates As DataTable
    Private Shared NonRurupRates As DataTable

    ''' <summary>
    ''' Wraps one rate and age in a Rate, appends it to Rates and returns the same object.
    ''' </summary>
    Public Function Add(ByVal Rate As Decimal, ByVal Age As Integer) As Rate
        Dim objrate As New Rate
        objrate.Rate = Rate
        objrate.Age = Age

        Rates.Add(objrate)
        Add = objrate
        objrate = Nothing

    End Function

    ''' <summary>
    ''' Setting this back to False makes the next Load query the database again.
    ''' </summary>
    Public Shared AreLoaded As Boolean = False
    Public Function Load(ByVal objDataAccess As OleDbConnection) As Decimal

        If AreLoaded = False Then
            RurupRates = New DataTable
            NonRurupRates = New DataTable
            RurupRates.Clear()
            Dim Select_Statement As String = _
            "SELECT * FROM  [GNR_WOP_Rider]"

            ' All columns are read so Filter can later look up Indexation, Age and the age/smoker
            ' rate columns by name.
            RurupRates = OleDbUtils.ExecuteTable(objDataAccess, Select_Statement)
            NonRurupRates.Clear()
            Select_Statement = _
                        "SELECT * FROM  [WOP_Rider]"
            NonRurupRates = OleDbUtils.ExecuteTable(objDataAccess, Select_Statement)
            ' Set only after both queries return, so an exception from either query leaves it
            ' False and the next call retries.
            AreLoaded = True
        End If

    End Function

    ''' <summary>
    ''' Example: Group3, ThreePercent, non-smoker, StartAge 30, EndAge 33, ClaimEndAge 60 gives the
    ''' filter Indexation = 'INC3' AND Age &gt; 30 AND age &lt;=33 and column 60_NSM; rows for ages
    ''' 31 to 33 are added with each rate times 1.3.
    ''' </summary>
    Public Function Filter(ByVal OccupationalClass As OccupationalGroup,
                           ByVal WOP_Indexation As Indexation,
                           ByVal IsNonSmoker As Boolean, ByVal StartAge As Integer,
                           ByVal EndAge As Integer, ByVal ClaimEndAge As Integer,
                           Optional ByVal Tablename As String = "WOP_Rider") As Decimal
        Dim adjFactor As Decimal
        Dim LFilterExpression As String = FilterExpression(WOP_Indexation, StartAge, EndAge)
        Dim LColumnNameExpression As String = getColumnName(IsNonSmoker, ClaimEndAge)


        Rates.Clear()


        adjFactor = 0D


        ' Only the exact name WOP_Rider uses NonRurupRates with GetAdjustmentFactor; any other
        ' name, including GNR_WOP_Rider, uses RurupRates with GetRurupAdjustmentFactor.
        If Tablename = "WOP_Rider" Then
            adjFactor = GetAdjustmentFactor(OccupationalClass)
            Dim RatesWOP() As DataRow =
            NonRurupRates.Select(LFilterExpression)


            For Each row As DataRow In RatesWOP
                With row
                    ' CDec fails on a DBNull cell, so every matching row needs a value in the
                    ' chosen column.
                    Add(CDec(.Item(LColumnNameExpression)) * adjFactor, CInt(.Item("Age")))
                End With
            Next
        Else
            adjFactor = GetRurupAdjustmentFactor(OccupationalClass)
            Dim RatesRURUP() As DataRow =
                   RurupRates.Select(LFilterExpression)


            For Each row As DataRow In RatesRURUP

                With row
                    Add(CDec(.Item(LColumnNameExpression)) * adjFactor, CInt(.Item("Age")))
                End With
            Next
        End If
    End Function
    ''' <summary>
    ''' A value outside Group1 to Group10 leaves the factor at 0, which turns every added rate into
    ''' 0.
    ''' </summary>
    Private Function GetAdjustmentFactor(ByVal OccupationalClass As OccupationalGroup) As Decimal
        Dim adjFactor As Decimal

        Select Case OccupationalClass
            Case OccupationalGroup.Group1
                adjFactor = 1D
            Case OccupationalGroup.Group2
                adjFactor = 1.15D
            Case OccupationalGroup.Group3
                adjFactor = 1.3D
            Case OccupationalGroup.Group4
                adjFactor = 1.5D
            Case OccupationalGroup.Group5
                adjFactor = 1.75D
            Case OccupationalGroup.Group6
                adjFactor = 2D
            Case OccupationalGroup.Group7
                adjFactor = 2.305D
            Case OccupationalGroup.Group8
                adjFactor = 2.6D
            Case OccupationalGroup.Group9
                adjFactor = 3.52D
            Case OccupationalGroup.Group10
                adjFactor = 5.6D

        End Select
        Return adjFactor

    End Function

    ''' <summary>
    ''' Same as GetAdjustmentFactor for Group1 to Group6, but lower from Group7 on, for example 5.35
    ''' instead of 5.6 for Group10.
    ''' </summary>
    Private Function GetRurupAdjustmentFactor(ByVal OccupationalClass As OccupationalGroup) As Decimal
        Dim adjFactor As Decimal

        Select Case OccupationalClass
            Case OccupationalGroup.Group1
                adjFactor = 1D
            Case OccupationalGroup.Group2
                adjFactor = 1.15D
            Case OccupationalGroup.Group3
                adjFactor = 1.3D
            Case OccupationalGroup.Group4
                adjFactor = 1.5D
            Case OccupationalGroup.Group5
                adjFactor = 1.75D
            Case OccupationalGroup.Group6
                adjFactor = 2D
            Case OccupationalGroup.Group7
                adjFactor = 2.25D
            Case OccupationalGroup.Group8
                adjFactor = 2.55D
            Case OccupationalGroup.Group9
                adjFactor = 3.4D
            Case OccupationalGroup.Group10
                adjFactor = 5.35D

        End Select
        Return adjFactor

    End Function


    ''' <summary>
    ''' Example: ClaimEndAge 65 and a smoker give 65_SM; the name must exist as a column or the row
    ''' lookup in Filter throws.
    ''' </summary>
    Private Function getColumnName(ByVal IsNonSmoker As Boolean, ByVal ClaimEndAge As Integer) As String
        Dim ColumnName As String = String.Empty
        Dim IsNonSmoker_Char As String = String.Empty

        If IsNonSmoker Then
            IsNonSmoker_Char = "NSM"
        Else
            IsNonSmoker_Char = "SM"

        End If
        getColumnName = ClaimEndAge.ToString & "_" & IsNonSmoker_Char
    End Function

    ''' <summary>
    ''' The age range is open at StartAge and closed at EndAge, so consecutive calls with ranges 30
    ''' to 33 and 33 to 36 never return the same age twice.
    ''' </summary>
    Private Function FilterExpression(ByVal WOP_Indexation As Indexation,
                                      ByVal StartAge As Integer,
                                      ByVal EndAge As Integer) As String

        Dim WOP_Indexation_Expression As String = String.Empty

        ' An Indexation value outside these cases leaves the condition empty, so the expression
        ' would begin with AND.
        Select Case WOP_Indexation
            Case Indexation.None
                WOP_Indexation_Expression = "Indexation = 'LEV'"
            Case Indexation.OnePercent
                WOP_Indexation_Expression = "Indexation = 'INC1'"
            Case Indexation.ThreePercent
                WOP_Indexation_Expression = "Indexation = 'INC3'"
            Case Indexation.FivePercent
                WOP_Indexation_Expression = "Indexation = 'INC5'"
            Case Indexation.SevenPercent
                WOP_Indexation_Expression = "Indexation = 'INC7'"
            Case Indexation.TenPercent
                WOP_Indexation_Expression = "Indexation = 'INC10'"
            Case Indexation.BBGPercent
                WOP_Indexation_Expression = "Indexation = 'INCBBG'"

        End Select

        FilterExpression = WOP_Indexation_Expression & " AND Age  > " & StartAge.ToString & _
                           " AND age <=" & EndAge.ToString

    End Function

End Class
End Namespace
