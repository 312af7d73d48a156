' Reads every SKV_Rates row once per process into a shared array of ClsRateSKV, one entry per age,
' and exposes them through a default property indexed by age. The areLoaded flag and the array are
' both shared, so all instances see the same rates after the first Load.
Imports System.Data.OleDb
Imports SyraNor.Quotes.DataAccess

Public Class SKVRates

#Region "Private variables"
    Private Shared objSKVRate() As ClsRateSKV
    Private Shared areLoaded As Boolean = False
#End Region

#Region "Properties"
    ReadOnly Property Count() As Integer
        Get
            Return UBound(objSKVRate) + 1
        End Get
    End Property
    ''' <summary>
    ''' Returns Nothing for an age that had no row, and throws IndexOutOfRangeException for an age
    ''' outside 0 to Count − 1.
    ''' </summary>
    Default ReadOnly Property SKVRates(ByVal Age As Integer) As ClsRateSKV
        Get
            Return objSKVRate(Age)
        End Get
    End Property
#End Region

#Region "Methods "
    Public Sub Load(ByVal DataAccess As OleDbConnection)
        If Not areLoaded Then
            Dim dtSKVRates As DataTable
            Dim sSQL As String
            Dim drSKVRate As DataRow

            dtSKVRates = New DataTable

            sSQL = " SELECT *  FROM SKV_Rates " + _
                   "ORDER BY AGE ASC"

            dtSKVRates = OleDbUtils.ExecuteTable(DataAccess, sSQL)

            ' Sized to the row count but indexed by each row's age, so the ages must lie in 0 to
            ' row count − 1; for example, 100 rows for ages 0 to 99.
            ReDim objSKVRate(dtSKVRates.Rows.Count - 1)

            For Each drSKVRate In dtSKVRates.Rows
                objSKVRate(drSKVRate("age")) = New ClsRateSKV

                With objSKVRate(drSKVRate("age"))
                    .Accelerated_NonSmoker_LLDB_Rate = drSKVRate("Accelerated_LLDB_Non_Smoker")
                    .Accelerated_Smoker_LLDB_Rate = drSKVRate("Accelerated_LLDB_Smoker")
                    .Accelerated_NonSmoker_Rate = drSKVRate("Accelerated_Non_Smoker")
                    .Accelerated_Smoker_Rate = drSKVRate("Accelerated_Smoker")
                    .CDB_Rate = drSKVRate("CDB")
                    .CI_NonSmoker_Rate = drSKVRate("CI_Non_Smoker")
                    .CI_Smoker_Rate = drSKVRate("CI_Smoker")
                    .Life_NonSmoker_Rate = drSKVRate("Life_Non_Smoker")
                    .Life_Smoker_Rate = drSKVRate("Life_Smoker")
                    .LLDB_NonSmoker_Rate = drSKVRate("LLDB_Non_Smoker")
                    .LLDB_Smoker_Rate = drSKVRate("LLDB_Smoker")
                    .WOP_Inflation = drSKVRate("WOP_With_Inflation")
                    .WOP_NonInflation = drSKVRate("WOP_Without_Inflation")

                End With
            Next
        End If

    End Sub
#End Region

End Class
