''' <summary>
''' Checks the server-level calls of CLDECCRDB against what MariaDB itself reports: each test builds
''' an object with NewDb, points it at the master connection, and compares the result with a direct
''' MariaDb query. Transit databases and reader logins get random names, so the tests can run again
''' and again on one server. A login from NewReader serves as a user who may read but not create,
''' and the tests expect a False result or an NTSException from it.
''' </summary>
Public Class ServerTests

    <Fact>
    Public Sub GetMasterDataListsANewDatabase()
        Dim name As String = NewTransit()
        Assert.Contains(name, Column(NewDb().GetMasterData(Conn("master")), "name"))
    End Sub

    <Fact>
    Public Sub CheckPermessiFollowsTheCreatePrivilege()
        Assert.True(NewDb().CheckPermessiSqlServerUser(Conn("master")))
        ' The reader login has SELECT only, so the same check must turn False.
        Assert.False(NewDb().CheckPermessiSqlServerUser(Conn("master", "Reader.1", NewReader())))
    End Sub

    <Fact>
    Public Sub GetServerVersionIsTheMajorNumber()
        Dim reported As String = CStr(MariaDb("SELECT VERSION()"))
        ' Only the text before the first dot of VERSION() is compared with GetServerVersion.
        Assert.Equal(CInt(reported.Split("."c)(0)), NewDb().GetServerVersion(Conn("master")))
    End Sub

    <Fact>
    Public Sub CreaDBTakesTheErpCollationAndAnyName()
        Dim erpCollation As String = NewDb().GetDatabaseCollation()
        Assert.Equal(CStr(MariaDb("SELECT DEFAULT_COLLATION_NAME FROM information_schema.SCHEMATA WHERE SCHEMA_NAME = @db", "@db", ErpDb)), erpCollation)
        ' The prefix holds a closing bracket and a space, testing that CreaDB quotes any name.
        Dim name As String = NewTransit("shop] ")
        Assert.Equal(erpCollation, NewDb(name).GetDatabaseCollation())
        ' A second CreaDB on an existing name must fail.
        Dim ex = Assert.Throws(Of NTSException)(Function() NewDb().CreaDB(Conn("master"), name, "/data", "/data"))
        ' The message shows the name with "]" doubled, as T-SQL bracket quoting requires.
        Assert.Contains("CREATE DATABASE [" & name.Replace("]", "]]") & "]", ex.Message)
    End Sub

    <Fact>
    Public Sub GetDatabaseCollationOfAMissingDatabaseThrows()
        Assert.Throws(Of NTSException)(Function() NewDb("missing").GetDatabaseCollation())
    End Sub

    <Fact>
    Public Sub CreaLinkedServerRegistersOnce()
        Dim server As String = "erp" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim db As CLDECCRDB = NewDb()
        ' A pool of one connection: the second call waits for it unless the first gave it back.
        Dim onePool As String = Conn("master") & ";Max Pool Size=1"
        Assert.True(db.CreaLinkedServer(onePool, server, ErpDb, "reader", "Reader.1"))
        ' The second call must still return True and add no row; with one pooled connection it
        ' would block if the first call kept its connection.
        Assert.True(db.CreaLinkedServer(onePool, server, ErpDb, "reader", "Reader.1"))
        Assert.Equal(1L, CLng(MariaDb("SELECT COUNT(*) FROM mysql.servers WHERE Server_name = @name", "@name", server)))
        Assert.Equal("reader", CStr(MariaDb("SELECT Username FROM mysql.servers WHERE Server_name = @name", "@name", server)))
        ' Without create rights the call throws and must leave no row behind.
        Assert.Throws(Of NTSException)(Function() db.CreaLinkedServer(Conn("master", "Reader.1", NewReader()), server & "x", ErpDb, "reader", "Reader.1"))
        Assert.Equal(0L, CLng(MariaDb("SELECT COUNT(*) FROM mysql.servers WHERE Server_name = @name", "@name", server & "x")))
    End Sub

End Class
