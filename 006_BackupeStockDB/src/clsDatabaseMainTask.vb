Imports System.Data.SqlClient
Imports System.Globalization
Imports Microsoft.Win32

''' <summary>
''' Runs backup and restore for the server in m_dbSet. ShrinkDatabase and the SMO backup read
''' General.g_dbSetting instead, so both must describe the same server and database.
''' </summary>
Public Class clsDatabaseMainTask
    'Bug 4184
    Public Enum DBTaskStatus
        ''' <summary>
        ''' Callers receive these numbers as the outcome, so renumbering a member changes the code
        ''' they see.
        ''' </summary>
        Success = 0
        Fail = 1
        ParameterNotCorrect = 2
        BackupDirectoryNotFound = 3
        SQLServerNotInstalled = 4
        RestoreDirectoryNotFound = 5
        UnauthorizedPermission = 6
        IOException = 7
        BackupFileNotFound = 8
    End Enum

    Private m_dbSet As DBsetting

    Public Sub New(ByRef Dbset As DBsetting)
        m_dbSet = Dbset
    End Sub

    ''' <summary>
    '''  Use for Shrink database to truncate database file after delete or restore database.
    ''' </summary>
    ''' <param name="sqlconn"></param>
    ''' <remarks></remarks>
    Public Function ShrinkDatabase(ByRef sqlconn As SqlConnection) As Boolean
        Dim resule As Boolean = False
        Using sqlComm As New SqlCommand
            sqlComm.Connection = sqlconn
            ' USE eStock switches this connection's current database. The name goes into an N'...'
            ' literal, so single quotes are doubled. Any error is reported only as False.
            sqlComm.CommandText = "use eStock;" _
                & "DBCC SHRINKDATABASE(N'" & General.g_dbSetting.DatabaseName.Replace("'", "''") & "');"
            sqlComm.CommandTimeout = General.g_TimeOut
            Try
                sqlComm.ExecuteNonQuery()
                resule = True
            Catch ex As Exception
                resule = False
            End Try
        End Using

        Return resule
    End Function

    ''' <summary>
    ''' Bug 4184
    ''' Use backup eStock database to file with Backup file name must be a file name without extension.
    ''' </summary>
    ''' <param name="BackupDirectory">specified backup file location</param>
    ''' <param name="BackupFileName">Backup file name</param>
    ''' <returns>
    ''' DBTaskStatus.Success : everything run successfully.
    ''' DBTaskStatus.ParameterNotCorrect : Backup directory length is 0.
    ''' DBTaskStatus.BackupDirectoryNotFound : Specified backup directory can't be located.
    ''' DBTaskStatus.SQLServerNotInstalled : SQLServer can't be located, could be not install, registry key has been removed or not compatible.
    ''' DBTaskStatus.UnauthorizedPermission : User has no permission to access Backup directory.
    ''' DBTaskStatus.BackupFileNotFound : Backup file can't be located ine default SQLServer backup directory.
    ''' DBTaskStatus.IOException : Can't delete, copy file from main SQLServer working directory to specified backup directory.
    ''' DBTaskStatus.Fail : Backup eStock database failed. It may cause by SQLConnect component.
    ''' </returns>
    ''' <remarks></remarks>
    Public Function BackupDatabase(ByVal BackupDirectory As String, Optional ByVal BackupFileName As String = Nothing) As DBTaskStatus
        ' A Nothing directory throws on Trim instead of returning ParameterNotCorrect.
        If BackupDirectory.Trim = String.Empty Then Return DBTaskStatus.ParameterNotCorrect

        If BackupFileName Is Nothing Then
            ' Gives one name per weekday, for example "eStock_Monday" under an English culture.
            ' Backups therefore rotate over seven files, and the file from the same weekday a week
            ' earlier is overwritten.
            BackupFileName = "eStock_" & DateTimeFormatInfo.CurrentInfo.GetDayName(Today.DayOfWeek)
        End If

        Dim BackupDirIsValid As Boolean = My.Computer.FileSystem.DirectoryExists(BackupDirectory)
        If Not BackupDirIsValid Then
            My.Computer.FileSystem.CreateDirectory(BackupDirectory)
            ' An invalid path makes CreateDirectory throw, and that exception is not mapped to a
            ' status.
            BackupDirIsValid = My.Computer.FileSystem.DirectoryExists(BackupDirectory)
            If Not BackupDirIsValid Then
                Return DBTaskStatus.BackupDirectoryNotFound
            End If
        End If

        Dim strInstanceMSSQL As String = String.Empty
        Dim strInstanceName As String = General.GetSQLServerRegistryPath()
        Dim regKey As RegistryKey
        ' Each key is closed once read: Mono keeps the values of a key left open, so a later
        ' backup or restore in the same run would read them as they were.
        ' Maps the instance name to its folder key. If the key exists but holds no value for
        ' g_DBInstanceName, the default folder MSSQL.1 is used.
        regKey = Registry.LocalMachine.OpenSubKey(strInstanceName & "\Instance Names\SQL")

        If regKey IsNot Nothing Then
            Dim strValue As String = CStr(regKey.GetValue(General.g_DBInstanceName))
            regKey.Close()
            If strValue IsNot Nothing Then
                strInstanceMSSQL = strValue
            Else
                strInstanceMSSQL = "MSSQL.1"
            End If
        End If

        ' This key and its BackupDirectory value decide SQLServerNotInstalled. The value is the
        ' server folder where SQL Server writes the .bak file.
        regKey = Registry.LocalMachine.OpenSubKey(strInstanceName & "\" & strInstanceMSSQL & "\MSSQLServer")

        If regKey IsNot Nothing Then
            Dim strValue As String = CStr(regKey.GetValue("BackupDirectory"))
            regKey.Close()
            If strValue IsNot Nothing Then
                Dim strDefaultBackupFileName As String = String.Empty
                strDefaultBackupFileName = strValue & "\" & BackupFileName & ".bak"
                If IO.File.Exists(strDefaultBackupFileName) Then
                    Try
                        ' One-argument DeleteFile (also permanent, no dialog): Mono's runtime sends the
                        ' UIOption overload to DeleteDirectory, which fails on a file.
                        My.Computer.FileSystem.DeleteFile(strDefaultBackupFileName)
                    Catch ex As UnauthorizedAccessException
                        m_dbSet.CloseDB()
                        Return DBTaskStatus.UnauthorizedPermission
                    Catch ex As IO.IOException
                        m_dbSet.CloseDB()
                        Return DBTaskStatus.IOException
                    End Try
                End If

                Try

                    Dim srvAdmin As Microsoft.SqlServer.Management.Smo.Server
                    Dim srvConn As Microsoft.SqlServer.Management.Common.ServerConnection
                    srvConn = New Microsoft.SqlServer.Management.Common.ServerConnection(General.g_dbSetting.SQLServerName, General.g_dbSetting.LoginUser, General.g_dbSetting.Password)
                    srvAdmin = New Microsoft.SqlServer.Management.Smo.Server(srvConn)
                    ' 60 * 60 = 3600 seconds, so a backup may run for up to one hour before timing
                    ' out.
                    srvAdmin.ConnectionContext.StatementTimeout = 60 * 60

                    Dim bkp As New Microsoft.SqlServer.Management.Smo.Backup()
                    bkp.Action = Microsoft.SqlServer.Management.Smo.BackupActionType.Database
                    bkp.Database = General.g_dbSetting.DatabaseName
                    'Specify the type of backup, the description, the name of the database, 
                    'and the database device type. Add the device to the Backup object.
                    bkp.Incremental = False
                    bkp.LogTruncation = Microsoft.SqlServer.Management.Smo.BackupTruncateLogType.TruncateOnly
                    bkp.Devices.Clear()
                    ' The SQL Server service opens this path itself. That is why the server's own
                    ' backup folder is used and the file is copied out afterwards.
                    bkp.Devices.Add(New Microsoft.SqlServer.Management.Smo.BackupDeviceItem(strValue & "\" & BackupFileName & ".bak", Microsoft.SqlServer.Management.Smo.DeviceType.File))

                    'Set the Initialize property if you need to reinitialize the device.
                    'By default, the Initialize property is set to false. 
                    bkp.Initialize = True
                    'SQLBackup starts backup database
                    bkp.ContinueAfterError = True
                    bkp.SqlBackup(srvAdmin)

                Catch ex As Microsoft.SqlServer.Management.Common.ConnectionException
                    'Since connect to database will be dicsonnect during restore, when try to close the connection it's already done so just do nothing inside this Catch.
                Catch ex As System.AccessViolationException
                    'Impossible to read or write protected or nonexistent memory
                    'just do nothing inside this Catch.
                Catch ex As Microsoft.SqlServer.Management.Smo.UnsupportedFeatureException
                    'just do nothing inside this Catch.
                Catch ex As Exception
                    Return DBTaskStatus.Fail
                End Try

                'Bug 4184
                If BackupDirectory.EndsWith("\") = False Then
                    BackupDirectory = BackupDirectory & "\"
                End If

                Try

                    ' After the SMO call, including the cases where an exception was swallowed,
                    ' success is judged only by the .bak file being present in the server folder.
                    Dim IsFileExisted As Boolean = My.Computer.FileSystem.FileExists(strValue & "\" & BackupFileName & ".bak")
                    If IsFileExisted = True Then

                        ' Overwrite is True, so a file of the same name in the target folder is
                        ' replaced. The server copy is deleted afterwards.
                        My.Computer.FileSystem.CopyFile(strValue & "\" & BackupFileName & ".bak", BackupDirectory & BackupFileName & ".bak", True)
                        My.Computer.FileSystem.DeleteFile(strValue & "\" & BackupFileName & ".bak")
                    Else
                        Return DBTaskStatus.BackupFileNotFound
                    End If

                Catch ex As UnauthorizedAccessException
                    Return DBTaskStatus.UnauthorizedPermission
                Catch ex As IO.IOException
                    Return DBTaskStatus.IOException
                End Try

            Else
                Return DBTaskStatus.SQLServerNotInstalled
            End If
        Else
            'Bug 4184
            Return DBTaskStatus.SQLServerNotInstalled
        End If

        Return DBTaskStatus.Success

    End Function

    ''' <summary>
    ''' Bug 4184
    ''' Use restore eStock database from backup file.
    ''' </summary>
    ''' <param name="RestoreDirectory">specified backup file location</param>
    ''' <param name="RestoreFileName">Backup file name</param>
    ''' <returns>
    ''' DBTaskStatus.Success : everything run successfully.
    ''' DBTaskStatus.RestoreDirectoryNotFound : Restore file name length is 0 or specified restore directory can't be located.
    ''' DBTaskStatus.SQLServerNotInstalled : SQLServer can't be located, could be not install, registry key has been removed or not compatible.
    ''' DBTaskStatus.UnauthorizedPermission : User has no permission to access restore directory or default SQLServerbackup directory.
    ''' DBTaskStatus.IOException : Can't copy backup file from specified restore directory restore file to main SQLServer working directory.
    ''' DBTaskStatus.Fail : Restore eStock database failed.
    ''' </returns>
    ''' <remarks></remarks>
    Public Function RestoreDatabase(ByVal RestoreDirectory As String, ByVal RestoreFileName As String) As DBTaskStatus
        ' RestoreFileName must include its extension because it is used as given, whereas
        ' BackupDatabase appends ".bak". A Nothing name throws on Trim.
        If RestoreFileName.Trim = String.Empty Then Return DBTaskStatus.RestoreDirectoryNotFound

        Dim RestoreDirIsValid As Boolean = My.Computer.FileSystem.DirectoryExists(RestoreDirectory)
        If Not RestoreDirIsValid Then Return DBTaskStatus.RestoreDirectoryNotFound

        'Bug 4184
        m_dbSet.CloseDB()

        Dim dbmySQL As New SqlConnection
        Try
            ' Always uses the SQL login and the master catalog. Staying outside eStock keeps this
            ' session from blocking the restore.
            dbmySQL.ConnectionString = "Data Source=" & m_dbSet.SQLServerName & "; Initial Catalog=" _
                        & "master" & ";User ID=" & m_dbSet.LoginUser _
                        & "; Password=" & m_dbSet.Password & "; Connection Timeout=60; "
            dbmySQL.Open()
        Catch ex As SqlException
            Return DBTaskStatus.Fail
        End Try


        Dim strInstanceMSSQL As String = String.Empty
        Dim strInstanceName As String = General.GetSQLServerRegistryPath()
        Dim regKey As RegistryKey

        regKey = Registry.LocalMachine.OpenSubKey(strInstanceName & "\Instance Names\SQL")
        If regKey IsNot Nothing Then
            Dim strValue As String = CStr(regKey.GetValue(General.g_DBInstanceName))
            regKey.Close()
            If strValue IsNot Nothing Then
                strInstanceMSSQL = strValue
            Else
                strInstanceMSSQL = "MSSQL.1"
            End If
        End If

        regKey = Registry.LocalMachine.OpenSubKey(strInstanceName & "\" & strInstanceMSSQL & "\MSSQLServer")
        If regKey IsNot Nothing Then
            Dim strValue As String = CStr(regKey.GetValue("BackupDirectory"))
            regKey.Close()
            If strValue IsNot Nothing Then
                'copy backup file from other location to SQL location
                If RestoreDirectory.EndsWith("\") = False Then
                    RestoreDirectory = RestoreDirectory & "\"
                End If

                Try
                    ' Copied into the server's backup folder so the SQL Server service can read it
                    ' by that local path. An existing file of the same name is overwritten.
                    My.Computer.FileSystem.CopyFile(RestoreDirectory & RestoreFileName, strValue & "\" & RestoreFileName, True)
                    Dim IsSuccess As Boolean = My.Computer.FileSystem.FileExists(strValue & "\" & RestoreFileName)

                    If IsSuccess = False Then
                        dbmySQL.Close()
                        Return DBTaskStatus.IOException
                    End If
                Catch ex As UnauthorizedAccessException
                    dbmySQL.Close()
                    dbmySQL.Dispose()
                    Return DBTaskStatus.UnauthorizedPermission
                Catch ex As IO.IOException
                    dbmySQL.Close()
                    dbmySQL.Dispose()
                    Return DBTaskStatus.IOException
                End Try

                Dim sqlComm As New SqlCommand
                sqlComm.CommandType = System.Data.CommandType.Text
                sqlComm.Connection = dbmySQL
                sqlComm.CommandTimeout = General.g_TimeOut
                Try
                    ' ROLLBACK IMMEDIATE disconnects other sessions and rolls back their open
                    ' transactions, giving RESTORE the exclusive access it needs. MULTI_USER must
                    ' follow on every path.
                    sqlComm.CommandText = "ALTER DATABASE eStock  SET SINGLE_USER WITH ROLLBACK IMMEDIATE;"
                    sqlComm.ExecuteNonQuery()
                    ' The path goes into a string literal, so single quotes are doubled.
                    sqlComm.CommandText = "USE master; " _
                                          & "RESTORE DATABASE eStock  " _
                                          & "FROM DISK = '" & (strValue & "\" & RestoreFileName).Replace("'", "''") & "' "

                    sqlComm.ExecuteNonQuery()
                    sqlComm.CommandText = "ALTER DATABASE eStock SET MULTI_USER;"
                    sqlComm.ExecuteNonQuery()

                Catch ex As Exception
                    ' Resets access so the database is not left locked to a single session. If
                    ' this statement also throws, Fail is still returned.
                    Try
                        sqlComm.CommandText = "ALTER DATABASE eStock SET MULTI_USER;"
                        sqlComm.ExecuteNonQuery()
                    Catch
                    End Try

                    dbmySQL.Close()
                    dbmySQL.Dispose()
                    Return DBTaskStatus.Fail
                End Try

                sqlComm.Dispose()

                ' The shrink result is ignored, so a failed shrink still returns Success.
                ShrinkDatabase(dbmySQL)
            Else
                dbmySQL.Close()
                dbmySQL.Dispose()
                Return DBTaskStatus.SQLServerNotInstalled
            End If
        Else
            dbmySQL.Close()
            dbmySQL.Dispose()
            Return DBTaskStatus.SQLServerNotInstalled
        End If

        dbmySQL.Close()
        dbmySQL.Dispose()
        Return DBTaskStatus.Success
    End Function

    ''' <summary>
    ''' Restores the database of the settings from a backup file through SMO, moving each file of the
    ''' backup into the server's default data folder. Carried over from 003's copy of this class;
    ''' like RestoreDatabase here, a failed login to master is reported by the status alone.
    ''' </summary>
    Public Function RestoreDatabaseSMO(ByVal directoryname As String, ByVal filename As String) As DBTaskStatus
        Dim Conn As New SqlClient.SqlConnection
        Dim ccm As SqlClient.SqlCommand
        Dim srv As New Microsoft.SqlServer.Management.Smo.Server(New Microsoft.SqlServer.Management.Common.ServerConnection(General.g_dbSetting.SQLServerName, General.g_dbSetting.LoginUser, General.g_dbSetting.Password))
        ' Ends the sessions on the database before the restore, which needs exclusive access.
        srv.KillAllProcesses(General.g_dbSetting.DatabaseName)

        Try

            Conn.ConnectionString = "Data Source=" & m_dbSet.SQLServerName & ";" & _
                                    "Initial Catalog=master;" & _
                                    "MultipleActiveResultSets=true;" & _
                                    "Connection Timeout=0;" & _
                                    "user id = " & m_dbSet.LoginUser & ";" & _
                                    "password=" & m_dbSet.Password
            Conn.Open()
        Catch ex As SqlClient.SqlException
            Return DBTaskStatus.Fail
        End Try

        ccm = New SqlClient.SqlCommand
        ccm.CommandType = CommandType.Text
        ccm.Connection = Conn
        ccm.CommandTimeout = General.g_TimeOut

        Try

            ccm.CommandText = "ALTER DATABASE [" & Replace(m_dbSet.DatabaseName, "]", "]]") & "] SET  SINGLE_USER with rollback immediate"
            ccm.ExecuteNonQuery()

            Dim restoredb As New Microsoft.SqlServer.Management.Smo.Restore()
            ' The two names are joined as given, so directoryname must end with a separator.
            restoredb.Devices.AddDevice(directoryname & filename, Microsoft.SqlServer.Management.Smo.DeviceType.File)
            restoredb.Database = m_dbSet.DatabaseName
            restoredb.Action = Microsoft.SqlServer.Management.Smo.RestoreActionType.Database
            restoredb.ReplaceDatabase = True
            ' Keeps the replication settings stored in the backup.
            restoredb.KeepReplication = True
            Dim defaultdata As String = srv.Settings.DefaultFile

            ' Each logical file is moved to the server's default data folder and named after the
            ' database with its original extension. For example, "Stock_log.ldf" for database
            ' "EStock" becomes "<DefaultFile>\EStock.ldf".
            For Each drow As DataRow In restoredb.ReadFileList(srv).Rows()
                Dim logicalname As String = drow("LogicalName").ToString
                Dim physicalname As String = drow("PhysicalName").ToString
                Dim ext As String = IO.Path.GetExtension(physicalname)
                Dim fullext As String = IO.Path.Combine(defaultdata, m_dbSet.DatabaseName & ext)
                Dim relocateFile As New Microsoft.SqlServer.Management.Smo.RelocateFile(logicalname, fullext)
                restoredb.RelocateFiles.Add(relocateFile)
            Next
            restoredb.SqlRestore(srv)

            ccm.CommandText = "ALTER DATABASE [" & Replace(m_dbSet.DatabaseName, "]", "]]") & "] SET  MULTI_USER with rollback immediate"
            ccm.ExecuteNonQuery()


        Catch ex As Exception
            ccm.CommandText = "ALTER DATABASE [" & Replace(m_dbSet.DatabaseName, "]", "]]") & "] SET  MULTI_USER with rollback immediate"
            ccm.ExecuteNonQuery()
            Conn.Close()
            Conn.Close()
            Return DBTaskStatus.Fail
        Finally
            ccm.Dispose()
            Conn.Dispose()
        End Try
        Return DBTaskStatus.Success
    End Function

End Class
