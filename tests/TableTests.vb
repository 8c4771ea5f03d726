''' <summary>
''' Checks that each table script of CLDECCRDB gives the same table whether it is run whole or as
''' its create, exec and alter parts, and that the checks and defaults it sets work on real inserts.
''' Scripts, also read by the view fixture, holds for each table its name, its whole script and its
''' parts in running order. Layout gathers a table's columns, checks and descriptions from MariaDB
''' into one string, so two databases compare with a single Assert.Equal.
''' </summary>
Public Class TableTests

    ' Each table: name, *_SCRIPT, then its *_CREATE, *_EXEC and *_ALTER_TABLE parts.
    Friend Shared ReadOnly Scripts As String()() = {
        New String() {"anagrax", CLDECCRDB.ANAGRAX_SCRIPT, CLDECCRDB.ANAGRAX_CREATE_SCRIPT, CLDECCRDB.ANAGRAX_EXEC_SCRIPT, CLDECCRDB.ANAGRAX_ALTER_TABLE_SCRIPT},
        New String() {"confx", CLDECCRDB.CONFX_SCRIPT, CLDECCRDB.CONFX_CREATE_SCRIPT, CLDECCRDB.CONFX_EXEC_SCRIPT, CLDECCRDB.CONFX_ALTER_TABLE_SCRIPT},
        New String() {"destdivx", CLDECCRDB.DESTDIVX_SCRIPT, CLDECCRDB.DESTDIVX_CREATE_SCRIPT, CLDECCRDB.DESTDIVX_EXEC_SCRIPT, CLDECCRDB.DESTDIVX_ALTER_TABLE_SCRIPT},
        New String() {"movordx", CLDECCRDB.MOVORDX_SCRIPT, CLDECCRDB.MOVORDX_CREATE_SCRIPT, CLDECCRDB.MOVORDX_EXEC_SCRIPT, CLDECCRDB.MOVORDX_ALTER_TABLE_SCRIPT},
        New String() {"releasex", CLDECCRDB.RELEASEX_SCRIPT, CLDECCRDB.RELEASEX_CREATE_SCRIPT, CLDECCRDB.RELEASEX_EXEC_SCRIPT, CLDECCRDB.RELEASEX_ALTER_TABLE_SCRIPT},
        New String() {"testordx", CLDECCRDB.TESTORDX_SCRIPT, CLDECCRDB.TESTORDX_CREATE_SCRIPT, CLDECCRDB.TESTORDX_EXEC_SCRIPT, CLDECCRDB.TESTORDX_ALTER_TABLE_SCRIPT}}

    ' Columns with type, nullability and default; checks; descriptions.
    Private Shared Function Layout(ByVal database As String, ByVal table As String) As String
        ' The SET comes first because GROUP_CONCAT's default length limit would cut long column
        ' lists; CONCAT_WS skips NULL parts, so a table with no checks or descriptions still
        ' yields its columns, and IFNULL marks a column without a default with '-'.
        Return CStr(MariaDb("SET SESSION group_concat_max_len = 1000000; SELECT CONCAT_WS(' | ', " & _
            "(SELECT GROUP_CONCAT(CONCAT_WS(':', COLUMN_NAME, COLUMN_TYPE, IS_NULLABLE, COLUMN_KEY, IFNULL(COLUMN_DEFAULT, '-')) ORDER BY ORDINAL_POSITION) FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = @db AND TABLE_NAME = @table), " & _
            "(SELECT GROUP_CONCAT(CONSTRAINT_NAME, CHECK_CLAUSE ORDER BY CONSTRAINT_NAME) FROM information_schema.CHECK_CONSTRAINTS WHERE CONSTRAINT_SCHEMA = @db AND TABLE_NAME = @table), " & _
            "(SELECT GROUP_CONCAT(level2name, value ORDER BY level2name) FROM master.sqlserver_properties WHERE db = @db AND level1name = @table))", "@db", database, "@table", table))
    End Function

    <Fact>
    Public Sub WholeScriptsAndTheirPartsGiveTheSameTables()
        Dim db As CLDECCRDB = NewDb()
        Dim whole As String = NewTransit(), parts As String = NewTransit()
        For Each table As String() In Scripts
            db.ExecuteScriptOpenCloseCn(Conn(whole), table(1))
            ' Skip(2) runs the parts in array order: CREATE, then EXEC, then ALTER_TABLE.
            For Each part As String In table.Skip(2)
                db.ExecuteScriptOpenCloseCn(Conn(parts), part)
            Next
            Assert.Equal(Layout(whole, table(0)), Layout(parts, table(0)))
            ' ":PRI:" appears only when some column has COLUMN_KEY PRI, so the script must make a
            ' primary key.
            Assert.Contains(":PRI:", Layout(whole, table(0)))
            ' Running the EXEC part a second time must fail, and the error carries that script's
            ' text.
            Dim ex = Assert.Throws(Of NTSException)(Function() db.ExecuteScriptOpenCloseCn(Conn(parts), table(3)))
            Assert.Contains(table(3), ex.Message)
        Next
    End Sub

    <Fact>
    Public Sub ChecksRejectAndDefaultsFill()
        Dim name As String = NewTransit()
        NewDb().ExecuteScriptOpenCloseCn(Conn(name), CLDECCRDB.ANAGRAX_SCRIPT)
        ' "X" for an_persfg must be refused by a check, so MariaDB throws directly.
        Assert.Throws(Of MySqlException)(Function() MariaDb("INSERT INTO `" & name & "`.anagrax (an_contox, an_persfg) VALUES (@contox, @persfg)", "@contox", "C1", "@persfg", "X"))
        ' Only an_contox is given; every other column must come from its default.
        MariaDb("INSERT INTO `" & name & "`.anagrax (an_contox) VALUES (@contox)", "@contox", "C1")
        Dim row As DataRow = Query(name, "SELECT codditt, an_dtins, an_descr1, an_persfg, an_sesso, an_impbus, an_conto FROM anagrax").Rows(0)
        ' Invariant culture makes the date and the numbers format the same on any machine.
        Assert.Equal({"PROVA", "01/01/1900 00:00:00", " ", "F", "M", "N", "0"}, row.ItemArray.Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)))
    End Sub

End Class
