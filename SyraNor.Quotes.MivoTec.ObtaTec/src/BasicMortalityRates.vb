' Loads the basic mortality table once into a list shared by all instances, then values a monthly
' annuity for one birth cohort. CalcAnnuityFactor first calls Filter, which copies the matching
' rows into a per-instance list. It then walks that list through the default Item property and
' Count, combining monthly survival, indexation and discounting. Load must run before Add, Filter
' or CalcAnnuityFactor, because the shared list is created only there. clsAnnuityMortality holds
' one table row.
Imports System.Data.OleDb
Imports SyraNor.Quotes.DataAccess

Public Class BasicMortalityRates
    Implements System.Collections.IEnumerable

    ''' <summary>
    ''' Per-instance view of the shared rows, set only by Filter. Item, Count and GetEnumerator
    ''' therefore see the cohort of the most recent calculation and have no list before the first
    ''' one.
    ''' </summary>
    Private lAnnuityMortalityItems As List(Of clsAnnuityMortality)
    ''' <summary>
    ''' Shared by every instance; created and filled only by Load, and appended to by Add.
    ''' </summary>
    Private Shared AllItems As List(Of clsAnnuityMortality)

    ''' <summary>
    ''' Set after the first Load even when the query returned no rows; AreRatesLoaded instead checks
    ''' that rows actually exist.
    ''' </summary>
    Public Shared AreLoaded As Boolean = False


    ''' <summary>
    ''' Sums twelve monthly terms per filtered row, in list order, treating row j as policy year
    ''' j+1. Each term multiplies indexation (1 + iIndexRate)^(Year − iyear), discounting and
    ''' cumulative survival, with survival held at 1 for the first IGuarenteePeriod rows. iIntRate
    ''' is a percent while iIndexRate is a fraction. An empty filter returns 0.
    ''' </summary>
    Public Function CalcAnnuityFactor(ByRef iAge As Integer, ByRef iyear As Integer, ByRef iIntRate As Double, ByRef iTablePercent As Double, ByRef iIndexRate As Double, ByRef IGuarenteePeriod As Integer, ByRef dAdjustmentFactor As Double) As Double

        Filter(iAge, iyear)

        Dim iterm As Double = 0
        Dim dVdn As Double
        Dim dqN As Double
        Dim dpn As Double
        Dim dfactor As Double
        Dim year As Double = 0
        Dim sum As Double = 0
        Dim j As Integer

        ' Survival keeps compounding through the guarantee period, so the first month after it
        ' already reflects survival from the start year.
        Dim p As Double = 1

        For j = 0 To Me.Count - 1
            dVdn = (1 + iIndexRate) ^ (Me(j).Year - iyear)
            year = 1
            Do While year <= 12

                ' The annual rate is scaled by the table percent and cut by (1 −
                ' dAdjustmentFactor) for each year after 2010; the same annual rate serves all
                ' twelve months of the row.
                dqN = Me(j).BaseFactor * Me(j).ImprovementFactor * iTablePercent * ((1 - dAdjustmentFactor) ^ (Me(j).Year - 2010))
                ' Monthly survival is the twelfth root of annual survival: for q = 0.02,
                ' 0.98^(1/12) ≈ 0.99832, and twelve such months multiply back to 0.98.
                dpn = (1 - dqN) ^ (1 / 12)
                p = p * dpn
                ' Discounts month year of the row back to iyear: with iIntRate = 5, a row one year
                ' after iyear and month 6 gives 1.05^−1.5 ≈ 0.9294.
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
        Return sum

    End Function

    Public Sub Load(ByVal objDataAccess As OleDbConnection)
        Dim dtRateTable As System.Data.DataTable = Nothing
        Dim strSQL As String
        Dim row As DataRow


        ' The shared flag makes this a one-time load per process; later calls from any instance,
        ' with any connection, reuse the existing rows.
        If Not AreLoaded Then
            dtRateTable = New System.Data.DataTable

            AllItems = New List(Of clsAnnuityMortality)
            AllItems.Clear()

            strSQL = "SELECT  Age,Year, BaseFactor, ImprovementFactor FROM MortalityRates_Basic"
            dtRateTable = OleDbUtils.ExecuteTable(objDataAccess, strSQL)
            For Each row In dtRateTable.Rows
                ' Column values arrive as Object and are converted implicitly to the Double and
                ' Integer parameter types.
                Me.Add(row.Item("ImprovementFactor"), row.Item("BaseFactor"), row.Item("Year"), row.Item("Age"))
            Next

            AreLoaded = True
        End If


    End Sub

    Public Function Add(ByRef ImprovementFactor As Double, ByRef BaseFactor As Double, ByRef Year As Integer, ByRef Age As Integer) As clsAnnuityMortality
        Dim newCalcResult As New clsAnnuityMortality

        newCalcResult.ImprovementFactor = ImprovementFactor
        newCalcResult.BaseFactor = BaseFactor
        newCalcResult.Year = Year
        newCalcResult.Age = Age

        ' Appends to the shared list, so the new row is visible to every instance and Load must
        ' already have created the list.
        AllItems.Add(newCalcResult)

        Add = newCalcResult

        newCalcResult = Nothing
    End Function

    Public ReadOnly Property AreRatesLoaded() As Boolean
        Get
            Return (AllItems IsNot Nothing AndAlso AllItems.Count > 0)
        End Get
    End Property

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
    ''' Keeps rows on the cohort diagonal where Year − Age equals year − Age, from the start year
    ''' on. For example, Age 65 and year 2020 keep (2020, 65), (2021, 66) and so on. Rows at age 120
    ''' are dropped unless Age is 0.
    ''' </summary>
    Private Sub Filter(ByVal Age As Integer, ByVal year As Integer)
        If Age = 0 Then
            lAnnuityMortalityItems = AllItems.FindAll(Function(i) i.Year - i.Age = year - Age And i.Year >= year)
        Else
            lAnnuityMortalityItems = AllItems.FindAll(Function(i) i.Year - i.Age = year - Age And i.Year >= year And i.Age <> 120)
        End If
    End Sub
End Class

''' <summary>
''' One table row. BasicMortalityRates.Add leaves Gender at 0, while the guaranteed and projected
''' loaders set it.
''' </summary>
Public Class clsAnnuityMortality
    Private m_lAge As Integer
    Private m_lYear As Integer
    Private m_dBaseFactor As Double
    Private m_dImprovementFactor As Double
    Private _Gender As Integer

    Public Property Age() As Integer
        Get
            Age = m_lAge
        End Get
        Set(ByVal vData As Integer)
            m_lAge = vData
        End Set
    End Property
    Public Property Year() As Integer
        Get
            Year = m_lYear
        End Get
        Set(ByVal vData As Integer)
            m_lYear = vData
        End Set
    End Property
    Public Property BaseFactor() As Double
        Get
            BaseFactor = m_dBaseFactor
        End Get
        Set(ByVal vData As Double)
            m_dBaseFactor = vData
        End Set
    End Property
    Public Property ImprovementFactor() As Double
        Get
            ImprovementFactor = m_dImprovementFactor
        End Get
        Set(ByVal vData As Double)
            m_dImprovementFactor = vData
        End Set
    End Property

    Public Property Gender() As Integer
        Get
            Gender = _Gender
        End Get
        Set(ByVal value As Integer)
            _Gender = value
        End Set
    End Property
End Class
