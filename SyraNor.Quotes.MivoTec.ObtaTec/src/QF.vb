' Reads DeathBenefitRatesQ rows for product group 6 into a table shared by all instances. Filter
' then copies one smoker status's rates, from a starting age upward, into m_dQrates, and the
' default Qrates property reads or overwrites them by position. Load must run before Filter.
Imports System.Data
Imports System.Data.OleDb
Imports SyraNor.Quotes.DataAccess
Public Class QF
#Region " Class Level Vars "
    Private m_dQrates() As Double
    Private Shared dtRates As DataTable
#End Region

#Region " Class Overridable Functions "
    Public Sub New()

    End Sub
#End Region

#Region " Properties "
    ''' <summary>
    ''' The index is a position counted from the filtered start age, not an age: after Filter(40,
    ''' …), Qrates(0) is the first row at age 40 or above.
    ''' </summary>
    Default Public Property Qrates(ByVal iyear As Integer) As Double
        Get
            Return m_dQrates(iyear)
        End Get
        Set(ByVal Value As Double)
            m_dQrates(iyear) = Value
        End Set
    End Property
#End Region

#Region "Properties"
    ReadOnly Property Count() As Integer
        Get
            Count = UBound(m_dQrates) + 1
        End Get
    End Property
#End Region


#Region "Methods"
    Friend Sub Load(ByVal objDataAccess As System.Data.OleDb.OleDbConnection)
        dtRates = New DataTable
        Dim sSQL As String = "SELECT Rate ,Age, SmokerStatus FROM  DeathBenefitRatesQ " + _
                             "WHERE ProductGroup = " & mConstDefs.FENTATIA_PENSION
        dtRates = OleDbUtils.ExecuteTable(objDataAccess, sSQL)
    End Sub

    Friend Sub Filter(ByVal Age As Integer, ByVal Smoker As ClsRdRates.eSmokerStatus)
        Dim drRates As DataRow()

        Dim sFilterExp As String = "SmokerStatus=" & Smoker & " and Age >= " & Age

        Dim iIndex As Integer

        Dim sSortExp As String = " AGE ASC"
        drRates = (dtRates.Select(sFilterExp, sSortExp))
        ReDim m_dQrates(drRates.Count - 1)

        For Each drRate As DataRow In drRates

            m_dQrates(iIndex) = OleDbUtils.ReadAsDouble(drRate("rate"))
            iIndex = iIndex + 1
        Next
        Return
    End Sub

#End Region
End Class
