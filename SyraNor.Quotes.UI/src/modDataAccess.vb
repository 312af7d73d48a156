' Wraps the stored procedures behind brokers, scheme types and plan types. Each query pairs a
' private builder, which uses CommandHelper to make the SqlCommand, with a Friend function that
' runs it through DataAccessLayer. Brokers are fetched by handing SelectBrokers to DataAccessLayer
' as a delegate. Scheme types and plan types run on DataAccessLayer's shared connection and
' transaction, and their rows are turned into objects by populators.
Option Explicit On
Option Strict On

Imports SyraNor.Quotes.TalriLia
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Plans
Imports SyraNor.Quotes.QuariNia.Schemes
Imports SyraNor.Quotes.TalriLia.Utilities

Module modDataAccess

    Private Function CreateSelectBroker(connection As SqlClient.SqlConnection, transaction As SqlClient.SqlTransaction, brokerId As Integer) As SqlClient.SqlCommand
        Return CommandHelper.BuildCommand(connection, transaction, "sp_SelectBroker", _
                                          New SqlClient.SqlParameter("@Broker_Id", brokerId))
    End Function

    Friend Function SelectBroker(connection As SqlClient.SqlConnection, transaction As SqlClient.SqlTransaction, brokerId As Integer) As DataTable
        ' The dictionary stays empty, since the id already travels as a SqlParameter on the
        ' command.
        Dim sprocParams As New Dictionary(Of String, String)
        Dim sprocCommand As SqlClient.SqlCommand = CreateSelectBroker(connection, transaction, brokerId)
        Return DataAccessLayer.PerformSelect(sprocCommand, sprocParams)
    End Function

    ''' <summary>
    ''' Calls sp_SelectBrokers
    ''' </summary>
    ''' <returns>The result of the database call</returns>
    Friend Function SelectBrokers(connection As SqlClient.SqlConnection, transaction As SqlClient.SqlTransaction) As DataTable
        Dim sprocParams As New Dictionary(Of String, String)
        Dim sprocCommand As SqlClient.SqlCommand = CreateSelectBrokers(connection, transaction)
        Return DataAccessLayer.PerformSelect(sprocCommand, sprocParams)
    End Function
    Private Function CreateSelectBrokers(connection As SqlClient.SqlConnection, transaction As SqlClient.SqlTransaction) As SqlClient.SqlCommand
        ' sp_SelectBrokers takes no arguments; a default-constructed parameter is passed where
        ' BuildCommand expects one.
        Return CommandHelper.BuildCommand(connection, transaction, "sp_SelectBrokers", New SqlClient.SqlParameter())
    End Function

    Friend Function BrokersGet() As List(Of Broker)
        ' SelectBrokers is passed as a delegate rather than called here, so it runs with whatever
        ' connection and transaction DataAccessLayer.BrokersGet supplies. Its rows are mapped by
        ' BrokerPopulator.
        Return DataAccessLayer.BrokersGet(New TransactionHelper(), New BrokerPopulator(), AddressOf SelectBrokers)
    End Function

    Private Function CreateSelectSchemeTypesNotGroup(connection As SqlClient.SqlConnection, transaction As SqlClient.SqlTransaction) As SqlClient.SqlCommand
        Return CommandHelper.BuildCommand(connection, transaction, "sp_SelectSchemeTypesNotGroup", New SqlClient.SqlParameter())
    End Function

    ''' <summary>
    ''' Selects all the scheme types excluding group
    ''' </summary>
    ''' <returns>List of Scheme types excluding group</returns>
    Friend Function SchemeTypesNotGroup() As List(Of SchemeType)
        Dim list As List(Of SchemeType)
        Dim selectCommand As SqlClient.SqlCommand
        Dim dt As DataTable
        Dim populator As New SchemeTypePopulator()

        list = New List(Of SchemeType)()

        ' Uses the shared connection and transaction held by DataAccessLayer rather than opening
        ' its own.
        selectCommand = CreateSelectSchemeTypesNotGroup(DataAccessLayer.Connection, DataAccessLayer.Transaction)
        dt = DataAccessLayer.PerformSelect(selectCommand)

        ' When no rows come back, the empty list created above is returned, never Nothing.
        If HasRows(dt) Then
            list = populator.PopulateAll(dt)
        End If

        Return list
    End Function

    Private Function CreateSelectPlanTypes(connection As SqlClient.SqlConnection, transaction As SqlClient.SqlTransaction) As SqlClient.SqlCommand
        Return CommandHelper.BuildCommand(connection, transaction, "sp_SelectPlanTypes", New SqlClient.SqlParameter())
    End Function

    ''' <summary>
    ''' Returns all the plan types
    ''' </summary>
    ''' <returns>list of plan types</returns>
    Friend Function PlanTypes() As List(Of PlanType)
        Dim list As List(Of PlanType)
        Dim selectCommand As SqlClient.SqlCommand
        Dim dt As DataTable
        Dim populator As New PlanTypePopulator()

        list = New List(Of PlanType)()

        ' Follows the same pattern as SchemeTypesNotGroup: shared connection, and an empty list
        ' when there are no rows.
        selectCommand = CreateSelectPlanTypes(DataAccessLayer.Connection, DataAccessLayer.Transaction)
        dt = DataAccessLayer.PerformSelect(selectCommand)

        If HasRows(dt) Then
            list = populator.PopulateAll(dt)
        End If

        Return list
    End Function
End Module
