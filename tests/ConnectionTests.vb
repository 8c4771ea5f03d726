''' <summary>
''' Checks that a connection from OpenConnection stays open through ExecuteScript until
''' CloseConnection, that a wrong password raises NTSException mentioning a failed login, and that a
''' failing ExecuteScriptOpenCloseCn names the statement after "SQL: ".
''' </summary>
Public Class ConnectionTests

    <Fact>
    Public Sub OpenExecuteCloseOnTheCallersConnection()
        Dim db As CLDECCRDB = NewDb()
        Dim cn As SqlConnection = db.OpenConnection(Conn(ErpDb))
        Assert.Equal(ConnectionState.Open, cn.State)
        Assert.True(db.ExecuteScript(cn, "SELECT 1"))
        ' A script run on a connection the caller passed in must leave that connection open.
        Assert.Equal(ConnectionState.Open, cn.State)
        Assert.True(db.CloseConnection(cn))
        Assert.Equal(ConnectionState.Closed, cn.State)
    End Sub

    <Fact>
    Public Sub WrongPasswordIsALoginFailure()
        Dim ex = Assert.Throws(Of NTSException)(Function() NewDb().OpenConnection(Conn(ErpDb, "wrong")))
        Assert.Contains("Login failed", ex.Message)
    End Sub

End Class

Public Class ExecuteScriptTests

    <Fact>
    Public Sub ExecuteScriptOpenCloseCnNamesTheFailingStatement()
        Dim ex = Assert.Throws(Of NTSException)(Function() NewDb().ExecuteScriptOpenCloseCn(Conn(ErpDb), "DROP TABLE nowhere"))
        Assert.Contains("SQL: DROP TABLE nowhere", ex.Message)
    End Sub

End Class
