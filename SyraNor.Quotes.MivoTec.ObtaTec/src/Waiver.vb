' Loads waiver rates for product group 6 from the RateWaiver table into a shared DataTable once,
' then ReadWaiverRates selects rows at or above a client's next age. For each selected row it
' builds a ClsRateWaiver item and copies either its indexed or its level rate into an array,
' chosen by the escalation argument. Load must run before ReadWaiverRates, and the default indexer
' and Count then read the results of the last read.
Imports System.Data.OleDb
Imports SyraNor.Quotes.DataAccess

Public Class Waiver

    Private LWaiverItems As New List(Of ClsRateWaiver)
    ''' <summary>
    ''' Parallel to LWaiverItems after ReadWaiverRates: element i holds the rate chosen for item i.
    ''' </summary>
    Private m_dRatesWaiver() As Double

    Public Sub ReadWaiverRates(ByRef iClientNextAge As Integer, ByRef dEscalation As Double)
        Dim iItem As Integer
        Dim dRate As Double

        Dim iProductGroup As Integer = 6

        Filter(iProductGroup, iClientNextAge)

        ' When no row matches, the upper bound becomes -1 and the array is empty.
        ReDim Preserve m_dRatesWaiver(LWaiverItems.Count - 1)

        For iItem = 0 To LWaiverItems.Count - 1

            ' Any positive escalation selects indexed rates; zero or negative selects level rates.
            If dEscalation > 0.0 Then
                dRate = LWaiverItems(iItem).IndexedRate
            Else
                dRate = LWaiverItems(iItem).LevelRate
            End If

            m_dRatesWaiver(iItem) = dRate
        Next

    End Sub
    ''' <summary>
    ''' Shared by all instances; replaced by the query result on the first Load.
    ''' </summary>
    Private Shared dtWOPrates As New DataTable
    Private Sub Filter(ByRef iProductGroup As Integer, ByRef iAge As Integer)

        LWaiverItems.Clear()
        ' Example: iAge 40 keeps rows for age 40 and every older age.
        Dim sExpr As String = "Age >= " & iAge
        Dim dtRows() As DataRow =
       dtWOPrates.Select(sExpr)

        For Each row As DataRow In dtRows
            With row
                Add(CDbl(.Item("IndexedRate")), CDbl(.Item("LevelRate")), CDbl(.Item("Age")), CDbl(.Item("ProductGroup")))

            End With

        Next
    End Sub


    Public Shared AreLoaded As Boolean = False
    Public Sub Load(ByRef objDataAccess As OleDbConnection)

        If AreLoaded = False Then
            LWaiverItems.Clear()
            Dim strsqlcmd As String = _
             "SELECT IndexedRate, LevelRate, Age,ProductGroup " & _
             "FROM  RateWaiver  " & _
             "WHERE  ProductGroup = 6"

            dtWOPrates = OleDbUtils.ExecuteTable(objDataAccess, strsqlcmd)
            ' Set only after the query returns, so a failed query lets the next Load retry.
            AreLoaded = True
        End If
    End Sub

    ''' <summary>
    ''' Wraps one row's values in a ClsRateWaiver, appends it to LWaiverItems and returns it.
    ''' </summary>
    Public Function Add(ByRef IndexedRate As Double, ByRef LevelRate As Double, ByRef Age As Double, ByRef ProductGroup As Double) As ClsRateWaiver
        Dim objRateItem As New ClsRateWaiver

        objRateItem.IndexedRate = IndexedRate
        objRateItem.LevelRate = LevelRate
        objRateItem.Age = Age
        objRateItem.ProductGroup = ProductGroup

        LWaiverItems.Add(objRateItem)
        Add = objRateItem
        objRateItem = Nothing

    End Function
    Public ReadOnly Property Count() As Integer
        Get
            Count = LWaiverItems.Count
        End Get
    End Property
    ''' <summary>
    ''' The index must lie between 0 and Count - 1 after ReadWaiverRates; before the first read the
    ''' array is not allocated.
    ''' </summary>
    Default Public Property RatesWaiver(ByVal index As Integer) As Double

        Get
            RatesWaiver = m_dRatesWaiver(index)
        End Get
        Set(ByVal value As Double)
            m_dRatesWaiver(index) = value
        End Set
    End Property
    Private Sub Initialize()
    End Sub
    Public Sub New()
        MyBase.New()
        Initialize()
    End Sub

End Class
