''' <summary>
''' The services' database: the named instance on this machine, logged in as the backup tool does
''' (006 Main), set up once in General.g_dbSetting.
''' </summary>
Friend Module ServiceDatabase
    Friend Function ServiceDBsetting() As DBsetting
        If General.g_dbSetting Is Nothing Then
            Dim setting As New DBsetting
            setting.SQLServerName = "LOCALHOST\" & General.g_DBInstanceName
            setting.DataBaseAuthentication = "SQL"
            setting.LoginUser = "sa"
            setting.Password = "<DB_PASSWORD>"
            setting.DatabaseName = "eStock"
            General.g_dbSetting = setting
        End If
        Return General.g_dbSetting
    End Function
End Module
