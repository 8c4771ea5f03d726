' The settings that stubs/sqlserver exports, with the same defaults, and the objects that the
' ERP's code hands to CLDECCRDB.
Public Module Server

    Public Function Setting(ByVal name As String, ByVal defaultValue As String) As String
        Dim value As String = Environment.GetEnvironmentVariable(name)
        Return If(String.IsNullOrEmpty(value), defaultValue, value)
    End Function

    Public ReadOnly DataSource As String = Setting("SYTAVAN_DATA_SOURCE", "127.0.0.1,1433")
    Public ReadOnly Login As String = Setting("SYTAVAN_LOGIN", "sa")
    Public ReadOnly Password As String = Setting("SYTAVAN_PASSWORD", "SytaVan.1")
    Public ReadOnly ErpDb As String = Setting("SYTAVAN_ERP_DB", "erp")
    Public ReadOnly MariaDbPort As String = Setting("SYTAVAN_MARIADB_PORT", "3307")

    Public Function Conn(ByVal database As String, Optional ByVal password As String = Nothing) As String
        Return "Data Source=" & DataSource & ";Database=" & database & ";User ID=" & Login & _
               ";Password=" & If(password, Server.Password) & ";Connect Timeout=10"
    End Function

    Public Function NewDb() As CLDECCRDB
        Dim dbas As New CLA__DBAS With {.Nome = ErpDb, .Connect = Conn(ErpDb)}
        Return New CLDECCRDB With {.oApp = New CLE__APP With {.Db = dbas, .InfoError = "tests"}}
    End Function

End Module
