Imports System.Data.OleDb
Imports Syrono.DraneNix
Imports Syrono.VS4Database
Imports Syrono.VS4Database2
Imports Xunit

''' <summary>
''' Each DatabaseEnvironment call here answers 1 when it did its work and 0 when it could not.
''' </summary>
Public Class DatabaseEnvironmentTests
    <Fact>
    Public Sub OpenExecuteTransactionsAndCloseAnswerOneOrZero()
        Dim env As New DatabaseEnvironment
        ' With no connection string yet, opening answers 0.
        Assert.Equal(0, env.OpenConnection())
        env.ConnectionString = ConnectionString
        Assert.Equal(1, env.OpenConnection())
        ' Opening a connection that is already open answers 0.
        Assert.Equal(0, env.OpenConnection())
        ' Execute answers 1 even when no EnvTest row existed, so 1 means the statement ran, not a
        ' count of rows.
        Assert.Equal(1, env.Execute("DELETE FROM VS4TSystem WHERE TSysName='EnvTest'"))
        ' The #$...#$ marks wrap a date that FormatSQL turns into a quoted literal.
        Assert.Equal(1, env.Execute("INSERT INTO VS4TSystem (TSysName, TSysValue, TSysFlag3) VALUES ('EnvTest', 1, #$2024-3-5#$)"))
        ' A failing statement answers 0 rather than throwing.
        Assert.Equal(0, env.Execute("INSERT INTO NoSuchTable VALUES (1)"))
        Assert.Equal(New Date(2024, 3, 5), New DatabaseObject().GETFieldDateSQL("TSysFlag3", "SELECT TSysFlag3 FROM VS4TSystem WHERE TSysName='EnvTest'", ConnectionString))

        Dim trans As Object = Nothing ' the OleDbTransaction of SyronoVS4Database2's own OleDb stand-in
        ' Commit with no open transaction answers 0.
        Assert.Equal(0, env.CommitTrans(trans))
        Assert.Equal(1, env.BeginTrans(trans))
        ' A second BeginTrans while one is open answers 0.
        Assert.Equal(0, env.BeginTrans(trans))
        ' Closing is refused while the transaction is open.
        Assert.Equal(0, env.CloseConnection())
        Assert.Equal(1, env.Execute("DELETE FROM VS4TSystem WHERE TSysName='EnvTest'"))
        ' The delete ran inside the transaction, so rolling it back keeps the row, as the read
        ' below shows.
        Assert.Equal(1, env.RollbackTrans(trans))
        Assert.Equal(New Date(2024, 3, 5), New DatabaseObject().GETFieldDateSQL("TSysFlag3", "SELECT TSysFlag3 FROM VS4TSystem WHERE TSysName='EnvTest'", ConnectionString))
        Assert.Equal(1, env.BeginTrans(trans))
        Assert.Equal(1, env.CommitTrans(trans))
        Assert.Equal(1, env.CloseConnection())
        ' A second close answers 0, and afterwards GetConnection is Nothing.
        Assert.Equal(0, env.CloseConnection())
        Assert.Null(env.GetConnection())
    End Sub
End Class

Public Class AppEnvironmentTests
    Private ReadOnly app As New AppEnvironment

    <Fact>
    Public Sub SystemValuesAndTextsAreReadByName()
        SetSystem("AppTestValue", 2.5, Nothing)
        SetSystem("AppTestText", 0, "plain")
        SetSystem("AppTestSecret", 0, New StandardObject().EncryptBS("secret", "key"))
        Assert.Equal(2.5, app.GetSystemValue3("AppTestValue", ConnectionString))
        ' The quote in the name is dropped before the lookup, so App'TestValue reads
        ' AppTestValue's value.
        Assert.Equal(2.5, app.GetSystemValue3("App'TestValue", ConnectionString))
        Assert.Equal(0.0, app.GetSystemValue3("AppTestMissing", ConnectionString))
        Assert.Equal("plain", app.GetSystemText3("AppTestText", ConnectionString))
        ' The text was stored encrypted with "key", and passing the same key decrypts it.
        Assert.Equal("secret", app.GetSystemText3("AppTestSecret", ConnectionString, "key"))
        Assert.Equal("", app.GetSystemText3("AppTestMissing", ConnectionString, "key"))
        ' A row that has only a value reads as an empty text.
        Assert.Equal("", app.GetSystemText3("AppTestValue", ConnectionString))
    End Sub

    <Fact>
    Public Sub RefreshReadsTheSettingsAndFallsBackToDefaults()
        SetSystem("DecimalMoney", 3, Nothing)
        SetSystem("SerialNoCaption", 0, "Lot")
        Execute("DELETE FROM VS4TSystem WHERE TSysName IN ('DefaultCurrency', 'Custom1')")
        ' These variables are set for the whole process and stay set for later tests.
        Environment.SetEnvironmentVariable("CLIENTNAME", "CONSOLE")
        Environment.SetEnvironmentVariable("COMPUTERNAME", "TestHost")
        Dim env As New DatabaseEnvironment With {.ConnectionString = ConnectionString}
        Assert.Equal(1, app.Refresh(env))
        ' The host config file name carries COMPUTERNAME in capitals.
        Assert.Equal("\HOSTCONFIG-TESTHOST.txt", app.HostConfigFileName)
        Assert.Equal(3, app.DecimalMoney)
        Assert.Equal("Lot", app.SerialNoCaption)
        ' With their rows deleted, DefaultCurrency falls back to THB and Custom1 to its own name.
        Assert.Equal("THB", app.DefaultCurrency)
        Assert.Equal("Custom1", app.Custom1)

        ' A setting with no value throws, and the connection is still given back: with a pool of
        ' one, the next read opens again and throws the same.
        SetSystem("DecimalBOM", Nothing, Nothing)
        env.ConnectionString &= ";Max Pool Size=1;Connect Timeout=3"
        Assert.Throws(Of InvalidCastException)(Function() app.Refresh(env))
        Assert.Throws(Of InvalidCastException)(Function() app.GetSystemValue3("DecimalBOM", env.ConnectionString))
        Assert.Throws(Of InvalidCastException)(Function() app.Refresh(env))
        ' The null setting is removed so that later Refresh calls in other tests don't throw.
        Execute("DELETE FROM VS4TSystem WHERE TSysName='DecimalBOM'")
    End Sub
End Class

Public Class DatabaseObjectTests
    Private ReadOnly dbl As New DatabaseObject

    <Fact>
    Public Sub FormatSQLQuotesOnlyTheDateMarkers()
        ' Only the #$ pairs become single quotes; the dates keep their text, and the quoted LIKE
        ' pattern and the ? stay as they are.
        Assert.Equal("SELECT * FROM VS4TSO WHERE TSODDate>='2024-3-5' AND TSODDate<='2024-03-05 23:59' AND TSODNo LIKE '%A''B%' AND TSODNo=?",
                     dbl.FormatSQL("SELECT * FROM VS4TSO WHERE TSODDate>=#$2024-3-5#$ AND TSODDate<=#$2024-03-05 23:59#$ AND TSODNo LIKE '%A''B%' AND TSODNo=?", "MSSQL"))
        ' Passing Nothing as the database type quotes the marker the same way.
        Assert.Equal("'2024-3-5'", dbl.FormatSQL("#$2024-3-5#$", Nothing, False, False))
        Assert.Equal("ab", dbl.RemoveQ("a'b"))
    End Sub

    <Fact>
    Public Sub LookupsReturnTheFirstRowOrAnEmptyValue()
        SetSystem("DboTestA", 7, "seven")
        SetSystem("DboTestB", 8, "eight")
        ' DboTestB's text becomes a date string for the date reads below.
        Execute("UPDATE VS4TSystem SET TSysText='2024-03-05' WHERE TSysName='DboTestB'")
        Assert.Equal("seven", dbl.GetFieldText("TSysName", "DboTestA", "", "", "TSysText", "VS4TSystem", ConnectionString))
        ' The second condition narrows the row; with TSysValue 8 instead of 7 no row matches and
        ' the answer is "".
        Assert.Equal("seven", dbl.GetFieldText("TSysName", "DboTestA", "TSysValue", 7, "TSysText", "VS4TSystem", ConnectionString))
        Assert.Equal("", dbl.GetFieldText("TSysName", "DboTestA", "TSysValue", 8, "TSysText", "VS4TSystem", ConnectionString))
        ' An empty first field drops that condition, and the table argument can carry its own
        ' WHERE clause.
        Assert.Equal("DboTestB", dbl.GetFieldText("", 0, "TSysValue", 8, "TSysName", "VS4TSystem WHERE TSysName LIKE 'DboTest%'", ConnectionString))
        Assert.Equal(7.0, dbl.GetFieldValue("", 0, "TSysName", "DboTestA", "TSysValue", "VS4TSystem", ConnectionString))
        Assert.Equal(0.0, dbl.GetFieldValue("", 0, "TSysName", "DboTestNone", "TSysValue", "VS4TSystem", ConnectionString))
        Using Con As New OleDbConnection(ConnectionString)
            Con.Open()
            ' The TR variant reads through a connection that is already open.
            Assert.Equal("seven", dbl.GetFieldTextTR("TSysName", "DboTestA", "", "", "TSysText", "VS4TSystem", Con))
        End Using
        ' Sorting by value descending puts DboTestB, value 8, first, and each SQL lookup reads
        ' that first row.
        Dim SQL As String = "SELECT TSysValue, TSysText FROM VS4TSystem WHERE TSysName LIKE 'DboTest%' ORDER BY TSysValue DESC"
        Assert.Equal("2024-03-05", dbl.GETFieldTextSQL("TSysText", SQL, ConnectionString))
        Assert.Equal(8.0, dbl.GETFieldValueSQL("TSysValue", SQL, ConnectionString))
        Assert.Equal(New Date(2024, 3, 5), dbl.GETFieldDateSQL("TSysText", SQL, ConnectionString))
        ' With no row, the date read answers Date.MinValue and the text read "".
        Assert.Equal(Date.MinValue, dbl.GETFieldDateSQL("TSysText", "SELECT TSysText FROM VS4TSystem WHERE 1=2", ConnectionString))
        Assert.Equal("", dbl.GETFieldTextSQL("TSysText", "SELECT TSysText FROM VS4TSystem WHERE 1=2", ConnectionString))
    End Sub

    <Fact>
    Public Sub GETIDTEXT4GivesTheNextFreeCode()
        Execute("DELETE FROM VS4TSystem WHERE TSysName LIKE 'IDT%'")
        SetSystem("IDT0009", 0, Nothing)
        SetSystem("IDT0010", 0, Nothing)
        ' Starting from IDT0009, codes 0009 and 0010 are taken, so the first free one is IDT0011.
        Assert.Equal("IDT0011", dbl.GETIDTEXT4("TSysName", "VS4TSystem", ConnectionString, "", "IDT0009"))
        ' IDT0001 is free, so it comes back unchanged.
        Assert.Equal("IDT0001", dbl.GETIDTEXT4("TSysName", "VS4TSystem", ConnectionString, "", "IDT0001"))
    End Sub
End Class
