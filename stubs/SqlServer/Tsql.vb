' The T-SQL that SytaVan's data layer sends, turned into MariaDB statements (sql_mode MSSQL).
' String literals are set aside first, so that the rewrites touch code only.
Public Class TsqlException
    Inherits Exception

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
End Class

Public Class Tsql

    Private Const Lit As String = "\x01(\d+)\x02"
    Private Const Name As String = "(`(?:[^`]|``)*`|\w+)"
    Private Const Opts As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
    Private Shared ReadOnly StatementStart As New Regex("^\s*(CREATE|ALTER|EXEC|EXECUTE|INSERT|UPDATE|DELETE|DROP|SELECT|DECLARE|SET)\b", Opts)
    Private Shared ReadOnly Types As String = "varchar|nvarchar|char|nchar|int|smallint|tinyint|bigint|datetime|text|ntext|float|money|bit|decimal|numeric|real"

    ' The stand-in's own system views, each over the current database or the server.
    Private Shared ReadOnly SystemViews As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"master.sysdatabases", "(SELECT SCHEMA_NAME AS name, CAST(NULL AS SIGNED) AS cmptlevel FROM information_schema.SCHEMATA)"},
        {"sys.databases", "(SELECT SCHEMA_NAME AS name, DEFAULT_COLLATION_NAME AS collation_name FROM information_schema.SCHEMATA)"},
        {"sys.objects", "(SELECT TABLE_NAME AS name, TABLE_NAME AS object_id, IF(TABLE_TYPE = 'VIEW', 'V', 'U') AS type FROM information_schema.TABLES WHERE TABLE_SCHEMA = DATABASE())"},
        {"sys.sql_modules", "(SELECT name AS object_id, definition FROM master.sqlserver_views WHERE db = DATABASE())"},
        {"sys.servers", "(SELECT Server_name AS name FROM mysql.servers)"},
        {"INFORMATION_SCHEMA.TABLES", "(SELECT TABLE_SCHEMA AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, TABLE_NAME, TABLE_TYPE FROM information_schema.TABLES WHERE TABLE_SCHEMA = DATABASE())"}}

    Private ReadOnly conn As MySqlConnection
    Private ReadOnly clientHost As String
    Private ReadOnly variables As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Public Sub New(ByVal conn As MySqlConnection, ByVal clientHost As String)
        Me.conn = conn
        Me.clientHost = clientHost
    End Sub

    ' A new statement starts at each line that begins with a statement's first word.
    Public Shared Function Split(ByVal batch As String) As List(Of String)
        Dim statements As New List(Of String)
        ' SQL Server takes the batch as a whole. Here a statement that starts mid-line stays with
        ' the one before it, and a continuation line that opens with SELECT or SET, as in INSERT
        ' ... SELECT, starts a new statement.
        For Each line As String In batch.Split({vbCrLf, vbLf}, StringSplitOptions.None)
            If line.Trim = "" Then Continue For
            If StatementStart.IsMatch(line) OrElse statements.Count = 0 Then
                statements.Add(line)
            Else
                statements(statements.Count - 1) &= vbLf & line
            End If
        Next
        Return statements
    End Function

    Public Function Commands(ByVal statement As String) As List(Of MySqlCommand)
        Dim literals As New List(Of String)
        Dim s As String = Mask(statement, literals)
        Dim result As New List(Of MySqlCommand)
        Dim m As Match = Regex.Match(s, "^\s*DECLARE\s+@(\w+)\s", Opts)
        If m.Success Then
            ' Only the name is kept, with an empty value. The type and any = initial value are
            ' dropped, where SQL Server would set the variable from them.
            variables(m.Groups(1).Value) = ""
            Return result
        End If
        m = Regex.Match(s, "^\s*SET\s+@(\w+)\s*=\s*" & Lit & "\s*$", Opts)
        If m.Success Then
            variables(m.Groups(1).Value) = literals(CInt(m.Groups(2).Value))
            Return result
        End If
        m = Regex.Match(s, "^\s*EXEC(?:UTE)?\s*\(\s*@(\w+)\s*\)\s*$", Opts)
        If m.Success Then
            For Each inner As String In Split(variables(m.Groups(1).Value))
                result.AddRange(Commands(inner))
            Next
            Return result
        End If
        m = Regex.Match(s, "^\s*EXEC(?:UTE)?\s+(?:sys\.)?(\w+)\s*(.*)$", Opts)
        If m.Success Then Return Procedure(m.Groups(1).Value, Arguments(m.Groups(2).Value, literals))
        ' Enabling or rechecking a constraint sends no commands here, while SQL Server turns the
        ' constraint on.
        If Regex.IsMatch(s, "^\s*ALTER\s+TABLE\s+\S+\s+CHECK\s+CONSTRAINT\b", Opts) Then Return result

        s = Rewrite(s, literals)
        result.Add(Command(Unmask(s, literals)))
        m = Regex.Match(s, "^\s*(CREATE|DROP)\s+VIEW\s+" & Name, Opts)
        If m.Success Then
            Dim view As String = Unquote(m.Groups(2).Value)
            If m.Groups(1).Value.ToUpperInvariant = "CREATE" Then
                result.Add(Command("REPLACE INTO master.sqlserver_views (db, name, definition) VALUES (DATABASE(), @name, @definition)", "@name", view, "@definition", statement.Trim))
            Else
                result.Add(Command("DELETE FROM master.sqlserver_views WHERE db = DATABASE() AND name = @name", "@name", view))
            End If
        End If
        Return result
    End Function

    Private Function Rewrite(ByVal s As String, ByVal literals As List(Of String)) As String
        ' Names: [x] quoted the MariaDB way, type names bare, dbo the only schema.
        s = Regex.Replace(s, "\[((?:[^\]]|\]\])*)\]", Function(x) "`" & x.Groups(1).Value.Replace("]]", "]").Replace("`", "``") & "`")
        s = Regex.Replace(s, "`(" & Types & ")`", "$1", Opts)
        s = Regex.Replace(s, "(?<=[\w`])\.\.(?=[\w`])", ".")
        s = Regex.Replace(s, "(?:`dbo`|\bdbo)\s*\.\s*", "", Opts)
        s = Regex.Replace(s, "\b(master\.sysdatabases|sys\.databases|sys\.objects|sys\.sql_modules|sys\.servers|INFORMATION_SCHEMA\.TABLES)\b", _
            Function(x)
                Dim rest As String = s.Substring(x.Index + x.Length)
                Dim aliased As Boolean = Regex.IsMatch(rest, "^\s+(AS\s+)?(?!(WHERE|INNER|LEFT|RIGHT|JOIN|ON|ORDER|GROUP|UNION|CROSS)\b)\w", Opts)
                Return SystemViews(x.Value) & If(aliased, "", " AS " & x.Value.Replace(".", "_"))
            End Function, Opts)

        ' Server functions.
        s = Regex.Replace(s, "HAS_PERMS_BY_NAME\s*\(\s*null\s*,\s*null\s*,\s*" & Lit & "\s*\)", _
            "(SELECT COUNT(*) > 0 FROM information_schema.USER_PRIVILEGES WHERE PRIVILEGE_TYPE = 'CREATE' AND GRANTEE = CONCAT('''', REPLACE(CURRENT_USER(), '@', '''@'''), ''''))", Opts)
        s = Regex.Replace(s, "SERVERPROPERTY\s*\(\s*" & Lit & "\s*\)", _
            Function(x)
                Select Case literals(CInt(x.Groups(1).Value)).ToLowerInvariant
                    Case "productversion" : Return "VERSION()"
                    Case "machinename" : Return "@@hostname"
                    Case "productlevel" : Return "@@version_compile_os"
                    ' An unknown property name gives the version comment here, while SQL Server
                    ' returns NULL for a property it does not know.
                    Case Else : Return "@@version_comment"
                End Select
            End Function, Opts)
        s = Regex.Replace(s, "@@SERVERNAME\b", "@@hostname", Opts)
        s = Regex.Replace(s, "\bhost_name\s*\(\s*\)", Function(x) AddLiteral(literals, clientHost), Opts)
        s = Regex.Replace(s, "\bGETDATE\s*\(\s*\)", "NOW()", Opts)

        ' Expressions: CONVERT, CAST AS VARCHAR, + between texts.
        s = Converts(s)
        s = Regex.Replace(s, "\bAS\s+VARCHAR\s*\)", "AS CHAR)", Opts)
        ' Only a + that touches a string literal becomes ||. Two text columns joined by + stay +,
        ' which MariaDB adds as numbers, while SQL Server concatenates them.
        s = Regex.Replace(s, "(" & Lit & ")\s*\+", "$1 ||")
        s = Regex.Replace(s, "\+\s*(" & Lit & ")", "|| $1")

        ' CREATE DATABASE: the file clauses have nothing to map to.
        s = Regex.Replace(s, "^(\s*CREATE\s+DATABASE\s+" & Name & ")\s+ON\s*\([^)]*\)\s*LOG\s+ON\s*\([^)]*\)", "$1", Opts)

        ' CREATE TABLE and ALTER TABLE.
        If Regex.IsMatch(s, "^\s*(CREATE|ALTER)\s+TABLE\b", Opts) Then
            If Regex.IsMatch(s, "^\s*CREATE", Opts) Then s = Regex.Replace(s, "([^,\s])(\s*)CONSTRAINT(\s+\S+\s+PRIMARY\s+KEY)", "$1,$2CONSTRAINT$3", Opts)
            s = Regex.Replace(s, "\b(NON)?CLUSTERED\b", "", Opts)
            s = Regex.Replace(s, "\bWITH\s*\(\s*PAD_INDEX[^)]*\)", "", Opts)
            s = Regex.Replace(s, "\bTEXTIMAGE_ON\s+`PRIMARY`", "", Opts)
            s = Regex.Replace(s, "\bON\s+`PRIMARY`", "", Opts)
            s = Regex.Replace(s, "\bWITH\s+(NO)?CHECK\s+ADD\b", "ADD", Opts)
            s = Regex.Replace(s, "\bALTER\s+COLUMN\s+(\S+)\s+(?!SET\b|DROP\b)", "MODIFY COLUMN $1 ", Opts)
            s = Regex.Replace(s, "\bADD\s+CONSTRAINT\s+\S+\s+DEFAULT\s*(.+?)\s+FOR\s+(\S+)\s*$", "ALTER COLUMN $2 SET DEFAULT $1", Opts)
            s = Regex.Replace(s, "\bCONSTRAINT\s+\S+\s+(?=DEFAULT\b)", "", Opts)
            s = Regex.Replace(s, "\bmoney\b", "DECIMAL(19,4)", Opts)
            s = Regex.Replace(s, "\bfloat\b", "DOUBLE", Opts)
        End If
        Return s
    End Function

    ' CONVERT(type, expression[, style]) as CAST, or DATE_FORMAT for style 120 to text.
    Private Shared Function Converts(ByVal s As String) As String
        Dim m As Match = Regex.Match(s, "\bCONVERT\s*\(", Opts)
        While m.Success
            Dim args As New List(Of String)
            Dim depth As Integer = 0, start As Integer = m.Index + m.Length, i As Integer = start
            Do
                Dim c As Char = s(i)
                If c = "("c Then depth += 1
                If c = ")"c AndAlso depth = 0 OrElse c = ","c AndAlso depth = 0 Then
                    args.Add(Converts(s.Substring(start, i - start)).Trim)
                    start = i + 1
                    If c = ")"c Then Exit Do
                ElseIf c = ")"c Then
                    depth -= 1
                End If
                i += 1
            Loop
            Dim type As String = args(0).ToUpperInvariant
            Dim replacement As String
            If type.Contains("CHAR") AndAlso args.Count > 2 AndAlso args(2) = "120" Then
                replacement = "DATE_FORMAT(" & args(1) & ", '%Y-%m-%d %H:%i:%s')"
            ElseIf type.Contains("CHAR") Then
                replacement = "CAST(" & args(1) & " AS CHAR)"
            Else
                replacement = "CAST(" & args(1) & " AS " & args(0) & ")"
            End If
            s = s.Substring(0, m.Index) & replacement & s.Substring(i + 1)
            m = Regex.Match(s, "\bCONVERT\s*\(", Opts)
        End While
        Return s
    End Function

    ' The stored procedures that SytaVan calls, named or positional arguments.
    Private Function Procedure(ByVal proc As String, ByVal args As List(Of KeyValuePair(Of String, String))) As List(Of MySqlCommand)
        Dim arg = Function(position As Integer, argName As String) As String
                      For Each a In args
                          If String.Equals(a.Key, argName, StringComparison.OrdinalIgnoreCase) Then Return a.Value
                      Next
                      If position < args.Count AndAlso args(position).Key = "" Then Return args(position).Value
                      Return Nothing
                  End Function
        Dim result As New List(Of MySqlCommand)
        Select Case proc.ToLowerInvariant
            Case "sp_addlinkedserver"
                ' A sixth positional argument is read as the catalog here. In SQL Server the sixth
                ' is @provstr, and @catalog comes seventh.
                result.Add(Command("CREATE SERVER " & Quote(arg(0, "server")) & " FOREIGN DATA WRAPPER mysql OPTIONS (HOST @host, DATABASE @db)", _
                                   "@host", If(arg(3, "datasrc"), arg(0, "server")), "@db", If(arg(5, "catalog"), "")))
            Case "sp_addlinkedsrvlogin"
                ' @useself and @locallogin are never read, so the remote user and password are set
                ' for the whole server. SQL Server with @useself true, its default, ignores them.
                result.Add(Command("ALTER SERVER " & Quote(arg(0, "rmtsrvname")) & " OPTIONS (USER @user, PASSWORD @password)", _
                                   "@user", If(arg(3, "rmtuser"), ""), "@password", If(arg(4, "rmtpassword"), "")))
            Case "sp_addextendedproperty"
                Dim names As String() = {"name", "value", "level0type", "level0name", "level1type", "level1name", "level2type", "level2name"}
                Dim values As New List(Of Object)
                For i As Integer = 0 To names.Length - 1
                    values.Add("@" & names(i))
                    values.Add(If(arg(i, names(i)), ""))
                Next
                result.Add(Command("INSERT INTO master.sqlserver_properties (db, name, value, level0type, level0name, level1type, level1name, level2type, level2name) " & _
                                   "VALUES (DATABASE(), @name, @value, @level0type, @level0name, @level1type, @level1name, @level2type, @level2name)", values.ToArray))
            Case Else
                Throw New TsqlException("Could not find stored procedure '" & proc & "'.")
        End Select
        Return result
    End Function

    Private Shared Function Arguments(ByVal text As String, ByVal literals As List(Of String)) As List(Of KeyValuePair(Of String, String))
        Dim args As New List(Of KeyValuePair(Of String, String))
        If text.Trim = "" Then Return args
        For Each part As String In text.Split(","c)
            Dim m As Match = Regex.Match(part, "^\s*(?:@(\w+)\s*=\s*)?(.*?)\s*$", Opts)
            Dim raw As String = m.Groups(2).Value
            Dim lm As Match = Regex.Match(raw, "^" & Lit & "$")
            args.Add(New KeyValuePair(Of String, String)(m.Groups(1).Value, If(lm.Success, literals(CInt(lm.Groups(1).Value)), If(raw.ToUpperInvariant = "NULL", Nothing, raw))))
        Next
        Return args
    End Function

    Private Function Command(ByVal sql As String, ByVal ParamArray parameters As Object()) As MySqlCommand
        Dim cmd As New MySqlCommand(sql, conn)
        For i As Integer = 0 To parameters.Length - 1 Step 2
            cmd.Parameters.AddWithValue(CStr(parameters(i)), parameters(i + 1))
        Next
        Return cmd
    End Function

    ' String literals ('...', N'...', '' inside) become \x01n\x02 while the code is rewritten.
    Private Shared Function Mask(ByVal sql As String, ByVal literals As List(Of String)) As String
        Return Regex.Replace(sql, "(?<![\w@])N?'((?:[^']|'')*)'", Function(x) AddLiteral(literals, x.Groups(1).Value.Replace("''", "'")), RegexOptions.IgnoreCase)
    End Function

    Private Shared Function AddLiteral(ByVal literals As List(Of String), ByVal value As String) As String
        literals.Add(value)
        Return ChrW(1) & (literals.Count - 1).ToString & ChrW(2)
    End Function

    Private Shared Function Unmask(ByVal sql As String, ByVal literals As List(Of String)) As String
        Return Regex.Replace(sql, Lit, Function(x) "'" & literals(CInt(x.Groups(1).Value)).Replace("\", "\\").Replace("'", "''") & "'")
    End Function

    Public Shared Function Quote(ByVal identifier As String) As String
        Return "`" & identifier.Replace("`", "``") & "`"
    End Function

    Private Shared Function Unquote(ByVal identifier As String) As String
        If identifier.StartsWith("`") Then Return identifier.Substring(1, identifier.Length - 2).Replace("``", "`")
        Return identifier
    End Function

End Class
