' Reads RateDisBen rows for product group 6 into a table shared by all instances. Filter then
' appends to DisBenRates the rates for one smoker status, from a starting age upward, in ascending
' age order.
Imports System.Data
Imports System.Collections.Generic
Imports System.Data.OleDb
Imports SyraNor.Quotes.DataAccess

Public Class DisBen
#Region " Class Level Vars "
    Public DisBenRates As New List(Of Double)
    Private Shared dtDisabilityRates As DataTable
#End Region

#Region " Methods "
    Friend Sub Load(ByVal objDataAccess As OleDbConnection)
        dtDisabilityRates = New DataTable
        Dim sSQL As String = "SELECT  SmokerStatus, Age, Rate  FROM RateDisBen " + _
                          "WHERE ProductGroup=" & mConstDefs.FENTATIA_PENSION
        dtDisabilityRates = OleDbUtils.ExecuteTable(objDataAccess, sSQL)
    End Sub

#End Region

    Friend Sub Filter(ByVal Age As Integer, ByVal Smoker As ClsRdRates.eSmokerStatus)
        Dim drDisRates As DataRow()
        ' The enum concatenates as its number, 0 or 1, matching the numeric SmokerStatus column.
        Dim sFilterExp As String = "SmokerStatus=" & Smoker & " and Age >= " & Age
        Dim sSortExp As String = " AGE ASC"
        drDisRates = (dtDisabilityRates.Select(sFilterExp, sSortExp))
        For Each drDisRate As DataRow In drDisRates

            DisBenRates.Add(OleDbUtils.ReadAsDouble(drDisRate("Rate")))
        Next
    End Sub

End Class
