' Stand-in for the ERP framework's shared helpers: conversions, T-SQL string literals and the
' error text that NTSException carries.
Public Class CLN__STD

    Public Shared Function NTSCInt(ByVal value As Object) As Integer
        If value Is Nothing OrElse IsDBNull(value) Then Return 0
        Return CInt(value)
    End Function

    Public Shared Function NTSCStr(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return value.ToString
    End Function

    Public Shared Function CStrSQL(ByVal value As String) As String
        Return "'" & NTSCStr(value).Replace("'", "''") & "'"
    End Function

    Public Shared Function GestError(ByVal ex As Exception, ByVal caller As Object, ByVal strSQL As String, ByVal strInfoError As String) As String
        Return ex.Message & vbCrLf & _
               "Class: " & If(caller Is Nothing, "", caller.GetType.FullName) & vbCrLf & _
               "SQL: " & strSQL & vbCrLf & _
               strInfoError
    End Function

End Class
