''' <summary>
''' Runs the releasex and upgrade paths against databases from NewTransit and checks the results
''' through information_schema. OlderTransit rebuilds the layout that comes before the VERS_*
''' scripts by editing the current create scripts. Columns flattens a table's columns into one
''' string for the assertions to search. One test applies every upgrade script in order and expects
''' the current layout at version 1.4. The other breaks the second of three scripts and expects the
''' earlier change to stay and the later one never to run.
''' </summary>
Public Class ReleaseTests

    ''' <summary>
    ''' Builds the dictionary that InsertIntoReleasex reads: the connection string, the
    ''' DICT_KEY_SOLO_ARTICOLI value as text, and a fixed D1, which the read-back rows expect as
    ''' their fourth value.
    ''' </summary>
    Private Shared Function Estremi(ByVal database As String, ByVal soloArticoli As String) As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {
            {CLDECCRDB.DICT_KEY_DB_SQLCONN, Conn(database)}, {CLDECCRDB.DICT_KEY_SOLO_ARTICOLI, soloArticoli}, {CLDECCRDB.DICT_KEY_SOLO_DITTA, "D1"}}
    End Function

    <Fact>
    Public Sub ReleasexIsCreatedWrittenAndRead()
        Dim db As CLDECCRDB = NewDb()
        Dim name As String = NewTransit()
        Assert.False(db.IsRELEASEXExists(Conn(name)))
        Assert.Throws(Of NTSException)(Function() db.GetVersioneDBTransito(Conn(name)))
        db.ExecuteScriptOpenCloseCn(Conn(name), CLDECCRDB.RELEASEX_SCRIPT)
        Assert.True(db.IsRELEASEXExists(Conn(name)))

        Assert.True(db.InsertIntoReleasex(Estremi(name, "True")))
        ' "True" comes back as -1 in the third column, and "False" below comes back as 0.
        Assert.Equal({"1", "4", "-1", "D1"}, db.GetVersioneDBTransito(Conn(name)).Rows(0).ItemArray.Select(Function(v) v.ToString))
        db.ExecuteScriptOpenCloseCn(Conn(name), "DELETE FROM releasex")
        Assert.True(db.InsertIntoReleasex(Estremi(name, "False")))
        Assert.Equal({"1", "4", "0", "D1"}, db.GetVersioneDBTransito(Conn(name)).Rows(0).ItemArray.Select(Function(v) v.ToString))

        Dim lacking As Dictionary(Of String, String) = Estremi(name, "True")
        lacking.Remove(CLDECCRDB.DICT_KEY_SOLO_DITTA)
        Assert.Throws(Of NTSException)(Function() db.InsertIntoReleasex(lacking))
    End Sub

    ' The layout before the VERS_* scripts: no releasex, movordx without its key, testordx without
    ' td_annotco and td_codstag, checks on the *_impbus flags, an_porto two characters wide.
    Private Shared Function OlderTransit() As String
        Dim db As CLDECCRDB = NewDb()
        Dim name As String = NewTransit()
        ' Replace changes nothing when its text is missing, so these edits depend on the exact
        ' spelling in the create scripts. A mismatch silently leaves the current layout.
        db.ExecuteScriptOpenCloseCn(Conn(name), CLDECCRDB.ANAGRAX_CREATE_SCRIPT.Replace("[an_porto] [varchar](3)", "[an_porto] [varchar](2)"))
        db.ExecuteScriptOpenCloseCn(Conn(name), CLDECCRDB.DESTDIVX_CREATE_SCRIPT)
        ' Cuts the script just before " CONSTRAINT [PK_movordx]", drops a comma left at the end
        ' and closes the column list, so movordx has no key. If that text is absent, IndexOf gives
        ' -1 and Substring throws.
        db.ExecuteScriptOpenCloseCn(Conn(name), CLDECCRDB.MOVORDX_CREATE_SCRIPT.Substring(0, CLDECCRDB.MOVORDX_CREATE_SCRIPT.IndexOf(" CONSTRAINT [PK_movordx]")).TrimEnd(","c) & ")")
        db.ExecuteScriptOpenCloseCn(Conn(name), CLDECCRDB.TESTORDX_CREATE_SCRIPT.Replace("   [td_annotco] [smallint] NOT NULL,   [td_codstag] [smallint] NOT NULL,", ""))
        For Each table As String In {"anagrax.an", "destdivx.dd", "testordx.td"}
            Dim parts As String() = table.Split("."c)
            ' For "anagrax.an" this runs ALTER TABLE [dbo].[anagrax] WITH CHECK ADD CONSTRAINT
            ' [CK_anagrax_an_impbus] CHECK (([an_impbus]='S' OR [an_impbus]='N')).
            db.ExecuteScriptOpenCloseCn(Conn(name), "ALTER TABLE [dbo].[" & parts(0) & "] WITH CHECK ADD CONSTRAINT [CK_" & parts(0) & "_" & parts(1) & "_impbus] CHECK (([" & parts(1) & "_impbus]='S' OR [" & parts(1) & "_impbus]='N'))")
        Next
        Return name
    End Function

    ' Each column as name, type and key, in order.
    Private Shared Function Columns(ByVal database As String, ByVal table As String) As String
        ' GROUP_CONCAT joins name, type and key with no separator and the columns with commas, so
        ' a key column reads as mo_rigaxint(11)PRI.
        Return CStr(MariaDb("SELECT GROUP_CONCAT(COLUMN_NAME, COLUMN_TYPE, COLUMN_KEY ORDER BY ORDINAL_POSITION) FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = @db AND TABLE_NAME = @table", "@db", database, "@table", table))
    End Function

    <Fact>
    Public Sub AggiornaBringsAnOlderDatabaseTo14()
        Dim db As CLDECCRDB = NewDb()
        Dim name As String = OlderTransit()
        Assert.True(db.AggiornaAllUltimaVersione(Conn(name), New List(Of String) From {
            CLDECCRDB.VERS_0_0_TESTORDX_ALTER_TABLE_SCRIPT, CLDECCRDB.VERS_1_0_RELEASEX_CREATE_TABLE_SCRIPT, CLDECCRDB.VERS_1_1_MOVORDX_ALTER_TABLE,
            CLDECCRDB.VERS_1_2_DROP_CONSTRAINT, CLDECCRDB.VERS_1_3_RECREATE_RELEASEX, CLDECCRDB.VERS_1_4_ANAGRAX_AUMENTA_LUNGHEZZA_PORTO,
            db.GetSQL_InsertDefaultsIntoReleasex(), db.GetSQL_UpdateReleasexAllUltimaVersione()}))
        ' The defaults statement sets only rel_major and rel_minor, so the -1 and the empty fourth
        ' value come from the table itself.
        Assert.Equal({"1", "4", "-1", ""}, db.GetVersioneDBTransito(Conn(name)).Rows(0).ItemArray.Select(Function(v) v.ToString))
        Assert.Contains("td_annotcosmallint(6),td_codstagsmallint(6)", Columns(name, "testordx"))
        Assert.Contains("mo_rigaxint(11)PRI", Columns(name, "movordx"))
        Assert.Contains("an_portovarchar(3)", Columns(name, "anagrax"))
        Assert.Equal(0L, CLng(MariaDb("SELECT COUNT(*) FROM information_schema.CHECK_CONSTRAINTS WHERE CONSTRAINT_SCHEMA = @db", "@db", name)))
    End Sub

    <Fact>
    Public Sub AggiornaStopsAtTheFirstFailure()
        Dim db As CLDECCRDB = NewDb()
        Dim name As String = OlderTransit()
        Dim ex = Assert.Throws(Of NTSException)(Function() db.AggiornaAllUltimaVersione(Conn(name), New List(Of String) From {
            CLDECCRDB.VERS_1_0_RELEASEX_CREATE_TABLE_SCRIPT, CLDECCRDB.VERS_1_2_DROP_CONSTRAINT.Replace("CK_destdivx", "CK_missing"), CLDECCRDB.VERS_1_4_ANAGRAX_AUMENTA_LUNGHEZZA_PORTO}))
        Assert.Contains("CK_missing", ex.Message)
        Assert.True(db.IsRELEASEXExists(Conn(name)))
        Assert.Contains("an_portovarchar(2)", Columns(name, "anagrax"))
    End Sub

End Class
