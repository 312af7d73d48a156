Imports System.Data.OleDb
Imports System.Collections.Specialized
Imports SyraNor.Quotes.DataAccess.Enumerators
Imports System.Text

''' <summary>
''' OleDbUtils.  Contains reference to general purpose functions for data Access using the OLeDB provider.
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class OleDbUtils

    Private Sub New()

    End Sub

    Public Shared Function GetMdbConn(ByVal dbName As String, ByVal dbPassword As String, _
                                       Optional ByVal ReadWrite As Boolean = False) As OleDbConnection

        Dim ConnString As New StringBuilder()

        ConnString.Append("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=")
        ConnString.Append(dbName)
        ConnString.Append(";")

        If ReadWrite = False Then
            ConnString.Append("Mode=Read;")
        End If

        If Not String.IsNullOrEmpty(dbPassword) Then
            ConnString.Append("Jet OLEDB:Database Password=")
            ConnString.Append(dbPassword)
            ConnString.Append(";")
        End If

        Return New OleDbConnection(ConnString.ToString())

    End Function

    ''' <summary>
    ''' ExecuteNonQuery.  Executes a Non Query passed as text against the connection provided
    ''' </summary>
    ''' <param name="connection">An OleDbConnection Object, open or closed</param>
    ''' <param name="sql">The Sql Text to execute</param>
    ''' <remarks>If the OleDbConnection is closed prior to calling this function, it will be closed when returning
    ''' from the function.</remarks>
    Public Shared Sub ExecuteNonQuery(ByVal connection As OleDbConnection, ByVal sql As String)
        Dim CloseConnection As Boolean = False

        If connection.State = ConnectionState.Closed Then
            connection.Open()
            CloseConnection = True
        End If

        Try
            Dim Cmd As OleDbCommand = connection.CreateCommand()
            Cmd.CommandType = CommandType.Text
            Cmd.CommandText = sql
            Cmd.ExecuteNonQuery()
        Finally
            If CloseConnection Then connection.Close()
        End Try

    End Sub

    Public Shared Sub ExecuteNonQuery(ByVal connection As OleDbConnection, ByVal sql As String, ByVal transaction As OleDbTransaction)

        Dim Cmd As OleDbCommand = connection.CreateCommand()
        Cmd.CommandType = CommandType.Text
        Cmd.CommandText = sql
        Cmd.Transaction = transaction
        Cmd.ExecuteNonQuery()

    End Sub

    Public Shared Function ExecuteReader(ByVal connection As OleDbConnection, ByVal sql As String) As OleDbDataReader

        'always open the connection
        If connection.State = ConnectionState.Closed Then
            connection.Open()
        End If

        Dim Cmd As OleDbCommand = connection.CreateCommand()
        Cmd.CommandType = CommandType.Text
        Cmd.CommandText = sql

        Return Cmd.ExecuteReader()

    End Function

    ''' <summary>
    ''' ExecuteScalar.  Executes a scalar text passed against the connection provided
    ''' </summary>
    ''' <param name="connection">Open or closed Connection object</param>
    ''' <param name="sql">Text of the sql to Execute</param>
    ''' <remarks>If the connection was closed before calling this function, it will be closed on exit of the 
    ''' function, otherwise it will remain open.</remarks>
    Public Shared Function ExecuteScalar(ByVal connection As OleDbConnection, ByVal sql As String) As Object
        Dim CloseConnection As Boolean = False

        If connection.State = ConnectionState.Closed Then
            connection.Open()
            CloseConnection = True
        End If

        Dim ScalarResult As Object = Nothing
        Try
            Using Cmd As OleDbCommand = connection.CreateCommand()
                Cmd.CommandType = CommandType.Text
                Cmd.CommandText = sql

                ScalarResult = Cmd.ExecuteScalar()
            End Using
        Finally
            If CloseConnection Then connection.Close()
        End Try

        Return ScalarResult

    End Function

    Public Shared Function ExecuteTable(ByVal connection As OleDbConnection, ByVal sql As String) As DataTable
        Dim CloseConnection As Boolean = False, Cmd As OleDbCommand

        Dim TblRes As New DataTable()

        If connection.State = ConnectionState.Closed Then
            connection.Open()
            CloseConnection = True
        End If

        Try
            Cmd = connection.CreateCommand()
            Cmd.CommandType = CommandType.Text
            Cmd.CommandText = sql

            Using Reader As OleDbDataReader = Cmd.ExecuteReader()
                TblRes.Load(Reader)
            End Using
        Finally
            If CloseConnection = True Then
                connection.Close()
            End If
        End Try

        Return TblRes

    End Function

#Region "Insert Update Common Functions"
#Region "Adding Fields"
    ''' <summary>
    ''' AddFieldValue.  Overloaded function.  Adds a field name and value to the string dictionary (for later use by GetInsertSql
    ''' or GetUpdateSql).  Apostrophes are duplicated to allow for usage in SQL statements.  Strings are enclosed in ' enclosures.
    ''' </summary>
    ''' <param name="fieldName">The Name of the field to add to the Dictionary</param>
    ''' <param name="fieldValue">The Value of the field to add to the Dictionary</param>
    ''' <param name="dataValues">A StringDictionary to add the field name and value to</param>
    ''' <remarks>Later functions will seperate the fieldValues with commas and spaces for insertion into dynamically generated sql
    ''' statements.</remarks>
    Public Shared Sub AddFieldValue(ByVal fieldName As String, ByVal fieldValue As String,
                                ByVal dataValues As StringDictionary)

        If fieldValue Is Nothing Then
            fieldValue = String.Empty
        Else
            fieldValue = fieldValue.Replace("'", "''")
        End If

        dataValues.Add("[" & fieldName & "]", "'" & fieldValue & "'")
    End Sub

    ''' <summary>
    ''' AddFieldValue.  Overloaded function.  Adds a field name and value to the string dictionary (for later use by GetInsertSql
    ''' or GetUpdateSql).  Numeric literals are not enclosed in ' enclosures.
    ''' </summary>
    ''' <param name="fieldName">The Name of the field to add to the Dictionary</param>
    ''' <param name="fieldValue">The Value of the field to add to the Dictionary</param>
    ''' <param name="dataValues">A StringDictionary to add the field name and value to</param>
    ''' <remarks>Later functions will seperate the fieldValues with commas and spaces for insertion into dynamically generated sql
    ''' statements.</remarks>
    Public Shared Sub AddFieldValue(ByVal fieldName As String, ByVal fieldValue As Integer,
                                ByVal dataValues As StringDictionary)

        dataValues.Add("[" & fieldName & "]", fieldValue.ToString())
    End Sub

    ''' <summary>
    ''' AddFieldValue.  Overloaded Function.  Adds a field name and value to the string dictionary (for later use by GetInsertSql
    ''' or GetUpdateSql).  Strings are enclosed in ' enclosures.
    ''' </summary>
    ''' <param name="fieldName">The Name of the field to add to the Dictionary</param>
    ''' <param name="fieldValue">The Value of the field to add to the Dictionary</param>
    ''' <param name="dataValues">A StringDictionary to add the field name and value to</param>
    ''' <remarks>Later functions will seperate the fieldValues with commas and spaces for insertion into dynamically generated sql
    ''' statements.</remarks>
    Public Shared Sub AddFieldValue(ByVal fieldName As String, ByVal fieldValue As Double,
                                ByVal dataValues As StringDictionary)

        dataValues.Add("[" & fieldName & "]", "'" & fieldValue & "'")
    End Sub

    ''' <summary>
    ''' AddFieldValue.  Overloaded function.  Adds a field name and value to the string dictionary (for later use by GetInsertSql
    ''' or GetUpdateSql).  Boolean values are formatted as TRUE or FALSE for the SQL statements.
    ''' </summary>
    ''' <param name="fieldName">The Name of the field to add to the Dictionary</param>
    ''' <param name="fieldValue">The Value of the field to add to the Dictionary</param>
    ''' <param name="dataValues">A StringDictionary to add the field name and value to</param>
    ''' <remarks>Later functions will seperate the fieldValues with commas and spaces for insertion into dynamically generated sql
    ''' statements.</remarks>
    Public Shared Sub AddFieldValue(ByVal fieldName As String, ByVal fieldValue As Boolean,
                                ByVal dataValues As StringDictionary)

        Dim FieldInsertedValue As String = "FALSE"
        If fieldValue = True Then
            FieldInsertedValue = "TRUE"
        End If

        dataValues.Add("[" & fieldName & "]", FieldInsertedValue)
    End Sub

    ''' <summary>
    ''' AddFieldValue.  Overloaded function.  Adds a field name and value to the string dictionary (for later use by GetInsertSql
    ''' or GetUpdateSql).  Dates are enclosed in #yyyy-MM-dd HH:mm:ss# separators.  If the Nullable date is Nothing, "NULL" is used in 
    ''' place of a date value.
    ''' </summary>
    ''' <param name="fieldName">The Name of the field to add to the Dictionary</param>
    ''' <param name="fieldValue">The Value of the field to add to the Dictionary</param>
    ''' <param name="dataValues">A StringDictionary to add the field name and value to</param>
    ''' <remarks>Later functions will seperate the fieldValues with commas and spaces for insertion into dynamically generated sql
    ''' statements.</remarks>
    Public Shared Sub AddFieldValue(ByVal fieldName As String, ByVal fieldValue As Date?,
                                ByVal dataValues As StringDictionary)

        Dim FieldInsertedValue As String = "NULL"

        If fieldValue.HasValue Then
            FieldInsertedValue = fieldValue.Value.ToString("#yyyy-MM-dd HH:mm:ss#")
        End If

        dataValues.Add("[" & fieldName & "]", FieldInsertedValue)
    End Sub

    ''' <summary>
    ''' AddnullFieldValue.  Adds a field name with NULL value for later use by GetUpdateSql or GetInsertSql.
    ''' </summary>
    ''' <param name="fieldName"></param>
    ''' <param name="dataValues"></param>
    ''' <remarks></remarks>
    Public Shared Sub AddNullFieldValue(ByVal fieldName As String, ByVal dataValues As StringDictionary)

        dataValues.Add("[" & fieldName & "]", "Null")

    End Sub
#End Region
#Region "GetSql"
    ''' <summary>
    ''' GetInsertSql.  Using the string dictionary of key/values (updated with the AddFieldValue overloads), generates a non-parameterized
    ''' Insert statement for storing into the database.
    ''' </summary>
    ''' <param name="tableName">The Table where the records will be inserted</param>
    ''' <param name="dataValues">A StringDictionary, generated with AddFieldValue</param>
    ''' <remarks>No transactional logic is implemented, Simple Executesql on the text generated (and the Connection) is all
    ''' that is required.  Once Generated the function must be re-called to generate a new New Insert SQL Statement.</remarks>
    Public Shared Function GetInsertSql(ByVal tableName As String, ByVal dataValues As StringDictionary) As String

        Dim FirstValue As Boolean = False,
         Fields As New StringBuilder(), Values As New StringBuilder()

        Fields.Append(" (")
        Values.Append(" VALUES (")

        FirstValue = False

        For Each fieldValuePair As DictionaryEntry In dataValues

            If FirstValue Then
                Fields.Append(",")
                Values.Append(",")
            End If

            Fields.Append(fieldValuePair.Key)
            Values.Append(fieldValuePair.Value)

            FirstValue = True
        Next

        Fields.Append(")")
        Values.Append(")")

        GetInsertSql = "INSERT INTO [" & tableName & "]" & Fields.ToString() & Values.ToString() & ";"

    End Function

    ''' <summary>
    ''' GetUpdateSql.  Using the string dictionary of key/values (updated with the AddFieldValue overloads), generates a non-parameterized
    ''' update statement for storing into the database.
    ''' </summary>
    ''' <param name="tableName">The Table where the records will be updated</param>
    ''' <param name="dataValues">A StringDictionary, generated with AddFieldValue</param>
    ''' <param name="filter">Contains a where clause and filter text used to only update the appropriate fields.</param>
    ''' <remarks>No transactional logic is implemented, Simple Executesql on the text generated (and the Connection) is all
    ''' that is required.  Once Generated the function must be re-called to generate a new New Update SQL Statement.</remarks>
    Public Shared Function GetUpdateSql(ByVal tableName As String, ByVal dataValues As StringDictionary, ByVal filter As String) As String

        Dim FirstValue As Boolean = False, Values As New StringBuilder()

        Values.Append(" SET ")

        FirstValue = False

        For Each fieldValuePair As DictionaryEntry In dataValues

            If FirstValue Then
                Values.Append(",")
            End If

            Values.Append(fieldValuePair.Key)
            Values.Append("=")
            Values.Append(fieldValuePair.Value)

            FirstValue = True
        Next

        GetUpdateSql = "UPDATE [" & tableName & "]" & Values.ToString() & " " & filter & ";"
    End Function
#End Region

#End Region

#Region "ReadAs Common Functions"
    ''' <summary>
    ''' ReadAsString.  Common functionality to convert data access layer returns into trimmed strings for consumers.  Defaults to 
    ''' String.Empty if DBNull.
    ''' </summary>
    ''' <param name="dataValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ReadAsString(ByVal dataValue As Object) As String

        ReadAsString = String.Empty
        If Not IsDBNull(dataValue) Then
            ReadAsString = Trim(Convert.ToString(dataValue))
        End If
    End Function

    ''' <summary>
    ''' ReadAsNullableInt32.  Common functionality to convert data access layer returns into Nullable[Int32] for consumers.  Defaults 
    ''' to Nothing (NULL) if DBNull.
    ''' </summary>
    ''' <param name="dataValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ReadAsNullableInt32(ByVal dataValue As Object) As Int32?

        ReadAsNullableInt32 = Nothing

        If Not IsDBNull(dataValue) Then
            If TypeOf dataValue Is String Then
                If Not String.IsNullOrEmpty(dataValue.ToString()) Then
                    ReadAsNullableInt32 = Convert.ToInt32(dataValue)
                End If
            Else
                ReadAsNullableInt32 = Convert.ToInt32(dataValue)
            End If
        End If

    End Function


    ''' <summary>
    ''' ReadAsInt32.  Common functionality to convert data access layer returns into Int32 for consumers.  Defaults 
    ''' to 0 if DBNull.
    ''' </summary>
    ''' <param name="dataValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ReadAsInt32(ByVal dataValue As Object) As Int32

        ReadAsInt32 = 0

        If Not IsDBNull(dataValue) Then
            If TypeOf dataValue Is String Then
                If Not String.IsNullOrEmpty(dataValue.ToString()) Then
                    ReadAsInt32 = Convert.ToInt32(dataValue)
                End If
            Else
                ReadAsInt32 = Convert.ToInt32(dataValue)
            End If
        End If

    End Function

    ''' <summary>
    ''' ReadAsDouble.  Common functionality to convert data access layer returns into Doubles for consumers.  Defaults 
    ''' to 0 if DBNull.
    ''' </summary>
    ''' <param name="dataValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ReadAsDouble(ByVal dataValue As Object) As Double

        ReadAsDouble = 0

        If Not IsDBNull(dataValue) Then
            If TypeOf dataValue Is String Then
                If Not String.IsNullOrEmpty(dataValue.ToString()) Then
                    ReadAsDouble = Convert.ToDouble(dataValue)
                End If
            Else
                ReadAsDouble = Convert.ToDouble(dataValue)
            End If
        End If
    End Function

    ''' <summary>
    ''' ReadAsDecimal.  Common functionality to convert data access layer returns into Decimals for consumers.  Defaults 
    ''' to 0 if DBNull.
    ''' </summary>
    ''' <param name="dataValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ReadAsDecimal(ByVal dataValue As Object) As Decimal

        ReadAsDecimal = 0

        If Not IsDBNull(dataValue) Then
            If TypeOf dataValue Is String Then
                If Not String.IsNullOrEmpty(dataValue.ToString()) Then
                    ReadAsDecimal = Convert.ToDecimal(dataValue)
                End If
            Else
                ReadAsDecimal = Convert.ToDecimal(dataValue)
            End If
        End If

    End Function

    ''' <summary>
    ''' ReadAsDate.  Common functionality to convert data access layer returns into Nullable[Date] for consumers.  Defaults 
    ''' to Nothing (NULL) if DBNull.
    ''' </summary>
    ''' <param name="dataValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ReadAsDate(ByVal dataValue As Object) As Date?

        ReadAsDate = Nothing

        If Not IsDBNull(dataValue) Then _
            ReadAsDate = Convert.ToDateTime(dataValue)

    End Function

    Public Shared Function ReadAsBoolean(ByVal dataValue As Object) As Boolean
        ReadAsBoolean = False
        If Not IsDBNull(dataValue) Then _
            ReadAsBoolean = Convert.ToBoolean(dataValue)
    End Function

    Public Shared Function ReadAsBenefitType(ByVal InputBenefitString As Object) As BenefitType
        Return ReadAsBenefitType(ReadAsString(InputBenefitString))
    End Function

    Public Shared Function ReadAsBenefitType(ByVal BenefitString As String) As BenefitType


        Select Case BenefitString
            Case NameOf(BenefitType.BU)
                ReadAsBenefitType = BenefitType.BU
            Case NameOf(BenefitType.CI)
                ReadAsBenefitType = BenefitType.CI
            Case NameOf(BenefitType.DB)
                ReadAsBenefitType = BenefitType.DB
            Case NameOf(BenefitType.LC)
                ReadAsBenefitType = BenefitType.LC
            Case NameOf(BenefitType.WOP)
                ReadAsBenefitType = BenefitType.WOP
        End Select

    End Function

    Public Shared Function ReadAsCommissionOption(ByVal InputCommissionString As Object) As CommissionOptions
        Return ReadAsCommissionOption(ReadAsString(InputCommissionString))
    End Function

    Public Shared Function ReadAsCommissionOption(ByVal CommissionString As String) As CommissionOptions
        Select Case CommissionString
            Case NameOf(CommissionOptions.VP)
                ReadAsCommissionOption = CommissionOptions.VP
            Case NameOf(CommissionOptions.VP78)
                ReadAsCommissionOption = CommissionOptions.VP78
            Case NameOf(CommissionOptions.DP)
                ReadAsCommissionOption = CommissionOptions.DP
            Case NameOf(CommissionOptions.DPLAP)
                ReadAsCommissionOption = CommissionOptions.DPLAP
            Case NameOf(CommissionOptions.HP)
                ReadAsCommissionOption = CommissionOptions.HP
            Case NameOf(CommissionOptions.KP)
                ReadAsCommissionOption = CommissionOptions.KP
            Case NameOf(CommissionOptions.LAP)
                ReadAsCommissionOption = CommissionOptions.LAP
            Case NameOf(CommissionOptions.LAP5)
                ReadAsCommissionOption = CommissionOptions.LAP5
            Case NameOf(CommissionOptions.NP)
                ReadAsCommissionOption = CommissionOptions.NP
            Case NameOf(CommissionOptions.SAB)
                ReadAsCommissionOption = CommissionOptions.SAB
        End Select
    End Function
#End Region


End Class
