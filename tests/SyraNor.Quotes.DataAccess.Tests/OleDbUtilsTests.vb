Imports System.Globalization
Imports System.Threading
Imports SyraNor.Quotes.DataAccess
Imports SyraNor.Quotes.DataAccess.Enumerators

''' <summary>
''' Each test works on its own throw-away copy of the quotes database, made in the constructor and
''' deleted in Dispose.
''' </summary>
Public Class OleDbUtilsTests
    Implements IDisposable

    Private ReadOnly _dataFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SyraNorData")
    ''' <summary>
    ''' A new GUID for each instance gives every test its own file name, so copies never clash and
    ''' File.Copy never meets an existing file.
    ''' </summary>
    Private ReadOnly _quotesDb As String = Path.Combine(Path.GetTempPath(), "QDD_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        ' Copying the master means inserts, updates and deletes only ever touch the temporary
        ' copy.
        File.Copy(Path.Combine(_dataFolder, "QDD_MASTER"), _quotesDb)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(_quotesDb)
    End Sub

    <Fact>
    Public Sub InsertAndUpdateSql_WriteRowsThatTheReadersGiveBack_UnderGermanCulture()
        Dim savedCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
        ' de-DE writes decimals with a comma, so this checks that 1234.5 and 99.75 go into the SQL
        ' and come back unchanged.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        Try
            ' Passing True opens the file for writing; the read-only test below omits it and its
            ' DELETE throws.
            Dim conn As OleDbConnection = OleDbUtils.GetMdbConn(_quotesDb, String.Empty, True)

            Dim client As New StringDictionary
            OleDbUtils.AddFieldValue("ClientId", 7, client)
            ' The apostrophe checks that the generated INSERT keeps quoted text intact.
            OleDbUtils.AddFieldValue("ClientFirstName", "O'Brien", client)
            OleDbUtils.AddFieldValue("DateofBirth", New Date?(New Date(1970, 3, 31)), client)
            ' An empty Date? must be stored as null, since ReadAsDate later gives Nothing for it.
            OleDbUtils.AddFieldValue("DateofBirth2", New Date?(), client)
            OleDbUtils.AddFieldValue("NonSmoker", True, client)
            ' The null Age is read back both ways: Nothing as a nullable Int32 and 0 as a plain
            ' Int32.
            OleDbUtils.AddNullFieldValue("Age", client)
            OleDbUtils.ExecuteNonQuery(conn, OleDbUtils.GetInsertSql("Client", client))

            Dim gfv As New StringDictionary
            OleDbUtils.AddFieldValue("QuoteRef", 1, gfv)
            OleDbUtils.AddFieldValue("AbCalcBasedOnValue", 1234.5, gfv)
            ' The table name contains a space, so the generated SQL must still address it.
            OleDbUtils.ExecuteNonQuery(conn, OleDbUtils.GetInsertSql("Essential Ability", gfv))
            Dim change As New StringDictionary
            OleDbUtils.AddFieldValue("AbCalcBasedOnValue", 99.75, change)
            ' The update replaces the inserted 1234.5 with 99.75, the value the table read
            ' expects.
            OleDbUtils.ExecuteNonQuery(conn, OleDbUtils.GetUpdateSql("Essential Ability", change, "WHERE QuoteRef = 1"))

            Dim reader As OleDbDataReader = OleDbUtils.ExecuteReader(conn, "SELECT * FROM Client WHERE ClientId = 7")
            Assert.True(reader.Read())
            Assert.Equal("O'Brien", OleDbUtils.ReadAsString(reader("ClientFirstName")))
            Assert.Equal(New Date(1970, 3, 31), OleDbUtils.ReadAsDate(reader("DateofBirth")).Value)
            Assert.Null(OleDbUtils.ReadAsDate(reader("DateofBirth2")))
            Assert.True(OleDbUtils.ReadAsBoolean(reader("NonSmoker")))
            Assert.Null(OleDbUtils.ReadAsNullableInt32(reader("Age")))
            Assert.Equal(0, OleDbUtils.ReadAsInt32(reader("Age")))
            reader.Close()
            ' The calls that follow use the closed connection, and the test asserts it is still
            ' closed after them.
            conn.Close()

            Dim table As DataTable = OleDbUtils.ExecuteTable(conn, "SELECT * FROM [Essential Ability]")
            Assert.Equal(1, table.Rows.Count)
            Assert.Equal(99.75, OleDbUtils.ReadAsDouble(table.Rows(0)("AbCalcBasedOnValue")))
            ' With client 7 as the only row, Max is 7, so the next free id is 8.
            Assert.Equal(8, OleDbUtils.ReadAsInt32(OleDbUtils.ExecuteScalar(conn, "SELECT Max([ClientId]) AS MaxId FROM Client")) + 1)
            Assert.Equal(ConnectionState.Closed, conn.State)
        Finally
            Thread.CurrentThread.CurrentCulture = savedCulture
        End Try
    End Sub

    <Fact>
    Public Sub ExecuteNonQuery_InATransaction_TakesEffectOnlyOnCommit()
        Dim conn As OleDbConnection = OleDbUtils.GetMdbConn(_quotesDb, String.Empty, True)
        Dim broker As New StringDictionary
        OleDbUtils.AddFieldValue("BrokerId", 1, broker)
        OleDbUtils.AddFieldValue("Town", "Köln", broker)

        ' The connection is opened by hand because a transaction can only begin on an open
        ' connection.
        conn.Open()
        Dim tran As OleDbTransaction = conn.BeginTransaction()
        OleDbUtils.ExecuteNonQuery(conn, OleDbUtils.GetInsertSql("Broker", broker), tran)
        ' After the rollback the inserted broker is gone, so the count must be 0.
        tran.Rollback()
        Assert.Equal(0, OleDbUtils.ReadAsInt32(OleDbUtils.ExecuteScalar(conn, "SELECT COUNT(*) FROM Broker")))

        tran = conn.BeginTransaction()
        OleDbUtils.ExecuteNonQuery(conn, OleDbUtils.GetInsertSql("Broker", broker), tran)
        tran.Commit()
        ' The row is read after closing, so the committed insert has to persist beyond the
        ' transaction.
        conn.Close()
        Assert.Equal("Köln", OleDbUtils.ReadAsString(OleDbUtils.ExecuteScalar(conn, "SELECT Town FROM Broker WHERE BrokerId = 1")))
    End Sub

    <Fact>
    Public Sub GetMdbConn_NotReadWrite_OpensTheDatabaseReadOnly()
        ' Without the third argument the SELECT still works, but the DELETE must throw.
        Dim conn As OleDbConnection = OleDbUtils.GetMdbConn(_quotesDb, String.Empty)
        Assert.Equal(16, OleDbUtils.ReadAsInt32(OleDbUtils.ExecuteScalar(conn, "SELECT Major FROM DBVersion")))
        Assert.ThrowsAny(Of Exception)(Sub() OleDbUtils.ExecuteNonQuery(conn, "DELETE * FROM DBVersion"))
    End Sub

    <Fact>
    Public Sub ReadAsCommissionOption_ReadsTheRatesDatabaseCobeTable()
        ' The rates database is opened straight from the data folder with its password, not from a
        ' temporary copy.
        Dim conn As OleDbConnection = OleDbUtils.GetMdbConn(Path.Combine(_dataFolder, "RDD_MASTER"), "<rates-db-password>")
        Dim options As New List(Of CommissionOptions)
        For Each row As DataRow In OleDbUtils.ExecuteTable(conn, "Select * from FKP_Cobes").Rows
            options.Add(OleDbUtils.ReadAsCommissionOption(row("CommissionOptionEnum")))
        Next
        ' The expected array fixes both the values and the row order of FKP_Cobes.
        Assert.Equal(New CommissionOptions() {CommissionOptions.VP, CommissionOptions.DP, CommissionOptions.HP, CommissionOptions.KP}, options.ToArray())
    End Sub

End Class
