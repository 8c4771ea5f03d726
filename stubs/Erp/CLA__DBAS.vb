' Stand-in for the ERP framework's database descriptor: the ERP database's connection string,
' written with "Database=<Nome>", and its name.
Public Class CLA__DBAS
    Public Property Connect As String = ""
    Public Property Nome As String = ""
End Class
