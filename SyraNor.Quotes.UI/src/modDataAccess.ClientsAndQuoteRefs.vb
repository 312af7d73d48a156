' Reads and writes client records, per-life-assured occupation details, occupation lookup lists
' and quote references through OleDb. Each save builds a StringDictionary of column values with
' AddFieldValue and turns it into an INSERT or an UPDATE with GetInsertSql or GetUpdateSql. An id
' of 0 on the object selects INSERT, and the new id is the table's current maximum plus one,
' written back onto the object. ClientsSave writes the Client row before the OccupationDetails
' rows, because those rows need the client id it has just assigned. Client and quote data use
' DataConn, the occupation, education and desk-work lookups use ResourceConn, and every method
' that opens a reader closes it and its connection after reading.
Imports System.Data.OleDb
Imports System.Reflection
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Interfaces
Imports SyraNor.Quotes.QuariNia.Products
Imports SyraNor.Quotes.QuariNia.Contacts.Contact_Enums
Imports SyraNor.Quotes.DataAccess.OleDbUtils
Imports SyraNor.Quotes.UI.Lookups
Imports System.Collections.Specialized
Imports SyraNor.Quotes.QuariNia.ExtensionMethods

Partial Friend Module modDataAccess

    '-------------------------------------------
    ' Manage the Clients data
    '-------------------------------------------
    Public Sub ClientsSave(ByVal policyOwner As QuariNia.Contacts.Client, ByVal lifeAssured1 As QuariNia.Contacts.Client, ByVal lifeAssured2 As QuariNia.Contacts.Client)
        ' Setup a list of table fields
        Dim dataValues As New StringDictionary
        ' Get the next client Id from the database
        Dim nextClientId As Integer = 0
        ' Variable required to hold data from alternative source
        Dim occupation As String = " "

        ' Are we adding or updating?
        If policyOwner.ClientId = 0 Then
            ' A new client gets the highest existing ClientId plus one, so a table whose largest
            ' ClientId is 41 gives 42. The id is added to the field list only when inserting,
            ' because an update identifies the row through its WHERE clause instead.
            nextClientId = ReadAsInt32(ExecuteScalar(DataConn, "SELECT Max([ClientId]) AS MaxId FROM Client")) + 1
            AddFieldValue("ClientId", nextClientId, dataValues)
        End If

        ' Write PolicyOwner details
        AddFieldValue("Addresse", policyOwner.Addresse, dataValues)
        ' From the policy owner only the salutation, names and firm are stored. The Street,
        ' PostCode and Town columns are filled from the first life assured.
        AddFieldValue("Title", policyOwner.Title, dataValues)
        AddFieldValue("ClientFirstName", policyOwner.FirstName, dataValues)
        AddFieldValue("ClientLastName", policyOwner.Surname, dataValues)
        AddFieldValue("FirmName", policyOwner.FirmName, dataValues)

        ' Write LifeAssured1 details
        If Not lifeAssured1 Is Nothing Then
            ' When lifeAssured1 is Nothing, none of these columns, including the address and Age,
            ' are added to the field list.
            AddFieldValue("Street", lifeAssured1.Street, dataValues)
            AddFieldValue("PostCode", lifeAssured1.PostCode, dataValues)
            AddFieldValue("Town", lifeAssured1.Town, dataValues)
            AddFieldValue("InsuredAddresse", lifeAssured1.Addresse, dataValues)
            AddFieldValue("InsuredTitle", lifeAssured1.Title, dataValues)
            AddFieldValue("InsuredFirstName", lifeAssured1.FirstName, dataValues)
            AddFieldValue("InsuredLastName", lifeAssured1.Surname, dataValues)
            AddFieldValue("ProposalNo", lifeAssured1.InsProposalNo, dataValues)
            AddFieldValue("DateofBirth", lifeAssured1.DateOfBirth, dataValues)
            AddFieldValue("Gender", lifeAssured1.Gender, dataValues)
            ' A null or empty occupation is written as the single-space default set above rather
            ' than as an empty value.
            If Not String.IsNullOrEmpty(lifeAssured1.OccupationDetails.Occupation) Then
                occupation = lifeAssured1.OccupationDetails.Occupation
            End If
            AddFieldValue("Occupation", occupation, dataValues)
            AddFieldValue("NonSmoker", lifeAssured1.IsNonSmoker, dataValues)
            AddFieldValue("Motorcyclist", lifeAssured1.IsMotorcyclist, dataValues)
            ' Age is written only for the first life assured. The second life assured has no Age
            ' column in this field list.
            AddFieldValue("Age", lifeAssured1.Age, dataValues)
        End If

        ' Write LifeAssured2 details
        If Not lifeAssured2 Is Nothing Then
            AddFieldValue("Street2", lifeAssured2.Street, dataValues)
            AddFieldValue("PostCode2", lifeAssured2.PostCode, dataValues)
            AddFieldValue("Town2", lifeAssured2.Town, dataValues)
            AddFieldValue("InsuredAddresse2", lifeAssured2.Addresse, dataValues)
            AddFieldValue("InsuredTitle2", lifeAssured2.Title, dataValues)
            AddFieldValue("InsuredFirstName2", lifeAssured2.FirstName, dataValues)
            AddFieldValue("InsuredLastName2", lifeAssured2.Surname, dataValues)
            AddFieldValue("ProposalNo2", lifeAssured2.InsProposalNo, dataValues)
            AddFieldValue("DateofBirth2", lifeAssured2.DateOfBirth, dataValues)
            ' Gender2 is stored inverted to allow some older quotes to work without modification
            If lifeAssured2.Gender = "0" Then
                ' Only an exact "0" becomes "1". Every other Gender value, "1" included, is
                ' written as "0", so reading Gender2 back must apply the same inversion.
                AddFieldValue("Gender2", "1", dataValues)
            Else
                AddFieldValue("Gender2", "0", dataValues)
            End If

            ' The default is reset here. Without it, a second life assured with no occupation
            ' would be saved with the first life assured's occupation.
            occupation = " "
            If Not String.IsNullOrEmpty(lifeAssured2.OccupationDetails.Occupation) Then
                occupation = lifeAssured2.OccupationDetails.Occupation
            End If
            AddFieldValue("Occupation2", occupation, dataValues)
            AddFieldValue("NonSmoker2", lifeAssured2.IsNonSmoker, dataValues)
            AddFieldValue("Motorcyclist2", lifeAssured2.IsMotorcyclist, dataValues)
        End If

        Dim queryString As String
        ' The same ClientId = 0 test as above chooses the statement, so nextClientId is non-zero
        ' whenever the insert branch runs.
        If policyOwner.ClientId = 0 Then
            ' Create an Add query
            queryString = GetInsertSql("Client", dataValues)

            ' Update the PolicyOwner instance with the new ClientId
            policyOwner.ClientId = nextClientId

            ' Associate the LifeAssureds with the ClientId
            If Not lifeAssured1 Is Nothing Then lifeAssured1.ClientId = nextClientId
            ' The new id is copied onto all three objects before the statement executes. The
            ' occupation saves below read it from the life assureds, so for a new client those
            ' rows link to the new Client row.
            If Not lifeAssured2 Is Nothing Then lifeAssured2.ClientId = nextClientId
        Else
            ' Create an Update query
            Dim whereSql As String = " WHERE [ClientId] = " & policyOwner.ClientId.ToString
            ' Updates are keyed on the policy owner's ClientId only. The life assureds' ClientId
            ' values are not set in this branch, so they must already hold the client's id for the
            ' occupation rows below to link correctly.
            queryString = GetUpdateSql("Client", dataValues, whereSql)
        End If
        ' DataConn is not closed after this statement, unlike the reader methods in this module.
        ExecuteNonQuery(DataConn, queryString)

        ' Now save the Occupation details
        If Not lifeAssured1 Is Nothing Then
            ' Occupation rows are written only when IsOccupationDetailsRequired is true, and only
            ' after the Client row. The third argument, 1 or 2, tells apart the two life assureds'
            ' rows for the same client, and OccupationDetailsGet uses the same index to look them
            ' up.
            If lifeAssured1.IsOccupationDetailsRequired Then
                OccupationDetailsSave(lifeAssured1.OccupationDetails, lifeAssured1.ClientId, 1)
            End If
        End If
        If Not lifeAssured2 Is Nothing Then
            If lifeAssured2.IsOccupationDetailsRequired Then
                OccupationDetailsSave(lifeAssured2.OccupationDetails, lifeAssured2.ClientId, 2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False without touching the database when clientId is zero or negative. Otherwise it
    ''' runs both deletes and returns True.
    ''' </summary>
    Public Function ClientsDelete(ByVal clientId As Integer) As Boolean
        ' Setup a default return value
        Dim _RetVal As Boolean = False
        If clientId > 0 Then
            ' Delete the records
            ExecuteNonQuery(DataConn, "DELETE * From Client WHERE ClientId = " & clientId)
            ' Removes the occupation rows for both life assured indexes of the client in one
            ' statement.
            ExecuteNonQuery(DataConn, "DELETE * From OccupationDetails WHERE ClientId = " & clientId)
            ' True means both statements ran, not that any row matched. A positive id with no
            ' Client row still returns True.
            _RetVal = True
        End If
        Return _RetVal
    End Function

    ''' <summary>
    ''' Builds lightweight clients for a search list, reading every Client row.
    ''' </summary>
    Public Function ClientsGetForSearch() As List(Of QuariNia.Contacts.Client)
        Dim nextClient As QuariNia.Contacts.Client
        Dim _RetVal As New List(Of QuariNia.Contacts.Client)

        ' Setup the SQL string
        Dim sqlString As String = "SELECT * From [Client] ORDER BY [InsuredFirstName], [InsuredLastName];"

        ' Rows are ordered by the insured name columns, while the names loaded into each client
        ' come from the policy-owner columns ClientFirstName and ClientLastName.
        Dim dataReader As OleDbDataReader = ExecuteReader(DataConn, sqlString)

        If dataReader.HasRows Then
            Do While dataReader.Read()
                ' Read the record into the client instance
                nextClient = New QuariNia.Contacts.Client

                With nextClient
                    ' Only the id, salutation, names, date of birth and town are loaded. All other
                    ' Client properties keep whatever the Client constructor gives them.
                    .ClientId = ReadAsInt32(dataReader("ClientId"))
                    .Addresse = ReadAsString(dataReader("Addresse"))
                    .FirstName = ReadAsString(dataReader("ClientFirstName"))
                    .Surname = ReadAsString(dataReader("ClientLastName"))
                    .DateOfBirth = ReadAsDate(dataReader("DateofBirth"))
                    .Town = ReadAsString(dataReader("Town"))
                End With
                ' Add the client to the list
                _RetVal.Add(nextClient)
            Loop
        End If
        ' Closing DataConn here means later calls rely on ExecuteReader or ExecuteScalar to reopen
        ' it.
        dataReader.Close()
        DataConn.Close()
        Return _RetVal
    End Function

    ''' <summary>
    ''' Returns the occupation details stored for one life assured of a client, looked up by
    ''' ClientId and the 1-or-2 index that OccupationDetailsSave writes.
    ''' </summary>
    Private Function OccupationDetailsGet(ByVal clientId As Integer, ByVal lifeAssuredIndex As Integer) As OccupationInfo
        Dim _RetVal As New OccupationInfo

        ' A zero or negative clientId or index skips the query, and the new, unfilled
        ' OccupationInfo is returned.
        If clientId > 0 Then
            If lifeAssuredIndex > 0 Then
                Dim sqlString As String = "SELECT * FROM [OccupationDetails] WHERE [ClientId] = " & clientId.ToString & " AND [LifeAssuredIndex] = " & lifeAssuredIndex.ToString
                Dim dataReader As OleDbDataReader = ExecuteReader(DataConn, sqlString)

                If dataReader.HasRows Then
                    ' Only the first matching row is read, so any extra rows for the same client
                    ' and index are ignored.
                    dataReader.Read()

                    ' Assign the details to the instance to be returned
                    _RetVal.Id = ReadAsInt32(dataReader("OccupationDetailsId"))
                    _RetVal.OccupationId = ReadAsInt32(dataReader("OccupationId"))
                    _RetVal.OccupationClass = ReadAsInt32(dataReader("OccupationClass"))
                    ' Education and DeskWorkAllocation are set through SetValue on the existing
                    ' instances, which mirrors the CInt conversions used when saving them.
                    _RetVal.Education.SetValue(ReadAsInt32(dataReader("EducationId")))
                    _RetVal.DeskWorkAllocation.SetValue(ReadAsInt32(dataReader("DeskWorkAllocationId")))
                End If
                ' The reader and DataConn are closed only when the query ran. The early-exit path
                ' never opens them.
                dataReader.Close()
                DataConn.Close()
            End If
        End If

        Return _RetVal
    End Function

    ''' <summary>
    ''' Inserts or updates one OccupationDetails row. An Id of 0 on occupationDetails means insert,
    ''' and the generated id is written back so a later save of the same instance becomes an update.
    ''' </summary>
    Private Sub OccupationDetailsSave(ByVal occupationDetails As OccupationInfo, ByVal clientId As Integer, ByVal lifeAssuredIndex As Integer)
        ' Setup a list of table fields
        Dim dataValues As New StringDictionary
        ' Get the next Occupation Details Id from the database
        Dim nextOccupationDetailsId As Integer = 0

        ' Are we adding or updating?
        If occupationDetails.Id = 0 Then
            ' Same maximum-plus-one scheme as for clients. If the largest OccupationDetailsId is
            ' 7, the new row gets 8.
            nextOccupationDetailsId = ReadAsInt32(ExecuteScalar(DataConn, "SELECT Max([OccupationDetailsId]) AS MaxId FROM [OccupationDetails];")) + 1
            AddFieldValue("OccupationDetailsId", nextOccupationDetailsId, dataValues)
        End If

        ' ClientId and LifeAssuredIndex are written on updates too, so an existing row is
        ' re-linked to whatever client and index the caller passes.
        AddFieldValue("ClientId", clientId, dataValues)
        AddFieldValue("LifeAssuredIndex", lifeAssuredIndex, dataValues)
        AddFieldValue("OccupationId", occupationDetails.OccupationId, dataValues)
        AddFieldValue("OccupationClass", occupationDetails.OccupationClass, dataValues)
        ' Both lookup values are stored as their integer form, which OccupationDetailsGet reads
        ' back through SetValue.
        AddFieldValue("EducationId", CInt(occupationDetails.Education), dataValues)
        AddFieldValue("DeskWorkAllocationId", CInt(occupationDetails.DeskWorkAllocation), dataValues)

        Dim queryString As String
        If occupationDetails.Id = 0 Then
            ' Create an Add query
            queryString = GetInsertSql("OccupationDetails", dataValues)

            ' Update the OccupationDetails instance with the new Id
            occupationDetails.Id = nextOccupationDetailsId
        Else
            ' Create an Update query
            Dim whereSql As String = " WHERE [OccupationDetailsId] = " & occupationDetails.Id.ToString
            ' Updates match on OccupationDetailsId alone, not on ClientId and index.
            queryString = GetUpdateSql("OccupationDetails", dataValues, whereSql)
        End If
        ExecuteNonQuery(DataConn, queryString)
    End Sub
    '-------------------------------------------
    ' End of Clients data
    '-------------------------------------------

    '-------------------------------------------
    ' Manage Occupations reference data
    '-------------------------------------------

    Public Function OccupationsGet() As List(Of Occupation)
        ' Loads the full occupation list from the resource database, ordered by description, with
        ' the six class indicators and the maximum retirement age of each entry.
        Dim nextOccupation As Occupation
        Dim _RetVal As New List(Of Occupation)

        ' Setup the SQL string
        Dim sqlString As String = "SELECT [OccupationId], [Description], [OccupationClassIndicator1] , [OccupationClassIndicator2], [OccupationClassIndicator3], [OccupationClassIndicator4], [OccupationClassIndicator5], [OccupationClassIndicator6],[MaxRetirmentAge] " & _
                                  " FROM [Occupation] " & _
                                  " ORDER BY [Description]"

        ' Reference data comes from ResourceConn, not from the DataConn used for client and quote
        ' data.
        Dim dataReader As OleDbDataReader = ExecuteReader(ResourceConn, sqlString)

        If dataReader.HasRows Then
            Do While dataReader.Read()
                nextOccupation = New Occupation
                With nextOccupation
                    .Id = ReadAsInt32(dataReader("OccupationId"))
                    .Description = ReadAsString(dataReader("Description"))
                    .OccupationClassIndicator1 = ReadAsInt32(dataReader("OccupationClassIndicator1"))
                    .OccupationClassIndicator2 = ReadAsInt32(dataReader("OccupationClassIndicator2"))
                    .OccupationClassIndicator3 = ReadAsInt32(dataReader("OccupationClassIndicator3"))
                    .OccupationClassIndicator4 = ReadAsInt32(dataReader("OccupationClassIndicator4"))
                    .OccupationClassIndicator5 = ReadAsInt32(dataReader("OccupationClassIndicator5"))
                    .OccupationClassIndicator6 = ReadAsInt32(dataReader("OccupationClassIndicator6"))
                    ' The column name is spelled MaxRetirmentAge in the table and in the SELECT
                    ' above, and it maps to the MaxRetirementAge property.
                    .MaxRetirementAge = ReadAsInt32(dataReader("MaxRetirmentAge"))
                End With
                _RetVal.Add(nextOccupation)
            Loop
        End If

        dataReader.Close()
        ResourceConn.Close()

        ' Return the list
        Return _RetVal
    End Function

    ''' <summary>
    ''' Returns the education levels in the table's OrderId sequence, so the order shown comes from
    ''' the data rather than from the ids.
    ''' </summary>
    Public Function GetLevelOfEducationList() As List(Of LevelOfEducation)
        Dim _RetVal As New List(Of LevelOfEducation)

        Dim nextItem As LevelOfEducation

        Dim sqlString As String = "SELECT * FROM [LevelOfEducation] ORDER BY [OrderId];"
        Dim dataReader As OleDbDataReader = ExecuteReader(ResourceConn, sqlString)
        If dataReader.HasRows Then
            Do While dataReader.Read
                nextItem = New LevelOfEducation
                With nextItem
                    ' The id is applied with SetValue on the item's existing Id instance rather
                    ' than assigned, and IsDefault marks the entry flagged as default in the
                    ' table.
                    .Id.SetValue(ReadAsInt32(dataReader("EducationId")))
                    .Description = ReadAsString(dataReader("Description"))
                    .IsDefault = ReadAsBoolean(dataReader("IsDefault"))
                End With
                _RetVal.Add(nextItem)
            Loop
        End If
        dataReader.Close()
        ResourceConn.Close()

        Return _RetVal
    End Function

    ''' <summary>
    ''' Same pattern as GetLevelOfEducationList, but for desk-work allocation entries, also ordered
    ''' by OrderId.
    ''' </summary>
    Public Function GetDeskWorkAllocationPercents() As List(Of Lookups.DeskWorkAllocation)
        Dim _RetVal As New List(Of Lookups.DeskWorkAllocation)

        Dim nextItem As Lookups.DeskWorkAllocation

        Dim sqlString As String = "SELECT * FROM [DeskWorkAllocation] ORDER BY [OrderId];"
        Dim dataReader As OleDbDataReader = ExecuteReader(ResourceConn, sqlString)
        If dataReader.HasRows Then
            Do While dataReader.Read
                nextItem = New Lookups.DeskWorkAllocation
                With nextItem
                    ' EducationId and DeskWorkAllocationId values read here are the same integers
                    ' that OccupationDetailsSave stores for a client.
                    .Id.SetValue(ReadAsInt32(dataReader("DeskWorkAllocationId")))
                    .Description = ReadAsString(dataReader("Description"))
                    .IsDefault = ReadAsBoolean(dataReader("IsDefault"))
                End With
                _RetVal.Add(nextItem)
            Loop
        End If
        dataReader.Close()
        ResourceConn.Close()

        Return _RetVal
    End Function
    '-------------------------------------------
    ' End of Occupations reference data
    '-------------------------------------------

    '-------------------------------------------
    ' Manage the QuoteRef data
    '-------------------------------------------
    Private Sub QuoteRefSave(ByVal quoteRefItem As IQuoteInput)
        ' Setup a list of table fields
        Dim dataValues As New StringDictionary
        ' Get the next QuoteRef from the database
        Dim nextQuoteRef As Integer = 0

        ' Are we adding or updating?
        If quoteRefItem.QuoteRef = 0 Then
            ' A new quote reference is the largest existing QuoteRef plus one, so a largest value
            ' of 120 gives 121.
            nextQuoteRef = ReadAsInt32(ExecuteScalar(DataConn, "SELECT Max(QuoteRef) AS MaxId FROM QuoteRef")) + 1
            AddFieldValue("QuoteRef", nextQuoteRef, dataValues)
        End If

        AddFieldValue("BrokerId", quoteRefItem.BrokerId, dataValues)
        AddFieldValue("ClientId", quoteRefItem.ClientId, dataValues)
        AddFieldValue("QuoteName", quoteRefItem.QuoteName, dataValues)
        AddFieldValue("QuoteDescript", quoteRefItem.QuoteDescription, dataValues)
        AddFieldValue("CommencementDate", quoteRefItem.PolicyStartDate, dataValues)
        ' ProductId is stored as its integer form, and QuoteRefGet restores it through SetValue.
        AddFieldValue("ProductId", CInt(quoteRefItem.ProductId), dataValues)

        Dim queryString As String
        ' In the insert branch, quoteRefItem.QuoteRef is set to the new number before the
        ' statement executes.
        If quoteRefItem.QuoteRef = 0 Then
            ' Create an Add query
            queryString = GetInsertSql("QuoteRef", dataValues)

            ' Update the quoteInput instance with the new quoteRef
            quoteRefItem.QuoteRef = nextQuoteRef
        Else
            ' Create an Update query
            Dim whereSql As String = " WHERE [QuoteRef] = " & quoteRefItem.QuoteRef.ToString
            ' Updates are matched on the QuoteRef number.
            queryString = GetUpdateSql("QuoteRef", dataValues, whereSql)
        End If
        ExecuteNonQuery(DataConn, queryString)
    End Sub

    ''' <summary>
    ''' Fills quoteRefItem from the QuoteRef row numbered quoteId. If no row exists, the item is
    ''' left exactly as it was passed in.
    ''' </summary>
    Private Sub QuoteRefGet(ByVal quoteId As Integer, ByVal quoteRefItem As IQuoteInput)
        ' Setup the SQL
        Dim sqlStr As String = "SELECT * FROM QuoteRef WHERE QuoteRef = " & quoteId.ToString
        Dim QuoteRefDataReader As OleDbDataReader = ExecuteReader(DataConn, sqlStr)

        If QuoteRefDataReader.HasRows Then
            If QuoteRefDataReader.Read() Then
                ' QuoteRef is taken from the argument rather than from the row, since the row was
                ' selected on that value.
                quoteRefItem.QuoteRef = quoteId
                quoteRefItem.BrokerId = ReadAsInt32(QuoteRefDataReader("BrokerId"))
                quoteRefItem.ClientId = ReadAsInt32(QuoteRefDataReader("ClientId"))
                quoteRefItem.QuoteName = ReadAsString(QuoteRefDataReader("QuoteName"))
                quoteRefItem.QuoteDescription = ReadAsString(QuoteRefDataReader("QuoteDescript"))
                quoteRefItem.PolicyStartDate = ReadAsDate(QuoteRefDataReader("CommencementDate"))
                quoteRefItem.ProductId.SetValue(ReadAsInt32(QuoteRefDataReader("ProductId")))
            End If
        End If
        QuoteRefDataReader.Close()
        DataConn.Close()
    End Sub

    ''' <summary>
    ''' Lists each distinct quote name once, leaving out rows whose ProductId is in the fixed
    ''' exclusion list also used by the other quote queries.
    ''' </summary>
    Public Function QuoteNamesGet() As List(Of String)
        Dim nextName As String
        Dim _RetVal As New List(Of String)

        ' Setup the SQL
        Dim sqlStr As String = "SELECT DISTINCT [QuoteName] " & _
                               "FROM [QuoteRef] WHERE ProductId NOT IN (13, 14, 17, 16, 15, 12, 11, 10, 18);"
        Dim QuoteNamesDataReader As OleDbDataReader = ExecuteReader(DataConn, sqlStr)

        If QuoteNamesDataReader.HasRows Then
            Do While QuoteNamesDataReader.Read()
                ' Read the records into the list
                nextName = ReadAsString(QuoteNamesDataReader("QuoteName"))
                _RetVal.Add(nextName)
            Loop
        End If
        QuoteNamesDataReader.Close()
        DataConn.Close()

        Return _RetVal
    End Function

    ''' <summary>
    ''' Same as the parameterless version, but keeps only rows whose BrokerId is 0 or equals
    ''' brokerId. For brokerId 7, names from rows with BrokerId 0 or 7 are returned.
    ''' </summary>
    Public Function QuoteNamesGet(brokerId As Integer) As List(Of String)
        Dim nextName As String
        Dim _RetVal As New List(Of String)

        ' Setup the SQL
        Dim sqlStr As String = "SELECT DISTINCT [QuoteName] " &
                               "FROM [QuoteRef] WHERE ProductId NOT IN (13, 14, 17, 16, 15, 12, 11, 10, 18) AND (BrokerId = 0 OR BrokerId = " & brokerId.ToString & ");"
        Dim QuoteNamesDataReader As OleDbDataReader = ExecuteReader(DataConn, sqlStr)

        If QuoteNamesDataReader.HasRows Then
            Do While QuoteNamesDataReader.Read()
                ' Read the records into the list
                nextName = ReadAsString(QuoteNamesDataReader("QuoteName"))
                _RetVal.Add(nextName)
            Loop
        End If
        QuoteNamesDataReader.Close()
        DataConn.Close()

        Return _RetVal
    End Function

    ''' <summary>
    ''' Returns every quote reference with exactly this name, excluding the same product ids as
    ''' QuoteNamesGet, so the names it lists and the quotes found here match.
    ''' </summary>
    Public Function QuotesGetByName(ByVal quoteName As String) As List(Of Products.QuoteInput)
        Dim nextQuote As Products.QuoteInput
        Dim _RetVal As New List(Of Products.QuoteInput)

        ' Setup the SQL
        Dim sqlStr As String = "SELECT QuoteRef, BrokerId, ClientId, QuoteName, QuoteDescript, CommencementDate, ProductId " & _
                               "FROM QuoteRef " & _
                               "WHERE (QuoteName = '" & Replace(quoteName, "'", "''") & "') AND ProductId NOT IN (13, 14, 17, 16, 15, 12, 11, 10, 18);"
        ' Single quotes in the name are doubled before being placed in the SQL literal, so a name
        ' like O'Brien is matched as O''Brien in the statement text.
        Dim QuoteDataReader As OleDbDataReader = ExecuteReader(DataConn, sqlStr)

        If QuoteDataReader.HasRows Then
            Do While QuoteDataReader.Read()
                ' Read the records into the list
                nextQuote = New Products.QuoteInput
                With nextQuote
                    .QuoteRef = ReadAsInt32(QuoteDataReader("QuoteRef"))
                    .BrokerId = ReadAsInt32(QuoteDataReader("BrokerId"))
                    .ClientId = ReadAsInt32(QuoteDataReader("ClientId"))
                    .QuoteName = ReadAsString(QuoteDataReader("QuoteName"))
                    .QuoteDescription = ReadAsString(QuoteDataReader("QuoteDescript"))
                    .PolicyStartDate = ReadAsDate(QuoteDataReader("CommencementDate"))
                    .ProductId.SetValue(ReadAsInt32(QuoteDataReader("ProductId")))
                End With
                _RetVal.Add(nextQuote)
            Loop
        End If
        QuoteDataReader.Close()
        DataConn.Close()

        Return _RetVal
    End Function

    ' Determine if the quote exists
    Public Function QuoteExists(ByVal quoteName As String, ByVal quoteDescription As String) As Boolean
        ' Setup SQL to count the records
        Dim sqlStr As String = "SELECT COUNT(*) FROM [QuoteRef] WHERE ([QuoteName] = '" & Replace(quoteName, "'", "''") & "') AND ([QuoteDescript] = '" & Replace(quoteDescription, "'", "''") & "');"
        ' A quote counts as existing only when a row matches both the name and the description.
        ' The same name with a different description returns False.
        Dim count As Integer = ReadAsInt32(ExecuteScalar(DataConn, sqlStr))

        Return count > 0
    End Function
    '-------------------------------------------
    ' End of QuoteRef data
    '-------------------------------------------


End Module
