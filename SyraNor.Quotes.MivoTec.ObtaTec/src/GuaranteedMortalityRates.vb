' Loads the guaranteed mortality table, which has a Gender column, once into a shared list and
' values a gender-blended monthly annuity. The public CalculateAnnuityFactor runs the private
' per-gender overload for male, then female. Each pass refilters the per-instance list, so
' afterwards Item and Count show the female cohort. The monthly sum matches BasicMortalityRates,
' but rows also match on gender and each result is rounded and weighted before the two are added.
' Load must run before any calculation or Add.
Imports System.Data.OleDb
Imports SyraNor.Quotes.DataAccess

Public Class GuaranteedMortalityRates
    Implements System.Collections.IEnumerable

    ''' <summary>
    ''' Replaced by each Filter call, including both gender passes of one calculation.
    ''' </summary>
    Private lAnnuityMortalityItems As List(Of clsAnnuityMortality)
    Private Shared AllItems As List(Of clsAnnuityMortality)

    Public Shared AreLoaded As Boolean = False

    ''' <summary>
    ''' Computes the same monthly sum as BasicMortalityRates.CalcAnnuityFactor over one gender's
    ''' rows, then rounds it and applies that gender's weight. An empty filter returns 0.
    ''' </summary>
    Private Function CalculateAnnuityFactor(ByRef iAge As Integer, ByRef iyear As Integer, ByRef iIntRate As Double, ByRef iTablePercent As Double, ByRef iIndexRate As Double, ByRef IGuarenteePeriod As Integer, ByRef dAdjustmentFactor As Double, ByRef igender As GenderType) As Double
        Filter(iAge, iyear, igender)


        Dim iterm As Double = 0
        Dim dVdn As Double
        Dim dqN As Double
        Dim dpn As Double
        Dim dfactor As Double
        Dim year As Double = 0
        Dim sum As Double = 0
        Dim j As Integer

        Dim p As Double = 1

        For j = 0 To Me.Count - 1
            dVdn = (1 + iIndexRate) ^ (Me(j).Year - iyear)
            year = 1
            Do While year <= 12

                dqN = Me(j).BaseFactor * Me(j).ImprovementFactor * iTablePercent * ((1 - dAdjustmentFactor) ^ (Me(j).Year - 2010))
                dpn = (1 - dqN) ^ (1 / 12)
                p = p * dpn
                iterm = (1 + iIntRate / 100) ^ (-1 * ((Me(j).Year - iyear) + year / 12))
                If j + 1 <= IGuarenteePeriod Then
                    dfactor = dVdn * 1 * iterm
                Else
                    dfactor = dVdn * p * iterm
                End If

                sum = sum + dfactor

                year = year + 1
            Loop
        Next
        ' Rounding to three places comes before weighting: a sum of 14.12345 becomes 14.123, and
        ' the male part is 14.123 × 0.55 = 7.76765.
        If igender = GenderType.Male Then
            Return Math.Round(sum, 3) * 0.55
        Else
            Return Math.Round(sum, 3) * 0.45
        End If

    End Function

    Public Function CalculateAnnuityFactor(ByRef iAge As Integer, ByRef iyear As Integer, ByRef iIntRate As Double, ByRef iTablePercent As Double, ByRef iIndexRate As Double, ByRef IGuarenteePeriod As Integer, ByRef dAdjustmentFactor As Double) As Double
        ' Because the weights add to 1, this is a weighted mean of the two gender sums: male 14
        ' and female 16 give 7.7 + 7.2 = 14.9.
        Return CalculateAnnuityFactor(iAge, iyear, iIntRate, iTablePercent, iIndexRate, IGuarenteePeriod, dAdjustmentFactor, GenderType.Male) + CalculateAnnuityFactor(iAge, iyear, iIntRate, iTablePercent, iIndexRate, IGuarenteePeriod, dAdjustmentFactor, GenderType.Female)
    End Function

    Public Sub Load(ByVal objDataAccess As OleDbConnection)
        Dim dtRateTable As System.Data.DataTable
        Dim strSQL As String
        Dim row As DataRow


        ' Shared flag, so the table is read once per process regardless of instance or connection.
        If Not AreLoaded Then
            AllItems = New List(Of clsAnnuityMortality)
            AllItems.Clear()

            strSQL = "SELECT Age,Year, BaseFactor, ImprovementFactor,Gender FROM MortalityRates_Guaranteed"
            dtRateTable = OleDbUtils.ExecuteTable(objDataAccess, strSQL)
            For Each row In dtRateTable.Rows
                ' Gender is stored as the table's integer and later compared with the GenderType
                ' value passed to Filter.
                Me.Add(row.Item("ImprovementFactor"), row.Item("BaseFactor"), row.Item("Year"), row.Item("Age"), row.Item("Gender"))
            Next

            AreLoaded = True
        End If
    End Sub

    Public Function Add(ByRef ImprovementFactor As Double, ByRef BaseFactor As Double, ByRef Year As Integer, ByRef Age As Integer, ByRef gender As Integer) As clsAnnuityMortality
        Dim newCalcResult As New clsAnnuityMortality

        newCalcResult.ImprovementFactor = ImprovementFactor
        newCalcResult.BaseFactor = BaseFactor
        newCalcResult.Year = Year
        newCalcResult.Age = Age
        newCalcResult.Gender = gender
        ' Goes into the shared list, so every instance sees it and Load must have run first.
        AllItems.Add(newCalcResult)

        Add = newCalcResult

        newCalcResult = Nothing
    End Function

    Default Public ReadOnly Property Item(ByVal vntIndexKey As Integer) As clsAnnuityMortality
        Get
            Item = lAnnuityMortalityItems(vntIndexKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Return lAnnuityMortalityItems.Count
        End Get
    End Property

    Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return lAnnuityMortalityItems.GetEnumerator
    End Function


    ''' <summary>
    ''' Same cohort diagonal and age-120 rule as BasicMortalityRates.Filter, plus a match of each
    ''' row's integer Gender against the enum value.
    ''' </summary>
    Private Sub Filter(ByVal Age As Integer, ByVal year As Integer, ByVal gender As GenderType)
        If Age = 0 Then
            lAnnuityMortalityItems = AllItems.FindAll(Function(i) i.Year - i.Age = year - Age And i.Year >= year And i.Gender = gender)
        Else
            lAnnuityMortalityItems = AllItems.FindAll(Function(i) i.Year - i.Age = year - Age And i.Year >= year And i.Gender = gender And i.Age <> 120)
        End If
    End Sub
End Class
