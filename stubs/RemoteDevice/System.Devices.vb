' Stand-in for the RAPI handheld-device library (namespace System.Devices: RemoteDeviceManager,
' RemoteDevice, RemoteFile, SpecialFolder) as the PDA centre calls it. No device is emulated: the
' folder named by the environment variable ESTOCKCARD_DEVICE_FOLDER is the connected device's file
' system (device path "\Program Files\x" is <folder>/Program Files/x). While that folder exists the
' device is connected; when it appears or goes away the manager raises DeviceConnected or
' DeviceDisconnected (it looks once a second).
Imports System.Threading

Namespace System.Devices

    ''' <summary>Folders of the device that GetFolderPath names.</summary>
    Public Enum SpecialFolder
        ProgramFiles
    End Enum

    ''' <summary>Watches for the device and hands out the connected one.</summary>
    Public Class RemoteDeviceManager
        Public Event DeviceConnected As EventHandler
        Public Event DeviceDisconnected As EventHandler

        Private ReadOnly m_timer As Timer
        Private m_connected As Boolean

        Public Sub New()
            m_connected = RemoteDevice.Folder() IsNot Nothing
            m_timer = New Timer(AddressOf Look, Nothing, 1000, 1000)
        End Sub

        Public ReadOnly Property Devices As New RemoteDeviceCollection

        Private Sub Look(state As Object)
            Dim now As Boolean = RemoteDevice.Folder() IsNot Nothing
            If now = m_connected Then Return
            m_connected = now
            If now Then
                RaiseEvent DeviceConnected(Me, EventArgs.Empty)
            Else
                RaiseEvent DeviceDisconnected(Me, EventArgs.Empty)
            End If
        End Sub
    End Class

    ''' <summary>The devices the manager knows: at most the one folder.</summary>
    Public Class RemoteDeviceCollection
        ''' <summary>The connected device, or Nothing when none is.</summary>
        Public ReadOnly Property FirstConnectedDevice As RemoteDevice
            Get
                Dim root As String = RemoteDevice.Folder()
                Return If(root Is Nothing, Nothing, New RemoteDevice(root))
            End Get
        End Property
    End Class

    ''' <summary>A connected device; its file system is a folder on this machine.</summary>
    Public Class RemoteDevice
        Implements IDisposable

        Private ReadOnly m_root As String

        Friend Sub New(root As String)
            m_root = root
        End Sub

        ''' <summary>The device's name: the folder's name.</summary>
        Public ReadOnly Property Name As String
            Get
                Return New DirectoryInfo(m_root).Name
            End Get
        End Property

        ''' <summary>The device-side path of a special folder, as Windows CE names it.</summary>
        Public Function GetFolderPath(folder As SpecialFolder) As String
            Return "\Program Files"
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ''' <summary>Where a device path lies on this machine.</summary>
        Friend Function LocalPath(devicePath As String) As String
            Dim parts As String() = devicePath.Split(New Char() {"\"c, "/"c}, StringSplitOptions.RemoveEmptyEntries)
            Return Path.Combine(m_root, String.Join(Path.DirectorySeparatorChar, parts))
        End Function

        ''' <summary>The device folder if it is there (the device is connected), else Nothing.</summary>
        Friend Shared Function Folder() As String
            Dim root As String = Environment.GetEnvironmentVariable("ESTOCKCARD_DEVICE_FOLDER")
            Return If(String.IsNullOrEmpty(root) OrElse Not Directory.Exists(root), Nothing, root)
        End Function
    End Class

    ''' <summary>Files on the device.</summary>
    Public NotInheritable Class RemoteFile
        Public Shared Function Exists(device As RemoteDevice, fileName As String) As Boolean
            Return File.Exists(device.LocalPath(fileName))
        End Function

        ''' <summary>Copies a file of this machine onto the device; the device folder must exist.</summary>
        Public Shared Sub CopyFileToDevice(device As RemoteDevice, desktopFileName As String, deviceFileName As String, overwrite As Boolean)
            File.Copy(HostPath(desktopFileName), device.LocalPath(deviceFileName), overwrite)
        End Sub

        Public Shared Sub CopyFileFromDevice(device As RemoteDevice, deviceFileName As String, desktopFileName As String, overwrite As Boolean)
            File.Copy(device.LocalPath(deviceFileName), HostPath(desktopFileName), overwrite)
        End Sub

        ''' <summary>The product writes this machine's paths with backslashes.</summary>
        Private Shared Function HostPath(p As String) As String
            Return If(Path.DirectorySeparatorChar = "/"c, p.Replace("\"c, "/"c), p)
        End Function
    End Class

End Namespace
