' Holds state shared by the backup run: the database setting that Main assigns after login, a
' timeout in seconds and the instance name. It also picks the registry path of the SQL Server
' root. In a 64-bit process, the Wow6432Node path is used only when its InstalledInstances value
' lists the configured instance. Otherwise the native path is returned.
Imports Microsoft.Win32

Module General
    Public g_dbSetting As DBsetting = Nothing
    Public g_TimeOut As Integer = 3600 ' in Second
    Public g_DBInstanceName As String = "ESTOCKCARD3"

    Function GetSQLServerRegistryPath() As String
        Dim SqlVersion As String = "SOFTWARE\Microsoft\Microsoft SQL Server"

        ' Determine d processor architecture is 32bits or 64bits
        Dim processorArchitecture As Integer = System.Runtime.InteropServices.Marshal.SizeOf(GetType(IntPtr)) * 8

        If processorArchitecture = 64 Then
            SqlVersion = "SOFTWARE\Wow6432Node\Microsoft\Microsoft SQL Server"
            ' Bind the correct instance with the correct version of SQL
            Dim isBind As Boolean = False
            ' Any registry error is swallowed and leaves isBind False, so the native path is
            ' returned. The instance match is exact and case-sensitive.
            Try
                Using sqlInstances As RegistryKey = Registry.LocalMachine.OpenSubKey(SqlVersion)
                If sqlInstances IsNot Nothing Then
                    Dim instances As String() = CType(sqlInstances.GetValue("InstalledInstances"), String())
                    If instances IsNot Nothing AndAlso instances.Length > 0 Then
                        For Each element As String In instances
                            If element = g_DBInstanceName Then
                                isBind = True
                                Return SqlVersion
                            End If
                        Next
                    End If
                    instances = Nothing
                End If
                End Using
            Catch ex As Exception
            End Try

            If (Not isBind) Then
                SqlVersion = "SOFTWARE\Microsoft\Microsoft SQL Server"
            End If
        End If

        Return SqlVersion
    End Function
End Module
