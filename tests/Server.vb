' The settings that stubs/sqlserver exports, with the same defaults, the objects that the ERP's
' code hands to CLDECCRDB, and what the tests read back.
Public Module Server

    ''' <summary>
    ''' Reads the environment variable and returns the default when it is unset or empty, so an
    ''' empty variable never overrides a default.
    ''' </summary>
    Public Function Setting(ByVal name As String, ByVal defaultValue As String) As String
        ' GetEnvironmentVariable returns Nothing for an unset name, which IsNullOrEmpty treats the
        ' same as an empty value.
        Dim value As String = Environment.GetEnvironmentVariable(name)
        Return If(String.IsNullOrEmpty(value), defaultValue, value)
    End Function

    ''' <summary>
    ''' These fields are read once, when the module is first used, so later changes to the
    ''' environment are not seen; the host,port form with a comma is SqlClient's way of giving a
    ''' port.
    ''' </summary>
    Public ReadOnly DataSource As String = Setting("SYTAVAN_DATA_SOURCE", "127.0.0.1,1433")
    Public ReadOnly Login As String = Setting("SYTAVAN_LOGIN", "sa")
    Public ReadOnly Password As String = Setting("SYTAVAN_PASSWORD", "SytaVan.1")
    Public ReadOnly ErpDb As String = Setting("SYTAVAN_ERP_DB", "erp")
    Public ReadOnly MariaDbPort As String = Setting("SYTAVAN_MARIADB_PORT", "3307")

    ''' <summary>
    ''' Builds a SqlClient connection string where Nothing for user or password means Login or
    ''' Password, so Conn("master") uses the configured login and Conn("master", "Reader.1",
    ''' NewReader()) uses a fresh read-only one.
    ''' </summary>
    Public Function Conn(ByVal database As String, Optional ByVal password As String = Nothing, Optional ByVal user As String = Nothing) As String
        Return "Data Source=" & DataSource & ";Database=" & database & ";User ID=" & If(user, Login) & _
               ";Password=" & If(password, Server.Password) & ";Connect Timeout=10"
    End Function

    Public Function NewDb(Optional ByVal database As String = Nothing) As CLDECCRDB
        ' The same database name fills both Nome and the connection, and with no argument both
        ' point at ErpDb.
        Dim dbas As New CLA__DBAS With {.Nome = If(database, ErpDb), .Connect = Conn(If(database, ErpDb))}
        ' Each call returns a new object, so tests never share state through a CLDECCRDB instance.
        Return New CLDECCRDB With {.oApp = New CLE__APP With {.Db = dbas, .InfoError = "tests"}}
    End Function

    ' A new transit database made by CreaDB.
    Public Function NewTransit(Optional ByVal prefix As String = "t") As String
        ' The prefix plus the first 12 hex digits of a new GUID, for example "t" plus 12
        ' characters, so repeated or parallel runs get distinct names without any clean-up.
        Dim name As String = prefix & Guid.NewGuid.ToString("N").Substring(0, 12)
        ' CreaDB runs on an ERP-bound object but is handed the master connection and "/data" for
        ' both of its paths.
        NewDb().CreaDB(Conn("master"), name, "/data", "/data")
        Return name
    End Function

    Public Function ViewScripts() As List(Of String)
        ' Reflection keeps only constants (IsLiteral) whose string value begins with "CREATE
        ' VIEW", so other constants and non-string fields are skipped.
        Return (From f In GetType(CLDECCRDB).GetFields()
                Let script = TryCast(f.GetValue(Nothing), String)
                Where f.IsLiteral AndAlso script IsNot Nothing AndAlso script.StartsWith("CREATE VIEW")
                Select script).ToList()
    End Function

    Public Sub CreateViews(ByVal database As String, Optional ByVal edit As Func(Of String, String) = Nothing)
        For Each script As String In ViewScripts()
            ' The edit runs before the placeholder is replaced, so it still sees
            ' DATABASE_NAME_PLACEHOLDER in the text.
            If edit IsNot Nothing Then script = edit(script)
            ' Each view gets its own new CLDECCRDB and a connection to the target database, and
            ' the placeholder becomes ErpDb so that the views read the ERP tables.
            NewDb().ExecuteScriptOpenCloseCn(Conn(database), script.Replace(CLDECCRDB.DATABASE_NAME_PLACEHOLDER, ErpDb))
        Next
    End Sub

    ' A MariaDB login that may read everything and create nothing.
    Public Function NewReader() As String
        ' "reader" plus eight GUID hex digits, so each call makes a new login.
        Dim user As String = "reader" & Guid.NewGuid.ToString("N").Substring(0, 8)
        MariaDb("CREATE USER @user IDENTIFIED BY @password", "@user", user, "@password", "Reader.1")
        ' SELECT on every schema and no other right, which the tests use as a login without create
        ' rights.
        MariaDb("GRANT SELECT ON *.* TO @user", "@user", user)
        Return user
    End Function

    ' A SELECT through the SQL Server stand-in.
    Public Function Query(ByVal database As String, ByVal sql As String) As DataTable
        Dim dt As New DataTable
        Using da As New SqlDataAdapter(sql, Conn(database))
            ' Fill opens and closes the connection itself; the Using block disposes the adapter.
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Public Function Column(ByVal dt As DataTable, ByVal name As String) As List(Of String)
        ' Rows come back in the order the query gave them, so callers that compare lists add ORDER
        ' BY.
        Return (From r As DataRow In dt.Rows Select CStr(r(name))).ToList()
    End Function

    ' MariaDB itself, behind the stand-in: the server's real state.
    Public Function MariaDb(ByVal sql As String, ByVal ParamArray parameters As Object()) As Object
        ' Connects straight to MariaDB on MariaDbPort with the same login and password and no
        ' default database, so every statement must name its schema.
        Using cn As New MySqlConnection("Server=127.0.0.1;Port=" & MariaDbPort & ";User ID=" & Login & ";Password=" & Password)
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                ' Parameters alternate name and value: ("@user", user, "@password", "Reader.1")
                ' adds two of them, and an odd count throws on the missing value.
                For i As Integer = 0 To parameters.Length - 1 Step 2
                    cmd.Parameters.AddWithValue(CStr(parameters(i)), parameters(i + 1))
                Next
                ' Returns the first column of the first row, or Nothing when no row comes back;
                ' callers of CREATE and GRANT ignore it.
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

End Module
