' Backs up, restores and shrinks the application's SQL Server database. BackupDatabase finds SQL
' Server's data root through two registry lookups, writes a full SMO backup into its "backup"
' subfolder, then copies that file to the caller's directory and deletes the server-side copy.
' RestoreDatabase does the reverse: it copies the chosen file into the data root, restores it over
' a master connection while the database is in single-user mode, and then shrinks it with
' ShrinkDatabase on that same connection. RestoreDatabaseSMO instead restores straight from the
' given path through SMO, moving every file in the backup into the server's default data folder.
' Results come back as DBTaskStatus values, though some failures also show a message box.
Imports System.Globalization
Imports DevExpress.XtraEditors
Imports Microsoft.Win32
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common

Public Class clsDatabaseMainTask
    ''' <summary>
    ''' Set by the constructor. The restore methods take the server name, login, password and
    ''' database name from it and call CloseDB on it, while ShrinkDatabase, BackupDatabase and
    ''' RestoreDatabaseSMO's SMO server read the same settings from
    ''' My.MySettings.Default.DatabaseSetting.
    ''' </summary>
    Dim ec As DBsetting

    ''' <summary>
    ''' Success is 0. ParameterNotCorrect is only returned for an empty backup directory;
    ''' RestoreDatabase reports an empty file name as RestoreDirectoryNotFound instead.
    ''' </summary>
    Public Enum DBTaskStatus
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
    Public Sub New(ByRef Dbset As DBsetting)
        ec = Dbset
    End Sub
    ''' <summary>
    ''' Runs on a connection the caller has already opened and still owns; it is never closed here.
    ''' Returns True on success, or False after showing the error.
    ''' </summary>
    Public Function ShrinkDatabase(ByRef sqlconn As SqlClient.SqlConnection) As Boolean
        Dim retBool As Boolean = False
        Using sqlcmd As New SqlClient.SqlCommand
            sqlcmd.Connection = sqlconn
            ' A "]" in the name is doubled so it stays inside the bracketed identifier, e.g.
            ' Stock]X becomes [Stock]]X]. TRUNCATEONLY only releases free space at the end of the
            ' files and moves no pages.
            sqlcmd.CommandText = "DBCC SHRINKDATABASE ([" & Replace(My.MySettings.Default.DatabaseSetting.DatabaseName, "]", "]]") & "], TRUNCATEONLY)"
            sqlcmd.CommandTimeout = My.MySettings.Default.DatabaseTimeout
            Try
                sqlcmd.ExecuteNonQuery()
                retBool = True
            Catch ex As Exception
                ' When an inner exception exists, its message is shown as well, since it often
                ' carries the underlying SQL error.
                If ex.InnerException IsNot Nothing Then
                    MsgBox("Shrink Database Error : " & ex.Message & vbCrLf & ex.InnerException.Message.ToString)
                Else
                    MsgBox("Shrink Database Error : " & ex.Message)
                End If
                retBool = False
            End Try
        End Using
        Return retBool
    End Function


    ''' <summary>Backup SQL Server 2008 R2 database to specific directory or path</summary>
    Public Function BackupDatabase(ByVal BackupDirectory As String, Optional ByVal BackupFileName As String = Nothing) As DBTaskStatus
        'sometimes backup exception thrown when using wrong collation case, so use SMO for backup
        If BackupDirectory.Trim = String.Empty Then
            Return DBTaskStatus.ParameterNotCorrect
        End If

        Dim SQLServerDir As String

        'auto generate backup device
        If BackupFileName Is Nothing Then
            ' The name is built from the current culture's weekday name, e.g. "CPM_Monday", so
            ' each weekday's backup overwrites the one from the same day a week earlier.
            BackupFileName = "CPM_" & DateTimeFormatInfo.CurrentInfo.GetDayName(Today.DayOfWeek)
        End If

        ' Nothing in the registry or on the server is touched when the destination directory is
        ' missing.
        Dim isExist As Boolean = My.Computer.FileSystem.DirectoryExists(BackupDirectory)
        If Not isExist Then
            Return DBTaskStatus.BackupDirectoryNotFound
        End If

        'check SQL Server installed
        SQLServerDir = String.Empty
        ' Two registry lookups follow. The first reads the value named by RegGeneralRoot under
        ' RegistryControl\MSSQLServer\Setup. If that key is missing, SQLServerDir stays empty and
        ' the second lookup opens the same key again.
        Dim sqlReg As String = My.MySettings.Default.RegistryControl
        Dim sqlKey As RegistryKey = Registry.LocalMachine.OpenSubKey(sqlReg & "\MSSQLServer\Setup")
        If Not sqlKey Is Nothing Then
            Dim reg1 As String = sqlKey.GetValue(My.MySettings.Default.RegGeneralRoot)
            If Not reg1 Is Nothing Then
                SQLServerDir = reg1
            Else
                ' Used as the path suffix when the first key exists but lacks the value.
                SQLServerDir = "90"
            End If
        End If
        '-------------------------------------
        'Check if SQL Server is Installed
        sqlKey = Registry.LocalMachine.OpenSubKey(sqlReg & SQLServerDir & "\MSSQLServer\Setup")
        Dim InstallDir As String
        If Not sqlKey Is Nothing Then
            Dim rootDir As String = sqlKey.GetValue("SQLDataRoot")

            If Not rootDir Is Nothing Then

                InstallDir = String.Empty

                ' The staging path is SQLDataRoot\backup\<name>.bak, and the same string is
                ' rebuilt in every later step.
                InstallDir = rootDir & "\backup\" & BackupFileName & ".bak"

                ' A stale file from an earlier run is removed first. If it cannot be deleted, the
                ' DBsetting connection is closed and the failure is reported without backing up.
                If System.IO.File.Exists(InstallDir) Then
                    Try
                        My.Computer.FileSystem.DeleteFile(InstallDir, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Catch ex As UnauthorizedAccessException
                        ec.CloseDB()
                        Return DBTaskStatus.UnauthorizedPermission
                    Catch ex As IO.IOException
                        ec.CloseDB()
                        Return DBTaskStatus.IOException
                    End Try
                End If

                Try
                    Dim s As New Server(New ServerConnection(My.MySettings.Default.DatabaseSetting.SQLServerName, My.MySettings.Default.DatabaseSetting.LoginUser, My.MySettings.Default.DatabaseSetting.Password))
                    ' 3600 seconds is a one-hour limit for each statement, so large backups are
                    ' not cut off.
                    s.ConnectionContext.StatementTimeout = 3600

                    Dim bk As New Backup
                    bk.Action = Microsoft.SqlServer.Management.Smo.BackupActionType.Database
                    bk.Database = My.MySettings.Default.DatabaseSetting.DatabaseName
                    ' This is a full, non-incremental backup. Initialize = True overwrites any
                    ' backup sets already in the file instead of appending to them.
                    bk.Incremental = False
                    bk.LogTruncation = BackupTruncateLogType.TruncateOnly
                    bk.Devices.Clear()
                    bk.Devices.Add(New BackupDeviceItem(rootDir & "\backup\" & BackupFileName & ".bak", DeviceType.File))
                    bk.Initialize = True
                    bk.ContinueAfterError = True
                    bk.SqlBackup(s)

                Catch ex As Microsoft.SqlServer.Management.Common.ConnectionException
                    MsgBox("Connection Exception : " & ex.Message)
                Catch ex As AccessViolationException
                    MsgBox("Backup Exception : " & ex.Message)
                Catch ex As UnsupportedFeatureException
                    MsgBox("Unsupported Feature : " & ex.Message)
                Catch ex As Exception
                    MsgBox("Backup exception : " & ex.Message)
                    Return DBTaskStatus.Fail
                Finally

                End Try

                ' The trailing separator lets plain concatenation form the target path, e.g.
                ' "D:\Bk" becomes "D:\Bk\CPM_Monday.bak".
                If Not (BackupDirectory.EndsWith("\")) Then
                    BackupDirectory &= "\"
                End If

                'Copy Backup File
                Try
                    Dim isBackupFileNameExists As Boolean = My.Computer.FileSystem.FileExists(rootDir & "\backup\" & BackupFileName & ".bak")
                    If isBackupFileNameExists Then
                        ' Overwrites an existing file at the destination, then removes the staged
                        ' copy so the server's backup folder keeps nothing behind.
                        My.Computer.FileSystem.CopyFile(rootDir & "\backup\" & BackupFileName & ".bak", BackupDirectory & BackupFileName & ".bak", True)
                        My.Computer.FileSystem.DeleteFile(rootDir & "\backup\" & BackupFileName & ".bak", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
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
            'SQL SERVER IS NOT FOUND
            Return DBTaskStatus.SQLServerNotInstalled
        End If

        Return DBTaskStatus.Success
    End Function

    Public Function RestoreDatabase(ByVal RestoreDirectory As String, ByVal RestoreFileName As String) As DBTaskStatus
        ' An empty file name is reported as a missing directory because the enum has no separate
        ' code for it.
        If RestoreFileName.Trim = String.Empty Then
            Return DBTaskStatus.RestoreDirectoryNotFound
        End If

        Dim isExist As Boolean = My.Computer.FileSystem.DirectoryExists(RestoreDirectory)
        If Not isExist Then
            Return DBTaskStatus.RestoreDirectoryNotFound
        End If

        ' The application's own connection is closed before the database is switched to
        ' single-user and replaced.
        ec.CloseDB()

        Dim Conn As New SqlClient.SqlConnection
        Dim SQLServerDir As String

        Try
            ' Connects to master rather than the target database, because the restore replaces
            ' that database. Connection Timeout=0 makes Open wait indefinitely.
            Conn.ConnectionString = "Data Source=" & ec.SQLServerName & ";" & _
                                    "Initial Catalog=master;" & _
                                    "MultipleActiveResultSets=true;" & _
                                    "Connection Timeout=0;" & _
                                    "user id = " & ec.LoginUser & ";" & _
                                    "password=" & ec.Password
            Conn.Open()
        Catch ex As SqlClient.SqlException
            MessageBox.Show(My.Resources.Msg_COM_RESTORE_FAILED)
            Return DBTaskStatus.Fail
        End Try

        'check SQL Server installed
        SQLServerDir = String.Empty

        Dim sqlReg As String = My.MySettings.Default.RegistryControl
        Dim sqlKey As RegistryKey = Registry.LocalMachine.OpenSubKey(sqlReg & "\MSSQLServer\Setup")

        If Not sqlKey Is Nothing Then
            Dim reg1 As String = sqlKey.GetValue(My.MySettings.Default.RegGeneralRoot)
            If Not reg1 Is Nothing Then
                SQLServerDir = reg1
            Else
                SQLServerDir = "90"
            End If
        End If
        '-------------------------------------
        'Check if SQL Server is Installed
        sqlKey = Registry.LocalMachine.OpenSubKey(sqlReg & SQLServerDir & "\MSSQLServer\Setup")

        If Not sqlKey Is Nothing Then
            Dim rootDir As String = sqlKey.GetValue("SQLDataRoot")

            If Not rootDir Is Nothing Then

                If Not (RestoreDirectory.EndsWith("\")) Then
                    RestoreDirectory &= "\"
                End If
                'Copy Backup File

                Try
                    My.Computer.FileSystem.CopyFile(RestoreDirectory & RestoreFileName, rootDir & "\" & RestoreFileName, True)
                    Dim isExistBackupFile As Boolean = My.Computer.FileSystem.FileExists(rootDir & "\" & RestoreFileName)
                    If Not isExistBackupFile Then
                        Conn.Close()
                        Return DBTaskStatus.IOException
                    End If
                Catch ex As UnauthorizedAccessException
                    Conn.Close()
                    Conn.Dispose()
                    Return DBTaskStatus.UnauthorizedPermission
                Catch ex As IO.IOException
                    Conn.Close()
                    Conn.Dispose()
                    Return DBTaskStatus.IOException
                End Try


                Dim cmdRestore As New SqlClient.SqlCommand
                cmdRestore.CommandType = CommandType.Text
                cmdRestore.Connection = Conn
                cmdRestore.CommandTimeout = My.MySettings.Default.DatabaseTimeout

                Try
                    ' The order matters. SINGLE_USER WITH ROLLBACK IMMEDIATE rolls back and
                    ' disconnects other sessions, RESTORE ... WITH FILE = 1, REPLACE overwrites
                    ' the database from the first backup set in the file, and MULTI_USER reopens
                    ' it. Quotes in the path are doubled to keep the string literal intact.
                    cmdRestore.CommandText = "ALTER DATABASE [" & Replace(ec.DatabaseName, "]", "]]") & "] SET  SINGLE_USER WITH ROLLBACK IMMEDIATE"

                    cmdRestore.ExecuteNonQuery()

                    cmdRestore.CommandText = "RESTORE DATABASE [" & Replace(ec.DatabaseName, "]", "]]") & "] FROM DISK = N'" & Replace(rootDir, "'", "''") & "\" & Replace(RestoreFileName, "'", "''") & "' WITH FILE = 1, REPLACE"
                    cmdRestore.ExecuteNonQuery()

                    cmdRestore.CommandText = "ALTER DATABASE [" & Replace(ec.DatabaseName, "]", "]]") & "] SET  MULTI_USER WITH ROLLBACK IMMEDIATE"

                    cmdRestore.ExecuteNonQuery()

                Catch ex As Exception
                    ' Returns the database to multi-user so a failed restore does not leave it
                    ' locked to one session. If this statement throws too, that exception leaves
                    ' the method.
                    cmdRestore.CommandText = "ALTER DATABASE [" & Replace(ec.DatabaseName, "]", "]]") & "] SET  MULTI_USER"
                    cmdRestore.ExecuteNonQuery()
                    Conn.Close()
                    Conn.Dispose()
                    XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return DBTaskStatus.Fail
                End Try

                cmdRestore.Dispose()

                ' The shrink reuses the master connection, which stays open until the end. Its
                ' Boolean result is ignored, so a failed shrink still ends in Success.
                ShrinkDatabase(Conn)
            Else
                Conn.Close()
                Conn.Dispose()
                Return DBTaskStatus.SQLServerNotInstalled
            End If
        Else
            Conn.Close()
            Conn.Dispose()
            Return DBTaskStatus.SQLServerNotInstalled
        End If

        Conn.Close()
        Conn.Dispose()
        Return DBTaskStatus.Success
    End Function


    ''' <summary>
    ''' directoryname and filename are joined with no separator added, so directoryname must end
    ''' with "\". Every process using the database is killed through SMO before the master
    ''' connection opens.
    ''' </summary>
    Public Function RestoreDatabaseSMO(ByVal directoryname As String, ByVal filename As String) As DBTaskStatus
        Dim Conn As New SqlClient.SqlConnection
        Dim ccm As SqlClient.SqlCommand
        Dim srv As New Server(New ServerConnection(My.MySettings.Default.DatabaseSetting.SQLServerName, My.MySettings.Default.DatabaseSetting.LoginUser, My.MySettings.Default.DatabaseSetting.Password))
        srv.KillAllProcesses(My.MySettings.Default.DatabaseSetting.DatabaseName)

        Try

            Conn.ConnectionString = "Data Source=" & ec.SQLServerName & ";" & _
                                    "Initial Catalog=master;" & _
                                    "MultipleActiveResultSets=true;" & _
                                    "Connection Timeout=0;" & _
                                    "user id = " & ec.LoginUser & ";" & _
                                    "password=" & ec.Password
            Conn.Open()
        Catch ex As SqlClient.SqlException
            MessageBox.Show(My.Resources.Msg_COM_RESTORE_FAILED)
            Return DBTaskStatus.Fail
        End Try

        ccm = New SqlClient.SqlCommand
        ccm.CommandType = CommandType.Text
        ccm.Connection = Conn
        ccm.CommandTimeout = My.MySettings.Default.DatabaseTimeout

        Try

            ccm.CommandText = "ALTER DATABASE [" & Replace(ec.DatabaseName, "]", "]]") & "] SET  SINGLE_USER with rollback immediate"
            ccm.ExecuteNonQuery()

            Dim restoredb As New Restore()
            restoredb.Devices.AddDevice(directoryname & filename, DeviceType.File)
            restoredb.Database = ec.DatabaseName
            restoredb.Action = Microsoft.SqlServer.Management.Smo.RestoreActionType.Database
            restoredb.ReplaceDatabase = True
            ' ReplaceDatabase overwrites the existing database. KeepReplication keeps any
            ' replication settings stored in the backup.
            restoredb.KeepReplication = True
            Dim defaultdata As String = srv.Settings.DefaultFile

            ' ReadFileList lists the data and log files in the backup. Each one is relocated into
            ' the server's default data folder under the database name plus its original
            ' extension, e.g. database "Stock" with physical file "E:\Old\X.ldf" becomes
            ' Path.Combine(defaultdata, "Stock.ldf").
            For Each drow As DataRow In restoredb.ReadFileList(srv).Rows()
                Dim logicalname As String = drow("LogicalName").ToString
                Dim physicalname As String = drow("PhysicalName").ToString
                Dim ext As String = IO.Path.GetExtension(physicalname)
                Dim fullext As String = IO.Path.Combine(defaultdata, ec.DatabaseName & ext)
                Dim relocateFile As New RelocateFile(logicalname, fullext)
                restoredb.RelocateFiles.Add(relocateFile)
            Next
            restoredb.SqlRestore(srv)

            ccm.CommandText = "ALTER DATABASE [" & Replace(ec.DatabaseName, "]", "]]") & "] SET  MULTI_USER with rollback immediate"
            ccm.ExecuteNonQuery()


        Catch ex As Exception
            ' On any failure the database is set back to multi-user and Fail is returned without a
            ' message. The Finally block still disposes the command and connection and disconnects
            ' the SMO server after that return.
            ccm.CommandText = "ALTER DATABASE [" & Replace(ec.DatabaseName, "]", "]]") & "] SET  MULTI_USER with rollback immediate"
            ccm.ExecuteNonQuery()
            Conn.Close()
            Conn.Close()
            Return DBTaskStatus.Fail
        Finally
            ccm.Dispose()
            Conn.Dispose()
            srv.ConnectionContext.Disconnect()
        End Try
        Return DBTaskStatus.Success
    End Function

End Class
