' Stand-in for Microsoft SQL Server, which no registry serves here. It speaks the TDS that
' System.Data.SqlClient needs on 127.0.0.1 and hands each statement, translated by Tsql, to
' MariaDB through MySqlConnector: one MariaDB session for each client, with the client's login.
Module Program

    Public ReadOnly MariaDbPort As Integer = CInt(Setting("SYTAVAN_MARIADB_PORT", "3307"))

    Function Setting(ByVal name As String, ByVal defaultValue As String) As String
        Dim value As String = Environment.GetEnvironmentVariable(name)
        Return If(String.IsNullOrEmpty(value), defaultValue, value)
    End Function

    Sub Main()
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(Setting("SYTAVAN_SQL_PORT", "1433")))
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on " & listener.LocalEndpoint.ToString)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Task.Run(Sub() Call New Session(client).Run())
        Loop
    End Sub

End Module

' One client connection: TDS messages in, MariaDB work, TDS replies out.
Public Class Session

    Private Const DONE_MORE As Integer = &H1, DONE_ERROR As Integer = &H2, DONE_COUNT As Integer = &H10, DONE_ATTN As Integer = &H20

    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private packetSize As Integer = 4096
    Private maria As MySqlConnection
    Private loginDb As String = "master"
    Private tsql As Tsql

    Public Sub New(ByVal client As TcpClient)
        Me.client = client
        stream = client.GetStream()
    End Sub

    Public Sub Run()
        Try
            Do
                Dim type As Byte = 0, status As Byte = 0
                Dim payload As Byte() = ReadMessage(type, status)
                Select Case type
                    Case &H12 : Send(PreloginReply())
                    Case &H10 : If Not Login(payload) Then Exit Do
                    Case &H1
                        ' A reset-connection status bit only re-selects the login database here,
                        ' whereas SQL Server also discards the rest of the session state, such as
                        ' temporary tables and SET options.
                        If (status And &H18) <> 0 Then Call New MySqlCommand("USE " & Tsql.Quote(loginDb), maria).ExecuteNonQuery()
                        Batch(payload)
                    Case &H6
                        Dim w As New Tds
                        w.Done(DONE_ATTN, 0)
                        Send(w)
                    ' Anything other than a prelogin, login, batch or attention message, such as
                    ' an RPC request, is refused with error 50000, whereas SQL Server executes RPC
                    ' requests.
                    Case Else
                        Dim w As New Tds
                        w.ErrorToken(50000, "This stand-in takes SQL batches only.", 16)
                        w.Done(DONE_ERROR, 0)
                        Send(w)
                End Select
            Loop
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is EndOfStreamException OrElse TypeOf ex Is ObjectDisposedException
        Finally
            If maria IsNot Nothing Then maria.Dispose()
            client.Dispose()
        End Try
    End Sub

    ' A message is one or more packets; the last one has status bit 0x01 (end of message).
    Private Function ReadMessage(ByRef type As Byte, ByRef status As Byte) As Byte()
        Dim message As New MemoryStream
        Dim header(7) As Byte
        Do
            stream.ReadExactly(header, 0, 8)
            type = header(0)
            status = status Or header(1)
            Dim body(((CInt(header(2)) << 8) Or header(3)) - 9) As Byte
            stream.ReadExactly(body, 0, body.Length)
            message.Write(body, 0, body.Length)
        Loop Until (header(1) And &H1) <> 0
        Return message.ToArray()
    End Function

    ' Replies go out as tabular-result packets no larger than the negotiated packet size.
    Private Sub Send(ByVal w As Tds)
        Dim data As Byte() = w.ToArray()
        Dim offset As Integer = 0, packetId As Integer = 1
        Do
            Dim size As Integer = Math.Min(packetSize - 8, data.Length - offset)
            Dim last As Boolean = offset + size >= data.Length
            Dim packet(size + 7) As Byte
            packet(0) = 4
            packet(1) = CByte(If(last, 1, 0))
            packet(2) = CByte((size + 8) >> 8)
            packet(3) = CByte((size + 8) And &HFF)
            packet(6) = CByte(packetId And &HFF)
            Array.Copy(data, offset, packet, 8, size)
            stream.Write(packet, 0, packet.Length)
            offset += size
            packetId += 1
            If last Then Exit Do
        Loop
    End Sub

    ' VERSION, ENCRYPTION (not supported), INSTOPT and MARS, then the terminator.
    Private Function PreloginReply() As Tds
        Dim w As New Tds
        Dim options As Byte()() = {New Byte() {0, 16, 0, 0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0}}
        Dim optionTokens As Byte() = {0, 1, 2, 4}
        Dim offset As Integer = options.Length * 5 + 1
        For i As Integer = 0 To options.Length - 1
            w.Bytes(New Byte() {optionTokens(i), CByte(offset >> 8), CByte(offset And &HFF), 0, CByte(options(i).Length)})
            offset += options(i).Length
        Next
        w.Byte(&HFF)
        For Each opt As Byte() In options
            w.Bytes(opt)
        Next
        Return w
    End Function

    Private Function Login(ByVal payload As Byte()) As Boolean
        Dim field = Function(position As Integer) Encoding.Unicode.GetString(payload, BitConverter.ToUInt16(payload, position), BitConverter.ToUInt16(payload, position + 2) * 2)
        Dim user As String = field(40)
        Dim passwordBytes As Byte() = New Byte(BitConverter.ToUInt16(payload, 46) * 2 - 1) {}
        For i As Integer = 0 To passwordBytes.Length - 1
            Dim b As Integer = payload(BitConverter.ToUInt16(payload, 44) + i) Xor &HA5
            passwordBytes(i) = CByte(((b << 4) And &HF0) Or (b >> 4))
        Next
        Dim database As String = field(68)
        ' With no database in the login, master is used, whereas SQL Server falls back to the
        ' login's default database.
        If database = "" Then database = "master"
        Dim w As New Tds
        Try
            Dim csb As New MySqlConnectionStringBuilder With {
                .Server = "127.0.0.1", .Port = CUInt(MariaDbPort), .UserID = user,
                .Password = Encoding.Unicode.GetString(passwordBytes), .Database = database,
                .Pooling = False, .TreatTinyAsBoolean = False, .GuidFormat = MySqlGuidFormat.None,
                .ConvertZeroDateTime = True, .AllowUserVariables = True}
            maria = New MySqlConnection(csb.ConnectionString)
            maria.Open()
            Call New MySqlCommand("SET SESSION sql_mode = 'MSSQL'", maria).ExecuteNonQuery()
        Catch ex As MySqlException
            w.ErrorToken(18456, "Login failed for user '" & user & "'. " & ex.Message, 14)
            w.Done(DONE_ERROR, 0)
            Send(w)
            Return False
        End Try
        loginDb = database
        tsql = New Tsql(maria, field(36))
        Dim requested As Integer = CInt(BitConverter.ToUInt32(payload, 8))
        w.EnvChange(1, database, "master")
        w.Byte(&HE3) : w.Word(8) : w.Byte(7) : w.Byte(5) : w.Bytes(New Byte() {9, 4, &HD0, 0, &H34}) : w.Byte(0)
        Dim prog As String = "SytaVan SQL Server stand-in"
        w.Byte(&HAD) : w.Word(10 + prog.Length * 2) : w.Byte(1) : w.Bytes(New Byte() {&H74, 0, 0, 4})
        w.BVarChar(prog) : w.Bytes(New Byte() {16, 0, 0, 0})
        If requested >= 512 AndAlso requested <= 32767 Then
            w.EnvChange(4, requested.ToString, packetSize.ToString)
        Else
            requested = packetSize
        End If
        w.Done(0, 0)
        Send(w)
        packetSize = requested
        Return True
    End Function

    ' A SQL batch: ALL_HEADERS, then the text. Statements run in order; the first error ends it.
    Private Sub Batch(ByVal payload As Byte())
        Dim headers As Integer = BitConverter.ToInt32(payload, 0)
        Dim statements As List(Of String) = Tsql.Split(Encoding.Unicode.GetString(payload, headers, payload.Length - headers))
        Dim w As New Tds
        For i As Integer = 0 To statements.Count - 1
            Dim more As Integer = If(i < statements.Count - 1, DONE_MORE, 0)
            Try
                Dim count As Long = 0
                For Each cmd As MySqlCommand In tsql.Commands(statements(i))
                    Using cmd
                        Using reader As MySqlDataReader = cmd.ExecuteReader()
                            If reader.FieldCount > 0 Then
                                count = w.Rows(reader)
                            Else
                                count += Math.Max(reader.RecordsAffected, 0)
                            End If
                        End Using
                    End Using
                Next
                w.Done(more Or DONE_COUNT, count)
            Catch ex As Exception When TypeOf ex Is MySqlException OrElse TypeOf ex Is TsqlException
                ' MariaDB error numbers reach the client unchanged, so they differ from the
                ' numbers SQL Server would report for the same failure.
                w.ErrorToken(If(TypeOf ex Is MySqlException, CType(ex, MySqlException).Number, 50000), ex.Message, 16)
                w.Done(DONE_ERROR, 0)
                ' SQL Server carries on with the remaining statements after many statement-level
                ' errors, such as a constraint violation, instead of abandoning them.
                Exit For
            End Try
        Next
        If statements.Count = 0 Then w.Done(0, 0)
        Send(w)
    End Sub

End Class
