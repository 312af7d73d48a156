' Reads and writes broker and client records in the quotes database through the shared OleDb
' connection DataConn, and holds one schema upgrade step. Upgrade_19_20 runs all its schema and
' data changes in one transaction and writes the new version number last, so a failure leaves the
' database at its old version. BrokersGet and ClientsGet map reader columns onto Broker and Client
' objects and close DataConn when done. BrokerSave and BrokerDelete build SQL text and run it
' directly. A broker id of 0 means a broker not yet stored: BrokerSave inserts such a broker, and
' BrokerDelete points quotes at 0 when their broker is removed.
Option Strict On
Option Explicit On

Imports SyraNor.Quotes.TalriLia
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Contacts
Imports System.Text
Imports Microsoft.VisualBasic
Imports SyraNor.Quotes.QuariNia.Generation
Imports SyraNor.Quotes.DataAccess
Imports System.Data.OleDb
Imports System.Collections.Specialized

Partial Module modDataAccess
#Region " Private Methods "
    ''' <summary>
    ''' Upgrade DB to version 20.0.1
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Upgrade_19_20()
        ' The upgrade runs only when the stored version starts with "19" or "18". Any other
        ' version, including one already at 20, leaves the database untouched, so a second call
        ' does nothing. Substring(0, 2) requires the version string to have at least two
        ' characters.
        Dim currentDBVersion As String = GetQuotesDBVersionNo()
        If (currentDBVersion.Substring(0, 2) = "19" Or currentDBVersion.Substring(0, 2) = "18") Then
            ' BUBenefit is created first because the later ALTER statements add foreign keys that
            ' reference BUBenefit(ID), and those constraints cannot be added before the table
            ' exists.
            Dim sbCreateBUDTSQL As New StringBuilder()
            sbCreateBUDTSQL.Append("CREATE TABLE BUBenefit (")
            sbCreateBUDTSQL.Append("ID LONG CONSTRAINT PrimaryKey PRIMARY KEY")
            sbCreateBUDTSQL.Append(", SumAssured DOUBLE")
            sbCreateBUDTSQL.Append(", StartAge LONG")
            sbCreateBUDTSQL.Append(", EndAge LONG")
            sbCreateBUDTSQL.Append(", DeferredPeriod LONG")
            sbCreateBUDTSQL.Append(", PostClaimEscalation VARCHAR(50)")
            sbCreateBUDTSQL.Append(", PreClaimIndexation VARCHAR(50)")
            sbCreateBUDTSQL.Append(", LoadingPercent LONG")
            sbCreateBUDTSQL.Append(", LoadingPerMilleAdd LONG")
            sbCreateBUDTSQL.Append(");")

            ' The version update is built here but runs last inside the transaction, so the
            ' version changes only after every other statement has succeeded. The date is written
            ' as day/month/year text in quotes.
            Dim sbUpdateDBVersionSQL As New StringBuilder
            sbUpdateDBVersionSQL.Append("UPDATE DBVersion SET")
            sbUpdateDBVersionSQL.Append(" MAJOR = 20")
            sbUpdateDBVersionSQL.Append(", MINOR = 0")
            sbUpdateDBVersionSQL.Append(", REVISION = 1")
            sbUpdateDBVersionSQL.Append(", MODIFIED_DATE = '")
            sbUpdateDBVersionSQL.Append(Date.Today.ToString("dd/MM/yyyy"))
            sbUpdateDBVersionSQL.Append("'")

            Dim objTransaction As OleDbTransaction
            ' The connection is opened explicitly because BeginTransaction needs an open
            ' connection. Every statement below passes objTransaction, so a single commit or
            ' rollback covers all of them.
            DataConn.Open()
            objTransaction = DataConn.BeginTransaction()
            Try
                OleDbUtils.ExecuteNonQuery(DataConn, sbCreateBUDTSQL.ToString, objTransaction)
                OleDbUtils.ExecuteNonQuery(DataConn, "DROP TABLE FlexiblerRentenplan;", objTransaction)
                OleDbUtils.ExecuteNonQuery(DataConn, "DELETE * FROM GENPrivate;", objTransaction)
                ' Client rows must be deleted before the QuoteRef rows, because the subquery finds
                ' these client ids through QuoteRef. Swapping the two statements would leave those
                ' clients in place.
                OleDbUtils.ExecuteNonQuery(DataConn, "DELETE FROM Client where ClientId In (Select ClientId FROM QuoteRef WHERE ProductId=6 Or ProductId=7);", objTransaction)
                OleDbUtils.ExecuteNonQuery(DataConn, "DELETE * FROM QuoteRef where ProductId=6 Or ProductId=7;", objTransaction)
                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [GENPrivate] ADD COLUMN [BUBenefitId] LONG ;", objTransaction)
                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [GENPrivate] ADD CONSTRAINT FK_GENPrivate_BuBenefitId FOREIGN KEY (BuBenefitId) REFERENCES BUBenefit(ID);", objTransaction)
                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [GENBusiness] ADD COLUMN [BUBenefitId] LONG ;", objTransaction)
                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [GENBusiness] ADD CONSTRAINT FK_GENBusiness_BuBenefitId FOREIGN KEY (BuBenefitId) REFERENCES BUBenefit(ID);", objTransaction)
                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [GenerationBasicPlus] ADD COLUMN [BUBenefitId] LONG ;", objTransaction)
                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [GenerationBasicPlus] ADD CONSTRAINT FK_GenerationBasicPlus_GENBusiness_BuBenefitId FOREIGN KEY (BuBenefitId) REFERENCES BUBenefit(ID);", objTransaction)

                'as part of DT1877 - set new broker commission codes that will be used against brokers
                OleDbUtils.ExecuteNonQuery(DataConn, "UPDATE BUS SET BrokerCommissionCode =  Switch (BrokerCommissionCode  = 6, 1,BrokerCommissionCode  = 9, 6,BrokerCommissionCode  = 12, 9,BrokerCommissionCode  = 18, 8,BrokerCommissionCode  = 20, 4,BrokerCommissionCode  = 24, 7,BrokerCommissionCode  = 90, 3,BrokerCommissionCode  = -1, 10);", objTransaction)
                ' This update and the ones that follow apply the same Switch mapping as the BUS
                ' update above, pair by pair: 6→1, 9→6, 12→9, 18→8, 20→4, 24→7, 90→3 and -1→10.
                ' For example, a row holding 12 becomes 9. Each UPDATE evaluates every row once
                ' against its old value, so a row changed from 9 to 6 is not then changed again to
                ' 1.
                OleDbUtils.ExecuteNonQuery(DataConn, "UPDATE FlexiblerKapitalplan SET CommissionSacrifice =  Switch (CommissionSacrifice  = 6, 1,CommissionSacrifice  = 9, 6,CommissionSacrifice  = 12, 9,CommissionSacrifice  = 18, 8,CommissionSacrifice  = 20, 4,CommissionSacrifice  = 24, 7,CommissionSacrifice  = 90, 3,CommissionSacrifice  = -1, 10);", objTransaction)
                OleDbUtils.ExecuteNonQuery(DataConn, "UPDATE GarantieInvestmentRente SET CommissionSacrifice =  Switch (CommissionSacrifice  = 6, 1,CommissionSacrifice  = 9, 6,CommissionSacrifice  = 12, 9,CommissionSacrifice  = 18, 8,CommissionSacrifice  = 20, 4,CommissionSacrifice  = 24, 7,CommissionSacrifice  = 90, 3,CommissionSacrifice  = -1, 10);", objTransaction)
                OleDbUtils.ExecuteNonQuery(DataConn, "UPDATE GENBusiness SET CommissionSacrifice =  Switch (CommissionSacrifice  = 6, 1,CommissionSacrifice  = 9, 6,CommissionSacrifice  = 12, 9,CommissionSacrifice  = 18, 8,CommissionSacrifice  = 20, 4,CommissionSacrifice  = 24, 7,CommissionSacrifice  = 90, 3,CommissionSacrifice  = -1, 10);", objTransaction)
                OleDbUtils.ExecuteNonQuery(DataConn, "UPDATE GenerationBasicPlus SET CommissionSacrifice =  Switch (CommissionSacrifice  = 6, 1,CommissionSacrifice  = 9, 6,CommissionSacrifice  = 12, 9,CommissionSacrifice  = 18, 8,CommissionSacrifice  = 20, 4,CommissionSacrifice  = 24, 7,CommissionSacrifice  = 90, 3,CommissionSacrifice  = -1, 10);", objTransaction)
                OleDbUtils.ExecuteNonQuery(DataConn, "UPDATE GENPrivate SET CommissionSacrifice =  Switch (CommissionSacrifice  = 6, 1,CommissionSacrifice  = 9, 6,CommissionSacrifice  = 12, 9,CommissionSacrifice  = 18, 8,CommissionSacrifice  = 20, 4,CommissionSacrifice  = 24, 7,CommissionSacrifice  = 90, 3,CommissionSacrifice  = -1, 10);", objTransaction)
                OleDbUtils.ExecuteNonQuery(DataConn, "UPDATE GRP SET CommissionSacrifice =  Switch (CommissionSacrifice  = 6, 1,CommissionSacrifice  = 9, 6,CommissionSacrifice  = 12, 9,CommissionSacrifice  = 18, 8,CommissionSacrifice  = 20, 4,CommissionSacrifice  = 24, 7,CommissionSacrifice  = 90, 3,CommissionSacrifice  = -1, 10);", objTransaction)
                ' RLS and SKS keep the code in BrokerCommissionCode rather than
                ' CommissionSacrifice. The mapping is the same.
                OleDbUtils.ExecuteNonQuery(DataConn, "UPDATE RLS SET BrokerCommissionCode =  Switch (BrokerCommissionCode  = 6, 1,BrokerCommissionCode  = 9, 6,BrokerCommissionCode  = 12, 9,BrokerCommissionCode  = 18, 8,BrokerCommissionCode  = 20, 4,BrokerCommissionCode  = 24, 7,BrokerCommissionCode  = 90, 3,BrokerCommissionCode  = -1, 10);", objTransaction)
                OleDbUtils.ExecuteNonQuery(DataConn, "UPDATE SKS SET BrokerCommissionCode =  Switch (BrokerCommissionCode  = 6, 1,BrokerCommissionCode  = 9, 6,BrokerCommissionCode  = 12, 9,BrokerCommissionCode  = 18, 8,BrokerCommissionCode  = 20, 4,BrokerCommissionCode  = 24, 7,BrokerCommissionCode  = 90, 3,BrokerCommissionCode  = -1, 10);", objTransaction)

                OleDbUtils.ExecuteNonQuery(DataConn, sbUpdateDBVersionSQL.ToString, objTransaction)
                objTransaction.Commit()
            Catch ex As Exception
                ' On any failure every statement above is undone, the connection is closed and the
                ' bare Throw rethrows the original exception. The stored version therefore stays
                ' at 19 or 18, and the next run starts the whole upgrade again.
                objTransaction.Rollback()
                DataConn.Close()
                Throw
            End Try
            ' Only the success path reaches this Close. The failure path closes the connection
            ' itself before rethrowing.
            DataConn.Close()
        End If
    End Sub
#End Region

#Region " Public Methods "
    ''' <summary>
    ''' Returns ALL brokers from Broker table
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function BrokersGet() As List(Of Broker)
        Dim sqlCmd As String = "SELECT * FROM Broker"
        Dim brokers As New List(Of Broker)
        Dim broker As Broker
        Dim dtrBroker As OleDbDataReader


        ' Every column of every Broker row is read, with no filter or ORDER BY, so the list order
        ' is whatever the provider returns.
        dtrBroker = OleDbUtils.ExecuteReader(DataConn, sqlCmd)

        ' When the table has no rows, the loop is skipped and an empty list is returned.
        If dtrBroker.HasRows Then
            broker = New Broker()
            While dtrBroker.Read()
                broker.BrokerId = OleDbUtils.ReadAsInt32(dtrBroker.Item("BrokerId"))
                broker.CompanyLine1 = OleDbUtils.ReadAsString(dtrBroker.Item("Company Line 1"))
                broker.CompanyLine2 = OleDbUtils.ReadAsString(dtrBroker.Item("Company Line 2"))
                ' ContactPerAddresse is read as an integer while the other contact fields are
                ' strings. BrokerSave writes it back from the same property.
                broker.ContactPerAddresse = OleDbUtils.ReadAsInt32(dtrBroker.Item("Contact Person Addresse"))
                broker.ContactPerSurname = OleDbUtils.ReadAsString(dtrBroker.Item("Contact Person Surname"))
                broker.ContactPerFirstName = OleDbUtils.ReadAsString(dtrBroker.Item("Contact Person Firstname"))
                broker.Street = OleDbUtils.ReadAsString(dtrBroker.Item("Street"))
                broker.PostCode = OleDbUtils.ReadAsString(dtrBroker.Item("PostCode"))
                broker.Town = OleDbUtils.ReadAsString(dtrBroker.Item("Town"))
                broker.Telephone = OleDbUtils.ReadAsString(dtrBroker.Item("Telephone No"))
                broker.Mobile = OleDbUtils.ReadAsString(dtrBroker.Item("Mobile"))
                broker.ContactPersonTitle = OleDbUtils.ReadAsString(dtrBroker.Item("Contact Person Title"))
                broker.Telefax = OleDbUtils.ReadAsString(dtrBroker.Item("Telefax"))
                broker.Email = OleDbUtils.ReadAsString(dtrBroker.Item("E-mail"))
                broker.BrokerAgNo = OleDbUtils.ReadAsString(dtrBroker.Item("Broker Agency No"))
                broker.DisplayBrokAgNo = OleDbUtils.ReadAsBoolean(dtrBroker.Item("Display Broker Agency No"))
                broker.DisplayOtherQuotes = OleDbUtils.ReadAsBoolean(dtrBroker.Item("Display Other Quotes"))

                brokers.Add(broker)
                ' A fresh Broker is created after each Add, so each list entry is a separate
                ' object. Reusing one instance would make every entry hold the last row's values.
                broker = New Broker()

            End While
        End If
        ' The reader is closed before the connection, and the objects returned carry no link to
        ' either.
        dtrBroker.Close()
        DataConn.Close()
        Return brokers
    End Function

    Public Sub BrokerSave(ByVal broker As Broker)
        Dim dicUpdate As New StringDictionary
        Dim sql As String
        Dim brokerId As Int32 = 0


        If broker.BrokerId = 0 Then 'get the next broker Id to use
            ' An id of 0 marks a new broker. The next id is the highest stored BrokerId plus one;
            ' for example, a maximum of 41 gives 42. Only inserts put BrokerId into the field set,
            ' because updates find their row through the WHERE clause.
            brokerId = OleDbUtils.ReadAsInt32(OleDbUtils.ExecuteScalar(DataConn, "SELECT Max([BrokerId]) AS MaxId FROM Broker")) + 1
            OleDbUtils.AddFieldValue("BrokerId", brokerId, dicUpdate)
        End If

        'force first name to blank space - remove null value in \Database\Load_Update\Load_21\Broker.csv
        If String.IsNullOrEmpty(broker.ContactPerFirstName) Then
            ' A null or empty first name is replaced by a single space before saving, so the
            ' stored first name is never null or empty.
            broker.ContactPerFirstName = " "
        End If

        ' These keys are the Broker table's column names, spaces included, and must match the
        ' names BrokersGet reads.
        OleDbUtils.AddFieldValue("Company Line 1", broker.CompanyLine1, dicUpdate)
        OleDbUtils.AddFieldValue("Company Line 2", broker.CompanyLine2, dicUpdate)
        OleDbUtils.AddFieldValue("Contact Person Addresse", broker.ContactPerAddresse, dicUpdate)
        OleDbUtils.AddFieldValue("Contact Person Surname", broker.ContactPerSurname, dicUpdate)
        OleDbUtils.AddFieldValue("Contact Person Firstname", broker.ContactPerFirstName, dicUpdate)
        OleDbUtils.AddFieldValue("PostCode", broker.PostCode, dicUpdate)
        OleDbUtils.AddFieldValue("Town", broker.Town, dicUpdate)
        OleDbUtils.AddFieldValue("Telephone No", broker.Telephone, dicUpdate)
        OleDbUtils.AddFieldValue("Mobile", broker.Mobile, dicUpdate)
        OleDbUtils.AddFieldValue("Contact Person Title", broker.ContactPersonTitle, dicUpdate)
        OleDbUtils.AddFieldValue("Telefax", broker.Telefax, dicUpdate)
        OleDbUtils.AddFieldValue("E-mail", broker.Email, dicUpdate)
        OleDbUtils.AddFieldValue("Broker Agency No", broker.BrokerAgNo, dicUpdate)
        OleDbUtils.AddFieldValue("Display Broker Agency No", broker.DisplayBrokAgNo, dicUpdate)
        OleDbUtils.AddFieldValue("Display Other Quotes", broker.DisplayOtherQuotes, dicUpdate)
        OleDbUtils.AddFieldValue("Street", broker.Street, dicUpdate)

        ' The test still sees 0 for a new broker because the generated id is assigned to the
        ' broker only inside this branch, after the insert text is built.
        If broker.BrokerId = 0 Then
            sql = OleDbUtils.GetInsertSql("Broker", dicUpdate)
            broker.BrokerId = brokerId
        Else
            ' An existing broker is updated by id, and every listed field is overwritten with the
            ' object's current value. For example, id 7 gives " WHERE [BrokerID] = 7".
            Dim strWhere As String = String.Concat(" WHERE [BrokerID] = ", broker.BrokerId.ToString)
            sql = OleDbUtils.GetUpdateSql("Broker", dicUpdate, strWhere)
        End If

        OleDbUtils.ExecuteNonQuery(DataConn, sql)
    End Sub
    ''' <summary>
    ''' Delete Broker and UPDATE Quoteref with 0 for Brokerid
    ''' </summary>
    ''' <param name="brokerId"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function BrokerDelete(ByVal brokerId As Integer) As Boolean
        Dim isDeleted As Boolean = False
        ' Ids of 0 or below return False and touch nothing. For id 5, broker row 5 is removed and
        ' quotes that pointed at 5 get BrokerID 0, the value BrokerSave treats as no stored
        ' broker.
        If brokerId > 0 Then
            OleDbUtils.ExecuteNonQuery(DataConn, "DELETE * From Broker WHERE BrokerID = " & brokerId)
            OleDbUtils.ExecuteNonQuery(DataConn, "UPDATE QuoteRef SET BrokerID = 0 WHERE BrokerID = " & brokerId)
            ' True means both statements ran, not that a row was found, so an id with no broker
            ' row still returns True.
            isDeleted = True
        End If

        Return isDeleted
    End Function

    ''' <summary>
    ''' Returns an empty list for an id of 0 or below, or when no row matches. Otherwise it returns
    ''' exactly three entries built from one Client row, in fixed order: the client, the first
    ''' insured, and the second insured, whose values come from the columns ending in 2. The
    ''' position of an entry identifies its role.
    ''' </summary>
    Public Function ClientsGet(ByVal clientId As Integer) As List(Of QuariNia.Contacts.Client)
        Dim clients As New List(Of QuariNia.Contacts.Client)
        If clientId > 0 Then
            Dim sql As String = "SELECT * FROM Client WHERE ClientId = " & clientId.ToString
            Dim dtrClient As OleDbDataReader = OleDbUtils.ExecuteReader(DataConn, sql)
            ' Only the first matching row is read.
            If dtrClient.HasRows AndAlso dtrClient.Read() Then
                Dim clntDtls As New QuariNia.Contacts.Client
                Dim insRepDtls As New QuariNia.Contacts.Client
                Dim energeticInsRepDtls As New QuariNia.Contacts.Client
                clntDtls.ClientId = OleDbUtils.ReadAsInt32(dtrClient.Item("ClientId"))
                clntDtls.Addresse = OleDbUtils.ReadAsString(dtrClient.Item("Addresse"))
                clntDtls.Title = OleDbUtils.ReadAsString(dtrClient.Item("Title"))
                clntDtls.FirstName = OleDbUtils.ReadAsString(dtrClient.Item("ClientFirstName"))
                clntDtls.Surname = OleDbUtils.ReadAsString(dtrClient.Item("ClientLastName"))
                clntDtls.FirmName = OleDbUtils.ReadAsString(dtrClient.Item("FirmName"))

                ' All three entries carry the same ClientId, taken from the same column.
                insRepDtls.ClientId = OleDbUtils.ReadAsInt32(dtrClient.Item("ClientId"))
                insRepDtls.Street = OleDbUtils.ReadAsString(dtrClient.Item("Street"))
                insRepDtls.PostCode = OleDbUtils.ReadAsString(dtrClient.Item("PostCode"))
                insRepDtls.Town = OleDbUtils.ReadAsString(dtrClient.Item("Town"))
                insRepDtls.Addresse = OleDbUtils.ReadAsString(dtrClient.Item("InsuredAddresse"))
                insRepDtls.Title = OleDbUtils.ReadAsString(dtrClient.Item("InsuredTitle"))
                insRepDtls.FirstName = OleDbUtils.ReadAsString(dtrClient.Item("InsuredFirstName"))
                insRepDtls.Surname = OleDbUtils.ReadAsString(dtrClient.Item("InsuredLastName"))
                insRepDtls.InsProposalNo = OleDbUtils.ReadAsString(dtrClient.Item("ProposalNo"))
                insRepDtls.DateOfBirth = OleDbUtils.ReadAsDate(dtrClient.Item("DateofBirth"))
                insRepDtls.Gender = OleDbUtils.ReadAsString(dtrClient.Item("Gender"))
                insRepDtls.IsNonSmoker = OleDbUtils.ReadAsBoolean(dtrClient.Item("NonSmoker"))
                insRepDtls.IsMotorcyclist = OleDbUtils.ReadAsBoolean(dtrClient.Item("Motorcyclist"))
                ' Age is read from its stored column, not computed from DateOfBirth. The second
                ' insured entry gets no Age.
                insRepDtls.Age = OleDbUtils.ReadAsInt32(dtrClient.Item("Age"))


                energeticInsRepDtls.ClientId = OleDbUtils.ReadAsInt32(dtrClient.Item("ClientId"))
                energeticInsRepDtls.Street = OleDbUtils.ReadAsString(dtrClient.Item("Street2"))
                energeticInsRepDtls.PostCode = OleDbUtils.ReadAsString(dtrClient.Item("PostCode2"))
                energeticInsRepDtls.Town = OleDbUtils.ReadAsString(dtrClient.Item("Town2"))
                energeticInsRepDtls.Addresse = OleDbUtils.ReadAsString(dtrClient.Item("InsuredAddresse2"))
                energeticInsRepDtls.Title = OleDbUtils.ReadAsString(dtrClient.Item("InsuredTitle2"))
                energeticInsRepDtls.FirstName = OleDbUtils.ReadAsString(dtrClient.Item("InsuredFirstName2"))
                energeticInsRepDtls.Surname = OleDbUtils.ReadAsString(dtrClient.Item("InsuredLastName2"))
                energeticInsRepDtls.InsProposalNo = OleDbUtils.ReadAsString(dtrClient.Item("ProposalNo2"))
                energeticInsRepDtls.DateOfBirth = OleDbUtils.ReadAsDate(dtrClient.Item("DateofBirth2"))

                'read gender existing value with meaning conversion
                If OleDbUtils.ReadAsString(dtrClient.Item("Gender2")) = "1" Then
                    energeticInsRepDtls.Gender = "0"
                Else
                    energeticInsRepDtls.Gender = "1"
                End If

                energeticInsRepDtls.IsNonSmoker = OleDbUtils.ReadAsBoolean(dtrClient.Item("NonSmoker2"))
                energeticInsRepDtls.IsMotorcyclist = OleDbUtils.ReadAsBoolean(dtrClient.Item("Motorcyclist2"))

                clients.Add(clntDtls)
                clients.Add(insRepDtls)
                clients.Add(energeticInsRepDtls)

                ' The reader and connection are closed before OccupationDetailsGet runs, so that
                ' call queries DataConn on its own.
                dtrClient.Close()
                DataConn.Close()

                'DT2464 add occupation details for primary and secondary insured 
                insRepDtls.OccupationDetails = OccupationDetailsGet(insRepDtls.ClientId, 1)

                ' Both insured entries look up occupation details with the same client id. The
                ' second argument tells them apart: 1 for the first insured and 2 for the second.
                energeticInsRepDtls.OccupationDetails = OccupationDetailsGet(insRepDtls.ClientId, 2)

            Else
                ' The no-row path closes the reader and connection too, leaving the list empty.
                dtrClient.Close()
                DataConn.Close()

            End If
        End If
        Return clients
    End Function

#End Region

End Module
