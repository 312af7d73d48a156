' Loads a saved BUS quote by its quote reference. The matching row fills a new BUS_Input, then the
' reader and connection are closed, and QuoteRefGet and ClientsGet add the remaining quote details
' and the two clients. When no row matches, it returns Nothing and skips those follow-up loads.
Imports System.Data.OleDb
Imports SyraNor.Quotes.QuariNia

Imports SyraNor.Quotes.QuariNia.Client
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Products
Imports SyraNor.Quotes.QuariNia.Products.BUS
Imports SyraNor.Quotes.QuariNia.Products.Common
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.DataAccess
Imports SyraNor.Quotes.DataAccess.OleDbUtils
Imports SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods


Partial Module modDataAccess
#Region "BUS Products Get Parameters From DB"

    Public Function BUS_QuoteGet(ByVal quoteId As Integer) As BUS_Input
        Dim returnValue As BUS_Input = Nothing
        Dim dataReader As OleDbDataReader = ExecuteReader(DataConn, "SELECT * FROM [BUS] WHERE QuoteRef = " & quoteId.ToString)

        ' Only the first row read is used; any further rows with the same QuoteRef are ignored.
        If dataReader.HasRows AndAlso dataReader.Read Then
            returnValue = New BUS_Input

            With returnValue
                .CalculationBasis.SetValue(ReadAsInt32(dataReader("CalculationBasis")))
                .CalculationBasisAmount = ReadAsDecimal(dataReader("CalculationBasisAmount"))
                .PremiumFrequency.SetValue(ReadAsInt32(dataReader("PremiumFrequency")))
                ' The RetirementAge column supplies ClaimEndAge.
                .ClaimEndAge = ReadAsInt32(dataReader("RetirementAge"))
                .DeferredPeriod.SetValue(ReadAsInt32(dataReader("DeferredPeriod")))
                .PostClaimEscalation.SetValue(ReadAsInt32(dataReader("PostClaimEscalation")))
                .PreClaimIndexation.SetValue(ReadAsInt32(dataReader("PreClaimIndexation")))
                .BrokerCommissionCode.SetValue(ReadAsInt32(dataReader("BrokerCommissionCode")))
                .LoadingPercent = ReadAsNullableInt32(dataReader("LoadingPercent"))
                .LoadingPerMilleAdd = ReadAsNullableInt32(dataReader("LoadingPerMilleAdd"))
            End With
        End If

        ' The reader and connection are closed whether or not a row was found, before the
        ' follow-up loads below.
        dataReader.Close()
        DataConn.Close()

        If Not returnValue Is Nothing Then
            QuoteRefGet(quoteId, returnValue)

            ' If fewer than two clients come back, the index lookups below throw.
            Dim clients As List(Of Contacts.Client) = ClientsGet(returnValue.ClientId)

            'This assumes they are in a specific order in the DB
            returnValue.PolicyOwner = clients(0)
            returnValue.LifeAssured = clients(1)
            returnValue.LifeAssured.IsOccupationDetailsRequired = True
        End If

        Return returnValue
    End Function

    ''' <summary>
    ''' Maps a stored integer to CommissionOptions. Any value the enum does not define falls back to
    ''' NoUplift instead of producing an undefined enum value.
    ''' </summary>
    Private Function ConvertCommissionNumberToCommissionType(ByVal commissionValue As Integer) As CommissionOptions
        If Not [Enum].IsDefined(GetType(CommissionOptions), commissionValue) Then
            Return CommissionOptions.NoUplift
        Else
            Return DirectCast(commissionValue, CommissionOptions)
        End If
    End Function

#End Region

End Module
