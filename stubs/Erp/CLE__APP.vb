' Stand-in for the ERP framework's application object: the text handed to GestError and the
' ERP database (a CLA__DBAS).
Public Class CLE__APP
    Public Property InfoError As String = ""
    Public Property Db As Object
End Class
