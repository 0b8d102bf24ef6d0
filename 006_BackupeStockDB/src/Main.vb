''' <summary>
''' Reads the /b=, /p= and /f= switches from the command line and acts only when the backup type is
''' full. It logs into the eStock database on the local named instance and stores the setting in the
''' shared General.g_dbSetting before passing it to clsDatabaseMainTask. The outcome becomes the
''' exit code: 0 for success, 1 for a failed backup, 2 for a failed login, 3 for an exception and 4
''' when no full backup was requested.
''' </summary>
Module Main

    ''' <summary>
    ''' Return Value of application
    ''' Main()
    '''    /b=full /p=C:\Backup /f=A3
    ''' </summary>
    Function Main() As Integer

        Try
            Dim BackupStr As String = "/b="
            Dim PathStr As String = "/p="
            Dim NameStr As String = "/f="
            Dim backupType As String = ""
            Dim backupPath As String = ""
            Dim backupName As String = ""

            ' Switch prefixes match case-insensitively, and values are trimmed and lowercased. For
            ' example, /P=C:\Backup gives c:\backup. A repeated switch overwrites the earlier one,
            ' and unknown arguments are ignored.
            For Each arg As String In My.Application.CommandLineArgs
                If arg.ToLower().StartsWith(BackupStr) Then
                    backupType = arg.Remove(0, BackupStr.Length)
                    backupType = backupType.Trim().ToLower()

                ElseIf arg.ToLower().StartsWith(PathStr) Then
                    backupPath = arg.Remove(0, PathStr.Length)
                    backupPath = backupPath.Trim().ToLower()
                ElseIf arg.ToLower().StartsWith(NameStr) Then
                    backupName = arg.Remove(0, NameStr.Length)
                    backupName = backupName.Trim().ToLower()
                End If
            Next

            ' At most one trailing backslash is removed, and then at most one trailing quote. So
            ' c:\backup\ becomes c:\backup, while c:\backup\" becomes c:\backup\.
            If backupPath.Trim().EndsWith("\") Then
                backupPath = backupPath.Remove(backupPath.Length - 1)
            End If
            If backupPath.Trim().EndsWith("""") Then
                backupPath = backupPath.Remove(backupPath.Length - 1)
            End If

            '--------for Backup------------
            If backupType = "full" Then

                '--------------Backup------------
                Dim setting As New DBsetting

                ' The server is the local machine combined with the instance name shared through
                ' General.
                setting.SQLServerName = "LOCALHOST\" & General.g_DBInstanceName
                setting.DataBaseAuthentication = "SQL"
                setting.LoginUser = "sa"
                setting.Password = "<DB_PASSWORD>"
                setting.DatabaseName = "eStock"

                ' A Nothing result from LoginDB counts as a failed connection. The setting is
                ' published to General only after a successful login.
                If setting.LoginDB() IsNot Nothing Then
                    General.g_dbSetting = setting

                    Dim mainTask As New clsDatabaseMainTask(General.g_dbSetting)
                    Dim mainTaskStatus As clsDatabaseMainTask.DBTaskStatus = mainTask.BackupDatabase(backupPath, backupName)
                    If (mainTaskStatus = clsDatabaseMainTask.DBTaskStatus.Success) Then
                        Return 0
                    Else
                        Return 1
                    End If

                Else
                    Return 2
                End If

            End If

        Catch ex As Exception
            Return 3
        End Try

        ' Reached when /b is missing or is anything other than full.
        Return 4
    End Function

End Module
