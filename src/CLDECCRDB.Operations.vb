' Wraps SQL Server administration work for this class. It reads server and database metadata,
' checks whether the connected login may create databases, creates a database that reuses the
' application database's collation, registers a linked server, lists tables and views, drops
' views, and reads or writes the version table releasex. Most methods open their own SqlConnection
' from the string they receive, run one query or command, and close and dispose everything in
' Finally. OpenConnection, ExecuteScript and CloseConnection instead let a caller run several
' statements on one connection it holds. Every failure is rethrown as an NTSException built by
' GestError, usually carrying the SQL text that was running.
Imports SytaVan.CLN__STD
Imports SytaVan.CLA__DBAS
Imports System.Data.SqlClient

Partial Public Class CLDECCRDB
    Inherits CLD__BASE

#Region " Dictionary Keys "

#End Region

#Region " Costanti di classe "

#End Region

    ''' <summary>
    ''' Returns every row of master..sysdatabases, one per database on the server the connection
    ''' string points to. The table is filled before the connection is closed in Finally, so it
    ''' stays usable after the method returns.
    ''' </summary>
    Public Overridable Function GetMasterData(ByVal strMasterConn As String) As DataTable

        'Dichiarazione delle variabili
        Dim cn As SqlConnection = Nothing
        Dim da As SqlDataAdapter = Nothing
        Dim strSQL As String = ""
        Dim dt As New DataTable
        '
        Try
            '
            cn = New SqlConnection(strMasterConn)
            cn.Open()

            strSQL = "SELECT * FROM master..sysdatabases"

            da = New SqlDataAdapter(strSQL, cn)
            da.Fill(dt)

            Return dt

        Catch ex As Exception
            Throw New NTSException(GestError(ex, Me, strSQL, oApp.InfoError))
        Finally
            If Not da Is Nothing Then
                da.Dispose()
                da = Nothing
            End If
            If Not cn Is Nothing Then
                If cn.State = ConnectionState.Open Then cn.Close()
                cn.Dispose()
                cn = Nothing
            End If
        End Try

    End Function

    ''' <summary>
    ''' Decides whether database creation should be allowed. If msdb's cmptlevel equals 80, it
    ''' returns True at once and the second query is never run. Otherwise it asks HAS_PERMS_BY_NAME
    ''' for CREATE ANY DATABASE and returns False only when that value converts to 0. Any other
    ''' outcome, including an empty result, falls through to True.
    ''' </summary>
    Public Overridable Function CheckPermessiSqlServerUser(ByVal strConn As String) As Boolean
        Dim cn As SqlConnection = Nothing
        Dim da As SqlDataAdapter = Nothing
        Dim strSQL As String = ""
        Dim dt As New DataTable

        Try
            cn = New SqlConnection(strConn)
            cn.Open()

            strSQL = "SELECT cmptlevel FROM master.dbo.sysdatabases WHERE name = 'msdb'"

            da = New SqlDataAdapter(strSQL, cn)
            da.Fill(dt)

            ' An empty result from the first query, for example when the login cannot see msdb,
            ' skips this check and moves on to the permission query.
            If dt.Rows.Count > 0 Then
                If Not dt.Rows(0)("cmptlevel") Is Nothing Then
                    If NTSCInt(dt.Rows(0)("cmptlevel")) = 80 Then
                        Return True
                    End If
                End If
            End If

            'Se la query precedente è vuota
            'provo a controllare se l'utente collegato è dba (amministratore) o no.
            dt.Clear()
            strSQL = "SELECT HAS_PERMS_BY_NAME(null, null, 'CREATE ANY DATABASE') AS Permesso"
            ' Reuses the same adapter and connection by swapping only the command text. The Clear
            ' above matters because Fill appends rows to whatever the table already holds, so
            ' Rows(0) would otherwise still be the msdb row.
            da.SelectCommand.CommandText = strSQL
            da.Fill(dt)
            If dt.Rows.Count > 0 Then
                ' HAS_PERMS_BY_NAME yields 1 when the permission is held and 0 when it is not.
                ' Only an explicit 0 denies creation.
                If NTSCInt(dt.Rows(0)("Permesso")) = 0 Then
                    Return False
                End If
            End If
            dt.Clear()

            'Se non so cosa fare comunque consento di creare il database
            Return True

        Catch ex As Exception
            Throw New NTSException(GestError(ex, Me, strSQL, oApp.InfoError))
        Finally
            If Not cn Is Nothing Then
                If cn.State = ConnectionState.Open Then cn.Close()
                cn.Dispose()
                cn = Nothing
            End If
        End Try

    End Function

    ''' <summary>
    ''' Returns the major version number of the server. The query selects several server properties,
    ''' but only the productversion column "vers" is read.
    ''' </summary>
    Public Overridable Function GetServerVersion(ByVal strMasterSqlConn As String) As Integer

        'Dichiarazione delle variabili
        Dim cn As SqlConnection = Nothing
        Dim da As SqlDataAdapter = Nothing
        Dim strSQL As String = ""
        Dim dt As New DataTable
        '
        Try
            '
            cn = New SqlConnection(strMasterSqlConn)
            cn.Open()

            strSQL = "SELECT SERVERPROPERTY('productversion') as vers, SERVERPROPERTY ('productlevel'), SERVERPROPERTY ('edition'), @@SERVERNAME AS SQLServerName, SERVERPROPERTY('MachineName') as SQLServerPcName, host_name() as PcClientName "

            da = New SqlDataAdapter(strSQL, cn)
            da.Fill(dt)

            ' Takes the text before the first dot. For example, a productversion of "15.0.2000.5"
            ' splits into "15", "0", … and returns 15. If no row comes back, Rows(0) throws and
            ' the error is wrapped by the Catch.
            Return NTSCInt(dt.Rows(0)("vers").ToString.Split("."c)(0))

        Catch ex As Exception
            Throw New NTSException(GestError(ex, Me, strSQL, oApp.InfoError))
        Finally
            If Not da Is Nothing Then
                da.Dispose()
                da = Nothing
            End If
            If Not cn Is Nothing Then
                If cn.State = ConnectionState.Open Then cn.Close()
                cn.Dispose()
                cn = Nothing
            End If
        End Try

    End Function

    ''' <summary>
    ''' Creates a database on the master connection, with a 100 MB data file and a 50 MB log file
    ''' that each grow by 10%. The database uses the collation of the application's current
    ''' database. Returns True on success and throws on any failure.
    ''' </summary>
    Public Overridable Function CreaDB(ByVal strMasterSqlConn As String, _
                                       ByVal strDBNome As String, _
                                       ByVal strDirMdf As String, _
                                       ByVal strDirLdf As String _
                                      ) As Boolean
        'Dichiarazione delle variabili
        Dim cn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Dim strSQL As String = ""
        Dim strCollation As String = ""
        '
        Try
            '
            cn = New SqlConnection(strMasterSqlConn)
            cn.Open()

            'Aggancio al master e creazione del database
            strCollation = GetDatabaseCollation()
            ' Doubling "]" keeps the bracketed identifier valid: a name like a]b becomes [a]]b].
            ' The file path is built from the raw name. For example, strDirMdf "D:\Data" and name
            ' "Shop" give D:\Data\Shop.mdf, and the log gets logical name ShopLOG and file
            ' D:\Data\Shop.ldf.
            strSQL = "CREATE DATABASE [" & Replace(strDBNome, "]", "]]") & _
                     "] ON ( NAME = " & CStrSQL(strDBNome) & _
                     ", FILENAME = " & CStrSQL(strDirMdf & "\" & strDBNome & ".mdf") & _
                     ", SIZE = 100"


            strSQL = strSQL & ", FILEGROWTH = 10%"

            strSQL = strSQL & " ) LOG ON ( NAME = " & CStrSQL(strDBNome & "LOG") & _
                              ", FILENAME = " & CStrSQL(strDirLdf & "\" & strDBNome & ".ldf") & _
                              ", SIZE = 50"
            strSQL = strSQL & ", FILEGROWTH = 10%"
            strSQL = strSQL & " )"
            ' The collation name is appended as it was read from sys.databases, with no quoting,
            ' so it has to be a valid collation identifier.
            strSQL = strSQL & " COLLATE " & strCollation

            cmd = New SqlCommand(strSQL, cn)
            cmd.ExecuteNonQuery()
            '
            Return True
            '
        Catch ex As Exception
            Throw New NTSException(GestError(ex, Me, strSQL, oApp.InfoError))

        Finally
            If Not cmd Is Nothing Then cmd.Dispose()
            cmd = Nothing
            If Not cn Is Nothing Then
                If cn.State = ConnectionState.Open Then cn.Close()
                cn.Dispose()
                cn = Nothing
            End If
        End Try

    End Function

    ''' <summary>
    ''' Returns the name and full definition text of each view in the database the connection string
    ''' opens. The query is not filtered by the strDatabaseName or strTableSchema values.
    ''' </summary>
    Public Overridable Function GetViewsInfo(ByVal strDatabaseConn As String, _
                                             ByVal strDatabaseName As String, _
                                             ByVal strTableSchema As String _
                                            ) As DataTable
        Dim dt As New DataTable
        Dim cn As SqlConnection = Nothing
        Dim da As SqlDataAdapter = Nothing
        Dim strSQL As String = ""

        Try
            cn = New SqlConnection(strDatabaseConn)
            cn.Open()
            ' The SELECT is run through EXEC of a variable. Inside that string literal, the
            ' doubled quotes ''V'' become 'V', which restricts sys.objects to views.
            strSQL = "declare @sql varchar(max)" & vbCrLf & _
                     "set @sql = 'SELECT O.name, SM.definition " & _
                                 "FROM sys.objects O " & _
                                 "INNER JOIN sys.sql_modules SM " & _
                                 "ON O.object_id = SM.object_id " & _
                                 "WHERE O.type = ''V'''" & vbCrLf & _
                                 " exec (@sql)"
            da = New SqlDataAdapter(strSQL, cn)
            da.Fill(dt)
            '
            Return dt
            '
        Catch ex As Exception
            Throw New NTSException(GestError(ex, Me, strSQL, oApp.InfoError))
            '
        Finally
            If Not da Is Nothing Then
                da.Dispose()
                da = Nothing
            End If
            If Not cn Is Nothing Then
                If cn.State = ConnectionState.Open Then cn.Close()
                cn.Dispose()
                cn = Nothing
            End If

        End Try
    End Function


    ''' <summary>
    ''' Returns the INFORMATION_SCHEMA.TABLES rows for one catalog and one schema. Only base tables
    ''' are included, so views are left out. An unknown catalog or schema simply gives an empty
    ''' table.
    ''' </summary>
    Public Overridable Function GetTablesList(ByVal strDatabaseConn As String, _
                                              ByVal strDatabaseName As String, _
                                              ByVal strTableSchema As String _
                                             ) As DataTable
        Dim dt As New DataTable
        Dim cn As SqlConnection = Nothing
        Dim da As SqlDataAdapter = Nothing
        Dim strSQL As String = ""

        Try
            cn = New SqlConnection(strDatabaseConn)
            cn.Open()

            strSQL = "SELECT * FROM INFORMATION_SCHEMA.TABLES" & _
                     " WHERE TABLE_CATALOG = " & CStrSQL(strDatabaseName) & _
                     " AND TABLE_SCHEMA = " & CStrSQL(strTableSchema) & _
                     " AND TABLE_TYPE = 'BASE TABLE'"
            da = New SqlDataAdapter(strSQL, cn)
            da.Fill(dt)

            Return dt

        Catch ex As Exception
            Throw New NTSException(GestError(ex, Me, strSQL, oApp.InfoError))

        Finally
            If Not da Is Nothing Then
                da.Dispose()
                da = Nothing
            End If
            If Not cn Is Nothing Then
                If cn.State = ConnectionState.Open Then cn.Close()
                cn.Dispose()
                cn = Nothing
            End If
        End Try

    End Function

    ''' <summary>
    ''' Opens and returns a connection that the caller then owns. The caller must release it with
    ''' CloseConnection, as the methods below do in their Finally blocks. An open failure is wrapped
    ''' with an empty SQL text.
    ''' </summary>
    Public Overridable Function OpenConnection(ByVal strDatabaseSqlConn As String) As SqlConnection
        Dim cnDBTransito As SqlConnection = Nothing

        Try
            cnDBTransito = New SqlConnection(strDatabaseSqlConn)
            cnDBTransito.Open()

            Return cnDBTransito
        Catch ex As Exception
            Throw New NTSException(GestError(ex, Me, "", oApp.InfoError))
        End Try

    End Function

    ''' <summary>
    ''' Runs one statement on a connection it opens itself and always closes in Finally, even when
    ''' the statement fails. It either returns True or throws, so the Boolean never carries a
    ''' failure.
    ''' </summary>
    Public Overridable Function ExecuteScriptOpenCloseCn(ByVal strDatabaseSqlConn As String, _
                                                         ByVal strSQL As String _
                                                        ) As Boolean
        Dim cmdExec As SqlCommand = Nothing
        Dim cnDBTransito As SqlConnection = Nothing

        Try

            cnDBTransito = OpenConnection(strDatabaseSqlConn)
            cmdExec = New SqlCommand(strSQL, cnDBTransito)
            cmdExec.ExecuteNonQuery()
            Return True

        Catch ex As Exception
            Throw New NTSException(GestError(ex, Me, strSQL, oApp.InfoError))
        Finally
            If Not cmdExec Is Nothing Then
                cmdExec.Dispose()
            End If
            cmdExec = Nothing
            CloseConnection(cnDBTransito)
        End Try

    End Function

    ''' <summary>
    ''' Runs one statement on a connection the caller already opened, and leaves that connection
    ''' open so further statements can follow on it. Only the command is disposed here. On failure,
    ''' the statement text is passed to GestError.
    ''' </summary>
    Public Overridable Function ExecuteScript(ByVal cn As SqlConnection, _
                                                ByVal strSQLCreate As String _
                                                ) As Boolean
        Dim cmdExec As SqlCommand = Nothing

        Try

            cmdExec = New SqlCommand(strSQLCreate, cn)
            cmdExec.ExecuteNonQuery()
            Return True

        Catch ex As Exception
            Throw New NTSException(GestError(ex, Me, strSQLCreate, oApp.InfoError))
        Finally
            If Not cmdExec Is Nothing Then
                cmdExec.Dispose()
            End If
            cmdExec = Nothing

        End Try
    End Function


    ''' <summary>
    ''' Closes the connection if it is open and disposes it; a Nothing argument just returns True.
    ''' Because cn is passed ByVal, setting it to Nothing clears only the local copy. The caller's
    ''' variable still refers to the disposed object.
    ''' </summary>
    Public Overridable Function CloseConnection(ByVal cn As SqlConnection) As Boolean

        Try
            If Not cn Is Nothing Then
                If cn.State = ConnectionState.Open Then cn.Close()
                cn.Dispose()
                cn = Nothing
            End If

            Return True

        Catch ex As Exception
            Throw New NTSException(GestError(ex, Me, "", oApp.InfoError))
        End Try

    End Function

    ''' <summary>
    ''' Registers a linked server and its remote login on the master connection, but only when no
    ''' entry with that name exists yet in sys.servers. If the server is already defined, nothing is
    ''' changed, including its login mapping, and the method still returns True.
    ''' </summary>
    Public Overridable Function CreaLinkedServer(ByVal strMasterSqlConn As String, _
                                                 ByVal strBusServerName As String, _
                                                 ByVal strBusDBName As String, _
                                                 ByVal strBusServerLogin As String, _
                                                 ByVal strBusServerPassword As String _
                                                ) As Boolean

        'Dichiarazione delle variabili
        Dim cn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Dim strSQL As String = ""
        Dim da As SqlDataAdapter = Nothing
        Dim dt As New DataTable

        Try
            cn = New SqlConnection(strMasterSqlConn)
            cn.Open()

            strSQL = "SELECT name FROM sys.servers WHERE name = " & CStrSQL(strBusServerName)
            da = New SqlDataAdapter(strSQL, cn)
            da.Fill(dt)
            '
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                ' The same name is used both as the linked server's name (@server) and as its data
                ' source (@datasrc). @catalog sets the default database used on the remote side.
                strSQL = "EXEC sp_addlinkedserver" & vbCrLf & _
                         "@server=" & CStrSQL(strBusServerName) & ", " & vbCrLf & _
                         "@srvproduct='SQLServer', " & vbCrLf & _
                         "@provider='SQLNCLI', " & vbCrLf & _
                         "@datasrc=" & CStrSQL(strBusServerName) & "," & vbCrLf & _
                         "@catalog=" & CStrSQL(strBusDBName)

                cmd = New SqlCommand(strSQL, cn)
                cmd.ExecuteNonQuery()
                '
                strSQL = " EXEC sp_addlinkedsrvlogin " & CStrSQL(strBusServerName) & ", 'false', NULL, " & CStrSQL(strBusServerLogin) & ", " & CStrSQL(strBusServerPassword)

                ' The first command is disposed before a new one is created for the login mapping.
                ' The Finally block then disposes only the last command.
                cmd.Dispose()
                cmd = New SqlCommand(strSQL, cn)
                cmd.ExecuteNonQuery()
            End If
            '
            Return True
            '
        Catch ex As Exception
            Throw New NTSException(GestError(ex, Me, "", oApp.InfoError))

        Finally
            If Not cmd Is Nothing Then cmd.Dispose()
            If Not da Is Nothing Then da.Dispose()
            CloseConnection(cn)
        End Try

    End Function

    ''' <summary>
    ''' Drops the view schema.name, with "]" doubled in both parts, by handing the statement to
    ''' ExecuteScript on a connection opened here. The result of ExecuteScript is returned as it is.
    ''' </summary>
    Public Overridable Function EliminaVista(ByVal strDatabaseSqlConn As String, _
                                             ByVal strNomeVista As String, _
                                             ByVal strTableSchema As String _
                                            ) As Boolean
        Dim cn As SqlConnection = Nothing
        Dim strSQL As String = ""

        Try

            cn = OpenConnection(strDatabaseSqlConn)
            strSQL = "DROP VIEW [" & Replace(strTableSchema, "]", "]]") & "].[" & Replace(strNomeVista, "]", "]]") & "]"
            '
            Return ExecuteScript(cn, strSQL)
            '
        Catch ex As Exception
            Throw New NTSException(GestError(ex, Me, strSQL, oApp.InfoError))
        Finally
            '
            If Not cn Is Nothing Then
                If cn.State = ConnectionState.Open Then cn.Close()
                cn = Nothing
            End If
        End Try
    End Function

    ''' <summary>
    ''' Reads the collation of the application's current database (oApp.Db) from sys.databases. It
    ''' does this through master, with the connection string derived from the application's own.
    ''' </summary>
    Public Overridable Function GetDatabaseCollation() As String
        Dim strSQL As String = ""
        Dim dt As New DataTable
        Dim cn As SqlConnection = Nothing
        Dim da As SqlDataAdapter = Nothing
        Dim strConnMaster As String
        '
        Try
            '
            strConnMaster = CType(oApp.Db, CLA__DBAS).Connect.Replace("Database=" & _
                            CType(oApp.Db, CLA__DBAS).Nome, "Database=master")
            cn = New SqlConnection(strConnMaster)
            cn.Open()

            strSQL = "SELECT name, collation_name " & _
                     "FROM sys.databases " & _
                     "WHERE name = " & CStrSQL(CType(oApp.Db, CLA__DBAS).Nome)

            da = New SqlDataAdapter(strSQL, cn)
            da.Fill(dt)

            ' No matching row makes Rows(0) throw, and the Catch wraps that error, so callers such
            ' as CreaDB fail instead of receiving an empty collation.
            Return NTSCStr(dt.Rows(0)("collation_name"))

        Catch ex As Exception
            Throw New NTSException(GestError(ex, Me, strSQL, oApp.InfoError))
        Finally
            If Not da Is Nothing Then
                da.Dispose()
                da = Nothing
            End If
            If Not cn Is Nothing Then
                If cn.State = ConnectionState.Open Then cn.Close()
                cn.Dispose()
                cn = Nothing
            End If
        End Try
    End Function

    ''Solo la cancellazione della vista è disponibile
    ''poichè è una operazione che viene fata regolarmente sul db.
    Public Overridable Function DropView(ByVal strDatabaseSqlConn As String, _
                                         ByVal strTableName As String _
                                        ) As Boolean
        ' The schema is fixed to dbo, unlike EliminaVista, which takes it as a parameter.
        Dim cn As SqlConnection = Nothing
        Dim strSQLDrop As String = ""

        Try

            cn = OpenConnection(strDatabaseSqlConn)

            strSQLDrop = "DROP VIEW [dbo].[" & Replace(strTableName, "]", "]]") & "]"
            ' The return value of ExecuteScript is ignored because a failure surfaces as an
            ' exception, not as False.
            ExecuteScript(cn, strSQLDrop)

            Return True

        Catch ex As Exception
            Throw New NTSException(GestError(ex, Me, strSQLDrop, oApp.InfoError))
        Finally
            CloseConnection(cn)
        End Try
    End Function


    ''' <summary>
    ''' Writes one row into releasex on the database named by the dictionary, marking version 1.4
    ''' and the two restriction settings. A missing dictionary key throws KeyNotFoundException,
    ''' which is wrapped like any other error.
    ''' </summary>
    Public Overridable Function InsertIntoReleasex(ByVal dctEstremiDBTransito As Dictionary(Of String, String)) As Boolean
        Dim cn As SqlConnection = Nothing
        Dim strSQL As String = ""
        Dim strDatabaseSqlConn As String = ""
        Dim soloArtVisDaEcomm As Boolean = False
        Dim soloDitta As String = ""
        Dim soloArtVisDaEcommToInt As Integer = 0

        Try
            strDatabaseSqlConn = dctEstremiDBTransito.Item(CLDECCRDB.DICT_KEY_DB_SQLCONN)
            ' CBool accepts "True"/"False" or numeric text. Any other value throws here, before a
            ' connection is opened.
            soloArtVisDaEcomm = CBool(dctEstremiDBTransito.Item(CLDECCRDB.DICT_KEY_SOLO_ARTICOLI))
            soloDitta = dctEstremiDBTransito.Item(CLDECCRDB.DICT_KEY_SOLO_DITTA)

            ' The flag is stored as an integer: True becomes -1, matching VB's integer value for
            ' True, and False stays 0. The value is concatenated into the SQL as a number.
            If soloArtVisDaEcomm Then
                soloArtVisDaEcommToInt = -1
            End If

            cn = OpenConnection(strDatabaseSqlConn)

            ' For example, with the flag True and the company value X, the statement becomes
            ' INSERT INTO releasex (rel_major, rel_minor, rel_soloartvis, rel_soloditta) VALUES
            ' (1, 4, -1, CStrSQL of X).
            strSQL = "INSERT INTO releasex (" & _
                         "rel_major, " & _
                         "rel_minor, " & _
                         "rel_soloartvis, " & _
                         "rel_soloditta" & _
                     ") VALUES (" & _
                         "1, " & _
                         "4, " & _
                         soloArtVisDaEcommToInt & ", " & _
                         CStrSQL(soloDitta) & _
                     ")"
            ExecuteScript(cn, strSQL)

            Return True

        Catch ex As Exception
            Throw New NTSException(GestError(ex, Me, strSQL, oApp.InfoError))
        Finally
            CloseConnection(cn)
        End Try
    End Function

    ''' <summary>
    ''' Builds the opening of a CREATE VIEW statement for a dbo object. For example, "Orders" gives
    ''' CREATE VIEW [dbo].[Orders]. The name is inserted as given, with no doubling of "]".
    ''' </summary>
    Public Overridable Function GetStartsWith_CreateView(ByVal strNomeTabella As String) As String

        Try
            Return "CREATE VIEW [dbo].[" & strNomeTabella & "]"
        Catch ex As Exception
            Throw New NTSException(GestError(ex, Me, "", oApp.InfoError))
        End Try

    End Function

    ''' <summary>
    ''' Same as GetStartsWith_CreateView, but for CREATE TABLE [dbo].[name].
    ''' </summary>
    Public Overridable Function GetStartsWith_CreateTable(ByVal strNomeTabella As String) As String

        Try

            Return "CREATE TABLE [dbo].[" & strNomeTabella & "]"

        Catch ex As Exception
            Throw New NTSException(GestError(ex, Me, "", oApp.InfoError))
        End Try

    End Function

    ''' <summary>
    ''' Returns every row and column of releasex. The table must exist, so callers check with
    ''' IsRELEASEXExists first; otherwise the query fails and is rethrown as NTSException.
    ''' </summary>
    Public Overridable Function GetVersioneDBTransito(ByVal strDatabaseConn As String) As DataTable

        'Dichiarazione delle variabili
        Dim cn As SqlConnection = Nothing
        Dim da As SqlDataAdapter = Nothing
        Dim strSQL As String = ""
        Dim dt As New DataTable
        '
        Try
            '            
            cn = New SqlConnection(strDatabaseConn)
            cn.Open()

            strSQL = "SELECT * " & _
                     " FROM releasex"

            da = New SqlDataAdapter(strSQL, cn)
            da.Fill(dt)
            '
            Return dt

        Catch ex As Exception
            Throw New NTSException(GestError(ex, Me, strSQL, oApp.InfoError))
        Finally
            If Not da Is Nothing Then
                da.Dispose()
                da = Nothing
            End If
            If Not cn Is Nothing Then
                If cn.State = ConnectionState.Open Then cn.Close()
                cn.Dispose()
                cn = Nothing
            End If
        End Try

    End Function

    ''' <summary>
    ''' Returns True when INFORMATION_SCHEMA.TABLES lists a table named releasex in any schema of
    ''' the connected database. How the name compares, including case, follows that database's
    ''' collation.
    ''' </summary>
    Public Overridable Function IsRELEASEXExists(ByVal strDatabaseConn As String) As Boolean
        Dim cn As SqlConnection = Nothing
        Dim da As SqlDataAdapter = Nothing
        Dim strSQL As String = ""
        Dim dt As New DataTable
        Dim blnRitorno As Boolean = False

        Try
            '
            cn = New SqlConnection(strDatabaseConn)
            cn.Open()

            strSQL = "SELECT * FROM INFORMATION_SCHEMA.TABLES" & _
                      " WHERE TABLE_NAME ='releasex'"
            da = New SqlDataAdapter(strSQL, cn)
            da.Fill(dt)
            '            
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                blnRitorno = True
            End If
            '
            Return blnRitorno

        Catch ex As Exception
            Throw New NTSException(GestError(ex, Me, strSQL, oApp.InfoError))

        Finally
            If Not da Is Nothing Then
                da.Dispose()
                da = Nothing
            End If
            If Not cn Is Nothing Then
                If cn.State = ConnectionState.Open Then cn.Close()
                cn.Dispose()
                cn = Nothing
            End If
        End Try

    End Function


    ''' <summary>
    ''' Runs each statement of the list in order on one shared connection. An empty list just opens
    ''' and closes the connection and returns True. The first failure stops the loop, and statements
    ''' already run stay applied, because no transaction is opened here.
    ''' </summary>
    Public Overridable Function AggiornaAllUltimaVersione(ByVal strDatabaseSqlConn As String, _
                                                          ByVal lstQueryDaEseguire As List(Of String) _
                                                         ) As Boolean
        Dim cn As SqlConnection = Nothing
        Dim strSQLExec As String = ""

        Try

            cn = OpenConnection(strDatabaseSqlConn)

            ' The loop variable is the method-level strSQLExec, so when a statement fails, the
            ' Catch reports exactly that failing statement.
            For Each strSQLExec In lstQueryDaEseguire
                ExecuteScript(cn, strSQLExec)
            Next
            ' 
            Return True
            '
        Catch ex As Exception
            Throw New NTSException(GestError(ex, Me, strSQLExec, oApp.InfoError))
        Finally
            CloseConnection(cn)
        End Try
    End Function

    ''' <summary>
    ''' Returns an INSERT that adds a releasex row with version 1.4, leaving the two restriction
    ''' columns to their table defaults. This suits seeding a freshly created table.
    ''' </summary>
    Public Overridable Function GetSQL_InsertDefaultsIntoReleasex() As String

        Dim strSQL As String = ""

        Try
            strSQL = "INSERT INTO releasex (" & _
                         "rel_major, " & _
                         "rel_minor" & _
                     ") VALUES (" & _
                         "1, " & _
                         "4" & _
                     ")"
            Return strSQL

        Catch ex As Exception
            Throw New NTSException(GestError(ex, Me, strSQL, oApp.InfoError))
        End Try
    End Function

    ''' <summary>
    ''' Returns an UPDATE with no WHERE clause, so every row of releasex is set to version 1.4. It
    ''' leaves the restriction columns untouched.
    ''' </summary>
    Public Overridable Function GetSQL_UpdateReleasexAllUltimaVersione() As String

        Dim strSQL As String = ""

        Try

            strSQL = "UPDATE releasex" & _
                     " SET rel_major = 1" & _
                     ", rel_minor = 4"

            Return strSQL

        Catch ex As Exception
            Throw New NTSException(GestError(ex, Me, strSQL, oApp.InfoError))
        End Try
    End Function

End Class
