' The TDS tokens that the SQL Server stand-in sends (Microsoft's open specification MS-TDS).
Public Class Tds

    Private ReadOnly ms As New MemoryStream
    Private ReadOnly w As New BinaryWriter(ms)
    Private Shared ReadOnly Epoch As New DateTime(1900, 1, 1)

    Public Function ToArray() As Byte()
        w.Flush()
        Return ms.ToArray()
    End Function

    Public Sub [Byte](ByVal value As Integer)
        w.Write(CByte(value))
    End Sub

    Public Sub Bytes(ByVal value As Byte())
        w.Write(value)
    End Sub

    Public Sub Word(ByVal value As Integer)
        w.Write(CUShort(value))
    End Sub

    Public Sub BVarChar(ByVal value As String)
        w.Write(CByte(value.Length))
        w.Write(Encoding.Unicode.GetBytes(value))
    End Sub

    Public Sub EnvChange(ByVal type As Integer, ByVal newValue As String, ByVal oldValue As String)
        [Byte](&HE3)
        Word(3 + (newValue.Length + oldValue.Length) * 2)
        [Byte](type)
        BVarChar(newValue)
        BVarChar(oldValue)
    End Sub

    Public Sub Done(ByVal status As Integer, ByVal count As Long)
        [Byte](&HFD)
        Word(status)
        ' CurCmd is always 0 here, whatever statement ran. SQL Server puts the token of the
        ' current command in this field.
        Word(0)
        w.Write(count)
    End Sub

    Public Sub ErrorToken(ByVal number As Integer, ByVal message As String, ByVal severity As Integer)
        If message.Length > 4000 Then message = message.Substring(0, 4000)
        [Byte](&HAA)
        Word(4 + 1 + 1 + 2 + message.Length * 2 + 1 + 1 + 4)
        w.Write(number)
        ' State is always 1, and below the server and procedure names are sent empty and the line
        ' number as 1. SQL Server sends the real state, its own name, the procedure and the
        ' failing line.
        [Byte](1)
        [Byte](severity)
        Word(message.Length)
        w.Write(Encoding.Unicode.GetBytes(message))
        [Byte](0)
        [Byte](0)
        w.Write(1)
    End Sub

    ' COLMETADATA, one ROW for each row, and the row count. Each .NET type that MySqlConnector
    ' gives maps to a TDS type: INTN, BITN, FLTN, DECIMALN, DATETIMN, or NVARCHAR(MAX) and
    ' VARBINARY(MAX) sent as PLP.
    Public Function Rows(ByVal reader As MySqlDataReader) As Long
        Dim schema = reader.GetColumnSchema()
        Dim kinds(reader.FieldCount - 1) As Type
        Dim scales(reader.FieldCount - 1) As Integer
        [Byte](&H81)
        Word(reader.FieldCount)
        For i As Integer = 0 To reader.FieldCount - 1
            Dim t As Type = reader.GetFieldType(i)
            kinds(i) = t
            w.Write(0)
            Word(1)
            Select Case Type.GetTypeCode(t)
                Case TypeCode.Byte : Bytes(New Byte() {&H26, 1})
                Case TypeCode.SByte, TypeCode.Int16 : Bytes(New Byte() {&H26, 2})
                Case TypeCode.UInt16, TypeCode.Int32 : Bytes(New Byte() {&H26, 4})
                Case TypeCode.UInt32, TypeCode.Int64 : Bytes(New Byte() {&H26, 8})
                Case TypeCode.Boolean : Bytes(New Byte() {&H68, 1})
                Case TypeCode.Single : Bytes(New Byte() {&H6D, 4})
                Case TypeCode.Double : Bytes(New Byte() {&H6D, 8})
                Case TypeCode.DateTime : Bytes(New Byte() {&H6F, 8})
                Case TypeCode.Decimal, TypeCode.UInt64
                    Dim precision As Integer = Math.Min(38, Math.Max(1, If(schema(i).NumericPrecision, 20)))
                    scales(i) = Math.Min(precision, If(schema(i).NumericScale, 0))
                    Bytes(New Byte() {&H6A, 17, CByte(precision), CByte(scales(i))})
                Case Else
                    If t Is GetType(Byte()) Then
                        [Byte](&HA5) : Word(&HFFFF)
                    Else
                        [Byte](&HE7) : Word(&HFFFF) : Bytes(New Byte() {9, 4, &HD0, 0, &H34})
                    End If
            End Select
            Dim name As String = reader.GetName(i)
            BVarChar(If(name.Length > 128, name.Substring(0, 128), name))
        Next
        Dim count As Long = 0
        While reader.Read()
            [Byte](&HD1)
            For i As Integer = 0 To reader.FieldCount - 1
                Value(kinds(i), scales(i), If(reader.IsDBNull(i), Nothing, reader.GetValue(i)))
            Next
            count += 1
        End While
        Return count
    End Function

    Private Sub Value(ByVal t As Type, ByVal scale As Integer, ByVal v As Object)
        Select Case Type.GetTypeCode(t)
            Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32, TypeCode.Int64, TypeCode.Boolean, TypeCode.Single, TypeCode.Double, TypeCode.DateTime
                If v Is Nothing Then [Byte](0) : Return
                Select Case Type.GetTypeCode(t)
                    Case TypeCode.Byte : [Byte](1) : w.Write(CByte(v))
                    Case TypeCode.SByte, TypeCode.Int16 : [Byte](2) : w.Write(Convert.ToInt16(v))
                    Case TypeCode.UInt16, TypeCode.Int32 : [Byte](4) : w.Write(Convert.ToInt32(v))
                    Case TypeCode.UInt32, TypeCode.Int64 : [Byte](8) : w.Write(Convert.ToInt64(v))
                    Case TypeCode.Boolean : [Byte](1) : w.Write(CBool(v))
                    Case TypeCode.Single : [Byte](4) : w.Write(CSng(v))
                    Case TypeCode.Double : [Byte](8) : w.Write(CDbl(v))
                    Case TypeCode.DateTime
                        Dim d As DateTime = CDate(v)
                        Dim ticks As Long = CLng(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                        Dim days As Integer = CInt(Math.Floor((d.Date - Epoch).TotalDays))
                        If ticks >= 25920000 Then ticks = 0 : days += 1
                        [Byte](8) : w.Write(days) : w.Write(CUInt(ticks))
                End Select
            Case TypeCode.Decimal, TypeCode.UInt64
                If v Is Nothing Then [Byte](0) : Return
                Dim d As Decimal = Math.Round(Convert.ToDecimal(v), scale)
                Dim bits As Integer() = Decimal.GetBits(d)
                Dim mantissa As New Numerics.BigInteger(New Byte() {}.Concat(BitConverter.GetBytes(bits(0))).Concat(BitConverter.GetBytes(bits(1))).Concat(BitConverter.GetBytes(bits(2))).Concat(New Byte() {0}).ToArray())
                mantissa *= Numerics.BigInteger.Pow(10, scale - ((bits(3) >> 16) And &HFF))
                Dim magnitude(15) As Byte
                Dim raw As Byte() = mantissa.ToByteArray()
                Array.Copy(raw, magnitude, Math.Min(16, raw.Length))
                [Byte](17) : [Byte](If(d < 0, 0, 1)) : Bytes(magnitude)
            Case Else
                If v Is Nothing Then w.Write(ULong.MaxValue) : Return
                Dim data As Byte() = If(TypeOf v Is Byte(), CType(v, Byte()), Encoding.Unicode.GetBytes(v.ToString))
                w.Write(CULng(data.Length))
                If data.Length > 0 Then w.Write(data.Length) : w.Write(data)
                w.Write(0)
        End Select
    End Sub

End Class
