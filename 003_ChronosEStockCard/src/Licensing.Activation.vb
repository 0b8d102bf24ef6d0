Imports System.IO
Imports LicenseGuard

Namespace Licensing

    ' Activation of this installation and of handhelds through the activation web service
    ' (eStockCardOnlineActivation.Activation), and the package module file that records the
    ' edition bought. The key comes only from the service; nothing here makes one, and any
    ' refusal or failure leaves the copy as it was.
    Public NotInheritable Class Activation

        Private Shared _licenseManager As clsLicenseManager

        ''' <summary>The package module (edition) the activation is for; after a successful activation, the one bought.</summary>
        Public Shared ActivateModule As String = String.Empty
        ''' <summary>True after DONewActivation put a verified licence in place.</summary>
        Public Shared ActivatedSuccess As Boolean
        ''' <summary>True when no valid full or trial licence is in place (the licence reader sets it).</summary>
        Public Shared g_IsFreeVersion As Boolean = True
        ''' <summary>The code the service gave for the handheld of the last RunPDALicenseActivator; empty when refused.</summary>
        Public Shared PDAActivationCode As String = String.Empty

        Private Const PACKAGE_MODULE_FILE As String = "PackageModule.txt"
        Private Const PDA_MODULE_CODE As String = "PDA"

        ''' <summary>The licence manager the activation and KeyVault's verification use.</summary>
        Public Shared Sub SetLicenseManager(ByVal manager As clsLicenseManager)
            _licenseManager = manager
            KeyVault.g_ActiveLicenseMgr = manager
        End Sub

        ''' <summary>A licence manager for these licence files, made the active one and read.</summary>
        Public Shared Function GetLicenseManager(ByVal PublisherName As String, ByVal ApplicationName As String) As clsLicenseManager
            SetLicenseManager(New clsLicenseManager(PublisherName, ApplicationName))
            RunLicenseReader()
            Return _licenseManager
        End Function

        Private Shared ReadOnly Property Manager() As clsLicenseManager
            Get
                If _licenseManager Is Nothing Then
                    SetLicenseManager(New clsLicenseManager(KeyVault.LicenseFilePattern, KeyVault.ProductKey))
                End If
                Return _licenseManager
            End Get
        End Property

        ''' <summary>
        ''' Reads the licence files of the active manager, checks their expiry (VerifyExpired, which marks
        ''' a licence inside its period valid) and sets g_IsFreeVersion: True when there is
        ''' no licence file, it is of no known type or expired, or the licence was transferred away.
        ''' </summary>
        Public Shared Sub RunLicenseReader()
            Dim mgr As clsLicenseManager = Manager
            mgr.VerifyLicenseFiles()
            If Not mgr.IsLicenseFilesExist() OrElse Not mgr.ReadLicenseFiles() Then
                g_IsFreeVersion = True
                Return
            End If
            mgr.ReadCounterFiles()
            mgr.VerifyExpired()
            If mgr.IsEvalution Then mgr.ReadTrialLicenseFile()
            g_IsFreeVersion = KeyVault.SetupDone OrElse mgr.IsLicenseTransferred(mgr.GetInstalledID)
        End Sub

        Private Shared ReadOnly Property PackageModuleFileName() As String
            Get
                Return Manager.g_licenseFileFolder & PACKAGE_MODULE_FILE
            End Get
        End Property

        Public Shared Function IsPackageModuleFileThere() As Boolean
            Return File.Exists(PackageModuleFileName)
        End Function

        ''' <summary>The package module recorded at activation (empty when the file holds none).</summary>
        Public Shared Function ReadPackageModule() As String
            Try
                For Each fileLine As String In File.ReadAllLines(PackageModuleFileName)
                    If fileLine.Trim <> String.Empty Then Return KeyVault.DecryptText(fileLine).Trim
                Next
            Catch ex As Exception
            End Try
            Return String.Empty
        End Function

        Private Shared Sub WritePackageModule(ByVal packageModule As String)
            If Not Directory.Exists(Manager.g_licenseFileFolder) Then Directory.CreateDirectory(Manager.g_licenseFileFolder)
            File.WriteAllText(PackageModuleFileName, KeyVault.EncryptText(packageModule) & vbNewLine)
        End Sub

        ''' <summary>Removes the package module file (the licence was transferred away).</summary>
        Public Shared Sub DeletePackageModuleFile()
            If IsPackageModuleFileThere() Then File.Delete(PackageModuleFileName)
        End Sub

        ''' <summary>
        ''' Activates this installation: asks for the product serial number, asks the activation
        ''' service for this machine's activation key, writes the licence and counter files from it
        ''' and keeps them only when they verify. ActivatedSuccess tells the outcome.
        ''' </summary>
        Public Shared Sub DONewActivation()
            ActivatedSuccess = False
            Dim serial As String = InputBox("Product serial number:", "Activation").Trim
            If serial = String.Empty Then Return
            Dim mgr As clsLicenseManager = Manager
            Dim previousLicense As Byte() = If(File.Exists(mgr.g_licenseFileName), File.ReadAllBytes(mgr.g_licenseFileName), Nothing)
            Dim previousCounter As Byte() = If(File.Exists(mgr.g_CounterFileName), File.ReadAllBytes(mgr.g_CounterFileName), Nothing)
            Try
                Dim service As New eStockCardOnlineActivation.Activation()
                Dim key As String = service.GetActivatedActivationCode(mgr.GetMachineInfo("Processor"), mgr.GetMachineInfo("HDD"), serial)
                If String.IsNullOrEmpty(key) Then Throw New InvalidOperationException("The activation service gave no activation key.")
                Dim packageModule As String = service.GetPackageModuleByProductSerial(serial)
                KeyVault.Placeholder = key
                If Not (mgr.CreateLicenseFiles() AndAlso mgr.CreateCounterFiles()) Then Throw New InvalidOperationException("The licence files could not be written.")
                If mgr.VerifyLicenseKey() < 0 Then
                    ' The licence files in place before (a trial) come back.
                    RestoreFile(mgr.g_licenseFileName, previousLicense)
                    RestoreFile(mgr.g_CounterFileName, previousCounter)
                    Throw New InvalidOperationException("The activation key does not fit this installation.")
                End If
                If Not String.IsNullOrEmpty(packageModule) Then
                    WritePackageModule(packageModule)
                    ActivateModule = packageModule
                End If
                RunLicenseReader()
                ActivatedSuccess = Not g_IsFreeVersion
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Activation", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                KeyVault.Placeholder = String.Empty
            End Try
        End Sub

        Private Shared Sub RestoreFile(ByVal fileName As String, ByVal content As Byte())
            If content Is Nothing Then
                If File.Exists(fileName) Then File.Delete(fileName)
            Else
                File.WriteAllBytes(fileName, content)
            End If
        End Sub

        ''' <summary>Asks the activation service for the activation code of the handheld with this IMEI (PDAActivationCode; empty when refused).</summary>
        Public Shared Sub RunPDALicenseActivator(ByVal strIMEI As String)
            PDAActivationCode = String.Empty
            Try
                Dim service As New eStockCardOnlineActivation.Activation()
                PDAActivationCode = If(service.GenerateMobileActivationCode(strIMEI, PDA_MODULE_CODE), String.Empty)
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Activation", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

    End Class

End Namespace
