' Reads RateCISA rows for product group 6 (FENTATIA_PENSION) into a table shared by all instances.
' Per instance, Filter then copies the rates for one smoker status, from a starting age upward,
' into CISARate. Load must run before Filter, and Count reads the array that Filter built.
Imports System.Data
Imports System.Data.OleDb
Imports SyraNor.Quotes.DataAccess

Public Class CISA

#Region " Class Level Vars "
    Public CISARate() As Double
    Private Shared CIrates As DataTable
#End Region

#Region " Class Overridable Functions "
    Public Sub New()

    End Sub
#End Region

#Region " Methods "
    Friend Sub Load(ByVal objDataAccess As OleDbConnection)
        Dim sSQL As String = "SELECT SmokerStatus, Rate, Age FROM RateCISA WHERE ProductGroup =  " & _
                             mConstDefs.FENTATIA_PENSION

        CIrates = OleDbUtils.ExecuteTable(objDataAccess, sSQL)
    End Sub
#End Region

#Region "Properties"
    ReadOnly Property Count() As Integer
        Get
            Count = UBound(CISARate) + 1
        End Get
    End Property
#End Region

#Region "Methods"
    ''' <summary>
    ''' CISARate(0) holds the rate at the lowest matching age, which is Age itself if that row
    ''' exists; with no matching rows the array is empty and Count is 0.
    ''' </summary>
    Public Sub Filter(ByVal Age As Integer, ByVal eSmokerStatus As ClsRdRates.eSmokerStatus)
        Dim drCIRates() As DataRow

        Dim iIndex As Integer = 0
        Dim sFilterExp As String = "SmokerStatus=" & CInt(eSmokerStatus) & " and Age >= " & Age
        Dim sSortExp As String = " AGE ASC"
        drCIRates = CIrates.Select(sFilterExp, sSortExp)

        ReDim CISARate(drCIRates.Count - 1)
        For Each drCIRate As DataRow In drCIRates

            CISARate(iIndex) = CDbl(drCIRate.Item("rate"))
            iIndex = iIndex + 1
        Next

    End Sub

#End Region
End Class
