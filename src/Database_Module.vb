' Shared Oracle connection and login settings for the forms' queries.
Imports Oracle.DataAccess.Client

Module Database_Module
    Public con As New OracleConnection
    Public DB_User = "zendalio"
    Public DB_Password = "<DB_PASSWORD>"
    Public DB_Con_Str = ""
End Module
