Public Class OfflineTests

    <Fact>
    Public Sub StartsWithTextsNameTheDboObject()
        Dim db As CLDECCRDB = NewDb()
        Assert.Equal("CREATE VIEW [dbo].[artico]", db.GetStartsWith_CreateView("artico"))
        Assert.Equal("CREATE TABLE [dbo].[releasex]", db.GetStartsWith_CreateTable("releasex"))
    End Sub

    <Fact>
    Public Sub ReleasexStatementsCarryVersion14()
        Dim db As CLDECCRDB = NewDb()
        Assert.Equal("INSERT INTO releasex (rel_major, rel_minor) VALUES (1, 4)", db.GetSQL_InsertDefaultsIntoReleasex())
        Assert.Equal("UPDATE releasex SET rel_major = 1, rel_minor = 4", db.GetSQL_UpdateReleasexAllUltimaVersione())
    End Sub

    <Fact>
    Public Sub OpenConnectionWithNoServerThrowsNTSException()
        Dim db As CLDECCRDB = NewDb()
        db.oApp.InfoError = "no server"
        Dim ex = Assert.Throws(Of NTSException)(Function() db.OpenConnection("Data Source=127.0.0.1,1;User ID=sa;Password=x;Connect Timeout=2"))
        Assert.Contains("Class: SytaVan.CLDECCRDB", ex.Message)
        Assert.Contains("no server", ex.Message)
    End Sub

End Class
