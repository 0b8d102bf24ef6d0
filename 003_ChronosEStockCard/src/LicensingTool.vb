Imports Microsoft.Win32

''' <summary>
''' What the splash screen asks before connecting: whether this installation uses its own SQL
''' Server instance (setting standalone), whether an instance is installed here (the installed
''' instances listed under g_mssqlserver_reg_key), this machine's request code and the licence in place.
''' </summary>
Public NotInheritable Class LicensingTool

    Public Shared ReadOnly Property UseLocalInstance As Boolean
        Get
            Return My.Settings.standalone
        End Get
    End Property

    ''' <summary>The licence manager in place (its LicenseType is EVAL for a trial).</summary>
    Public Shared ReadOnly Property EA_SL As Licensing.clsLicenseManager
        Get
            Return g_LicenseManager
        End Get
    End Property

    ''' <summary>This machine's identification (request) code for activation; it is no licence key.</summary>
    Public Shared Function GenKey() As String
        If g_LicenseManager Is Nothing Then Return String.Empty
        Return g_LicenseManager.GenerateIdentificationCode()
    End Function

    Public Shared Function IsInstanceExist(ByVal instanceName As String) As Boolean
        Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(g_mssqlserver_reg_key)
            If key Is Nothing Then Return False
            Dim instances As String() = TryCast(key.GetValue("InstalledInstances"), String())
            Return instances IsNot Nothing AndAlso Array.Exists(instances, Function(name) String.Equals(name, instanceName, StringComparison.OrdinalIgnoreCase))
        End Using
    End Function

End Class
