''' <summary>
''' Checks statement texts built without a database: the CREATE prefixes name the object under [dbo]
''' in brackets, and the releasex insert and update both carry version 1.4.
''' </summary>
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

End Class
