' Keeps cached OLE DB connections to three Access databases (quotes, resources and rates) and runs
' the schema upgrades that bring the quotes database up to date. The quotes connection uses a
' configured location when one is given. Otherwise it uses a per-user copy that is seeded from the
' machine-wide application data folder. The version getters read Major.Minor.Revision from each
' database's DBVersion table and then close the connection. UpgradeDatabase calls the upgrade
' steps in a fixed order. Each step re-reads the version and, only on a match, runs its statements
' and its version update in one transaction, so one call can climb through several steps.
Imports SyraNor.Quotes.DataAccess
Imports SyraNor.Quotes.UI.Resources
Imports System.Data.OleDb
Imports System.IO
Imports System.Text

Partial Friend Module modDataAccess

#Region "Member Variables"
    ''' <summary>
    ''' Filled in lazily by DataConn on first use and then shared by every quotes read, write and
    ''' upgrade in the module. Callers open and close it around each operation rather than creating
    ''' a new connection, and nothing in this file sets it back to Nothing.
    ''' </summary>
    Private _quotesMdbConn As OleDbConnection = Nothing
    ''' <summary>
    ''' Filled in lazily by ResourceConn and RatesConn in the same way as the quotes connection.
    ''' Both point straight at files in the machine-wide folder and are never copied per user.
    ''' </summary>
    Private _ResourceMdbConn As OleDbConnection = Nothing
    Private _RatesMdbConn As OleDbConnection = Nothing
#End Region

#Region "Properties"

    ''' <summary>
    ''' The per-user roaming application data folder joined with the product's data folder name. It
    ''' is recomputed on every access. It holds the quotes database copy that DataConn falls back
    ''' to.
    ''' </summary>
    Private ReadOnly Property AppDataFolder() As String
        Get
            Return Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData),
                                Databases.SyraNorDataFolder)
        End Get
    End Property

    ''' <summary>
    ''' The machine-wide application data folder joined with the same data folder name. It holds the
    ''' seed copy of the quotes database and is the only location used for the resources and rates
    ''' databases.
    ''' </summary>
    Private ReadOnly Property CommonApplicationDataFolder() As String
        Get
            Return Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData),
                                Databases.SyraNorDataFolder)
        End Get
    End Property

    ''' <summary>
    ''' Builds the quotes connection once and returns the cached instance afterwards. Only the path
    ''' is chosen here. The connection object itself comes from GetMdbConn with an empty password
    ''' argument.
    ''' </summary>
    Private ReadOnly Property DataConn() As OleDbConnection
        Get
            If (_quotesMdbConn Is Nothing) Then
                Dim quotesDB_Location As String = GetQuotesDatabaseLocation()
                ' A non-empty configured location always wins, and the per-user copy logic below
                ' is skipped entirely.
                If (Not String.IsNullOrEmpty(quotesDB_Location)) Then
                    _quotesMdbConn = GetMdbConn(quotesDB_Location, String.Empty, True)
                Else
                    ' Fallback path. On first run for a user, the machine-wide database is copied
                    ' into that user's folder. After that, the user's copy is used as is and is
                    ' never overwritten, because the copy only happens when the per-user file is
                    ' absent.
                    Dim appDataQuotesDatabase As String = Path.Combine(AppDataFolder, Databases.QuotesDatabase)
                    Dim CommonAppDataQuotesDatabase As String = Path.Combine(CommonApplicationDataFolder, Databases.QuotesDatabase)
                    ' does this user have access to the SyraNorData folder
                    If Not File.Exists(appDataQuotesDatabase) Then
                        ' does the database exist in the SyraNorData or ProgramData folder
                        If File.Exists(CommonAppDataQuotesDatabase) Then
                            ' check to see if the SyraNorData folder has been created
                            If Not Directory.Exists(AppDataFolder) Then
                                ' Creates the folder before the copy, since File.Copy does not
                                ' create missing directories.
                                Directory.CreateDirectory(AppDataFolder)
                            End If
                            ' copy the databases
                            File.Copy(CommonAppDataQuotesDatabase, appDataQuotesDatabase, False) 'Copy Quotes DB
                        End If
                    End If
                    ' The connection is built for the per-user path even when neither the per-user
                    ' file nor the machine-wide seed exists, so in that case no file is there to
                    ' open.
                    _quotesMdbConn = GetMdbConn(appDataQuotesDatabase, String.Empty, True)
                End If
            End If

            Return _quotesMdbConn
        End Get
    End Property

    ''' <summary>
    ''' Opens the resources database directly in the machine-wide folder with its password constant.
    ''' Unlike the quotes database, it is shared by all users.
    ''' </summary>
    Private ReadOnly Property ResourceConn() As OleDbConnection
        Get
            If (_ResourceMdbConn Is Nothing) Then
                _ResourceMdbConn = GetMdbConn(Path.Combine(CommonApplicationDataFolder, Databases.ResourcesDatabase), Databases.ResourcesDatabase_PWD, False)
            End If
            Return _ResourceMdbConn
        End Get
    End Property

    Private ReadOnly Property RatesConn() As OleDbConnection
        Get
            If (_RatesMdbConn Is Nothing) Then
                _RatesMdbConn = GetMdbConn(Path.Combine(CommonApplicationDataFolder, Databases.RatesDatabase), Databases.RatesDatabase_PWD, False)
            End If
            Return _RatesMdbConn
        End Get
    End Property

    ''' <summary>
    ''' Produces the German flag text stored in text columns: True gives "Ja" and False gives
    ''' "Nein".
    ''' </summary>
    Private Function BoolToString(ByVal boolValue As Boolean) As String
        Dim retStr As String = "Nein"
        If boolValue Then
            retStr = "Ja"
        End If
        Return retStr
    End Function

    ''' <summary>
    ''' Inverse of BoolToString. The input is trimmed and upper-cased, so " ja " gives True, while
    ''' "Nein", "Yes" or an empty string give False. A Nothing argument throws, because Trim is
    ''' called on it.
    ''' </summary>
    Private Function BoolFromString(ByVal stringValue As String) As Boolean
        Dim boolValue As Boolean = False
        If (stringValue.Trim.ToUpper = "JA") Then
            boolValue = True
        End If
        Return boolValue
    End Function

#End Region

#Region "Public Functions"

    ''' <summary>
    ''' Reads the first DBVersion row after sorting ascending on Modified_Date and returns an empty
    ''' string when the table has no rows. UpDBVersionNo has no WHERE clause and updates every row,
    ''' so all rows normally carry the same version.
    ''' </summary>
    Public Function GetQuotesDBVersionNo() As String

        Dim dr As OleDbDataReader
        Dim strSQL As String
        Dim strRet As String = String.Empty

        strSQL = "SELECT * FROM DBVersion ORDER BY Modified_Date ASC"
        dr = OleDbUtils.ExecuteReader(DataConn, strSQL)
        ' Only the first row is read, so any further rows are ignored.
        If dr.HasRows Then
            dr.Read()
            ' For example, Major 22, Minor 0 and Revision 3 give "22.0.3". The upgrade steps
            ' depend on this exact dotted form: the later steps compare the whole string, and the
            ' earlier steps compare substrings by position.
            strRet = dr.Item("Major").ToString & "." & dr.Item("Minor").ToString() & "." & dr.Item("Revision").ToString
        End If
        dr.Close()
        ' Closing here matters because each upgrade step calls DataConn.Open right after this
        ' method returns. Opening a connection that is already open throws.
        DataConn.Close()

        Return strRet
    End Function

    ''' <summary>
    ''' Looks up one row of DBConfigValues by name and returns its value, or an empty string when no
    ''' row matches. If several rows share the name, the first one read is returned. The
    ''' DBConfigValues table exists only once Upgrade_22_0_1 has run.
    ''' </summary>
    Public Function GetQuotesDBConfigSetting(ByVal ParamName As String) As String

        Dim dr As OleDbDataReader
        Dim strSQL As String
        Dim strRet As String = String.Empty

        ' Single quotes are doubled so the name stays inside the SQL literal. For example, O'Brien
        ' becomes 'O''Brien'.
        strSQL = "SELECT * FROM DBConfigValues WHERE ParamName = '" & Replace(ParamName, "'", "''") & "'"
        dr = OleDbUtils.ExecuteReader(DataConn, strSQL)
        If dr.HasRows Then
            dr.Read()
            strRet = dr.Item("ParamValue").ToString
        End If
        dr.Close()
        DataConn.Close()

        Return strRet
    End Function

    ''' <summary>
    ''' Updates an existing setting inside a transaction on the quotes connection. Only an UPDATE is
    ''' issued, so a name with no row leaves the table unchanged and adds nothing. Both columns were
    ''' created as VARCHAR(24), so values must fit in 24 characters.
    ''' </summary>
    Public Function SetQuotesDBConfigSetting(ByVal ParamName As String, ByVal ParamValue As String) As String
        Dim strRet As String
        Dim strQuery As String

        ' The connection must be open before BeginTransaction. The catch block and the final line
        ' both close it again, so later callers can open it.
        DataConn.Open()

        Dim tran As OleDbTransaction = DataConn.BeginTransaction()
        Try
            strQuery = "UPDATE DBConfigValues SET ParamValue = '" & Replace(ParamValue, "'", "''") & "' WHERE ParamName = '" & Replace(ParamName, "'", "''") & "'"
            OleDbUtils.ExecuteNonQuery(DataConn, strQuery, tran)
            tran.Commit()
        Catch ex As Exception
            ' Rolls back and closes before rethrowing, so the cached connection is not left open
            ' with a pending transaction.
            tran.Rollback()
            DataConn.Close()
            Throw
        End Try
        ' close the connection
        DataConn.Close()

        Return strRet
    End Function

    ''' <summary>
    ''' Writes the given version numbers and today's date into DBVersion on the quotes connection,
    ''' inside the caller's transaction. The caller must already have opened DataConn and begun
    ''' dbTran. For example, 22, 0, 3 sets MAJOR = 22, MINOR = 0 and REVISION = 3 on every row,
    ''' because there is no WHERE clause.
    ''' </summary>
    Private Sub UpDBVersionNo(ByVal Major As Integer, ByVal Minor As Integer, _
                              ByVal Revision As Integer, ByVal dbTran As OleDbTransaction)
        Dim sb As New StringBuilder
        sb.Append("UPDATE DBVersion SET")
        sb.Append(" MAJOR = " & Major.ToString)
        sb.Append(", MINOR = " & Minor.ToString)
        sb.Append(", REVISION = " & Revision.ToString)
        ' The "/" in the custom format is replaced by the current culture's date separator, so the
        ' stored text depends on the machine's regional settings.
        sb.Append(", MODIFIED_DATE = '" & Date.Today.ToString("dd/MM/yyyy") & "'")
        OleDbUtils.ExecuteNonQuery(DataConn, sb.ToString, dbTran)
    End Sub

    ''' <summary>
    ''' Same query and format as the quotes version, run on the resources connection, which is
    ''' closed again afterwards.
    ''' </summary>
    Public Function GetResourceDBVersionNo() As String
        Dim dr As OleDbDataReader
        Dim strSQL As String
        Dim strRet As String = String.Empty

        strSQL = "SELECT * FROM DBVersion ORDER BY Modified_Date ASC"
        dr = OleDbUtils.ExecuteReader(ResourceConn, strSQL)
        If dr.HasRows Then
            dr.Read()
            strRet = dr.Item("Major").ToString & "." & dr.Item("Minor").ToString() & "." & dr.Item("Revision").ToString
        End If
        dr.Close()
        ResourceConn.Close()

        Return strRet
    End Function

    ''' <summary>
    ''' Same query and format again, run on the rates connection.
    ''' </summary>
    Public Function GetRatesDBVersionNo() As String
        Dim dr As OleDbDataReader
        Dim strSQL As String
        Dim strRet As String = String.Empty

        strSQL = "SELECT * FROM DBVersion ORDER BY Modified_Date ASC"
        dr = OleDbUtils.ExecuteReader(RatesConn, strSQL)
        If dr.HasRows Then
            dr.Read()
            strRet = dr.Item("Major").ToString & "." & dr.Item("Minor").ToString() & "." & dr.Item("Revision").ToString
        End If
        dr.Close()
        RatesConn.Close()

        Return strRet
    End Function


#End Region

#Region "Database upgrades - Quotes database"

    ''' <summary>
    ''' The order of these calls is what makes a chain work. Each step reads the version that the
    ''' previous step just wrote. For example, a database at 20.0.x goes to 20.1.1, then 20.2.1,
    ''' then 20.3.1, then to 21.0.0 through the "20" prefix match, and then on through 22.0.0,
    ''' 22.0.1, 22.0.2, 22.0.3 and 23.0.0 to 23.0.1. Steps whose version does not match do nothing.
    ''' </summary>
    Public Sub UpgradeDatabase()
        ' upgrades the database to the required version

        ' 16.0 to 17.0
        Upgrade_16_17()
        ' 17.0 to 18.0
        Upgrade_17_18()
        ' 19.0 to 20.0
        Upgrade_19_20()
        ' 20.0 to 20.1
        Upgrade_20_20_1()
        ' 20.1 to 20.2
        Upgrade_20_1_To_20_2()
        ' 20.2 to 20.3
        Upgrade_20_20_3()
        ' 20.x to 21.0.0
        Upgrade_21_0_0()
        '21.0.0 to 22.0.0
        Upgrade_22_0_0()
        '22.0.0 to 22.0.1
        Upgrade_22_0_1()
        '22.0.1 to 22.0.2
        Upgrade_22_0_2()

        '22.0.2 to 22.0.3
        Upgrade_22_0_3()

        '22.0.3 to 23.0.0
        Upgrade_23_0_0()

        '23.0.0 to 23.0.1
        Upgrade_23_0_1()


    End Sub

    ' Upgrade from version 16.0.x to version 17.0.0
    Private Sub Upgrade_16_17()
        ' Each DDL statement is built in full before the connection is opened, so the transaction
        ' only runs ready-made strings.
        Dim sb As StringBuilder
        Dim sbRLS As StringBuilder
        Dim sbOccupation As StringBuilder
        Dim sbVersion As StringBuilder
        Dim strSQL As String
        Dim tran As OleDbTransaction
        Dim strCurrentVersion As String
        Dim strRequiredVersion As String

        strCurrentVersion = GetQuotesDBVersionNo()
        ' Compared against the first two characters of the version, so "16.0.5" matches. The check
        ' assumes the version string has at least two characters.
        strRequiredVersion = "16"
        ' do the required upgrade(s)
        If (strCurrentVersion.Substring(0, 2) = strRequiredVersion) Then
            ' Creates the BUS table keyed on QuoteRef. The statements run in the order they are
            ' built: BUS, RLS, OccupationDetails, then the indexes.
            sb = New StringBuilder

            sb.Append("CREATE TABLE BUS (")
            sb.Append("QuoteRef LONG CONSTRAINT PrimaryKey PRIMARY KEY")
            sb.Append(", CalculationBasis LONG")
            sb.Append(", CalculationBasisAmount DOUBLE")
            sb.Append(", PremiumFrequency LONG")
            sb.Append(", RetirementAge LONG")
            sb.Append(", DeferredPeriod LONG")
            sb.Append(", PostClaimEscalation VARCHAR(50)")
            sb.Append(", PreClaimIndexation VARCHAR(50)")
            sb.Append(", BrokerCommissionCode LONG")
            sb.Append(", LoadingPercent LONG")
            sb.Append(", LoadingPerMilleAdd LONG")
            sb.Append(");")  ' terminating character for the statement

            sbRLS = New StringBuilder
            sbRLS.Append("CREATE TABLE RLS (")
            sbRLS.Append("QuoteRef LONG CONSTRAINT PrimaryKey PRIMARY KEY")
            sbRLS.Append(", CalculationBasis LONG")
            sbRLS.Append(", CalculationBasisAmount DOUBLE")
            sbRLS.Append(", PremiumFrequency LONG")
            sbRLS.Append(", PolicyTerm LONG")
            sbRLS.Append(", IndexationRate VARCHAR(50)")
            sbRLS.Append(", IsDualLife YESNO")
            sbRLS.Append(", BenefitBasis LONG")
            sbRLS.Append(", Life1LifeCover DOUBLE")
            sbRLS.Append(", Life1LifeCoverRatio LONG")
            sbRLS.Append(", PercentAddLife1 LONG")
            sbRLS.Append(", PerMilleAddLife1 LONG")
            sbRLS.Append(", Life2LifeCover DOUBLE")
            sbRLS.Append(", Life2LifeCoverRatio LONG")
            sbRLS.Append(", PercentAddLife2 LONG")
            sbRLS.Append(", PerMilleAddLife2 LONG")
            sbRLS.Append(", BrokerCommissionCode LONG")
            sbRLS.Append(");")  ' terminating character for the statement

            sbOccupation = New StringBuilder
            sbOccupation.Append("CREATE TABLE OccupationDetails (")
            sbOccupation.Append("OccupationDetailsId LONG CONSTRAINT PrimaryKey PRIMARY KEY")
            sbOccupation.Append(", ClientId LONG")
            sbOccupation.Append(", LifeAssuredIndex LONG")
            sbOccupation.Append(", OccupationId LONG")
            sbOccupation.Append(", OccupationClass LONG")
            sbOccupation.Append(", EducationId LONG")
            sbOccupation.Append(", DeskWorkAllocationId LONG")
            sbOccupation.Append(");")

            ' Sets the version to 17.0.1, which is exactly the "17" prefix that Upgrade_17_18
            ' looks for when UpgradeDatabase calls it next.
            sbVersion = New StringBuilder
            sbVersion.Append("UPDATE DBVersion SET")
            sbVersion.Append(" MAJOR = 17")
            sbVersion.Append(", MINOR = 0")
            sbVersion.Append(", REVISION = 1")
            sbVersion.Append(", MODIFIED_DATE = '")
            sbVersion.Append(Date.Today.ToString("dd/MM/yyyy"))
            sbVersion.Append("'")

            ' Reopens the connection that GetQuotesDBVersionNo closed.
            DataConn.Open()

            ' If any statement in this transaction fails, everything in it is rolled back,
            ' including the new tables and the version update, so the step can be retried from
            ' version 16.
            tran = DataConn.BeginTransaction()
            Try
                strSQL = sb.ToString
                OleDbUtils.ExecuteNonQuery(DataConn, strSQL, tran)
                strSQL = sbRLS.ToString
                OleDbUtils.ExecuteNonQuery(DataConn, strSQL, tran)
                strSQL = sbOccupation.ToString
                OleDbUtils.ExecuteNonQuery(DataConn, strSQL, tran)

                strSQL = "CREATE INDEX ClientId ON OccupationDetails (ClientId);"
                OleDbUtils.ExecuteNonQuery(DataConn, strSQL, tran)

                strSQL = "CREATE INDEX LifeAssuredIndex ON OccupationDetails (LifeAssuredIndex);"
                OleDbUtils.ExecuteNonQuery(DataConn, strSQL, tran)

                ' Every SKV row gets the same fixed value for both occupation columns.
                strSQL = "UPDATE [SKV] SET [OccupationLife1] = 409, " _
                                       & "[OccupationLife2] = 409;"
                OleDbUtils.ExecuteNonQuery(DataConn, strSQL, tran)

                strSQL = "ALTER TABLE [Essential Ability] ADD COLUMN " _
                                                        & "[OccupationId] LONG;"
                OleDbUtils.ExecuteNonQuery(DataConn, strSQL, tran)

                ' update the database version number
                strSQL = sbVersion.ToString
                OleDbUtils.ExecuteNonQuery(DataConn, strSQL, tran)

                ' Clears the occupation of every client linked through QuoteRef to a quote with
                ' ProductId 1. This runs before that column is retyped in the second transaction.
                strSQL = "UPDATE [Client] SET [Occupation] = NULL " _
                    & "WHERE [ClientId] IN (SELECT [ClientId] " _
                                          & "FROM [QuoteRef] " _
                                          & "WHERE [ProductId] = 1)"
                OleDbUtils.ExecuteNonQuery(DataConn, strSQL, tran)

                ' Zero date-of-birth values for the second life are turned into NULL.
                strSQL = "UPDATE [Client] SET [DateOfBirth2] = NULL " _
                         & "WHERE [DateOfBirth2] = 0"
                OleDbUtils.ExecuteNonQuery(DataConn, strSQL, tran)

                ' From this commit onward, the version reads 17.0.1 and the new tables exist,
                ' whatever happens in the second transaction.
                tran.Commit()
            Catch ex As Exception
                tran.Rollback()
                DataConn.Close()
                Throw
            End Try


            ' have to run the following two change statemenets in a different transaction 
            ' (i.e. after the commit) for the database to change the datatype before the 
            ' data is entered...bizarre?
            tran = DataConn.BeginTransaction()

            ' The connection is still open after the first commit, so a second transaction can
            ' begin on it directly. The Client column changes run only after the earlier changes
            ' have been committed.
            Try
                strSQL = "ALTER TABLE [Client] ADD COLUMN [Motorcyclist] YesNo, " _
                                              & "[Motorcyclist2] YesNo;"
                OleDbUtils.ExecuteNonQuery(DataConn, strSQL, tran)

                ' Widens both occupation columns to 100 characters.
                strSQL = "ALTER TABLE [Client] ALTER COLUMN [Occupation] VARCHAR(100);"
                OleDbUtils.ExecuteNonQuery(DataConn, strSQL, tran)

                strSQL = "ALTER TABLE [Client] ALTER COLUMN [Occupation2] VARCHAR(100);"
                OleDbUtils.ExecuteNonQuery(DataConn, strSQL, tran)

                tran.Commit()
            Catch ex As Exception
                ' The version was already committed at 17.0.1, so a failure here leaves the
                ' database at 17. This method will not run these three statements again, because
                ' its "16" check no longer matches.
                tran.Rollback()
                DataConn.Close()
                Throw
            End Try

            ' close the connection
            DataConn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs only on a database whose version starts with "17". It adds the SKS table and moves the
    ''' version to 18.0.1, both in one transaction.
    ''' </summary>
    Private Sub Upgrade_17_18()
        Dim sb As StringBuilder
        Dim sbVersion As StringBuilder
        Dim strSQL As String
        Dim tran As OleDbTransaction
        Dim strCurrentVersion As String
        Dim strRequiredVersion As String

        strCurrentVersion = GetQuotesDBVersionNo()
        strRequiredVersion = "17"

        ' do the required upgrade(s)
        If (strCurrentVersion.Substring(0, 2) = strRequiredVersion) Then
            ' SKS table
            sb = New StringBuilder

            ' SKS has the same layout as RLS, except that the life cover columns are replaced by
            ' serious-illness amount and ratio columns.
            sb.Append("CREATE TABLE SKS (")
            sb.Append("QuoteRef LONG CONSTRAINT PrimaryKey PRIMARY KEY")
            sb.Append(", CalculationBasis LONG")
            sb.Append(", CalculationBasisAmount DOUBLE")
            sb.Append(", PremiumFrequency LONG")
            sb.Append(", PolicyTerm LONG")
            sb.Append(", IndexationRate VARCHAR(50)")
            sb.Append(", IsDualLife YESNO")
            sb.Append(", BenefitBasis LONG")
            sb.Append(", Life1SeriousIllness DOUBLE")
            sb.Append(", Life1SeriousIllnessRatio LONG")
            sb.Append(", PercentAddLife1 LONG")
            sb.Append(", PerMilleAddLife1 LONG")
            sb.Append(", Life2SeriousIllness DOUBLE")
            sb.Append(", Life2SeriousIllnessRatio LONG")
            sb.Append(", PercentAddLife2 LONG")
            sb.Append(", PerMilleAddLife2 LONG")
            sb.Append(", BrokerCommissionCode LONG")
            sb.Append(");")  ' terminating character for the statement

            ' The next version written is 18.0.1.
            sbVersion = New StringBuilder
            sbVersion.Append("UPDATE DBVersion SET")
            sbVersion.Append(" MAJOR = 18")
            sbVersion.Append(", MINOR = 0")
            sbVersion.Append(", REVISION = 1")
            sbVersion.Append(", MODIFIED_DATE = '")
            sbVersion.Append(Date.Today.ToString("dd/MM/yyyy"))
            sbVersion.Append("'")

            ' begin the transaction
            DataConn.Open()

            ' The table creation and the version update commit or roll back together.
            tran = DataConn.BeginTransaction()
            Try
                strSQL = sb.ToString
                OleDbUtils.ExecuteNonQuery(DataConn, strSQL, tran)

                ' finally update the database version number
                strSQL = sbVersion.ToString
                OleDbUtils.ExecuteNonQuery(DataConn, strSQL, tran)

                tran.Commit()
            Catch ex As Exception
                tran.Rollback()
                DataConn.Close()
                Throw
            End Try

            ' close the connection
            DataConn.Close()
        End If
    End Sub

    ' Upgrade 20.1 to 20.2
    Private Sub Upgrade_20_1_To_20_2()

        Dim strCurrentVersion As String

        ' Matches only a 20.1 database. Character index 3 is the first digit of the minor number,
        ' so "20.1.1" gives "20" and "1". The step adds cover, commission and indexation columns
        ' to four product tables and then writes 20.2.1.
        strCurrentVersion = GetQuotesDBVersionNo()

        ' do the required upgrade(s)
        If (strCurrentVersion.Substring(0, 2) = "20") And (strCurrentVersion.Substring(3, 1) = "1") Then

            ' begin the transaction
            DataConn.Open()

            Dim tran As OleDbTransaction = DataConn.BeginTransaction()
            Try
                ' All these ALTER statements share one transaction with the version update, so a
                ' failure on any column leaves the schema and the version as they were.
                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [Essential Ability] ADD COLUMN [CommissionSacrifice] LONG ;", tran)

                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [Essential Ability] ADD COLUMN [HasCI] LONG ;", tran)
                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [Essential Ability] ADD COLUMN [CoverPercentageCI] LONG ;", tran)
                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [Essential Ability] ADD COLUMN [HasLTC] LONG ;", tran)
                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [Essential Ability] ADD COLUMN [CoverPercentageLTC] LONG ;", tran)

                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [GENPrivate] ADD COLUMN [HasCI] LONG ;", tran)
                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [GENPrivate] ADD COLUMN [PerMilleYearsCI] LONG ;", tran)
                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [GENPrivate] ADD COLUMN [CoverPercentageCI] LONG ;", tran)
                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [GENPrivate] ADD COLUMN [PerMilleCI] LONG ;", tran)
                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [GENPrivate] ADD COLUMN [WOPIndexation] LONG ;", tran)

                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [GenerationBasicPlus] ADD COLUMN [WOPIndexation] LONG ;", tran)
                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [GENBusiness] ADD COLUMN [WOPIndexation] LONG ;", tran)

                ' finally update the database version number
                UpDBVersionNo(20, 2, 1, tran)

                ' Commits the new columns together with the 20.2.1 version written by
                ' UpDBVersionNo just above.
                tran.Commit()
            Catch ex As Exception
                tran.Rollback()
                DataConn.Close()
                Throw
            End Try

            ' close the connection
            DataConn.Close()
        End If
    End Sub

    ' Upgrade 20.0 to 20.1
    Private Sub Upgrade_20_20_1()

        Dim strCurrentVersion As String

        ' Matches a 20.0 database, where index 3 of "20.0.1" is "0". It adds one BUBenefit column
        ' and writes 20.1.1, which lets Upgrade_20_1_To_20_2 run next in the same UpgradeDatabase
        ' call.
        strCurrentVersion = GetQuotesDBVersionNo()

        ' do the required upgrade(s)
        If (strCurrentVersion.Substring(0, 2) = "20") And (strCurrentVersion.Substring(3, 1) = "0") Then

            ' begin the transaction
            DataConn.Open()

            Dim tran As OleDbTransaction = DataConn.BeginTransaction()
            Try
                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [BUBenefit] ADD COLUMN [LoadingPerMilleDuration] LONG ;", tran)

                ' finally update the database version number
                Dim sbb As StringBuilder = New StringBuilder
                ' The version row is built inline here rather than through UpDBVersionNo. The
                ' result is the same: 20, 1, 1 and today's date on every row.
                sbb.Append("UPDATE DBVersion SET")
                sbb.Append(" MAJOR = 20")
                sbb.Append(", MINOR = 1")
                sbb.Append(", REVISION = 1")
                sbb.Append(", MODIFIED_DATE = '")
                sbb.Append(Date.Today.ToString("dd/MM/yyyy"))
                sbb.Append("'")
                OleDbUtils.ExecuteNonQuery(DataConn, sbb.ToString, tran)


                tran.Commit()
            Catch ex As Exception
                tran.Rollback()
                DataConn.Close()
                Throw
            End Try

            ' close the connection
            DataConn.Close()
        End If
    End Sub

    ' Upgrade 20.2 to 20.3
    Private Sub Upgrade_20_20_3()

        Dim strCurrentVersion As String

        ' Matches a 20.2 database. It adds one GENPrivate column and writes 20.3.1.
        strCurrentVersion = GetQuotesDBVersionNo()

        ' do the required upgrade(s)
        If (strCurrentVersion.Substring(0, 2) = "20") And (strCurrentVersion.Substring(3, 1) = "2") Then

            ' begin the transaction
            DataConn.Open()

            Dim tran As OleDbTransaction = DataConn.BeginTransaction()
            Try
                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [GENPrivate] ADD COLUMN [FENTATIAFundPercentage] LONG ;", tran)

                ' finally update the database version number
                Dim sbb As StringBuilder = New StringBuilder
                sbb.Append("UPDATE DBVersion SET")
                sbb.Append(" MAJOR = 20")
                sbb.Append(", MINOR = 3")
                sbb.Append(", REVISION = 1")
                sbb.Append(", MODIFIED_DATE = '")
                sbb.Append(Date.Today.ToString("dd/MM/yyyy"))
                sbb.Append("'")
                OleDbUtils.ExecuteNonQuery(DataConn, sbb.ToString, tran)


                tran.Commit()
            Catch ex As Exception
                tran.Rollback()
                DataConn.Close()
                Throw
            End Try

            ' close the connection
            DataConn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs for any version starting with "20", whatever its minor number. Because UpgradeDatabase
    ''' calls it after the 20.x steps, a 20.0 database first gets all the 20.x columns and is then
    ''' moved to 21.0.0.
    ''' </summary>
    Private Sub Upgrade_21_0_0()

        Dim strCurrentVersion As String

        strCurrentVersion = GetQuotesDBVersionNo()

        ' do the required upgrade(s)
        If (strCurrentVersion.Substring(0, 2) = "20") Then
            ' begin the transaction
            DataConn.Open()

            Dim tran As OleDbTransaction = DataConn.BeginTransaction()
            Try ' create new Funds table
                ' Creates the Funds table with no primary key, so several rows can share one
                ' quoteRef, for example one row per fund.
                Dim sbb As String = "CREATE TABLE Funds (" &
                   "   [quoteRef] Long, " &
                   " [Type] Long," &
                   " [Percentage] LONG );"
                OleDbUtils.ExecuteNonQuery(DataConn, sbb, tran)
                ' alter GenBasic table 
                sbb = "ALTER TABLE  [GenerationBasicPlus] ADD " &
                   "[FundSelection] LONG, " &
                   "[spPaymentMode] LONG , " &
                  " [APMpercent] Long , " &
                 "[FundGrowthRateType] LONG;"
                ' Adds four columns to GenerationBasicPlus in a single ALTER statement.
                OleDbUtils.ExecuteNonQuery(DataConn, sbb, tran)


                ' delete all older produt types from bMortgage protection, Fable
                sbb = "DELETE * from QUOTEREF WHERE ProductID in  (20, 21 , 22,23,24,25,26,30,6 ) "
                ' Removes the QuoteRef rows whose ProductID is in the listed set. The delete is
                ' part of the transaction, so a later failure in this step restores them.
                OleDbUtils.ExecuteNonQuery(DataConn, sbb, tran)


                ' finally update the database version number
                Dim sb As New StringBuilder
                sb.Append("UPDATE DBVersion SET")
                sb.Append(" MAJOR = 21")
                sb.Append(", MINOR = 0")
                sb.Append(", REVISION = 0")
                sb.Append(", MODIFIED_DATE = '")
                sb.Append(Date.Today.ToString("dd/MM/yyyy"))
                sb.Append("'")
                OleDbUtils.ExecuteNonQuery(DataConn, sb.ToString, tran)

                tran.Commit()
            Catch ex As Exception
                tran.Rollback()
                DataConn.Close()
                Throw
            End Try

            ' close the connection
            DataConn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs for any version starting with "21". It adds FundSelection to GENPrivate and
    ''' FlexiblerKapitalplan and writes 22.0.0.
    ''' </summary>
    Private Sub Upgrade_22_0_0()

        Dim strCurrentVersion As String

        ' A fresh read is needed because Upgrade_21_0_0 may have just changed the version within
        ' the same UpgradeDatabase call.
        strCurrentVersion = GetQuotesDBVersionNo()

        ' do the required upgrade(s)
        If (strCurrentVersion.Substring(0, 2) = "21") Then
            ' begin the transaction
            DataConn.Open()

            Dim tran As OleDbTransaction = DataConn.BeginTransaction()
            Try
                ' alter GENPrivate table 
                Dim sbb As String = "ALTER TABLE  [GENPrivate] ADD " &
                  "[FundSelection] LONG;"
                OleDbUtils.ExecuteNonQuery(DataConn, sbb, tran)


                ' alter FlexiblerKapitalplan table 
                sbb = "ALTER TABLE  [FlexiblerKapitalplan] ADD " &
                   "[FundSelection] LONG;"
                OleDbUtils.ExecuteNonQuery(DataConn, sbb, tran)

                ' finally update the database version number
                Dim sb As New StringBuilder
                sb.Append("UPDATE DBVersion SET")
                sb.Append(" MAJOR = 22")
                sb.Append(", MINOR = 0")
                sb.Append(", REVISION = 0")
                sb.Append(", MODIFIED_DATE = '")
                sb.Append(Date.Today.ToString("dd/MM/yyyy"))
                sb.Append("'")
                OleDbUtils.ExecuteNonQuery(DataConn, sb.ToString, tran)

                tran.Commit()
            Catch ex As Exception
                tran.Rollback()
                DataConn.Close()
                Throw
            End Try

            ' close the connection
            DataConn.Close()
        End If
    End Sub
    ''' <summary>
    ''' Creates the settings table that GetQuotesDBConfigSetting and SetQuotesDBConfigSetting rely
    ''' on, then writes 22.0.1.
    ''' </summary>
    Private Sub Upgrade_22_0_1()

        Dim strCurrentVersion As String

        ' From here on, every step compares the whole version string. A database at, for example,
        ' "22.0.5" therefore matches none of the remaining steps.
        strCurrentVersion = GetQuotesDBVersionNo()

        ' do the required upgrade(s)
        If (strCurrentVersion = "22.0.0") Then
            ' begin the transaction
            DataConn.Open()

            Dim tran As OleDbTransaction = DataConn.BeginTransaction()
            Try
                ' create  table 
                Dim sbb As String = "CREATE TABLE DBConfigValues (" &
                   "   [ParamName] VARCHAR(24), " &
                   " [ParamValue] VARCHAR(24) );"
                ' Both columns are limited to 24 characters, which bounds every name and value
                ' stored later.
                OleDbUtils.ExecuteNonQuery(DataConn, sbb, tran)

                ' add new setting for WebDocsDatabase last checked date
                sbb = "INSERT INTO DBConfigValues (ParamName, ParamValue) VALUES ('WEBDOCSLASTCHECKED', '" & Date.Today.ToString("dd/MM/yyyy") & "')"
                ' Seeds the one row that SetQuotesDBConfigSetting can later update, because that
                ' method never inserts. The date uses the same culture-dependent format as the
                ' version rows.
                OleDbUtils.ExecuteNonQuery(DataConn, sbb, tran)


                ' finally update the database version number
                Dim sb As New StringBuilder
                sb.Append("UPDATE DBVersion SET")
                sb.Append(" MAJOR = 22")
                sb.Append(", MINOR = 0")
                sb.Append(", REVISION = 1")
                sb.Append(", MODIFIED_DATE = '")
                sb.Append(Date.Today.ToString("dd/MM/yyyy"))
                sb.Append("'")
                OleDbUtils.ExecuteNonQuery(DataConn, sb.ToString, tran)

                tran.Commit()
            Catch ex As Exception
                tran.Rollback()
                DataConn.Close()
                Throw
            End Try

            ' close the connection
            DataConn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Matches only "22.0.1". It adds AnnuityType to GenerationBasicPlus and writes 22.0.2 through
    ''' UpDBVersionNo.
    ''' </summary>
    Private Sub Upgrade_22_0_2()

        Dim strCurrentVersion As String

        strCurrentVersion = GetQuotesDBVersionNo()

        ' do the required upgrade(s)
        If (strCurrentVersion = "22.0.1") Then
            ' begin the transaction
            DataConn.Open()

            Dim tran As OleDbTransaction = DataConn.BeginTransaction()
            Try
                ' add new column for Annuity Type selection for Generationer Basic Plus
                Dim sbb As String = "ALTER TABLE GenerationBasicPlus ADD [AnnuityType] LONG;"
                ' The column and the version update share the transaction, so a rollback leaves
                ' the version at 22.0.1 and the step can be retried.
                OleDbUtils.ExecuteNonQuery(DataConn, sbb, tran)

                ' finally update the database version number
                UpDBVersionNo(22, 0, 2, tran)
                tran.Commit()
            Catch ex As Exception
                tran.Rollback()
                DataConn.Close()
                Throw
            End Try

            ' close the connection
            DataConn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Matches only "22.0.2". It adds FundGrowthRateType to GenPrivate and writes 22.0.3.
    ''' </summary>
    Private Sub Upgrade_22_0_3()

        Dim strCurrentVersion As String

        strCurrentVersion = GetQuotesDBVersionNo()

        ' do the required upgrade(s)
        If (strCurrentVersion = "22.0.2") Then
            ' begin the transaction
            DataConn.Open()

            Dim tran As OleDbTransaction = DataConn.BeginTransaction()
            Try

                '***** ALTER Statement to add [FundGrowthRateType] to [GenPrivate] table. *****'

                Dim sbb As String = "ALTER TABLE GenPrivate ADD [FundGrowthRateType] LONG;"
                OleDbUtils.ExecuteNonQuery(DataConn, sbb, tran)


                '***** Update Database version to 22.0.3 *****'
                UpDBVersionNo(22, 0, 3, tran)
                tran.Commit()
            Catch ex As Exception
                tran.Rollback()
                DataConn.Close()
                Throw
            End Try

            ' close the connection
            DataConn.Close()
        End If

    End Sub

    Private Sub Upgrade_23_0_0()
        ' Matches only "22.0.3". It adds the fund growth columns to FlexiblerKapitalplan and
        ' GENBusiness and writes 23.0.0.
        Dim strCurrentVersion As String = GetQuotesDBVersionNo()

        ' do the required upgrade(s)
        If (strCurrentVersion = "22.0.3") Then
            ' begin the transaction
            DataConn.Open()

            Dim tran As OleDbTransaction = DataConn.BeginTransaction()

            Try
                ' Add [FundGrowthRateType] to [FlexiblerKapitalplan]
                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [FlexiblerKapitalplan] ADD [FundGrowthRateType] LONG;", tran)

                ' Add [FundGrowthGroup] to [GENBusiness]
                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [GENBusiness] ADD COLUMN [FundGrowthGroup] LONG ;", tran)

                ' Add [FundGrowthRateType] to [GENBusiness]
                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [GENBusiness] ADD COLUMN [FundGrowthRateType] LONG;", tran)

                ' finally update the database version number
                UpDBVersionNo(23, 0, 0, tran)

                ' All three ALTER statements and the version update commit together.
                tran.Commit()
            Catch ex As Exception
                tran.Rollback()
                DataConn.Close()
                Throw
            End Try

            ' close the connection
            DataConn.Close()
        End If
    End Sub

    Private Sub Upgrade_23_0_1()

        Dim strCurrentVersion As String
        ' Matches only "23.0.0", which is the last step in UpgradeDatabase. It adds
        ' FundGrowthRateType to GarantieInvestmentRente and writes 23.0.1.
        strCurrentVersion = GetQuotesDBVersionNo()

        ' do the required upgrade(s)
        If (strCurrentVersion = "23.0.0") Then
            ' begin the transaction
            DataConn.Open()

            Dim tran As OleDbTransaction = DataConn.BeginTransaction()
            Try

                '***** ALTER Statement to add [FundGrowthRateType] to [GarantieInvestmentRente] table. *****'

                OleDbUtils.ExecuteNonQuery(DataConn, "ALTER TABLE [GarantieInvestmentRente] ADD COLUMN [FundGrowthRateType] LONG;", tran)

                '***** Update Database version to 23.0.1 *****'
                UpDBVersionNo(23, 0, 1, tran)
                ' After this commit, the version is 23.0.1, and a later UpgradeDatabase call finds
                ' no matching step and changes nothing.
                tran.Commit()

            Catch ex As Exception
                tran.Rollback()
                DataConn.Close()
                Throw
            End Try

            ' close the connection
            DataConn.Close()
        End If


    End Sub
#End Region

End Module
