Imports System.IO

''' <summary>
''' The PDA centre's tools: the machine's Windows version and processor, running the installers of
''' the desktop and handheld components, and the database the handheld settings are read from.
''' </summary>
Friend NotInheritable Class clsTools

    Private Sub New()
    End Sub

    ''' <summary>Major version of the operating system (6 and above: Windows Vista, 7 or later).</summary>
    Public Shared ReadOnly Property OSMajorVersion As Integer
        Get
            Return Environment.OSVersion.Version.Major
        End Get
    End Property

    ''' <summary>"X64" on a 64-bit system, else "X86".</summary>
    Public Shared ReadOnly Property ProcessorArchitecture As String
        Get
            Return If(Environment.Is64BitOperatingSystem, "X64", "X86")
        End Get
    End Property

    ''' <summary>The company database the handheld settings are read from.</summary>
    Public Shared ReadOnly Property DBPassword As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>
    ''' Runs a program of the folder (command: its file name, then any arguments) and waits for it.
    ''' True when it ends with exit code 0; otherwise strInfo tells why.
    ''' </summary>
    Public Shared Function Run_EXEFromPath(ByVal strCommand As String, ByRef strInfo As String, ByVal strPath As String) As Boolean
        Dim fileName As String = strCommand
        Dim arguments As String = String.Empty
        Dim space As Integer = strCommand.IndexOf(" "c)
        If space > 0 AndAlso Not File.Exists(Path.Combine(strPath, strCommand)) Then
            fileName = strCommand.Substring(0, space)
            arguments = strCommand.Substring(space + 1)
        End If
        Return Run(Path.Combine(strPath, fileName), arguments, strPath, strInfo)
    End Function

    ''' <summary>
    ''' Runs an installer of the folder and waits for it: a .msi file through msiexec (quiet), any
    ''' other through Run_EXEFromPath. True when it ends with exit code 0.
    ''' </summary>
    Public Shared Function Run_Installer(ByVal strCommand As String, ByRef strInfo As String, ByVal strPath As String) As Boolean
        If strCommand.EndsWith(".msi", StringComparison.OrdinalIgnoreCase) Then
            Return Run("msiexec", "/i """ & Path.Combine(strPath, strCommand) & """ /qn", strPath, strInfo)
        End If
        Return Run_EXEFromPath(strCommand, strInfo, strPath)
    End Function

    ''' <summary>Runs a program (or opens a file) of the program's folder and waits for it.</summary>
    Public Shared Function Run_EXE(ByVal strCommand As String, ByRef strInfo As String) As Boolean
        Return Run_EXEFromPath(strCommand, strInfo, Environment.CurrentDirectory)
    End Function

    Private Shared Function Run(ByVal fileName As String, ByVal arguments As String, ByVal workingDirectory As String, ByRef strInfo As String) As Boolean
        Try
            Dim psi As New ProcessStartInfo(fileName, arguments)
            psi.WorkingDirectory = workingDirectory
            psi.UseShellExecute = True
            Using p As Process = Process.Start(psi)
                If p Is Nothing Then
                    strInfo = fileName
                    Return False
                End If
                p.WaitForExit()
                strInfo = fileName & ": " & p.ExitCode
                Return p.ExitCode = 0
            End Using
        Catch ex As Exception
            strInfo = ex.Message
            Return False
        End Try
    End Function

End Class
