' Stand-in for the ERP framework's exception: made from the text that GestError returns.
Public Class NTSException
    Inherits Exception

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
End Class
