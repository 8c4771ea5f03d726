' The ERP's part, and no more: the application object with the ERP database, then CLDECCRDB
' building a transit database (name from the first argument) with its views, tables and version.
Module Program

    ''' <summary>
    ''' An unset variable and an empty one are treated the same, so both fall back to the default.
    ''' </summary>
    Function Setting(ByVal name As String, ByVal defaultValue As String) As String
        Dim value As String = Environment.GetEnvironmentVariable(name)
        Return If(String.IsNullOrEmpty(value), defaultValue, value)
    End Function

    ''' <summary>
    ''' Only the Database part changes between calls. GetDatabaseCollation replaces "Database=" plus
    ''' the ERP name with "Database=master", so it relies on this exact text.
    ''' </summary>
    Function Conn(ByVal database As String) As String
        Return "Data Source=" & Setting("SYTAVAN_DATA_SOURCE", "127.0.0.1,1433") & ";Database=" & database & _
               ";User ID=" & Setting("SYTAVAN_LOGIN", "sa") & ";Password=" & Setting("SYTAVAN_PASSWORD", "SytaVan.1")
    End Function

    Sub Main(ByVal args As String())
        Dim erp As String = Setting("SYTAVAN_ERP_DB", "erp")
        Dim transit As String = If(args.Length > 0, args(0), "shop")
        ' oApp.Db must be set before any call. CreaDB reads the ERP collation through it, and
        ' every error path reads oApp.
        Dim db As New CLDECCRDB With {.oApp = New CLE__APP With {.Db = New CLA__DBAS With {.Nome = erp, .Connect = Conn(erp)}}}

        Console.WriteLine("Server version: " & db.GetServerVersion(Conn("master")))
        Console.WriteLine("May create databases: " & db.CheckPermessiSqlServerUser(Conn("master")))
        Console.WriteLine("Databases: " & String.Join(", ", From r As DataRow In db.GetMasterData(Conn("master")).Rows Select r("name")))

        ' This fails if the transit database already exists. The file paths are folders on the
        ' server, not on this machine.
        db.CreaDB(Conn("master"), transit, "/var/opt/mssql/data", "/var/opt/mssql/data")
        For Each field In GetType(CLDECCRDB).GetFields()
            Dim script As String = TryCast(field.GetValue(Nothing), String)
            ' IsLiteral keeps the Const fields, and the prefix keeps only the view scripts. The
            ' views reuse ERP table names, so transit must differ from erp.
            If field.IsLiteral AndAlso script IsNot Nothing AndAlso script.StartsWith("CREATE VIEW") Then
                db.ExecuteScriptOpenCloseCn(Conn(transit), script.Replace(CLDECCRDB.DATABASE_NAME_PLACEHOLDER, erp))
            End If
        Next
        ' Each table script can run only once per database.
        For Each script As String In {CLDECCRDB.ANAGRAX_SCRIPT, CLDECCRDB.CONFX_SCRIPT, CLDECCRDB.DESTDIVX_SCRIPT, CLDECCRDB.MOVORDX_SCRIPT, CLDECCRDB.RELEASEX_SCRIPT, CLDECCRDB.TESTORDX_SCRIPT}
            db.ExecuteScriptOpenCloseCn(Conn(transit), script)
        Next
        ' This writes version 1.4, with the article flag stored as -1 and the company as D1.
        db.InsertIntoReleasex(New Dictionary(Of String, String) From {
            {CLDECCRDB.DICT_KEY_DB_SQLCONN, Conn(transit)}, {CLDECCRDB.DICT_KEY_SOLO_ARTICOLI, "True"}, {CLDECCRDB.DICT_KEY_SOLO_DITTA, "D1"}})

        ' releasex holds only the row written just above.
        For Each r As DataRow In db.GetVersioneDBTransito(Conn(transit)).Rows
            Console.WriteLine("Version: " & String.Join(", ", r.ItemArray))
        Next
        Console.WriteLine("Tables: " & String.Join(", ", From r As DataRow In db.GetTablesList(Conn(transit), transit, CLDECCRDB.TABLE_SCHEMA).Rows Select r("TABLE_NAME")))
        Dim views As DataTable = db.GetViewsInfo(Conn(transit), transit, CLDECCRDB.TABLE_SCHEMA)
        Console.WriteLine(views.Rows.Count & " views: " & String.Join(", ", From r As DataRow In views.Rows Select r("name")))
        ' Here artico is the view, so only articles that pass its filters appear.
        Using cn = db.OpenConnection(Conn(transit)), da As New System.Data.SqlClient.SqlDataAdapter("SELECT codditt, ar_codart, ar_descr, ar_ultagg FROM artico", cn)
            Dim articles As New DataTable
            da.Fill(articles)
            For Each r As DataRow In articles.Rows
                Console.WriteLine("Article: " & String.Join(", ", r.ItemArray))
            Next
        End Using
    End Sub

End Module
